/*
 * Declares the IDispatch event interface a COM component raises (completion, progress, playback
 * position, click and double-click), plus one delegate per event whose parameters match that
 * event's method, so managed code can subscribe to these notifications.
 */
namespace VIDEOEDITLib
{

    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(((short)(2)))]
    [System.Runtime.InteropServices.Guid("E050DEB5-639A-4730-80BC-A25AE602259D")]
    [System.Runtime.InteropServices.TypeLibType(((short)(4096)))]
    public interface _DVideoEditEvents
    {

        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Complete();

        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Processing(double iCurPos, double iDuration);

        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnPlaying(double iCurrent);

        /// <summary>
        /// The values -600 and -601 are the standard OLE DISPIDs for click and double-click.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-600)]
        void Click();

        [System.Runtime.InteropServices.DispIdAttribute(-601)]
        void DblClick();
    }

    /// <summary>
    /// These delegates are hidden from COM and only carry the event signatures for managed
    /// handlers.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DVideoEditEvents_ClickEventHandler();

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DVideoEditEvents_CompleteEventHandler();

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DVideoEditEvents_DblClickEventHandler();

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DVideoEditEvents_OnPlayingEventHandler(double iCurrent);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DVideoEditEvents_ProcessingEventHandler(double iCurPos, double iDuration);
}
