/*
 * Declares the handler types for nine MapPoint control events. Each handler takes the sender and
 * an event object of the matching _IMappointCtrlEvents_*Event class.
 */
namespace AxMapPoint
{
    /// <summary>
    /// Each handler returns void and has no by-ref parameter, so anything it passes back has to go
    /// through the event object e.
    /// </summary>
    public delegate void _IMappointCtrlEvents_RouteAfterCalculateEventHandler(object sender, _IMappointCtrlEvents_RouteAfterCalculateEvent e);

    public delegate void _IMappointCtrlEvents_RouteAfterOptimizeEventHandler(object sender, _IMappointCtrlEvents_RouteAfterOptimizeEvent e);

    public delegate void _IMappointCtrlEvents_NewDataSetEventHandler(object sender, _IMappointCtrlEvents_NewDataSetEvent e);

    public delegate void _IMappointCtrlEvents_DataMapChangeEventHandler(object sender, _IMappointCtrlEvents_DataMapChangeEvent e);

    public delegate void _IMappointCtrlEvents_SelectionChangeEventHandler(object sender, _IMappointCtrlEvents_SelectionChangeEvent e);

    public delegate void _IMappointCtrlEvents_BeforeDblClickEventHandler(object sender, _IMappointCtrlEvents_BeforeDblClickEvent e);

    /// <summary>
    /// The three mouse handlers have the same shape but different event-object types. A single
    /// method therefore can't be attached to all three.
    /// </summary>
    public delegate void _IMappointCtrlEvents_MouseDownEventHandler(object sender, _IMappointCtrlEvents_MouseDownEvent e);

    public delegate void _IMappointCtrlEvents_MouseMoveEventHandler(object sender, _IMappointCtrlEvents_MouseMoveEvent e);

    public delegate void _IMappointCtrlEvents_MouseUpEventHandler(object sender, _IMappointCtrlEvents_MouseUpEvent e);
}
