/*
 * Declares a managed proxy class for a COM ActiveX control so that .NET code can create the
 * control and call it like ordinary methods. Every member is an extern declaration with no managed
 * body. At run time the interop layer sends each call to the underlying COM object, converting
 * strings to BSTRs and pictures to COM interfaces in both directions. The class keeps no fields,
 * so any state that links one call to a later one, such as clips added before a Save or Preview,
 * lives inside the COM object. Events raised by the control reach managed handlers through the
 * source interface named on the class.
 */
namespace VIDEOEDITLib
{

	/// <summary>
	/// ComImport marks the class as defined by COM, so new VideoEditClass() creates the COM object
	/// registered under the GUID below instead of running managed construction code. The flags mark
	/// it as a control (FControl), as creatable (FCanCreate) and as licensed (FLicensed).
	/// ClassInterfaceType.None means no class interface is generated, and callers reach members
	/// through the interfaces on the class line. The ComSourceInterfaces string lists event
	/// interface names, each ended by a null character, with a second null ending the list; here it
	/// holds one name.
	/// </summary>
	[global::System.Runtime.InteropServices.ComImportAttribute()]
	[global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl | global::System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
	[global::System.Runtime.InteropServices.GuidAttribute("57D9AF4C-23BA-47EC-A40B-2DA79641B285")]
	[global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
	[global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("VIDEOEDITLib._DVideoEditEvents\0\0")]
	public class VideoEditClass : _DVideoEdit, VideoEdit, _DVideoEditEvents_Event
	{
		
		/// <summary>
		/// Each DispId in this class must match the member ID in the control's type library,
		/// because dispatch calls bind by that number and not by the method name. Renumbering one
		/// would route calls to another member. This method passes the string as a BSTR and returns
		/// the component's bool. That bool is the only success signal in the signature, so callers
		/// should test it.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(89)]
		public virtual extern bool Save([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// This takes no arguments and returns nothing, so any effect on work in progress shows
		/// only in the COM object's state or through events.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(90)]
		public virtual extern void Cancel();

		/// <summary>
		/// The file name is marshaled as a BSTR and the result comes back as a double. The
		/// signature does not fix a unit, so callers must use the same scale as the double start
		/// and stop arguments taken by the Add methods.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(91)]
		public virtual extern double GetFileDuration([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// This takes no file argument and returns one double. Any value it reports comes from
		/// state already built up in the COM object by earlier calls.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(92)]
		public virtual extern double GetTotalDuration();

		/// <summary>
		/// The result is a bool from the component, and false arrives as a value rather than an
		/// exception. Callers should check it before relying on playback calls such as Play, Pause
		/// or Stop.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(93)]
		public virtual extern bool Preview();

		/// <summary>
		/// The start and stop bounds are doubles. They share their scale with GetFileDuration's
		/// result, so a duration read from a file can be passed straight through as a stop value.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(94)]
		public virtual extern bool AddAudio([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop);

		/// <summary>
		/// This has the same shape as AddAudio plus a short iStretchMode. Being a 16-bit value,
		/// iStretchMode cannot take anything outside -32768 to 32767; the valid codes are defined
		/// by the component.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(95)]
		public virtual extern bool AddVideo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode);

		/// <summary>
		/// The result is a short, so the component can report a height of at most 32767. Code that
		/// multiplies it, for example by the width for a pixel count, should widen to int first:
		/// 1080 * 1920 = 2073600 overflows short but fits in int.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(96)]
		public virtual extern short GetFileHeight([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// This mirrors GetFileHeight. The width also comes back as a 16-bit short, and the file
		/// name is marshaled as a BSTR.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(97)]
		public virtual extern short GetFileWidth([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// Unlike the width and height calls, this returns a double, so fractional rates reach the
		/// caller without rounding.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(98)]
		public virtual extern double GetFileFrameRate([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// This is a void call with no arguments. Any effect it has is on the COM object's internal
		/// state, which the later calls on this class then use.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(99)]
		public virtual extern void InitControl();

		/// <summary>
		/// This is a parameterless void call. Together with Play and Pause it forms the group of
		/// transport calls that take no arguments.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(100)]
		public virtual extern void Stop();

		/// <summary>
		/// This takes only an output name as a BSTR. Unlike Save2Wave and Save2MP3, it has no
		/// format parameters, so any format settings come from the component.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(101)]
		public virtual extern bool Save2WMA([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// This is a void call with no arguments. Whether a later Play resumes or restarts is
		/// decided inside the COM object.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(102)]
		public virtual extern void Pause();

		/// <summary>
		/// This is a void call with no arguments, so it gives no success result. Callers who need
		/// one must rely on state or events from the control.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(103)]
		public virtual extern void Play();

		/// <summary>
		/// iSamplesPerSec is an int while iChannels and iBitsPerSample are shorts. Common rates
		/// such as 44100 exceed short's limit of 32767, so the wider type is needed there. For
		/// example, (short)44100 in an unchecked cast wraps to -21436.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(104)]
		public virtual extern bool Save2Wave([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strOutputFile, short iChannels, int iSamplesPerSec, short iBitsPerSample);

		/// <summary>
		/// The file name goes in as a BSTR and the result is the component's bool. No stream object
		/// is returned to managed code by this signature.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(105)]
		public virtual extern bool GetAudioStream([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

		/// <summary>
		/// The result is a plain 32-bit int with no marshaling attribute, unlike GetFrame2Picture,
		/// which returns a COM interface. Its meaning is set entirely by the component. The
		/// position argument is a double on the same scale as the other time arguments.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(106)]
		public virtual extern int GetFrame2HBitmap([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strInputFile, double iSecond);

		/// <summary>
		/// The return is marshaled as UnmanagedType.Interface, so the caller receives a runtime
		/// callable wrapper around a COM picture object, not a managed image. ReleasePictureBox
		/// accepts this same stdole.StdPicture type back.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(107)]
		[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern stdole.StdPicture GetFrame2Picture([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strInputFile, double iSecond);

		/// <summary>
		/// This is GetFrame2HBitmap with an added int width and height. The result is still a bare
		/// int, so any resources it stands for are not tracked by the garbage collector.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(108)]
		public virtual extern int GetFrameBySize2HBitmap([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strInputFile, double iSecond, int iWidth, int iHeight);

		/// <summary>
		/// This is the sized form of GetFrame2Picture. It returns a stdole.StdPicture wrapper for a
		/// COM interface, and its width and height are ints rather than the shorts used by
		/// ResizeControl.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(109)]
		[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern stdole.StdPicture GetFrameBySize2Picture([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strInputFile, double iSecond, int iWidth, int iHeight);

		/// <summary>
		/// Input and output names are both marshaled as BSTRs. iOutputFileType is a short whose
		/// accepted codes are set by the component, and success is reported only through the bool.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(110)]
		public virtual extern bool GetFrame([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strInputFile, double iSecond, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strImageFile, short iOutputFileType);

		/// <summary>
		/// The picture is passed back as a COM interface. This is the only method here that takes a
		/// stdole.StdPicture, the type returned by GetFrame2Picture and GetFrameBySize2Picture.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(111)]
		public virtual extern void ReleasePictureBox([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] stdole.StdPicture pic);

		/// <summary>
		/// This combines GetFrame's file output with GetFrameBySize2Picture's int width and height.
		/// The parameter order is input name, position, output name, width, height, then the short
		/// file type code.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(112)]
		public virtual extern bool GetFrameBySize([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strInputFile, double iSecond, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strImageFile, int iWidth, int iHeight, short iOutputFileType);

		/// <summary>
		/// The position is a double. Pairing it with GetPos lets a caller read back the value the
		/// component now holds, which may differ from the value set.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(113)]
		public virtual extern void SetPos(double fPos);

		/// <summary>
		/// The result is a double on the same scale that SetPos accepts.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(114)]
		public virtual extern double GetPos();

		/// <summary>
		/// iMP3SampleRate is an int so rates above 32767, such as 48000, fit. iMP3BitRate is a
		/// short, which limits any value passed to 32767.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(115)]
		public virtual extern bool Save2MP3([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strOutputFile, int iMP3SampleRate, short iMP3BitRate);

		/// <summary>
		/// This extends AddVideo with a short transition code and a double transition length. The
		/// transition length uses the same time scale as iVideoStart and iVideoStop.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(116)]
		public virtual extern bool AddVideoWithTran([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode, short iInsertTranID, double iTranDuration);

		/// <summary>
		/// Unlike AddVideoWithTran, this has no transition code, only a double length. That
		/// suggests the component uses a single kind of audio transition.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(117)]
		public virtual extern bool AddAudioWithTran([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop, double iTranDuration);

		/// <summary>
		/// The overlay setters from here on (state, font, colors, shadow, speed, scroll direction)
		/// are void calls. They return no error, so a bad argument is not reported back through the
		/// signature.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(118)]
		public virtual extern void OverlaySetState(short iType);

		/// <summary>
		/// The font name is a BSTR and both size and style are shorts. Style is a plain number
		/// here, not the MYFONTWEIGHT enum that SubTitleSetFont uses.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(119)]
		public virtual extern void OverlaySetFont([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFontName, short iFontSize, short iStyle);

		/// <summary>
		/// Each color channel is a separate short, so values such as 255 fit directly. The range
		/// the component accepts is not expressed in the signature, and a value like 300 will
		/// compile.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(120)]
		public virtual extern void OverlaySetTextColor(short iRed, short iGreen, short iBlue, short iAlpha);

		/// <summary>
		/// The bool is marshaled to the component's boolean type by the interop layer's default
		/// rule for COM calls, since no MarshalAs is given.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(121)]
		public virtual extern void OverlaySetTextShadow(bool bValue);

		/// <summary>
		/// This takes a single short that the parameter name ties to a per-frame rate. Its meaning
		/// depends on the component, and negative values are not blocked by the type.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(122)]
		public virtual extern void OverlaySetSpeed(short iPixelPerFrame);

		/// <summary>
		/// The position is given as int pixel offsets, with three short color channels and double
		/// start and end times. Argument order matters: X, Y, then red, green and blue, then start,
		/// end and the fade flag.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(123)]
		public virtual extern bool OverlayAddImage([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strImage, int iXPos, int iYPos, short iTranR, short iTranG, short iTranB, double iStartTime, double iEndTime, bool bFade);

		/// <summary>
		/// This takes the same position, time and fade arguments as OverlayAddImage, but with a
		/// BSTR text and no color channels. Color comes from the separate OverlaySetTextColor and
		/// OverlaySetTextBgColor calls.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(124)]
		public virtual extern bool OverlayAddText([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strText, int iXPos, int iYPos, double iStartTime, double iEndTime, bool bFade);

		/// <summary>
		/// This takes no arguments and gives no result. It affects overlays only through the COM
		/// object's own list.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(125)]
		public virtual extern void OverlayDelAll();

		/// <summary>
		/// This takes a single short code with no enum type, so any 16-bit value compiles.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(126)]
		public virtual extern void OverlaySetTextScrollDir(short iType);

		/// <summary>
		/// The channel order and types match OverlaySetTextColor: red, green, blue, alpha, each a
		/// short.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(127)]
		public virtual extern void OverlaySetTextBgColor(short iRed, short iGreen, short iBlue, short iAlpha);

		/// <summary>
		/// The argument is a path marshaled as a BSTR, and the result is a bool. RMProfilesCount
		/// and RMProfileName have no path argument, so they depend on state this call leaves in the
		/// COM object.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(128)]
		public virtual extern bool RMLoadProfiles([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strPathofRMdll);

		/// <summary>
		/// The count comes back as a short, which is the same type RMProfileName takes as its
		/// index.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(129)]
		public virtual extern short RMProfilesCount();

		/// <summary>
		/// The returned BSTR is converted to a managed string by the marshaler, which takes care of
		/// the native string's lifetime.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(130)]
		[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
		public virtual extern string RMProfileName(short iProfileIndex);

		/// <summary>
		/// Width and height are shorts, so values above 32767 cannot be passed without a cast. An
		/// unchecked (short)40000 wraps to -25536.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(131)]
		public virtual extern void ResizeControl(short iWidth, short iHeight);

		/// <summary>
		/// The caption is passed as a BSTR, and a bool reports the component's result.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(132)]
		public virtual extern bool NoUIVideoWndCaption([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strCaption);

		/// <summary>
		/// Position and size are four ints in the order left, top, width, height, not left, top,
		/// right, bottom.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(133)]
		public virtual extern bool NoUISetVideoWndPos(int iLeft, int iTop, int iWidth, int iHeight);

		/// <summary>
		/// The style is a bare short with no enum type, so the compiler cannot check the value.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(134)]
		public virtual extern bool NoUISetVideoWndStyle(short iStyle);

		/// <summary>
		/// The path is passed as a BSTR and the existence check is done by the component, not by
		/// System.IO. Results can differ from File.Exists for the same string.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(135)]
		public virtual extern bool IsFileExisting([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile);

		/// <summary>
		/// This void setter takes a bool and reports no result.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(136)]
		public virtual extern void NoUIPreviewWhenConvert(bool bShowVideoWnd);

		/// <summary>
		/// The serial number is passed as a BSTR. The call is void, so acceptance or rejection is
		/// not returned through this signature.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(137)]
		public virtual extern void InitSingleServerLicense([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strSerialNo);

		/// <summary>
		/// MYFONTWEIGHT is referenced without a using directive, so it resolves from this
		/// namespace. iCharSet is an int, while font size is a short.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(138)]
		public virtual extern void SubTitleSetFont([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFontName, short iFontSize, MYFONTWEIGHT iFontWeight, bool bItalic, bool bUnderline, int iCharSet);

		/// <summary>
		/// The channel order is red, green, blue, alpha, each a short, matching the overlay color
		/// setters.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(139)]
		public virtual extern void SubTitleSetTextColor(short iRed, short iGreen, short iBlue, short iAlpha);

		/// <summary>
		/// The position is a single short. Subtitle color and font are set by separate calls.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(140)]
		public virtual extern void SubTitleSetTopPos(short iTopPos);

		/// <summary>
		/// This uses the same four short channels as SubTitleSetTextColor. SubTitleSetBg takes a
		/// separate bool.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(141)]
		public virtual extern void SubTitleSetBgColor(short iRed, short iGreen, short iBlue, short iAlpha);

		/// <summary>
		/// This bool setter is paired with SubTitleSetShadowColor, which supplies the color as four
		/// shorts.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(142)]
		public virtual extern void SubTitleSetShadow(bool bEnable);

		/// <summary>
		/// The channel order matches the other subtitle color setters: red, green, blue, alpha.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(143)]
		public virtual extern void SubTitleSetShadowColor(short iRed, short iGreen, short iBlue, short iAlpha);

		/// <summary>
		/// The subtitle file name goes in as a BSTR. The bool is the only indication of whether the
		/// component accepted it.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(144)]
		public virtual extern bool SubTitleLoadFile([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strSubTitleFile);

		/// <summary>
		/// Start and stop times are doubles placed before the text, unlike the overlay methods,
		/// where text comes first.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(145)]
		public virtual extern void SRTMakerAddSubTitle(double iStartTime, double iStopTime, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strText);

		/// <summary>
		/// The output path is a BSTR. The method returns nothing, so a failed write is not reported
		/// through a return value.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(146)]
		public virtual extern void SRTMakerSave([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strSRTFile);

		/// <summary>
		/// This is a void call with no arguments. It affects only state the COM object holds for
		/// SRTMakerAddSubTitle and SRTMakerSave.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(147)]
		public virtual extern void SRTMakerClear();

		/// <summary>
		/// The key is a short, so negative values can be passed. Which values the component accepts
		/// is not expressed in the type.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(148)]
		public virtual extern void AudioPitchChangeKey(short iKey);

		/// <summary>
		/// This is a bool setter that takes effect alongside SubTitleSetBgColor.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(149)]
		public virtual extern void SubTitleSetBg(bool bEnable);
		
		/// <summary>
		/// The track is a short, the time range is two doubles, and the volume runs from
		/// iVolumeStart to iVolumeStop as doubles. The argument order is track, start time, stop
		/// time, start volume, stop volume.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(150)]
		public virtual extern bool AdjustAudioVolume(short iAudioTrack, double iStartTime, double iStopTime, double iVolumeStart, double iVolumeStop);
		
		/// <summary>
		/// The track and times come first. The rectangle follows as int offset X, offset Y, width,
		/// height, not as corner coordinates.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(151)]
		public virtual extern bool AddPicInPicEffect(short iVideoTrack, double iStartTime, double iStopTime, int iOffsetX, int iOffsetY, int iWidth, int iHeight);
		
		/// <summary>
		/// clrTranColor is typed uint and aliased to stdole.OLE_COLOR. An OLE_COLOR holds red in
		/// the low byte, then green, then blue, so pure red is 0x000000FF and pure blue is
		/// 0x00FF0000, which is the reverse of the usual hex RGB order.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(152)]
		public virtual extern bool AddKeyTransparentEffect(short iVideoTrack, double iStartTime, double iStopTime, [global::System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")] uint clrTranColor);
		
		/// <summary>
		/// This takes a track index, a file name and a time range, then a stretch mode and an alpha
		/// value as shorts. It has the same parameter list as MultiTrackAddNextVideo and differs
		/// only in DispId, so swapping the two compiles without error.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(153)]
		public virtual extern bool MultiTrackAddFirstVideo(short iTrackIndex, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode, short iAlphaValue);
		
		/// <summary>
		/// This has the same signature as MultiTrackAddFirstVideo. Which one applies is chosen only
		/// by the method called.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(154)]
		public virtual extern bool MultiTrackAddNextVideo(short iTrackIndex, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode, short iAlphaValue);
		
		/// <summary>
		/// This takes a short track and a double time range. Unlike AddEffect, it has no effect ID
		/// or string parameters.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(155)]
		public virtual extern bool AddVideoMixingEffect(short iVideoTrack, double iStartTime, double iStopTime);

		/// <summary>
		/// This is the audio counterpart of MultiTrackAddFirstVideo, taking a short track, a BSTR
		/// file and a double range, with no stretch or alpha arguments.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(156)]
		public virtual extern bool MultiTrackAddFirstAudio(short iAudioTrack, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop);

		/// <summary>
		/// This has the same signature as MultiTrackAddFirstAudio and is told apart only by name
		/// and DispId.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(157)]
		public virtual extern bool MultiTrackAddNextAudio(short iAudioTrack, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop);

		/// <summary>
		/// The effect is chosen by an int ID. All four parameter strings are BSTRs whose format
		/// depends on the effect, so the compiler cannot check them. Arguments must keep the order
		/// track, ID, start, stop, then parameters one to four.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(158)]
		public virtual extern bool AddEffect(short iVideoTrack, int iEffectID, double iStart, double iStop, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strParam1, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strParam2, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strParam3, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strParam4);
		
		/// <summary>
		/// The color uses the same OLE_COLOR layout as AddKeyTransparentEffect, with red in the low
		/// byte. No track argument is taken, unlike the other effect methods.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(159)]
		public virtual extern bool AddColorSource([global::System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")] uint clrColor, double iStart, double iStop);
		
		/// <summary>
		/// The coordinates are ordered X1, X2, Y1, Y2 for both source and destination, not as X, Y
		/// pairs. Positional calls must follow this order, for example (…, srcX1, srcX2, srcY1,
		/// srcY2, dstX1, dstX2, dstY1, dstY2, portrait).
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(160)]
		public virtual extern bool AddPanZoomEffect(short iVideoTrack, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strImageFile, double iStart, double iStop, double iSrcX1, double iSrcX2, double iSrcY1, double iSrcY2, double iDstX1, double iDstX2, double iDstY1, double iDstY2, bool bPortraitAspectRatio);
		
		/// <summary>
		/// The decoder name is a BSTR. The list it affects is held inside the COM object, and
		/// DecoderClearBlackList takes no argument to remove a single entry.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(161)]
		public virtual extern void DecoderAdd2BlackList([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strDecoderName);
		
		/// <summary>
		/// This mirrors DecoderAdd2BlackList for the other list. Both are void, so an unknown name
		/// is not reported.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(162)]
		public virtual extern void DecoderAdd2WhiteList([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strDecoderName);
		
		/// <summary>
		/// This takes no arguments and removes entries from the list that DecoderAdd2BlackList
		/// fills.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(163)]
		public virtual extern void DecoderClearBlackList();
		
		/// <summary>
		/// This takes no arguments and removes entries from the list that DecoderAdd2WhiteList
		/// fills.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(164)]
		public virtual extern void DecoderClearWhiteList();
		
		/// <summary>
		/// The count is a short, matching the short index taken by GetThirdPartyDecoderName.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(165)]
		public virtual extern short GetThirdPartyDecoderCount();
		
		/// <summary>
		/// The name is returned as a BSTR converted to a managed string. The index type is short,
		/// matching GetThirdPartyDecoderCount.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(166)]
		[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
		public virtual extern string GetThirdPartyDecoderName(short iIndex);
		
		/// <summary>
		/// This has the same shape as GetThirdPartyDecoderName: a short index and a BSTR result
		/// converted to a managed string.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(167)]
		[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
		public virtual extern string GetCurGraphFilterName(short iIndex);
		
		/// <summary>
		/// The count is a short, the same type that GetCurGraphFilterName takes as its index.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(168)]
		public virtual extern short GetCurGraphFiltersCount();

		/// <summary>
		/// DispId -552 is the standard OLE Automation ID for an about box. Containers can therefore
		/// call this member by that ID without knowing its name.
		/// </summary>
		[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[global::System.Runtime.InteropServices.DispIdAttribute(-552)]
		public virtual extern void AboutBox();
	}
}
