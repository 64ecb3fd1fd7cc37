/*
 * Connects .NET code to a COM video editing component. The event provider turns .NET event
 * subscriptions into COM connection-point advisories, and each sink helper receives the
 * component's callbacks and forwards them to one subscribed delegate. On the first subscription,
 * the provider looks up the connection point on the container it was built with. It then creates
 * one sink per handler, advises it, and keeps it in a list together with its cookie. Removing a
 * handler unadvises its sink, and when that sink was the last one, the connection point is
 * released so the next subscription starts over. The enums supply integer options, and the
 * ComImport classes and dispatch interfaces look up compressors, effects, transitions and WMV
 * profiles.
 */
namespace VIDEOEDITLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    using System.Collections;

    /// <summary>
    /// Implements the event interface so the COM source can call into it. Each instance is created
    /// by exactly one add_ method and gets exactly one non-null delegate, so callbacks of other
    /// kinds fall through their null checks and do nothing. For example, with one Complete
    /// subscriber and one Click subscriber there are two helpers; if Complete is called on both,
    /// only the helper whose m_CompleteDelegate is set runs a handler.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DVideoEditEvents_SinkHelper : _DVideoEditEvents
    {
        /// <summary>
        /// The add_ methods assign these delegates after Advise has already returned, so a callback
        /// arriving in between sees null and is dropped instead of throwing.
        /// </summary>
        public _DVideoEditEvents_CompleteEventHandler m_CompleteDelegate;
        public _DVideoEditEvents_ProcessingEventHandler m_ProcessingDelegate;
        public _DVideoEditEvents_OnPlayingEventHandler m_OnPlayingDelegate;
        public _DVideoEditEvents_ClickEventHandler m_ClickDelegate;
        public _DVideoEditEvents_DblClickEventHandler m_DblClickDelegate;
        /// <summary>
        /// Holds the cookie that Advise handed back. The matching remove_ method passes it to
        /// Unadvise, so it must stay paired with this helper.
        /// </summary>
        public int m_dwCookie;
        public void Complete()
        {
            if (m_CompleteDelegate != null)
            {
                m_CompleteDelegate();
            }
        }

        /// <summary>
        /// Passes current and total through unchanged, with no range or ordering check.
        /// </summary>
        public void Processing(double current, double total)
        {
            if (m_ProcessingDelegate != null)
            {
                m_ProcessingDelegate(current, total);
            }
        }

        /// <summary>
        /// Forwards the position value as received.
        /// </summary>
        public void OnPlaying(double position)
        {
            if (m_OnPlayingDelegate != null)
            {
                m_OnPlayingDelegate(position);
            }
        }

        public void Click()
        {
            if (m_ClickDelegate != null)
            {
                m_ClickDelegate();
            }
        }

        public void DblClick()
        {
            if (m_DblClickDelegate != null)
            {
                m_DblClickDelegate();
            }
        }

        /// <summary>
        /// Internal, so only the event provider creates helpers. The assignments repeat the field
        /// defaults, leaving no delegate set until an add_ method sets one.
        /// </summary>
        internal _DVideoEditEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_CompleteDelegate = null;
            this.m_ProcessingDelegate = null;
            this.m_OnPlayingDelegate = null;
            this.m_ClickDelegate = null;
            this.m_DblClickDelegate = null;
        }
    }

    internal sealed partial class _DVideoEditEvents_EventProvider : _DVideoEditEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and read only by Init to look up the connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null before the first subscription and again after the last removal. The remove_ methods
        /// test for null so they are no-ops in that state.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no connection is open. Every add_ method tests it and calls Init first,
        /// because Advise below dereferences it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Opens the connection: finds the connection point for the event interface and starts a
        /// fresh, empty sink list. It is called only from the add_ methods, under the lock, when
        /// m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pp;
            Guid guid;
            byte[] buffer;
            // These 16 bytes go through the Guid byte-array constructor to form the interface id
            // passed to FindConnectionPoint. That constructor's byte layout, not the usual string
            // form, decides their order.
            buffer = new byte[] { 0xb5, 0xde, 0x50, 0xe0, 0x9a, 0x63 ,0x30, 0x47, 0x80, 0xbc, 0xa2, 0x5a, 0xe6, 0x02, 0x25, 0x9d };
            guid = new Guid(buffer);
            // This ComTypes method turns a failing HRESULT into an exception. In that case the
            // next line is skipped, m_ConnectionPoint stays null, and the following add_ call
            // retries Init.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pp);
            this.m_ConnectionPoint = pp;
            // Replaces any earlier list. This matters after a full removal, when the list was set
            // to null.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Locks on the provider instance, so all add and remove calls run one at a time. Every
        /// call advises a new sink, even for a delegate already added. Adding the same handler
        /// twice gives two sinks and two cookies, and the handler then runs twice per event.
        /// </summary>
        public void add_Complete(_DVideoEditEvents_CompleteEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DVideoEditEvents_SinkHelper helper = new _DVideoEditEvents_SinkHelper();
                int dwCookie = 0;
                // The helper joins the list only after Advise succeeds. If Advise throws, nothing
                // is recorded and the finally block still releases the lock.
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_CompleteDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes only the first sink whose Complete delegate equals value, then stops. With a
        /// handler added twice, one remove leaves one sink still advised. An unknown handler, or a
        /// null list, changes nothing.
        /// </summary>
        public void remove_Complete(_DVideoEditEvents_CompleteEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is captured before the loop. This is only safe because RemoveAt is
                    // always followed by break, so the loop never reads past the shortened list.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DVideoEditEvents_SinkHelper helper = (_DVideoEditEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        if ((helper.m_CompleteDelegate != null) && helper.m_CompleteDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count is the size before removal, so 1 means the list is now
                            // empty. The connection point is then released and both fields go back
                            // to null, so the next add_ call runs Init again.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_Complete, storing the handler in m_ProcessingDelegate.
        /// Sinks of every kind share one list and one connection point.
        /// </summary>
        public void add_Processing(_DVideoEditEvents_ProcessingEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DVideoEditEvents_SinkHelper helper = new _DVideoEditEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_ProcessingDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The count covers sinks of every kind. The connection is therefore released only when the
        /// removed Processing sink was the only sink left. For example, with one Processing sink
        /// and one Click sink, the count is 2 and the connection stays open.
        /// </summary>
        public void remove_Processing(_DVideoEditEvents_ProcessingEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DVideoEditEvents_SinkHelper helper = (_DVideoEditEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        if ((helper.m_ProcessingDelegate != null) && helper.m_ProcessingDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_Complete, storing the handler in m_OnPlayingDelegate.
        /// </summary>
        public void add_OnPlaying(_DVideoEditEvents_OnPlayingEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DVideoEditEvents_SinkHelper helper = new _DVideoEditEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnPlayingDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_OnPlayingDelegate and otherwise behaves like remove_Complete, including
        /// releasing the connection after the last sink of any kind.
        /// </summary>
        public void remove_OnPlaying(_DVideoEditEvents_OnPlayingEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DVideoEditEvents_SinkHelper helper = (_DVideoEditEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnPlayingDelegate != null) && helper.m_OnPlayingDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_Complete, storing the handler in m_ClickDelegate.
        /// </summary>
        public void add_Click(_DVideoEditEvents_ClickEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DVideoEditEvents_SinkHelper helper = new _DVideoEditEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_ClickDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_ClickDelegate and otherwise behaves like remove_Complete.
        /// </summary>
        public void remove_Click(_DVideoEditEvents_ClickEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DVideoEditEvents_SinkHelper helper = (_DVideoEditEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        if ((helper.m_ClickDelegate != null) && helper.m_ClickDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_Complete, storing the handler in m_DblClickDelegate.
        /// </summary>
        public void add_DblClick(_DVideoEditEvents_DblClickEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DVideoEditEvents_SinkHelper helper = new _DVideoEditEvents_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_DblClickDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_DblClickDelegate and otherwise behaves like remove_Complete. If this was
        /// the last sink, the next add of any kind reopens the connection through Init.
        /// </summary>
        public void remove_DblClick(_DVideoEditEvents_DblClickEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DVideoEditEvents_SinkHelper helper = (_DVideoEditEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        if ((helper.m_DblClickDelegate != null) && helper.m_DblClickDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException at construction if the container does not implement
        /// IConnectionPointContainer. No connection is opened here; that waits for the first add_
        /// call.
        /// </summary>
        public _DVideoEditEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// The implicit values are MPEG_1 = 0 and MPEG_2 = 1.
    /// </summary>
    public enum MPEGCODEC
    {
        MPEG_1,
        MPEG_2,
    }

    /// <summary>
    /// The implicit values are NOFILTER = 0, WHITELIST = 1 and BLACKLIST = 2.
    /// </summary>
    public enum MYDECODERFILTERTYPE
    {
        NOFILTER,
        WHITELIST,
        BLACKLIST,
    }

    /// <summary>
    /// The twelve members take implicit values 0 through 11 in declaration order, from Effect_blur
    /// = 0 to Effect_Rotate_270 = 11. Inserting a member in the middle would shift every later
    /// value.
    /// </summary>
    public enum MYEFFECT
    {
        Effect_blur,
        Effect_Brightness,
        Effect_Fade,
        Effect_FilmAging,
        Effect_filter,
        Effect_Mirror_Horizontal_and_Grayscale,
        Effect_Pixelate,
        Effect_Color_Blance,
        Effect_Mirror_Horizontal,
        Effect_Rotate_90,
        Effect_Rotate_180,
        Effect_Rotate_270,
    }

    /// <summary>
    /// Explicit values in steps of 100 that follow the GDI FW_ weight scale: 400 is normal and 700
    /// is bold. SUBTITLE_FW_DONTCARE is 0.
    /// </summary>
    public enum MYFONTWEIGHT
    {
        SUBTITLE_FW_DONTCARE = 0,
        SUBTITLE_FW_THIN = 100,
        SUBTITLE_FW_EXTRALIGHT = 200,
        SUBTITLE_FW_LIGHT = 300,
        SUBTITLE_FW_NORMAL = 400,
        SUBTITLE_FW_MEDIUM = 500,
        SUBTITLE_FW_SEMIBOLD = 600,
        SUBTITLE_FW_BOLD = 700,
        SUBTITLE_FW_EXTRABOLD = 800,
        SUBTITLE_FW_HEAVY = 900,
    }

    /// <summary>
    /// The eighteen members take implicit values 0 through 17. For example, AVI is 8, WMV is 9 and
    /// VIDEO3GP is 17. Reordering or inserting members changes the integers that callers pass.
    /// </summary>
    public enum MYOUTPUT
    {
        VCD_PAL,
        VCD_NTSC,
        SVCD_PAL,
        SVCD_NTSC,
        DVD_PAL,
        DVD_NTSC,
        MPEG1,
        MPEG2,
        AVI,
        WMV,
        QT,
        ANIMATED_GIF,
        RMVB,
        AVCHD,
        MP4,
        PSP,
        FLV,
        VIDEO3GP,
    }

    /// <summary>
    /// The implicit values are OVELAYTEXT_IMAGE = 0 and SUBTITLE = 1.
    /// </summary>
    public enum MYOVERLAYTYPE
    {
        OVELAYTEXT_IMAGE,
        SUBTITLE,
    }

    /// <summary>
    /// The Guid is the class id the runtime uses to create the COM object. TypeLibType 2 is
    /// FCanCreate, and ClassInterface 0 is ClassInterfaceType.None, so no extra class interface is
    /// generated.
    /// </summary>
    [ComImport, Guid("B7750E58-0847-4D7F-84B0-7C3FE8343533"), TypeLibType((short) 2), ClassInterface((short) 0)]
    public class AudioCompressorsClass : IAudioCompressors, AudioCompressors
    {
        /// <summary>
        /// These extern InternalCall members have no managed body; calls are routed through the
        /// runtime to the COM object. The DispId values are the same as on IAudioCompressors, so a
        /// call through either the class or the interface reaches the same member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern short FindAudioCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindAudioCompressorName(short index);
    }

    [Guid("33ae406d-b0d9-4f9a-a4b6-660ebb2e8407"), TypeLibType((short) 2), ComImport, ClassInterface((short) 0)]
    public class EffectsClass : IEffects, Effects
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern short FindEffect([MarshalAs(UnmanagedType.BStr)] string strName);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindEffectName(short index);
    }

    /// <summary>
    /// InterfaceType 2 makes this a dispatch-only interface, called through IDispatch by DispId.
    /// FindAudioCompressor maps a name to a short, and FindAudioCompressorName maps a short back to
    /// a string.
    /// </summary>
    [ComImport, Guid("C2E365A1-483E-4111-9702-F349B07623E0"), TypeLibType((short) 4096), InterfaceType((short) 2)]
    public interface IAudioCompressors
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FindAudioCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindAudioCompressorName(short index);
    }

    /// <summary>
    /// Works the same way as IAudioCompressors, but for effects, with the same DispIds 2 and 3.
    /// </summary>
    [ComImport, InterfaceType((short) 2), TypeLibType((short) 4096), Guid("C3BF142B-8DDF-411A-904A-21865C569A9C")]
    public interface IEffects
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FindEffect([MarshalAs(UnmanagedType.BStr)] string strName);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindEffectName(short index);
    }

    /// <summary>
    /// Works the same way as IAudioCompressors, but for transitions.
    /// </summary>
    [ComImport, InterfaceType((short) 2), TypeLibType((short) 4096), Guid("7A89DAA0-62F8-4252-880F-365E0A518A26")]
    public interface ITransitions
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FindTransition([MarshalAs(UnmanagedType.BStr)] string strName);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindTransitionName(short index);
    }

    [ComImport, InterfaceType((short) 2), TypeLibType((short) 4096), Guid("4D2B185F-005D-4151-AEFD-8F7E1161C636")]
    public interface IVideoCompressors
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FindVideoCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        string FindVideoCompressorName(short index);
        /// <summary>
        /// Adds a third member with DispId 4. It takes a short index and returns a bool from the
        /// COM side.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool ShowPropertyPage(short iIndex);
    }

    /// <summary>
    /// Uses the same short-index scheme with four members. A profile name gives an index, and the
    /// index gives back a description, a name, or the audio-only flag.
    /// </summary>
    [ComImport, InterfaceType((short) 2), Guid("615D8560-2CB6-49AA-A4FC-67E36E2BBD92"), TypeLibType((short) 4096)]
    public interface IWMVProfiles
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FindWMVProfile([MarshalAs(UnmanagedType.BStr)] string strProfile);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindWMVProfileDesc(short index);
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FindWMVProfileName(short index);
        /// <summary>
        /// Takes the same kind of short index as FindWMVProfileDesc and FindWMVProfileName.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool IsAudioOnly(short iIndex);
    }

    /// <summary>
    /// A creatable COM class for transitions whose DispIds match ITransitions, so callers can use
    /// it directly or through the interface.
    /// </summary>
    [Guid("974295E2-B12E-4EBE-9003-DFCDEAA2B9C6"), ClassInterface((short) 0), TypeLibType((short) 2), ComImport]
    public class TransitionsClass : ITransitions, Transitions
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern short FindTransition([MarshalAs(UnmanagedType.BStr)] string strName);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindTransitionName(short index);
    }

    /// <summary>
    /// A creatable COM class that exposes all three IVideoCompressors members, including
    /// ShowPropertyPage, under the same DispIds.
    /// </summary>
    [TypeLibType((short) 2), Guid("1D2B458E-8F0B-491B-83BA-80727867F9B1"), ComImport, ClassInterface((short) 0)]
    public class VideoCompressorsClass : IVideoCompressors, VideoCompressors
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern short FindVideoCompressor([MarshalAs(UnmanagedType.BStr)] string strName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FindVideoCompressorName(short index);
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool ShowPropertyPage(short iIndex);
    }
}
