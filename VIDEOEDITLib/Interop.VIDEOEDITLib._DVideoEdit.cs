/*
 * Declares a late-bound COM dispatch interface through which managed code drives a native video
 * editing control. It covers building a timeline from video and audio clips, layering overlays,
 * subtitles and effects, previewing, and writing the result to several formats, as well as
 * grabbing single frames and querying file properties. Every member carries only attributes and no
 * body: the runtime supplies the implementation and forwards each call to the COM object through
 * IDispatch, choosing the target by DispId rather than by name or position. Clips, overlays and
 * settings live in the COM object, so later calls such as Preview or the Save methods work on what
 * earlier calls placed there. Strings cross the boundary as BSTRs, and most operations report
 * their outcome only through a bool.
 */
namespace VIDEOEDITLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because the interface is marked InterfaceIsIDispatch, no vtable slot is ever called; each
    /// invocation becomes IDispatch::Invoke with the member's DispId. Reordering or renaming
    /// members here therefore changes nothing, but editing a DispId routes the call to a different
    /// native member. FHidden only keeps the interface out of type browsers and does not restrict
    /// calls.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    [Guid("68F9B425-6EA2-4365-A956-83B5A396EBBF")]
    public interface _DVideoEdit {
        
        /// <summary>
        /// Save receives only the output path and has no parameters that describe content, so
        /// whatever it writes must come from state already held by the COM object. A null managed
        /// string marshals as a null BSTR.
        /// </summary>
        [DispId(89)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Save([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        /// <summary>
        /// Cancel and Stop (DispId 100) both take no arguments and return nothing, so neither call
        /// reports whether anything was running.
        /// </summary>
        [DispId(90)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Cancel();
        
        /// <summary>
        /// GetFileDuration queries a file by path, independent of the timeline. GetTotalDuration
        /// takes no arguments, so it can only read control state. Both return a double, the same
        /// type used for every start, stop and position value in this interface.
        /// </summary>
        [DispId(91)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetFileDuration([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        [DispId(92)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetTotalDuration();
        
        /// <summary>
        /// Preview takes no source argument and, like the Save variants, reports only a bool.
        /// </summary>
        [DispId(93)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Preview();
        
        /// <summary>
        /// Despite the i prefix, the start and stop arguments are doubles, so fractional positions
        /// pass through unchanged.
        /// </summary>
        [DispId(94)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddAudio([MarshalAs(UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop);
        
        /// <summary>
        /// AddVideo has AddAudio's shape plus a short iStretchMode. As a 16-bit COM value it can
        /// only range from -32768 to 32767, and the meaning of each value is decided on the COM
        /// side.
        /// </summary>
        [DispId(95)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddVideo([MarshalAs(UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode);
        
        /// <summary>
        /// Height and width come back as short, so the return type cannot represent a dimension
        /// above 32767. Both methods take a path and do not depend on the timeline.
        /// </summary>
        [DispId(96)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetFileHeight([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        [DispId(97)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetFileWidth([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        /// <summary>
        /// The frame rate is returned as a double, so non-integer rates survive the call.
        /// </summary>
        [DispId(98)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetFileFrameRate([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        [DispId(99)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void InitControl();
        
        [DispId(100)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Stop();
        
        /// <summary>
        /// Save2WMA has exactly Save's signature; only the DispId distinguishes the two calls.
        /// </summary>
        [DispId(101)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Save2WMA([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        /// <summary>
        /// Pause, Play, Stop and Cancel are all parameterless void calls, so playback state can
        /// only be observed through GetPos or through the results of other members.
        /// </summary>
        [DispId(102)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Pause();
        
        [DispId(103)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Play();
        
        /// <summary>
        /// Channel count and bits per sample are shorts, but the sample rate is an int. A rate of
        /// 44100 exceeds short's maximum of 32767, so it could not be passed in a 16-bit field. A
        /// typical call looks like Save2Wave(path, 2, 44100, 16).
        /// </summary>
        [DispId(104)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Save2Wave([MarshalAs(UnmanagedType.BStr)] string strOutputFile, short iChannels, int iSamplesPerSec, short iBitsPerSample);
        
        /// <summary>
        /// GetAudioStream takes a file path and answers with a bool.
        /// </summary>
        [DispId(105)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetAudioStream([MarshalAs(UnmanagedType.BStr)] string strFileName);
        
        /// <summary>
        /// GetFrame2HBitmap returns its result as a 32-bit int rather than as a managed image.
        /// GetFrame2Picture takes the same two arguments but returns a stdole.StdPicture.
        /// </summary>
        [DispId(106)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetFrame2HBitmap([MarshalAs(UnmanagedType.BStr)] string strInputFile, double iSecond);
        
        /// <summary>
        /// Because the return is marshaled as Interface, the caller receives a COM interface
        /// pointer wrapped in a runtime callable wrapper. ReleasePictureBox (DispId 111) accepts
        /// that same StdPicture type.
        /// </summary>
        [DispId(107)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.StdPicture GetFrame2Picture([MarshalAs(UnmanagedType.BStr)] string strInputFile, double iSecond);
        
        /// <summary>
        /// The BySize variants add width and height as int. Unlike the short results of
        /// GetFileWidth and GetFileHeight, these arguments can carry values above 32767.
        /// </summary>
        [DispId(108)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetFrameBySize2HBitmap([MarshalAs(UnmanagedType.BStr)] string strInputFile, double iSecond, int iWidth, int iHeight);
        
        [DispId(109)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.StdPicture GetFrameBySize2Picture([MarshalAs(UnmanagedType.BStr)] string strInputFile, double iSecond, int iWidth, int iHeight);
        
        /// <summary>
        /// GetFrame writes to an image file instead of returning a picture. The short
        /// iOutputFileType selects the output, its values are interpreted by the COM object, and
        /// the bool is the only success signal.
        /// </summary>
        [DispId(110)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetFrame([MarshalAs(UnmanagedType.BStr)] string strInputFile, double iSecond, [MarshalAs(UnmanagedType.BStr)] string strImageFile, short iOutputFileType);
        
        [DispId(111)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReleasePictureBox([MarshalAs(UnmanagedType.Interface)] stdole.StdPicture pic);
        
        /// <summary>
        /// GetFrameBySize combines GetFrame's file output with the BySize dimensions. Its argument
        /// order is input path, position, output path, width, height, then type.
        /// </summary>
        [DispId(112)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetFrameBySize([MarshalAs(UnmanagedType.BStr)] string strInputFile, double iSecond, [MarshalAs(UnmanagedType.BStr)] string strImageFile, int iWidth, int iHeight, short iOutputFileType);
        
        /// <summary>
        /// SetPos and GetPos exchange the position as a double, matching the start and stop
        /// arguments used when adding clips.
        /// </summary>
        [DispId(113)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetPos(double fPos);
        
        [DispId(114)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetPos();
        
        /// <summary>
        /// The sample rate is an int, but the bit rate is a short and must fit in 16 bits. A value
        /// of 128 fits, whereas 128000 exceeds 32767; an unchecked (short) cast would wrap it to
        /// -3072.
        /// </summary>
        [DispId(115)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Save2MP3([MarshalAs(UnmanagedType.BStr)] string strOutputFile, int iMP3SampleRate, short iMP3BitRate);
        
        /// <summary>
        /// AddVideoWithTran repeats AddVideo's parameters and appends a short identifier and a
        /// double duration. AddAudioWithTran appends only a double duration to AddAudio's
        /// parameters, with no identifier.
        /// </summary>
        [DispId(116)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddVideoWithTran([MarshalAs(UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode, short iInsertTranID, double iTranDuration);
        
        [DispId(117)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddAudioWithTran([MarshalAs(UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop, double iTranDuration);
        
        /// <summary>
        /// The OverlaySet members are void, so a value the control rejects is never signalled back.
        /// Among the overlay calls, only OverlayAddImage and OverlayAddText return a bool.
        /// </summary>
        [DispId(118)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetState(short iType);
        
        [DispId(119)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetFont([MarshalAs(UnmanagedType.BStr)] string strFontName, short iFontSize, short iStyle);
        
        /// <summary>
        /// Colors here are four separate shorts for red, green, blue and alpha, not the packed
        /// OLE_COLOR taken by AddKeyTransparentEffect and AddColorSource. Since each component is
        /// 16-bit, the type itself does not confine it to 0..255.
        /// </summary>
        [DispId(120)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetTextColor(short iRed, short iGreen, short iBlue, short iAlpha);
        
        [DispId(121)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetTextShadow(bool bValue);
        
        [DispId(122)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetSpeed(short iPixelPerFrame);
        
        /// <summary>
        /// OverlayAddImage takes an image path, an int position pair, three short color components,
        /// a start and end time, and a fade flag, in that order.
        /// </summary>
        [DispId(123)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool OverlayAddImage([MarshalAs(UnmanagedType.BStr)] string strImage, int iXPos, int iYPos, short iTranR, short iTranG, short iTranB, double iStartTime, double iEndTime, bool bFade);
        
        /// <summary>
        /// OverlayAddText takes no font, color, shadow or scroll arguments, so those properties can
        /// only come from the separate OverlaySet calls.
        /// </summary>
        [DispId(124)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool OverlayAddText([MarshalAs(UnmanagedType.BStr)] string strText, int iXPos, int iYPos, double iStartTime, double iEndTime, bool bFade);
        
        /// <summary>
        /// OverlayDelAll takes no arguments and cannot target a single overlay. Removing one item
        /// means clearing everything and re-adding the rest.
        /// </summary>
        [DispId(125)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlayDelAll();
        
        [DispId(126)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetTextScrollDir(short iType);
        
        [DispId(127)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlaySetTextBgColor(short iRed, short iGreen, short iBlue, short iAlpha);
        
        /// <summary>
        /// RMLoadProfiles takes a path and returns a bool. RMProfilesCount returns a short count,
        /// and RMProfileName fetches one name per short index, returned as a BSTR and marshaled to
        /// a managed string.
        /// </summary>
        [DispId(128)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool RMLoadProfiles([MarshalAs(UnmanagedType.BStr)] string strPathofRMdll);
        
        [DispId(129)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short RMProfilesCount();
        
        [DispId(130)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string RMProfileName(short iProfileIndex);
        
        /// <summary>
        /// ResizeControl takes both sizes as short, whereas NoUISetVideoWndPos below takes position
        /// and size as int.
        /// </summary>
        [DispId(131)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResizeControl(short iWidth, short iHeight);
        
        [DispId(132)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool NoUIVideoWndCaption([MarshalAs(UnmanagedType.BStr)] string strCaption);
        
        [DispId(133)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool NoUISetVideoWndPos(int iLeft, int iTop, int iWidth, int iHeight);
        
        [DispId(134)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool NoUISetVideoWndStyle(short iStyle);
        
        /// <summary>
        /// IsFileExisting passes a path to the COM side and returns its bool answer.
        /// </summary>
        [DispId(135)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsFileExisting([MarshalAs(UnmanagedType.BStr)] string strFile);
        
        [DispId(136)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void NoUIPreviewWhenConvert(bool bShowVideoWnd);
        
        /// <summary>
        /// InitSingleServerLicense takes a string and returns void, so success cannot be read from
        /// this call.
        /// </summary>
        [DispId(137)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void InitSingleServerLicense([MarshalAs(UnmanagedType.BStr)] string strSerialNo);
        
        /// <summary>
        /// Font weight is typed as MYFONTWEIGHT rather than a raw number. Size is a short, the
        /// character set an int, and italic and underline are independent bools.
        /// </summary>
        [DispId(138)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetFont([MarshalAs(UnmanagedType.BStr)] string strFontName, short iFontSize, MYFONTWEIGHT iFontWeight, bool bItalic, bool bUnderline, int iCharSet);
        
        [DispId(139)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetTextColor(short iRed, short iGreen, short iBlue, short iAlpha);
        
        [DispId(140)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetTopPos(short iTopPos);
        
        [DispId(141)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetBgColor(short iRed, short iGreen, short iBlue, short iAlpha);
        
        [DispId(142)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetShadow(bool bEnable);
        
        [DispId(143)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetShadowColor(short iRed, short iGreen, short iBlue, short iAlpha);
        
        [DispId(144)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool SubTitleLoadFile([MarshalAs(UnmanagedType.BStr)] string strSubTitleFile);
        
        /// <summary>
        /// SRTMakerAddSubTitle returns void and SRTMakerSave takes only a file path, so the entries
        /// saved must be those the control holds from earlier Add calls. SRTMakerClear takes no
        /// arguments. Add takes the times before the text, the reverse of OverlayAddText's
        /// text-first order.
        /// </summary>
        [DispId(145)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SRTMakerAddSubTitle(double iStartTime, double iStopTime, [MarshalAs(UnmanagedType.BStr)] string strText);
        
        [DispId(146)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SRTMakerSave([MarshalAs(UnmanagedType.BStr)] string strSRTFile);
        
        [DispId(147)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SRTMakerClear();
        
        /// <summary>
        /// AudioPitchChangeKey takes a single short and reports nothing back.
        /// </summary>
        [DispId(148)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AudioPitchChangeKey(short iKey);
        
        [DispId(149)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SubTitleSetBg(bool bEnable);
        
        /// <summary>
        /// AdjustAudioVolume addresses an audio track by short index. It takes a time window and
        /// then starting and ending volume values, all as doubles.
        /// </summary>
        [DispId(150)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AdjustAudioVolume(short iAudioTrack, double iStartTime, double iStopTime, double iVolumeStart, double iVolumeStop);
        
        /// <summary>
        /// AddPicInPicEffect addresses a video track by short index, followed by a double time
        /// window and an int offset and size.
        /// </summary>
        [DispId(151)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddPicInPicEffect(short iVideoTrack, double iStartTime, double iStopTime, int iOffsetX, int iOffsetY, int iWidth, int iHeight);
        
        /// <summary>
        /// ComAliasName only records that COM sees this uint as OLE_COLOR. In the usual OLE_COLOR
        /// packing 0x00BBGGRR, pure red is 0x000000FF and pure green is 0x0000FF00.
        /// </summary>
        [DispId(152)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddKeyTransparentEffect(short iVideoTrack, double iStartTime, double iStopTime, [ComAliasName("stdole.OLE_COLOR")] uint clrTranColor);
        
        /// <summary>
        /// MultiTrackAddFirstVideo and MultiTrackAddNextVideo share one signature, so only the
        /// DispId (153 or 154) decides which native member runs. The audio pair at 156 and 157
        /// works the same way.
        /// </summary>
        [DispId(153)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool MultiTrackAddFirstVideo(short iTrackIndex, [MarshalAs(UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode, short iAlphaValue);
        
        [DispId(154)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool MultiTrackAddNextVideo(short iTrackIndex, [MarshalAs(UnmanagedType.BStr)] string strFile, double iVideoStart, double iVideoStop, short iStretchMode, short iAlphaValue);
        
        /// <summary>
        /// AddVideoMixingEffect takes just a track index and a time window, with no further
        /// parameters.
        /// </summary>
        [DispId(155)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddVideoMixingEffect(short iVideoTrack, double iStartTime, double iStopTime);
        
        [DispId(156)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool MultiTrackAddFirstAudio(short iAudioTrack, [MarshalAs(UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop);
        
        [DispId(157)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool MultiTrackAddNextAudio(short iAudioTrack, [MarshalAs(UnmanagedType.BStr)] string strFile, double iAudioStart, double iAudioStop);
        
        /// <summary>
        /// AddEffect selects the effect with an int ID and passes four string parameters that the
        /// COM object interprets. C# still requires a value for unused ones, and a null string
        /// marshals as a null BSTR.
        /// </summary>
        [DispId(158)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddEffect(short iVideoTrack, int iEffectID, double iStart, double iStop, [MarshalAs(UnmanagedType.BStr)] string strParam1, [MarshalAs(UnmanagedType.BStr)] string strParam2, [MarshalAs(UnmanagedType.BStr)] string strParam3, [MarshalAs(UnmanagedType.BStr)] string strParam4);
        
        [DispId(159)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddColorSource([ComAliasName("stdole.OLE_COLOR")] uint clrColor, double iStart, double iStop);
        
        /// <summary>
        /// Source and destination rectangles are given as eight doubles ordered X1, X2, Y1, Y2 for
        /// each, not X1, Y1, X2, Y2, so swapping neighbouring arguments changes the geometry. The
        /// trailing bool is a separate flag.
        /// </summary>
        [DispId(160)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool AddPanZoomEffect(short iVideoTrack, [MarshalAs(UnmanagedType.BStr)] string strImageFile, double iStart, double iStop, double iSrcX1, double iSrcX2, double iSrcY1, double iSrcY2, double iDstX1, double iDstX2, double iDstY1, double iDstY2, bool bPortraitAspectRatio);
        
        /// <summary>
        /// The decoder black and white lists are filled one name at a time and can only be emptied
        /// wholesale by the Clear members; there is no call to remove a single name.
        /// </summary>
        [DispId(161)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DecoderAdd2BlackList([MarshalAs(UnmanagedType.BStr)] string strDecoderName);
        
        [DispId(162)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DecoderAdd2WhiteList([MarshalAs(UnmanagedType.BStr)] string strDecoderName);
        
        [DispId(163)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DecoderClearBlackList();
        
        [DispId(164)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DecoderClearWhiteList();
        
        /// <summary>
        /// GetThirdPartyDecoderCount returns a short, and GetThirdPartyDecoderName fetches each
        /// name by short index as a BSTR.
        /// </summary>
        [DispId(165)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetThirdPartyDecoderCount();
        
        [DispId(166)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetThirdPartyDecoderName(short iIndex);
        
        /// <summary>
        /// GetCurGraphFilterName and GetCurGraphFiltersCount form the same count-plus-index pair,
        /// though the name member has the lower DispId.
        /// </summary>
        [DispId(167)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCurGraphFilterName(short iIndex);
        
        [DispId(168)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetCurGraphFiltersCount();
        
        /// <summary>
        /// -552 is the standard OLE dispatch ID reserved for an about box, so a container can
        /// invoke it without knowing this interface's other IDs.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }
}
