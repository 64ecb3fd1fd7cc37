/*
 * Connects a COM map control's outgoing event interface to .NET delegates. The provider wraps the
 * control's connection point container and finds one connection point on the first add_ call.
 * Every add_ method then creates a new sink helper, advises it on that connection point, stores
 * the returned cookie on the sink, gives it one delegate and appends it to a shared list. When the
 * control fires an event, each advised sink forwards it only if its own delegate for that event is
 * set. Each remove_ method unadvises and drops one matching sink, and releases the connection
 * point once the list empties. All add_ and remove_ calls lock on the provider.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
// 
// This file contains event handler helper classes for MapPoint
// 

// 
// Interface: _IMappointCtrlEvents
// 
namespace MapPoint
{
    // 
    // Event sink helper class declaration
    // 
    [TypeLibType (TypeLibTypeFlags.FHidden), ClassInterface (ClassInterfaceType.None)]
    public sealed class _IMappointCtrlEvents_SinkHelper : _IMappointCtrlEvents
    {
        /// <summary>
        /// There is one delegate field per event. The provider's add_ method that created this sink
        /// sets only its own field, so on any sink at most one of these is non-null, and the
        /// methods for the other events fall through their null checks and do nothing.
        /// </summary>
        public _IMappointCtrlEvents_AfterViewChangeEventHandler
             m_AfterViewChangeDelegate;
        public _IMappointCtrlEvents_AfterRedrawEventHandler
             m_AfterRedrawDelegate;
        public _IMappointCtrlEvents_RouteAfterCalculateEventHandler
             m_RouteAfterCalculateDelegate;
        public _IMappointCtrlEvents_RouteAfterOptimizeEventHandler
             m_RouteAfterOptimizeDelegate;
        public _IMappointCtrlEvents_NewDataSetEventHandler
             m_NewDataSetDelegate;
        public _IMappointCtrlEvents_DataMapChangeEventHandler
             m_DataMapChangeDelegate;
        public _IMappointCtrlEvents_SelectionChangeEventHandler
             m_SelectionChangeDelegate;
        public _IMappointCtrlEvents_BeforeDblClickEventHandler
             m_BeforeDblClickDelegate;
        public _IMappointCtrlEvents_BeforeClickEventHandler
             m_BeforeClickDelegate;
        public _IMappointCtrlEvents_MouseDownEventHandler
             m_MouseDownDelegate;
        public _IMappointCtrlEvents_MouseMoveEventHandler
             m_MouseMoveDelegate;
        public _IMappointCtrlEvents_MouseUpEventHandler
             m_MouseUpDelegate;
        public _IMappointCtrlEvents_ReadyStateChangeEventHandler
             m_ReadyStateChangeDelegate;
        /// <summary>
        /// Cookie the connection point returned from Advise for this sink. The provider passes it
        /// back to Unadvise when the handler is removed, so it identifies this sink's connection.
        /// It stays 0 until add_ stores the Advise result.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The connection point calls whichever interface method matches the event on every advised
        /// sink, not only on the sink made for that event. On a sink set up for, say, MouseDown,
        /// this field is null and the call returns at once.
        /// </summary>
        public void AfterViewChange()
        {
            if( m_AfterViewChangeDelegate != null ) m_AfterViewChangeDelegate ();
            return;
        }
        /// <summary>
        /// The control passes no arguments here. The call reaches a handler only on the sink that
        /// add_AfterRedraw filled in.
        /// </summary>
        public void AfterRedraw()
        {
            if( m_AfterRedrawDelegate != null ) m_AfterRedrawDelegate ();
            return;
        }
        /// <summary>
        /// The Route object from the control goes to the handler as it is; the sink neither reads
        /// nor keeps it.
        /// </summary>
        public void RouteAfterCalculate(MapPoint.Route a)
        {
            if( m_RouteAfterCalculateDelegate != null ) m_RouteAfterCalculateDelegate (a);
            return;
        }
        /// <summary>
        /// This uses the same forwarding as RouteAfterCalculate but a separate delegate field, so a
        /// sink made for one route event ignores the other.
        /// </summary>
        public void RouteAfterOptimize(MapPoint.Route a)
        {
            if( m_RouteAfterOptimizeDelegate != null ) m_RouteAfterOptimizeDelegate (a);
            return;
        }
        /// <summary>
        /// The DataSet argument is handed straight to the handler. Only a sink whose NewDataSet
        /// field was set forwards the call.
        /// </summary>
        public void NewDataSet(MapPoint.DataSet a)
        {
            if( m_NewDataSetDelegate != null ) m_NewDataSetDelegate (a);
            return;
        }
        /// <summary>
        /// DataMapChange and NewDataSet both carry a DataSet, but they use separate fields. A
        /// handler added for one of them is never called for the other.
        /// </summary>
        public void DataMapChange(MapPoint.DataSet a)
        {
            if( m_DataMapChangeDelegate != null ) m_DataMapChangeDelegate (a);
            return;
        }
        /// <summary>
        /// Both arguments are marshaled as COM interface pointers rather than variants, and arrive
        /// as object. A handler that needs a specific type has to cast them itself.
        /// </summary>
        public void SelectionChange(
            [MarshalAs (UnmanagedType.Interface)]object a,
            [MarshalAs (UnmanagedType.Interface)]object b)
        {
            if( m_SelectionChangeDelegate != null ) m_SelectionChangeDelegate (a,b);
            return;
        }
        public void BeforeDblClick(int a, int b, int c, int d, out bool e)
        {
            // The control's ref flag reaches the handler as an out parameter. The handler cannot
            // read the value the control passed in and must assign one, and whatever it assigns
            // goes back to the control. With no handler set, the flag goes back false.
            if( m_BeforeDblClickDelegate != null ) m_BeforeDblClickDelegate (a,b,c,d,out e); else e = false;
            return;
        }
        /// <summary>
        /// C# requires e to be assigned on every path, which is why the else branch writes false. A
        /// handler assigned here must also set e itself before it returns, and that value goes back
        /// to the control.
        /// </summary>
        public void BeforeClick(int a, int b, int c, int d, out bool e)
        {
            if( m_BeforeClickDelegate != null ) m_BeforeClickDelegate (a,b,c,d,out e); else e = false;
            return;
        }
        /// <summary>
        /// The four integers come from the control unchanged and reach the handler in the same
        /// order; the sink does not interpret them.
        /// </summary>
        public void MouseDown(int a, int b, int c, int d)
        {
            if( m_MouseDownDelegate != null ) m_MouseDownDelegate (a,b,c,d);
            return;
        }
        /// <summary>
        /// Like every method here, this runs on each advised sink. Without a MouseMove handler on
        /// this sink, it returns without doing anything.
        /// </summary>
        public void MouseMove(int a, int b, int c, int d)
        {
            if( m_MouseMoveDelegate != null ) m_MouseMoveDelegate (a,b,c,d);
            return;
        }
        /// <summary>
        /// Forwarding matches MouseDown: four integers are passed through unread, and nothing
        /// happens while the field is null.
        /// </summary>
        public void MouseUp(int a, int b, int c, int d)
        {
            if( m_MouseUpDelegate != null ) m_MouseUpDelegate (a,b,c,d);
            return;
        }
        /// <summary>
        /// This is a no-argument event that is forwarded only when this sink's own field is set.
        /// </summary>
        public void ReadyStateChange()
        {
            if( m_ReadyStateChangeDelegate != null ) m_ReadyStateChangeDelegate ();
            return;
        }
        /// <summary>
        /// The constructor is internal, so only code in this assembly creates sinks. Everything
        /// starts empty. Because add_ calls Advise before it sets the delegate, an event that
        /// arrives in between meets the null checks and is dropped instead of failing.
        /// </summary>
        internal _IMappointCtrlEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AfterViewChangeDelegate = null;
            m_AfterRedrawDelegate = null;
            m_RouteAfterCalculateDelegate = null;
            m_RouteAfterOptimizeDelegate = null;
            m_NewDataSetDelegate = null;
            m_DataMapChangeDelegate = null;
            m_SelectionChangeDelegate = null;
            m_BeforeDblClickDelegate = null;
            m_BeforeClickDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_ReadyStateChangeDelegate = null;
        }
    }
    // 
    // Event provider class declaration
    // 
    internal sealed partial class _IMappointCtrlEvents_EventProvider : _IMappointCtrlEvents_Event, IDisposable
    {
        // Connection point container object for IConnectionPointContainer
        private IConnectionPointContainer m_ConnectionPointContainer;
        // Array of event sink helpers (events listener)
        private ArrayList m_aEventSinkHelpers;
        // Connection point object for _IMappointCtrlEvents
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the event interface named by the GUID below, then
        /// starts an empty sink list. Each add_ method calls it only while m_ConnectionPoint is
        /// null: before the first add, and again after the last remove has released the connection
        /// point. FindConnectionPoint throws on failure, which leaves m_ConnectionPoint null, so
        /// the next add_ tries again.
        /// </summary>
        private void Init()
        {
            // 
            // Find the connection point object
            // 
            IConnectionPoint tmp = null;
            // The interface ID is passed by ref to FindConnectionPoint and picks which of the
            // container's connection points this provider advises sinks on.
            Guid riid = new Guid(new byte[] {102,39,38,157,233,90,185,74,
                    131,164,38,230,7,249,167,195});
            m_ConnectionPointContainer.FindConnectionPoint(
                 ref riid, out tmp);
            // The field is written only after the lookup returns, so a lookup that throws leaves
            // it null, and later add_ calls still run Init.
            m_ConnectionPoint = tmp;
            // 
            // Create the sink helper array
            // 
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Each call makes its own sink and its own Advise connection, even for a delegate that was
        /// added before. Adding the same delegate twice gives two sinks, and the handler then runs
        /// twice per event.
        /// </summary>
        public void add_AfterViewChange(_IMappointCtrlEvents_AfterViewChangeEventHandler
             TheDelegate)
        {
            // Monitor.Enter on the provider serializes every add_ and remove_ call, so the list
            // and the connection point are never changed by two threads at once. The finally block
            // releases the lock even when Init or Advise throws.
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                // Advise overwrites this value. Once it is stored on the sink, it is the only
                // handle for ending this connection later.
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // If Advise throws, execution never gets here. The sink then gets no delegate and
                // is not stored, so there is nothing to undo.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_AfterViewChangeDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes only the first sink whose AfterViewChange delegate equals TheDelegate, using
        /// delegate equality (same target and method), so one remove undoes one add. An unknown
        /// delegate, or a call before any add, leaves everything unchanged.
        /// </summary>
        public void remove_AfterViewChange(_IMappointCtrlEvents_AfterViewChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last remove, so in either
                // state this method does nothing.
                if( m_aEventSinkHelpers != null )
                {
                    // count is read before removal and includes the sink about to be removed; the
                    // last-sink test below depends on that.
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // The null test comes first, so sinks made for other events are
                            // skipped without calling Equals on a null field.
                            if( cur.m_AfterViewChangeDelegate != null && cur.
                                m_AfterViewChangeDelegate.Equals(TheDelegate) )
                            {
                                // RemoveAt shifts later entries down. That does no harm here,
                                // because the loop breaks straight after.
                                m_aEventSinkHelpers.RemoveAt(i);
                                // The cookie saved by add_ tells the connection point which sink
                                // to stop calling.
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // Since a match was found, count is at least 1, so this is true
                                // only when the list held just this sink and is now empty. For
                                // example, count 1 leads to release, while count 2 keeps the
                                // connection point for the remaining sink.
                                if( count <= 1 )
                                {
                                    // This drops the runtime callable wrapper's reference to the
                                    // connection point. Both fields are nulled afterwards so that
                                    // the next add_ runs Init again and later removes return
                                    // early.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Sinks for all event types share one list and one connection point, in the order they
        /// were added. A remove for any event searches that whole list from the front.
        /// </summary>
        public void add_AfterRedraw(_IMappointCtrlEvents_AfterRedrawEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                // Set by Advise and then kept on the sink. remove_AfterRedraw hands it to
                // Unadvise.
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // The delegate is attached after Advise succeeds, so a failed Advise never leaves
                // a handler registered.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_AfterRedrawDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// This walks the shared list looking for a sink whose AfterRedraw field equals
        /// TheDelegate. Sinks created for other events have a null field here and are passed over.
        /// </summary>
        public void remove_AfterRedraw(_IMappointCtrlEvents_AfterRedrawEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // Example: the list is [A for AfterViewChange, B for AfterRedraw], so
                            // count is 2. At i = 0, A's field is null, so i becomes 1. B matches
                            // and is removed and unadvised. Since count 2 > 1, the connection
                            // point stays open for A.
                            if( cur.m_AfterRedrawDelegate != null && cur.
                                m_AfterRedrawDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // When count is 1, the removed sink was the only one, so the
                                // connection point is released and the list dropped; the next add_
                                // looks them up afresh.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// This follows the same pattern as the other add_ methods. If Init has not run yet, or ran
        /// and was undone by the last remove, it runs first, so m_ConnectionPoint and the list are
        /// both set before use.
        /// </summary>
        public void add_RouteAfterCalculate(_IMappointCtrlEvents_RouteAfterCalculateEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            // Everything up to Add is inside try, so an exception from Init or Advise leaves the
            // list as it was and still releases the lock.
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_RouteAfterCalculateDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// If TheDelegate was added more than once, one call removes one sink, the earliest in the
        /// list. The handler keeps firing until every copy has been removed.
        /// </summary>
        public void remove_RouteAfterCalculate(_IMappointCtrlEvents_RouteAfterCalculateEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // Equals compares delegates by target and method, so a new delegate
                            // instance built from the same method and target still matches the one
                            // that was added.
                            if( cur.m_RouteAfterCalculateDelegate != null && cur.
                                m_RouteAfterCalculateDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // The connection point is released only after Unadvise has run for
                                // the last sink.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Each add_ makes its own Advise call on the control's connection point, so n handlers
        /// across all events mean n separate connections.
        /// </summary>
        public void add_RouteAfterOptimize(_IMappointCtrlEvents_RouteAfterOptimizeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                // The value stays 0 only if Advise throws, in which case it is never stored.
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_RouteAfterOptimizeDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// This searches by the RouteAfterOptimize field alone. A delegate added through a
        /// different add_ method is not found here, even if it is the same delegate object.
        /// </summary>
        public void remove_RouteAfterOptimize(_IMappointCtrlEvents_RouteAfterOptimizeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            if( cur.m_RouteAfterOptimizeDelegate != null && cur.
                                m_RouteAfterOptimizeDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // Example with count 3: removing any one sink leaves two, so the
                                // connection point and list remain. Only a remove that finds count
                                // equal to 1 tears them down.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The sink is created before Advise so that the connection point has an object to call.
        /// Its fields are still empty until the delegate is set below.
        /// </summary>
        public void add_NewDataSet(_IMappointCtrlEvents_NewDataSetEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // Storing the cookie before the delegate keeps the sink complete by the time it is
                // added to the list.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_NewDataSetDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// No exception is raised when nothing matches; the loop simply runs to count and the
        /// method returns.
        /// </summary>
        public void remove_NewDataSet(_IMappointCtrlEvents_NewDataSetEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // Both null states, before any add and after the final remove, end here with no
                // action.
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            if( cur.m_NewDataSetDelegate != null && cur.
                                m_NewDataSetDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// This follows the same lazy start as the other add_ methods: the first add of any event
        /// kind pays for Init, and later adds reuse the connection point.
        /// </summary>
        public void add_DataMapChange(_IMappointCtrlEvents_DataMapChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                // The cookie given to each Advise is specific to that sink, so each remove can end
                // exactly one connection.
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_DataMapChangeDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The do-while runs at least once, so the count &gt; 0 guard above it keeps an empty list
        /// from being indexed at 0.
        /// </summary>
        public void remove_DataMapChange(_IMappointCtrlEvents_DataMapChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // Only sinks whose DataMapChange field is set can match, so a
                            // NewDataSet sink holding the same delegate object is left alone.
                            if( cur.m_DataMapChangeDelegate != null && cur.
                                m_DataMapChangeDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // When the last sink of any kind is removed here, the whole event
                                // connection closes, including the connection point that other
                                // event kinds were using.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// SelectionChange handlers are added like every other event: one sink each, all sharing
        /// the provider's connection point.
        /// </summary>
        public void add_SelectionChange(_IMappointCtrlEvents_SelectionChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                // Filled in by Advise and copied to the sink on the next line.
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_SelectionChangeDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removal takes the lock first, so it cannot run while an add_ is part way through
        /// changing the list.
        /// </summary>
        public void remove_SelectionChange(_IMappointCtrlEvents_SelectionChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // A sink whose field is null is skipped; this test also never matches
                            // a null TheDelegate.
                            if( cur.m_SelectionChangeDelegate != null && cur.
                                m_SelectionChangeDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                if( count <= 1 )
                                {
                                    // After release, any later remove sees a null list and does
                                    // nothing until an add_ rebuilds the connection.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The delegate stored here decides the flag returned to the control for every
        /// BeforeDblClick on this sink's connection. Each registered handler has its own sink, and
        /// each is called in turn by the control.
        /// </summary>
        public void add_BeforeDblClick(_IMappointCtrlEvents_BeforeDblClickEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                // This stays 0 if Advise throws, but in that case the sink is discarded, so the
                // value is never used.
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_BeforeDblClickDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removing a BeforeDblClick handler unadvises its sink, so from then on the control gets
        /// no flag from it.
        /// </summary>
        public void remove_BeforeDblClick(_IMappointCtrlEvents_BeforeDblClickEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // Matching is by delegate equality on the BeforeDblClick field only.
                            if( cur.m_BeforeDblClickDelegate != null && cur.
                                m_BeforeDblClickDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // Example: with one sink left, count is 1, so the connection point
                                // is released and both fields go null.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Each BeforeClick handler gets its own sink and connection, so each one is called
        /// separately and each sets the flag returned on its own connection.
        /// </summary>
        public void add_BeforeClick(_IMappointCtrlEvents_BeforeClickEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // This cookie is the value remove_BeforeClick later passes to Unadvise.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_BeforeClickDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// This removes the first sink whose BeforeClick field equals TheDelegate and leaves any
        /// later duplicates in place.
        /// </summary>
        public void remove_BeforeClick(_IMappointCtrlEvents_BeforeClickEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // Sinks added for other events have a null BeforeClick field and are
                            // stepped over by i++ below.
                            if( cur.m_BeforeClickDelegate != null && cur.
                                m_BeforeClickDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // The test uses the count read before RemoveAt, so 1 here means
                                // the list has just become empty.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Mouse handlers are registered the same way as every other event; nothing here filters by
        /// which mouse event occurred beyond the field the delegate is stored in.
        /// </summary>
        public void add_MouseDown(_IMappointCtrlEvents_MouseDownEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // The sink keeps its own cookie, because several sinks on the same connection
                // point each get a different one.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_MouseDownDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Only a sink holding this exact delegate in its MouseDown field is removed; MouseMove and
        /// MouseUp sinks are untouched.
        /// </summary>
        public void remove_MouseDown(_IMappointCtrlEvents_MouseDownEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            if( cur.m_MouseDownDelegate != null && cur.
                                m_MouseDownDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // Release happens here only when this was the final sink of any
                                // event kind.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Every MouseMove handler adds a further connection that the control calls with every
        /// event the interface carries, not just MouseMove.
        /// </summary>
        public void add_MouseMove(_IMappointCtrlEvents_MouseMoveEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // The cookie is stored before the delegate, matching the order used by every add_
                // method.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_MouseMoveDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removal stops at the first match, so the rest of the list is never scanned after a hit.
        /// </summary>
        public void remove_MouseMove(_IMappointCtrlEvents_MouseMoveEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // The delegate equality test looks only at this sink's MouseMove
                            // field.
                            if( cur.m_MouseMoveDelegate != null && cur.
                                m_MouseMoveDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// As with all add_ methods, a null TheDelegate is stored as it is, and the resulting sink
        /// forwards nothing.
        /// </summary>
        public void add_MouseUp(_IMappointCtrlEvents_MouseUpEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // The cookie identifies this sink's connection for remove_MouseUp.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_MouseUpDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// If TheDelegate was never added, the loop runs through all count entries without a match
        /// and the list is left as it was.
        /// </summary>
        public void remove_MouseUp(_IMappointCtrlEvents_MouseUpEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            if( cur.m_MouseUpDelegate != null && cur.
                                m_MouseUpDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // Releasing the connection point here also means the next add_ of
                                // any event must call Init again before Advise.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// A ReadyStateChange handler gets its own sink and connection like every other event.
        /// </summary>
        public void add_ReadyStateChange(_IMappointCtrlEvents_ReadyStateChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                // 
                // If connection point object not defined, then 
                // initialize event delegation mechanism
                // 
                if( m_ConnectionPoint == null ) Init();
                // 
                // Create a new sink helper
                // 
                _IMappointCtrlEvents_SinkHelper EventSink = new _IMappointCtrlEvents_SinkHelper();
                int cookie = 0;
                // 
                // Request the connection point to announce events to the sink
                // 
                m_ConnectionPoint.Advise(EventSink, out cookie);
                // The cookie is kept on the sink, which is the only place the provider stores it.
                EventSink.m_dwCookie = cookie;
                // 
                // Set the sink's delegate
                // 
                EventSink.m_ReadyStateChangeDelegate = TheDelegate;
                // 
                // Save the sink
                // 
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// This searches the shared list for the first sink whose ReadyStateChange field equals
        /// TheDelegate.
        /// </summary>
        public void remove_ReadyStateChange(_IMappointCtrlEvents_ReadyStateChangeEventHandler
             TheDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if( m_aEventSinkHelpers != null )
                {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if( count > 0 )
                    {
                        do
                        {
                            _IMappointCtrlEvents_SinkHelper cur =
                                 (_IMappointCtrlEvents_SinkHelper) m_aEventSinkHelpers[i];
                            // The null test avoids calling Equals on sinks made for other events.
                            if( cur.m_ReadyStateChangeDelegate != null && cur.
                                m_ReadyStateChangeDelegate.Equals(TheDelegate) )
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(cur.m_dwCookie);
                                // count was read before removal, so 1 means this was the last sink
                                // and the connection point is released below.
                                if( count <= 1 )
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while( i < count );
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// a0 must implement IConnectionPointContainer, otherwise this cast throws
        /// InvalidCastException. No connection point is looked up here; that waits for the first
        /// add_ call.
        /// </summary>
        public _IMappointCtrlEvents_EventProvider(object a0)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer) a0;
        }
        /// <summary>
        /// Looks up the nonpublic instance method Finalize on the runtime type by reflection and
        /// invokes it. GC.SuppressFinalize then stops the garbage collector from running the
        /// finalizer again for this object.
        /// </summary>
        public void Dispose()
        {
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
} // end of MapPoint
