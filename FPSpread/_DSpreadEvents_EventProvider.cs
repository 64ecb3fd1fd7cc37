/*
 * Connects .NET delegates to the events of a COM control through the standard connection-point
 * protocol. Each add method takes a monitor lock on the provider, calls Init to look up the
 * connection point when none is held, advises a new sink helper and stores on it the returned
 * cookie and the one delegate it serves, then appends the helper to a list shared by every event.
 * Each remove method, under the same lock, finds the first helper whose slot for that event equals
 * the handler, removes it from the list and unadvises its cookie. When that helper was the last
 * one of any event, it also releases the connection point and nulls both fields, so the next add
 * starts again with Init. The constructor must run first because it stores the container that Init
 * queries. Dispose runs the finalization logic through reflection.
 */
namespace FPSpread
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    [ClassInterface(ClassInterfaceType.None), ComVisible(false)]
    internal sealed partial class _DSpreadEvents_EventProvider : System.IDisposable
    {
        /// <summary>
        /// Looks up the control's connection point for the event interface and starts an empty sink
        /// list. It runs only while m_ConnectionPoint is null, which means on the first
        /// subscription or on the first one after the last handler was removed.
        /// </summary>
        void Init()
        {
            // FindConnectionPoint hands its result back through an out parameter, so the local
            // receives the connection point before the field is set.
            IConnectionPoint    connectionPoint = null;
            // This is the interface ID of the event interface, given as the 16 raw bytes that
            // Guid(byte[]) requires. The control must expose a connection point for exactly this
            // ID, or FindConnectionPoint fails and nothing is subscribed.
            Guid                eventsIid = new System.Guid(new byte[] { 0xc5, 0x41, 0xf8, 0x41, 0x16, 0xae, 0xd5, 0x11, 0x88, 0x17, 0x0, 0x50, 0xda, 0x6e, 0xf5, 0xe5 });

            // The container came from the constructor and is kept for the object's whole life,
            // because this lookup runs again after every full release of the connection point.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsIid, out connectionPoint);
            // The field is written only after FindConnectionPoint returns. If the lookup throws,
            // the field stays null, so the add methods' null test runs Init again on the next
            // subscription.
            m_ConnectionPoint = connectionPoint;
            // The list is created together with the connection point, and the remove methods set
            // both to null at the same moment, so either both are set or both are null.
            m_aEventSinkHelpers = new ArrayList();
        }

#region _DSpreadEvents Members

        /// <summary>
        /// Subscribes one handler. Every call advises a new sink with its own cookie, even for a
        /// handler that was already added. Adding the same delegate twice leaves two sinks at the
        /// control, and two removals are needed.
        /// </summary>
        public void add_ScriptKeyUp(_DSpreadEvents_ScriptKeyUpEventHandler handler)
        {
            // Every add and remove method locks this same instance. The lazy Init, the Advise and
            // the list update therefore run as one step relative to every other subscription
            // change.
            System.Threading.Monitor.Enter(this);
            // The try opens only after Enter has returned. The finally therefore never calls Exit
            // for a lock this thread did not take, and Monitor.Exit would throw
            // SynchronizationLockException on a lock it does not own.
            try
            {
                // This is null after construction and again after the last handler of any event
                // was removed. In both cases the connection point has to be looked up before
                // Advise can be called.
                if (m_ConnectionPoint == null)
                {
                    // If the lookup inside Init throws, the exception leaves this method through
                    // the finally. The connection point stays null and the list is not created, so
                    // a later add simply tries the lookup again.
                    Init();
                }

                // Each call gets a new helper, which lets each subscription carry its own cookie.
                // Two adds that shared one helper would leave one cookie for two Advise calls.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                // Advise writes the cookie through its out parameter, so this zero is replaced
                // before anything reads it.
                int cookie = 0;
                // Advise runs before the helper enters the list. If it throws, the list never
                // holds an entry whose cookie was not issued.
                m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie is the only key Unadvise accepts, so it has to stay on the helper
                // until removal.
                helper.m_dwCookie = cookie;
                // Only this event's delegate slot is set. The remove methods find helpers by that
                // slot, so each helper serves exactly one event.
                helper.m_ScriptKeyUpDelegate = handler;
                // Helpers are appended, so the list keeps the order of adds across all events, and
                // the remove methods scan from index 0. Example: add KeyDown A, then ScriptKeyUp B
                // twice, gives [A, B1, B2]. Removing B then takes B1 at index 1 and leaves [A,
                // B2].
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                // Exit sits in finally so the lock is released even when Init or Advise throws.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Unsubscribes the first sink whose ScriptKeyUp delegate equals handler, then stops. A handler
        /// that was never added, or a null handler, matches nothing, and the call has no effect.
        /// </summary>
        public void remove_ScriptKeyUp(_DSpreadEvents_ScriptKeyUpEventHandler handler)
        {
            // The lock is taken before m_aEventSinkHelpers is read. An add on another thread
            // therefore cannot run Init or append while this scan indexes the list.
            System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last removal. Removing with
                // no subscriptions then returns without touching the control.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read before RemoveAt shrinks the list. The loop breaks right
                    // after a removal, so this old bound is never used to index the shorter list.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    // Example: with [A (KeyDown), B (ScriptKeyUp)] and handler B, i = 0 is skipped
                    // because A's ScriptKeyUp slot is null. At i = 1 the helper matches, and break
                    // ends the loop before the bound of 2 matters.
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        // Every add method in this class inserts a _DSpreadEvents_SinkHelper and
                        // nothing else, so this cast holds for each index.
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate.Equals compares target and method, so a new delegate built from
                        // the same method on the same object still matches. The null test skips
                        // helpers that serve other events.
                        if (helper.m_ScriptKeyUpDelegate != null && helper.m_ScriptKeyUpDelegate.Equals(handler))
                        {
                            // RemoveAt moves each later entry down one place. The loop breaks
                            // right after, so no index is read from the shifted list.
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Ends only this sink's subscription at the control, using the cookie
                            // from Advise. Sinks of other handlers keep receiving calls.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The list is shared by all events, so this count covers every handler
                            // of every event. Example: with 3 helpers the count is 3 and the
                            // connection point stays. With exactly 1, the list is now empty and
                            // the connection point is released.
                            if (cEventSinkHelpers == 1)
                            {
                                // Drops the runtime's reference to the connection point once no
                                // sink of any event is left. The next add looks it up again
                                // through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Once ReleaseComObject has dropped the runtime's reference, this
                                // wrapper may no longer be usable. Setting the field to null both
                                // stops later use and tells the next add to run Init.
                                m_ConnectionPoint = null;
                                // With both fields null, the next add runs Init and later removes
                                // return at once.
                                m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match, so one call undoes exactly one add,
                            // even when the same handler was added several times.
                            break;
                        }
                    }
                }

            }
            finally
            {
                // The finally also runs when Unadvise or ReleaseComObject throws, so a failed
                // removal does not leave the provider locked for every later add and remove.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds one OLECompleteDrag handler on a sink and cookie of its own. The connection point
        /// is looked up first if none is held.
        /// </summary>
        public void add_OLECompleteDrag(_DSpreadEvents_OLECompleteDragEventHandler handler)
        {
            // Every add and remove locks this same provider object. Subscriptions to different
            // events are therefore serialized with each other, not only with those of
            // OLECompleteDrag.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs here when the provider is new or when a removal has just released
                    // the connection point. In both cases the list is null too, and Init creates
                    // both.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The new helper is registered as the sink at the control's connection point. A
                // failing HRESULT from Advise surfaces as an exception, and then the helper never
                // reaches the list.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OLECompleteDragDelegate = handler;
                // The helper enters the list only after its cookie and delegate are set, so a
                // remove scan never sees a half-filled entry.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first sink whose OLECompleteDrag delegate equals handler and unadvises its cookie.
        /// If that sink was the last one for any event, the connection point is released too.
        /// </summary>
        public void remove_OLECompleteDrag(_DSpreadEvents_OLECompleteDragEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: with three helpers in the list this reads 3. If the OLECompleteDrag
                    // match sits at index 2, the loop reaches it before the bound runs out.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The null test comes first, so helpers of other events are skipped
                        // without calling Equals. Delegate.Equals(null) returns false, so a null
                        // handler matches nothing.
                        if (helper.m_OLECompleteDragDelegate != null && helper.m_OLECompleteDragDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie is the key that Advise returned when this helper was
                            // subscribed, so only this helper's subscription ends.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 before removal means this was the only sink left of any
                            // event.
                            if (cEventSinkHelpers == 1)
                            {
                                // ReleaseComObject decrements the runtime wrapper's reference
                                // count for the connection point. The container field keeps its
                                // own reference, so a later Init can look the connection point up
                                // again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Without this break a second OLECompleteDrag helper equal to handler
                            // could also be removed, and the loop would then index the shrunk list
                            // with the old bound.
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
        /// Adds an OLEDragDrop handler. Each call advises a separate sink, so duplicate adds give
        /// duplicate subscriptions.
        /// </summary>
        public void add_OLEDragDrop(_DSpreadEvents_OLEDragDropEventHandler handler)
        {
            // Enter sits outside the try. If it throws, there is no lock to release and the
            // finally never runs.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // A call to Init here can follow an earlier full release, so the control may
                    // hand back the connection point again as a fresh object.
                    Init();
                }

                // The helper is created before Advise because Advise needs the sink object that
                // the connection point will hold.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Assigning the OLEDragDrop slot marks this helper as belonging to OLEDragDrop.
                // remove_OLEDragDrop looks only at this slot.
                helper.m_OLEDragDropDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLEDragDrop subscription matching handler. Null or unknown handlers leave
        /// everything unchanged.
        /// </summary>
        public void remove_OLEDragDrop(_DSpreadEvents_OLEDragDropEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count covers helpers of every event, not just OLEDragDrop. Example: two
                    // KeyDown helpers and one OLEDragDrop helper give 3.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate.Equals compares invocation lists, so a combined delegate only
                        // matches an equal combined delegate, not one of its parts.
                        if (helper.m_OLEDragDropDelegate != null && helper.m_OLEDragDropDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with [X (OLEDragDrop)] the count read was 1, so removing X
                            // empties the list and the connection point is released. With [X, Y]
                            // the count is 2 and it is kept.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Leaving after one match means two adds of the same OLEDragDrop
                            // delegate need two calls here.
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
        /// Adds an OLEDragOver handler on a new sink. Init runs first when the connection point was
        /// released or never fetched.
        /// </summary>
        public void add_OLEDragOver(_DSpreadEvents_OLEDragOverEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The connection point, not the list, is tested here. Init sets both together and
                // the remove methods clear both together, so either test would agree.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise may throw. The helper created just above is then dropped, and the list
                // and the connection point stay as they were.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OLEDragOverDelegate = handler;
                // Helpers are appended at the end. The remove methods scan from index 0, so the
                // oldest equal OLEDragOver subscription is removed first.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                // Exit runs whether the add succeeded or not, so one failed Advise does not block
                // other threads' subscriptions.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLEDragOver subscription for handler. The connection point is released only when
        /// no sink of any event remains.
        /// </summary>
        public void remove_OLEDragOver(_DSpreadEvents_OLEDragOverEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last removal. The method
                // then does nothing and never reaches m_ConnectionPoint, which is null at those
                // times too.
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        // Every entry is a _DSpreadEvents_SinkHelper, because the add methods are
                        // the only code here that inserts into the list.
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (helper.m_OLEDragOverDelegate != null && helper.m_OLEDragOverDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count taken before RemoveAt is compared, so 1 means the list has
                            // just become empty.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // With the field null, the next add of any event runs Init, and
                                // removals before then return at the list null test.
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds an OLEGiveFeedback handler on its own sink. The cookie it gets back is the key for
        /// its later removal.
        /// </summary>
        public void add_OLEGiveFeedback(_DSpreadEvents_OLEGiveFeedbackEventHandler handler)
        {
            // The lock object is the provider itself, the same one that every add and remove
            // method of every event locks.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Each add, even of a delegate that is already subscribed, creates a new helper
                // and so a new subscription at the control.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The out parameter receives the cookie the connection point issued for this sink.
                // remove_OLEGiveFeedback later passes it to Unadvise.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OLEGiveFeedbackDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                // The lock is released in finally, so an exception from Init, Advise or the list
                // does not keep other threads waiting forever.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first OLEGiveFeedback sink whose delegate equals handler. A second identical
        /// handler stays subscribed until a second call.
        /// </summary>
        public void remove_OLEGiveFeedback(_DSpreadEvents_OLEGiveFeedbackEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // This bound is fixed for the whole loop. That is safe only because the loop
                    // leaves right after it removes an entry.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A new delegate built from the same method and target as the added one
                        // matches here, because Delegate.Equals compares the target and the
                        // method.
                        if (helper.m_OLEGiveFeedbackDelegate != null && helper.m_OLEGiveFeedbackDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Only the matched helper's subscription ends. Other helpers keep
                            // their cookies and stay subscribed at the control.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Example: after two adds of handler H the list holds [H1, H2]. The
                            // first call removes H1 at index 0 and stops, and a second call is
                            // needed for H2.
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
        /// Adds an OLESetData handler. If Advise fails, nothing enters the sink list.
        /// </summary>
        public void add_OLESetData(_DSpreadEvents_OLESetDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Init runs only while m_ConnectionPoint is null, so one lookup serves all later
                // subscriptions of every event until a full release.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise comes before the delegate is stored and before the list grows. An
                // exception here therefore leaves no trace in the provider's state.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only the OLESetData slot is set on this helper, so each entry in the list
                // belongs to exactly one event.
                helper.m_OLESetDataDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLESetData subscription for handler. Removing before any add returns at once,
        /// because the list is null.
        /// </summary>
        public void remove_OLESetData(_DSpreadEvents_OLESetDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // When nothing is subscribed this test fails, and the method only takes and
                // releases the lock.
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        // The helper is read by index, because the loop may remove one entry by
                        // index.
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (helper.m_OLESetDataDelegate != null && helper.m_OLESetDataDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: two OLESetData helpers give a count of 2. Removing one of
                            // them leaves the other and keeps the connection point, and removing
                            // the second, with a count of 1, releases it.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release comes after Unadvise, because Unadvise still needs
                                // the connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds an OLEStartDrag handler. It takes the same instance lock as every other add and
        /// remove.
        /// </summary>
        public void add_OLEStartDrag(_DSpreadEvents_OLEStartDragEventHandler handler)
        {
            // All event subscriptions share this one lock, so two threads adding OLEStartDrag and
            // Click at the same time run one after the other.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // If the container has no connection point for the event ID,
                    // FindConnectionPoint fails inside Init, and this add throws without
                    // subscribing anything.
                    Init();
                }

                // A fresh helper, not a shared one, so this subscription's cookie and delegate
                // live apart from all others.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OLEStartDragDelegate = handler;
                // The list grows by one entry for each successful add, so its count equals the
                // number of live subscriptions across all events.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLEStartDrag subscription for handler. The search runs over the helpers of all
        /// events and skips those whose OLEStartDrag slot is empty.
        /// </summary>
        public void remove_OLEStartDrag(_DSpreadEvents_OLEStartDragEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is taken once. The loop then checks at most that many helpers of
                    // any event, looking for an OLEStartDrag match.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Helpers of other events have a null OLEStartDrag slot and fail the first
                        // half of the test, so no Equals call is made on them.
                        if (helper.m_OLEStartDragDelegate != null && helper.m_OLEStartDragDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise stops the control from calling this helper for the cookie
                            // that Advise returned when it was added.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The released wrapper is not kept. The next add gets a new
                                // reference through Init and the container.
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a BeforeUserSort handler on a new sink with its own cookie.
        /// </summary>
        public void add_BeforeUserSort(_DSpreadEvents_BeforeUserSortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Example: after the last handler of any event was removed this is null again, so
                // a BeforeUserSort add at that point runs Init before Advise.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                // The cookie comes back through the out parameter and identifies this one
                // subscription at the connection point.
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The remove methods find helpers by this slot. Other slots on this helper stay
                // unset by this method, so other events' removals pass it over.
                helper.m_BeforeUserSortDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first BeforeUserSort sink that equals handler. If it was the only sink of any
        /// event, the connection point and the list are both dropped.
        /// </summary>
        public void remove_BeforeUserSort(_DSpreadEvents_BeforeUserSortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Removing BeforeUserSort before any add, or after everything was removed, meets a
                // null list and returns without touching the control.
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The test is on the BeforeUserSort slot only. A helper added for another
                        // event with the same delegate object is not matched here.
                        if (helper.m_BeforeUserSortDelegate != null && helper.m_BeforeUserSortDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count was read before RemoveAt, so this test asks whether the
                            // list held only this helper.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Exactly one helper is removed per call, even if several
                            // BeforeUserSort helpers hold equal delegates.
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
        /// Adds an AfterUserSort handler. The connection point is fetched lazily here when none is
        /// held.
        /// </summary>
        public void add_AfterUserSort(_DSpreadEvents_AfterUserSortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init creates the list and looks up the connection point in one step, so the
                    // Add call below always finds a list.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If the connection point refuses the sink, Advise throws, the new helper is
                // dropped and the finally releases the lock.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_AfterUserSortDelegate = handler;
                // The entry goes at the end of the list, after any helpers of other events that
                // are already there.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one AfterUserSort subscription for handler. A handler built from the same method and
        /// target also matches, through Delegate.Equals.
        /// </summary>
        public void remove_AfterUserSort(_DSpreadEvents_AfterUserSortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [A (Click), B (AfterUserSort), C (AfterUserSort)] gives a count of
                    // 3. A matching handler for B is found at index 1.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        // The cast is needed because the list is a non-generic ArrayList, which
                        // returns object.
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (helper.m_AfterUserSortDelegate != null && helper.m_AfterUserSortDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 means the list is now empty. Both fields are then
                            // cleared together, so either both are null or both are set.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }

            }
            finally
            {
                // Exit in finally pairs with the Enter before the try, so each path out of this
                // method releases the lock once.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a KeyDown handler. Every add gets a separate sink, even for a delegate that is
        /// already subscribed.
        /// </summary>
        public void add_KeyDown(_DSpreadEvents_KeyDownEventHandler handler)
        {
            // The lock covers the whole sequence of null test, Init, Advise and Add. Two threads
            // therefore cannot both see a null connection point and both run Init.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // One helper stands for one KeyDown subscription. Its cookie and delegate are set
                // below before it joins the list.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The delegate is stored after Advise has succeeded and is used by remove_KeyDown
                // to find this helper.
                helper.m_KeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one KeyDown subscription for handler, stopping at the first match. Unknown handlers
        /// change nothing.
        /// </summary>
        public void remove_KeyDown(_DSpreadEvents_KeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The bound is fixed before the loop. The method breaks right after RemoveAt,
                    // so the bound never runs past the shrunk list.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: if handler H was added once to KeyDown and once to KeyUp, this
                        // test matches only the helper whose KeyDown slot holds H.
                        if (helper.m_KeyDownDelegate != null && helper.m_KeyDownDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie was saved on the helper by add_KeyDown. Passing it here
                            // ends that subscription at the control.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Dropping the list together with the connection point keeps both
                                // fields null at once, which is the state the add methods test
                                // for.
                                m_aEventSinkHelpers = null;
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
        /// Adds a KeyPress handler on its own sink and cookie.
        /// </summary>
        public void add_KeyPress(_DSpreadEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is skipped while a connection point is held, so adds after the first
                    // one for any event reuse the same one.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise is the step that can fail at the control. Everything that changes the
                // provider's own state comes after it.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyPressDelegate = handler;
                // Example: the list [A] becomes [A, K] after this add of KeyPress handler K, and
                // its count rises from 1 to 2.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first KeyPress sink matching handler. The connection point stays while helpers of
        /// other events remain.
        /// </summary>
        public void remove_KeyPress(_DSpreadEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read while the lock is held, so no add or remove on another
                    // thread can change it during the scan.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A null KeyPress handler fails Equals against every stored delegate, so
                        // removing null changes nothing.
                        if (helper.m_KeyPressDelegate != null && helper.m_KeyPressDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // When other helpers remain, the count was above 1 and the connection
                            // point stays held for them.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // After one removal the loop stops, so a second equal KeyPress helper
                            // stays subscribed.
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
        /// Adds a KeyUp handler. Its cookie is saved on the helper so the same sink can later be
        /// unadvised.
        /// </summary>
        public void add_KeyUp(_DSpreadEvents_KeyUpEventHandler handler)
        {
            // The provider locks itself, so every subscription change on this provider runs one at
            // a time.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                // The cookie variable is local. Only the copy stored on the helper below outlives
                // this call.
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie has to stay on the helper, because remove_KeyUp can only end the
                // subscription through Unadvise with this value.
                helper.m_dwCookie = cookie;
                helper.m_KeyUpDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one KeyUp subscription for handler. A null handler never matches, because of the null test
        /// on the stored delegate.
        /// </summary>
        public void remove_KeyUp(_DSpreadEvents_KeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // With the list null there is nothing to scan and the connection point is null
                // too, so the method returns at once.
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: with [K1 (KeyUp, handler H), K2 (KeyUp, handler G)], removing G
                        // skips K1 because H.Equals(G) is false and matches K2 at index 1.
                        if (helper.m_KeyUpDelegate != null && helper.m_KeyUpDelegate.Equals(handler))
                        {
                            // The helper is taken out of the list before Unadvise, and the local
                            // variable keeps it reachable for reading its cookie.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cEventSinkHelpers == 1)
                            {
                                // Releasing here pairs with the lookup in Init. The next KeyUp or
                                // other add looks the connection point up again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a MouseDown handler on a new sink. Init runs first if the connection point is null.
        /// </summary>
        public void add_MouseDown(_DSpreadEvents_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init also runs here after a full release, so subscribing again after
                    // removing everything works the same as the first time.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The helper becomes the sink at the connection point. The returned cookie is this
                // sink's key for Unadvise later.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseDownDelegate = handler;
                // Only a helper that Advise accepted is added, so every entry in the list has a
                // valid cookie to unadvise.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first MouseDown sink equal to handler. If it was the last sink overall, the next
        /// add looks up the connection point again.
        /// </summary>
        public void remove_MouseDown(_DSpreadEvents_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: helpers for MouseDown, MouseMove and MouseUp give a count of 3.
                    // Removing the MouseDown one leaves 2 and keeps the connection point.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The MouseDown slot is checked for null first, because helpers of other
                        // events leave it unset.
                        if (helper.m_MouseDownDelegate != null && helper.m_MouseDownDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The old count decides the release, not the current one. After
                            // RemoveAt the list is already shorter by one.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Clearing the field after the release is what makes the next
                                // add's null test run Init.
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a MouseMove handler. The lazy Init, the Advise and the list update all happen under
        /// the instance lock.
        /// </summary>
        public void add_MouseMove(_DSpreadEvents_MouseMoveEventHandler handler)
        {
            // Monitor.Enter blocks until the lock is free, so this add waits while another thread
            // is changing any subscription on this provider.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // A separate helper is used even if the same MouseMove handler was added before.
                // Each add becomes an independent subscription at the control.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // This slot is the only link from the helper back to the MouseMove handler.
                // remove_MouseMove compares against it.
                helper.m_MouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one MouseMove subscription for handler. Each added copy of the same handler needs its
        /// own removal.
        /// </summary>
        public void remove_MouseMove(_DSpreadEvents_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count includes helpers of all events, which is why it also decides
                    // whether the shared connection point can be released.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: handler H was added to MouseMove twice. Each call here finds
                        // the lower-indexed equal helper first, so two calls remove both.
                        if (helper.m_MouseMoveDelegate != null && helper.m_MouseMoveDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count of 1 is the only case that empties the list. Any larger
                            // count leaves other helpers in need of the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }

            }
            finally
            {
                // The lock is released on every path, including when no MouseMove helper matched
                // and nothing changed.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a MouseUp handler on its own sink and cookie.
        /// </summary>
        public void add_MouseUp(_DSpreadEvents_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init has to run before Advise, because Advise is a call on the connection
                    // point that Init looks up.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // An exception from Advise propagates to the caller of add_MouseUp after the
                // finally has released the lock.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseUpDelegate = handler;
                // The list keeps this helper so the cookie can be found later. Without the entry
                // the subscription could never be unadvised.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first MouseUp sink matching handler and unadvises it. The count taken before
        /// removal decides whether the connection point is released.
        /// </summary>
        public void remove_MouseUp(_DSpreadEvents_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // With the lock held the count stays valid for the whole loop, since no other
                    // thread can change the list meanwhile.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matching uses Delegate.Equals, not reference identity, so a separately
                        // built delegate for the same method and target also matches.
                        if (helper.m_MouseUpDelegate != null && helper.m_MouseUpDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: if [M (MouseUp)] was the whole list, the count read was 1,
                            // and removing M releases the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                // After this call the provider holds no runtime reference to the
                                // connection point until Init runs again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptCustomFunction handler. Duplicate adds create duplicate sinks at the
        /// control.
        /// </summary>
        public void add_ScriptCustomFunction(_DSpreadEvents_ScriptCustomFunctionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The connection point is fetched once and shared. A ScriptCustomFunction add
                // after other adds reuses it without a new lookup.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Each helper carries one delegate and one cookie, so removing one subscription
                // never affects another.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise gives the control the sink and returns the cookie that identifies this
                // subscription.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptCustomFunctionDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptCustomFunction subscription for handler. Calls with nothing subscribed
        /// return without effect.
        /// </summary>
        public void remove_ScriptCustomFunction(_DSpreadEvents_ScriptCustomFunctionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: a list of [A, B, C] gives a count of 3, and the loop checks indexes
                    // 0, 1 and 2 until a ScriptCustomFunction match.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A helper added for any other event has a null ScriptCustomFunction slot,
                        // so the null test passes over it.
                        if (helper.m_ScriptCustomFunctionDelegate != null && helper.m_ScriptCustomFunctionDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // When the count was 1 no helper of any event remains, and nothing
                            // else needs the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Breaking here means one call undoes exactly one add.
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
        /// Adds a ScriptDataFill handler on a new sink. The connection point is fetched first if
        /// none is held.
        /// </summary>
        public void add_ScriptDataFill(_DSpreadEvents_ScriptDataFillEventHandler handler)
        {
            // The same provider-wide lock used by all other events guards this add, so the shared
            // list is never changed by two threads at once.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The cookie is issued per Advise call, so duplicate ScriptDataFill adds get
                // different cookies.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptDataFillDelegate = handler;
                // Example: the list is [] right after Init, and [S] after this add of
                // ScriptDataFill handler S.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptDataFill sink equal to handler. Release happens only when it was the
        /// single remaining helper of any event.
        /// </summary>
        public void remove_ScriptDataFill(_DSpreadEvents_ScriptDataFillEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read once before the scan. It says how many helpers of all
                    // events existed when this remove began.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: with [P (ScriptDataFill, handler H)] and a call with H, index 0
                        // matches and the single helper is removed.
                        if (helper.m_ScriptDataFillDelegate != null && helper.m_ScriptDataFillDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise uses the cookie from the helper just removed, so the
                            // control stops calling that sink.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cEventSinkHelpers == 1)
                            {
                                // The release follows the Unadvise of the last sink, so the
                                // connection point is dropped only once it has no subscription
                                // left from this provider.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptDragDropBlock handler with a cookie of its own.
        /// </summary>
        public void add_ScriptDragDropBlock(_DSpreadEvents_ScriptDragDropBlockEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Only the first add, or the first after a full release, reaches Init. The
                    // others find m_ConnectionPoint already set.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If Advise succeeds the cookie is set. If it throws, nothing below this line runs
                // and the list is unchanged.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The ScriptDragDropBlock slot is set on this helper alone, and
                // remove_ScriptDragDropBlock finds it by that slot.
                helper.m_ScriptDragDropBlockDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptDragDropBlock subscription for handler. Helpers of other events are passed
        /// over, because their slot for this event is null.
        /// </summary>
        public void remove_ScriptDragDropBlock(_DSpreadEvents_ScriptDragDropBlockEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // A null list means no subscriptions exist. The remove then ends without any COM
                // call.
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: helpers [A (Click), D (ScriptDragDropBlock)] and handler equal
                        // to D's delegate: A fails the null test, and D matches at index 1.
                        if (helper.m_ScriptDragDropBlockDelegate != null && helper.m_ScriptDragDropBlockDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The connection point stays while other helpers remain, because each
                            // of them still holds an active cookie on it.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The search ends after one removal. A later equal ScriptDragDropBlock
                            // helper needs another call.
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
        /// Adds a ScriptLeaveCell handler. If Advise throws, the list stays as it was.
        /// </summary>
        public void add_ScriptLeaveCell(_DSpreadEvents_ScriptLeaveCellEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // After a release both fields are null, so this test and Init restore the
                // connection point and the empty list together.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the sink, and the cookie it returns is the only key to undo
                // this registration.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptLeaveCellDelegate = handler;
                // The helper goes into the list only after Advise has succeeded, so every stored
                // cookie was really issued.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptLeaveCell sink matching handler, then stops the search.
        /// </summary>
        public void remove_ScriptLeaveCell(_DSpreadEvents_ScriptLeaveCellEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count includes helpers of every event. Example: one ScriptLeaveCell
                    // helper and one LeaveCell helper give 2.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // ScriptLeaveCell and LeaveCell use different slots, so a handler removed
                        // from one event never removes the other.
                        if (helper.m_ScriptLeaveCellDelegate != null && helper.m_ScriptLeaveCellDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with only the ScriptLeaveCell helper left the count is 1,
                            // so the connection point is released after its Unadvise.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Clearing the list makes later removes return at once, before any
                                // indexing.
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptLeaveRow handler on a new sink.
        /// </summary>
        public void add_ScriptLeaveRow(_DSpreadEvents_ScriptLeaveRowEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is guarded by the null test, so it never replaces a connection point
                    // that live helpers still use.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: if the control issues cookie 7 for this sink, 7 is stored below and
                // remove_ScriptLeaveRow later passes 7 to Unadvise.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The delegate is stored on the helper after Advise has returned.
                helper.m_ScriptLeaveRowDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptLeaveRow subscription for handler. When the list had one entry, the
        /// connection point is released and both fields are set to null.
        /// </summary>
        public void remove_ScriptLeaveRow(_DSpreadEvents_ScriptLeaveRowEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Bounding the loop by this count works only because the loop stops right
                    // after one removal.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate.Equals is called on the stored delegate, which is known to be
                        // non-null, so the test never calls a method on null.
                        if (helper.m_ScriptLeaveRowDelegate != null && helper.m_ScriptLeaveRowDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Only when the list held exactly this helper are the connection point
                            // and the list dropped.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }

            }
            finally
            {
                // The lock is released even if no ScriptLeaveRow helper matched, so a remove that
                // finds nothing leaves no trace.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptPrintAbort handler. Each call advises separately, so the control may hold
        /// several sinks for one delegate.
        /// </summary>
        public void add_ScriptPrintAbort(_DSpreadEvents_ScriptPrintAbortEventHandler handler)
        {
            // Monitor.Enter(this) is re-entrant for the same thread, as monitors in .NET are.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Example: two adds of the same ScriptPrintAbort handler create two helpers, two
                // Advise calls and two cookies.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptPrintAbortDelegate = handler;
                // Each list entry is one subscription at the control, so removing it later needs
                // its own Unadvise.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptPrintAbort sink whose delegate equals handler. Unknown handlers leave
        /// the list unchanged.
        /// </summary>
        public void remove_ScriptPrintAbort(_DSpreadEvents_ScriptPrintAbortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The scan sees a stable list because every change to it happens under this
                    // same lock.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only the ScriptPrintAbort slot is compared. The first helper that holds
                        // an equal delegate there is the one removed.
                        if (helper.m_ScriptPrintAbortDelegate != null && helper.m_ScriptPrintAbortDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: [A (Click), P (ScriptPrintAbort)] gives a count of 2, so
                            // removing P keeps the connection point for A.
                            if (cEventSinkHelpers == 1)
                            {
                                // When this runs the list was just emptied and every sink was
                                // unadvised, so the connection point has no remaining use here.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptQueryAdvance handler on its own sink. Init runs first when the connection
        /// point is null.
        /// </summary>
        public void add_ScriptQueryAdvance(_DSpreadEvents_ScriptQueryAdvanceEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: a new provider has a null connection point, so the first add of any
                    // event, such as ScriptQueryAdvance, triggers Init.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The sink is advised before it is recorded. A failure leaves the list exactly as
                // before.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptQueryAdvanceDelegate = handler;
                // The helper joins the list shared by all events. The release test in the remove
                // methods counts every entry.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptQueryAdvance subscription for handler. The list is null when nothing is
        /// subscribed, and the call then does nothing.
        /// </summary>
        public void remove_ScriptQueryAdvance(_DSpreadEvents_ScriptQueryAdvanceEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // This is the number of helpers of all events. The loop will not look beyond
                    // it.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A helper matches only when its ScriptQueryAdvance slot is set and equal
                        // to the argument.
                        if (helper.m_ScriptQueryAdvanceDelegate != null && helper.m_ScriptQueryAdvanceDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // More than one helper before removal means at least one remains, and
                            // it still needs the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Without this break the loop would go on reading with the old count
                            // after RemoveAt.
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
        /// Adds a ScriptQueryData handler with a new sink and cookie.
        /// </summary>
        public void add_ScriptQueryData(_DSpreadEvents_ScriptQueryDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // A null connection point means there is no list either, so Init must run before
                // the Add below.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: after the connection point returns cookie C, the helper below stores C,
                // and remove_ScriptQueryData passes C to Unadvise.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // A helper holds one delegate only, so every entry in the list stands for exactly
                // one event and one handler.
                helper.m_ScriptQueryDataDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptQueryData sink matching handler. The connection point is kept while
        /// any other helper remains.
        /// </summary>
        public void remove_ScriptQueryData(_DSpreadEvents_ScriptQueryDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: if no helper has a ScriptQueryData slot, the loop runs this count
                    // of times without a match and the list is unchanged.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: a handler added to ScriptQueryData is not found by a
                        // ScriptQueryAdvance removal, because each test reads its own slot.
                        if (helper.m_ScriptQueryDataDelegate != null && helper.m_ScriptQueryDataDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count was read before RemoveAt, so a value of 1 means this
                            // helper was the last one.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Setting the field to null means a later add must look the
                                // connection point up again instead of using the released wrapper.
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptPrintMsgBox handler. It runs under the same lock as every other
        /// subscription change.
        /// </summary>
        public void add_ScriptPrintMsgBox(_DSpreadEvents_ScriptPrintMsgBoxEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs inside the lock, so two threads cannot both find a null connection
                    // point and both look it up.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If the control rejects the sink, the exception comes out of Advise and the lock
                // is released in the finally below.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptPrintMsgBoxDelegate = handler;
                // After this line the subscription is both advised and recorded, the state that
                // remove_ScriptPrintMsgBox expects.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptPrintMsgBox subscription for handler, matched with Delegate.Equals.
        /// </summary>
        public void remove_ScriptPrintMsgBox(_DSpreadEvents_ScriptPrintMsgBoxEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // With the list present, the count is at least 1. The remove methods null the
                    // list when it would become empty.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Two different handlers added to ScriptPrintMsgBox are told apart by
                        // Delegate.Equals, so only the matching one is removed.
                        if (helper.m_ScriptPrintMsgBoxDelegate != null && helper.m_ScriptPrintMsgBoxDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with helpers [X, Y] a match on X gives a count of 2, so Y
                            // keeps the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Stopping here keeps each call to exactly one removal.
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
        /// Adds a ScriptTextTipFetch handler on a separate sink.
        /// </summary>
        public void add_ScriptTextTipFetch(_DSpreadEvents_ScriptTextTipFetchEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs here only when no subscription of any event exists.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise hands the sink to the connection point and fills the cookie.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptTextTipFetchDelegate = handler;
                // The list order is the add order. The remove methods rely on it to remove the
                // oldest equal ScriptTextTipFetch helper first.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptTextTipFetch sink matching handler. A duplicate added earlier needs
        /// another call.
        /// </summary>
        public void remove_ScriptTextTipFetch(_DSpreadEvents_ScriptTextTipFetchEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: an empty-but-present list cannot happen here, since the last
                    // removal nulls it. So the loop runs at least once whenever it is reached.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Helpers of other events are skipped by the null test, so this loop may
                        // pass several entries before a ScriptTextTipFetch match.
                        if (helper.m_ScriptTextTipFetchDelegate != null && helper.m_ScriptTextTipFetchDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 before RemoveAt means the helper just removed was the
                            // only one of any event.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release happens after Unadvise, while the connection point
                                // is still in use for that last call.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptOLECompleteDrag handler. The connection point is looked up lazily when none
        /// is held.
        /// </summary>
        public void add_ScriptOLECompleteDrag(_DSpreadEvents_ScriptOLECompleteDragEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // After a full release, Init runs here and the provider is back in its fresh
                    // state, with an empty list and a connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: the first add after construction runs Init, then this Advise, and the
                // provider then holds one subscription.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The ScriptOLECompleteDrag slot is set, and remove_ScriptOLECompleteDrag compares
                // against it.
                helper.m_ScriptOLECompleteDragDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptOLECompleteDrag subscription for handler. When it was the last helper, the
        /// next add fetches the connection point again.
        /// </summary>
        public void remove_ScriptOLECompleteDrag(_DSpreadEvents_ScriptOLECompleteDragEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count also covers non-Script events such as OLECompleteDrag, since all
                    // of them share this one list.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A helper for OLECompleteDrag has a null ScriptOLECompleteDrag slot, so
                        // the two events are never confused.
                        if (helper.m_ScriptOLECompleteDragDelegate != null && helper.m_ScriptOLECompleteDragDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with only this helper left the count is 1, so the
                            // connection point and the list are both cleared.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // One matching helper is removed per call, and the scan ends here.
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
        /// Adds a ScriptOLEDragDrop handler on its own sink and cookie.
        /// </summary>
        public void add_ScriptOLEDragDrop(_DSpreadEvents_ScriptOLEDragDropEventHandler handler)
        {
            // The lock is taken on the provider instance, the same object every subscription
            // method of every event locks.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Every add creates its own helper object, even for the same ScriptOLEDragDrop
                // handler.
                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptOLEDragDropDelegate = handler;
                // Example: with [A] already present, this add makes [A, D], and removing D later
                // leaves [A] and keeps the connection point.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptOLEDragDrop sink equal to handler. A null handler matches nothing.
        /// </summary>
        public void remove_ScriptOLEDragDrop(_DSpreadEvents_ScriptOLEDragDropEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is stable during the loop because the list only changes under this
                    // lock.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: a null handler reaches Equals only on helpers with a
                        // ScriptOLEDragDrop delegate, and Equals(null) returns false for each, so
                        // nothing is removed.
                        if (helper.m_ScriptOLEDragDropDelegate != null && helper.m_ScriptOLEDragDropDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The release only happens once the removed helper was the list's
                            // single entry.
                            if (cEventSinkHelpers == 1)
                            {
                                // The wrapper's reference count drops here, and the field is
                                // cleared next so that it is not reused.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptOLEDragOver handler. Advise comes before the list update, so a failure adds
        /// nothing.
        /// </summary>
        public void add_ScriptOLEDragOver(_DSpreadEvents_ScriptOLEDragOverEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs before any Advise, because the connection point must exist for the
                    // call below.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The new helper is offered to the connection point. On success the cookie
                // identifies this one subscription.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptOLEDragOverDelegate = handler;
                // The list keeps every live helper, so each subscription can be found and
                // unadvised later.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptOLEDragOver subscription for handler and unadvises its cookie.
        /// </summary>
        public void remove_ScriptOLEDragOver(_DSpreadEvents_ScriptOLEDragOverEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [A (ScriptOLEDragOver), B (OLEDragOver)] gives a count of 2, and
                    // removing A leaves B subscribed.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // ScriptOLEDragOver and OLEDragOver keep separate slots, so this test
                        // never matches B's delegate.
                        if (helper.m_ScriptOLEDragOverDelegate != null && helper.m_ScriptOLEDragOverDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The connection point is released only when no sink of any event is
                            // left, so B still works after A is removed.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // After one removal the scan ends, so a duplicate ScriptOLEDragOver
                            // helper stays until the next call.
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
        /// Adds a ScriptOLEGiveFeedback handler with a fresh sink.
        /// </summary>
        public void add_ScriptOLEGiveFeedback(_DSpreadEvents_ScriptOLEGiveFeedbackEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // The null test and Init are inside the lock, so only one thread can run the
                    // lookup at a time.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise fails with an exception if the connection point refuses the sink, and
                // then no helper is recorded.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only this slot is set by this method, so this helper belongs to
                // ScriptOLEGiveFeedback alone.
                helper.m_ScriptOLEGiveFeedbackDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptOLEGiveFeedback sink matching handler. Release follows only when no
        /// helper of any event is left.
        /// </summary>
        public void remove_ScriptOLEGiveFeedback(_DSpreadEvents_ScriptOLEGiveFeedbackEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: a count of 4 lets the loop visit indexes 0 to 3 until a
                    // ScriptOLEGiveFeedback match.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only a non-null slot is compared, because helpers of other events leave
                        // this one unset.
                        if (helper.m_ScriptOLEGiveFeedbackDelegate != null && helper.m_ScriptOLEGiveFeedbackDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 means that after RemoveAt the list is empty, so both
                            // fields can be cleared.
                            if (cEventSinkHelpers == 1)
                            {
                                // From here until the next add the provider holds no connection
                                // point, and Init must run again to subscribe.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptOLEStartDrag handler. Duplicate adds are kept as separate subscriptions.
        /// </summary>
        public void add_ScriptOLEStartDrag(_DSpreadEvents_ScriptOLEStartDragEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is skipped while helpers exist, since the connection point is then
                    // already held.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: two adds of the same ScriptOLEStartDrag handler give two sinks with
                // different cookies, and both fire at the control.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptOLEStartDragDelegate = handler;
                // Appending records the subscription so a later remove can find its cookie.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptOLEStartDrag subscription for handler. With nothing subscribed, the call
        /// does nothing.
        /// </summary>
        public void remove_ScriptOLEStartDrag(_DSpreadEvents_ScriptOLEStartDragEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // When the count is 1 and the only helper belongs to another event, the loop
                    // finds no match and nothing changes.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality here means the same target and method, so handlers
                        // built separately from one method still match.
                        if (helper.m_ScriptOLEStartDragDelegate != null && helper.m_ScriptOLEStartDragDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The connection point stays as long as at least one other helper
                            // exists.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The break stops the scan at the first removed helper, so later
                            // indexes are never read from the shrunk list.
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
        /// Adds a ScriptBeforeUserSort handler on its own sink. Init runs first if needed.
        /// </summary>
        public void add_ScriptBeforeUserSort(_DSpreadEvents_ScriptBeforeUserSortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: if every other handler was removed earlier, this add of
                    // ScriptBeforeUserSort runs Init again to get a connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The cookie returned here is the value remove_ScriptBeforeUserSort later hands to
                // Unadvise.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptBeforeUserSortDelegate = handler;
                // The helper enters the shared list, so every remove method can see it, though
                // only remove_ScriptBeforeUserSort will match it.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptBeforeUserSort sink equal to handler, then stops.
        /// </summary>
        public void remove_ScriptBeforeUserSort(_DSpreadEvents_ScriptBeforeUserSortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [B (BeforeUserSort), S (ScriptBeforeUserSort)] gives a count of 2,
                    // and removing S matches only at index 1.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The BeforeUserSort helper at index 0 has a null ScriptBeforeUserSort
                        // slot and is passed over.
                        if (helper.m_ScriptBeforeUserSortDelegate != null && helper.m_ScriptBeforeUserSortDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Here the count of 2 keeps the connection point for the
                            // BeforeUserSort helper.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // After this the next add of any event runs Init, since the field
                                // is null.
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ScriptKeyDown handler with a new cookie.
        /// </summary>
        public void add_ScriptKeyDown(_DSpreadEvents_ScriptKeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init looks up the connection point through the container stored by the
                    // constructor.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise runs under the lock, so no removal can release the connection point
                // during this call.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The ScriptKeyDown slot ties this helper to ScriptKeyDown removals only.
                helper.m_ScriptKeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptKeyDown subscription for handler. The connection point stays while other
        /// helpers remain.
        /// </summary>
        public void remove_ScriptKeyDown(_DSpreadEvents_ScriptKeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: with only one ScriptKeyDown helper and one KeyDown helper, the
                    // count is 2 whichever one is removed.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // KeyDown and ScriptKeyDown use different slots, so removing from one
                        // never unsubscribes the other.
                        if (helper.m_ScriptKeyDownDelegate != null && helper.m_ScriptKeyDownDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Only when no other helper exists is the shared connection point
                            // released.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The loop stops after removing one ScriptKeyDown helper.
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
        /// Adds a ScriptKeyPress handler on a separate sink.
        /// </summary>
        public void add_ScriptKeyPress(_DSpreadEvents_ScriptKeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // A fresh provider, or one whose last handler was removed, reaches Init here.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: after this call the control holds one more sink for this provider,
                // keyed by the returned cookie.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ScriptKeyPressDelegate = handler;
                // Recording the helper after Advise means a failed Advise never leaves an entry
                // without a cookie.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptKeyPress sink matching handler. Unknown or null handlers have no
        /// effect.
        /// </summary>
        public void remove_ScriptKeyPress(_DSpreadEvents_ScriptKeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: if ScriptKeyPress and KeyPress each have one helper, the count is
                    // 2, and removing the ScriptKeyPress one keeps the connection point.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Each list entry is checked once, from index 0 up, until one with an
                        // equal ScriptKeyPress delegate is found.
                        if (helper.m_ScriptKeyPressDelegate != null && helper.m_ScriptKeyPressDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 means the list held only the helper being removed.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release ends this provider's use of the connection point
                                // until the next add looks it up again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds an Advance handler. The connection point is fetched lazily when none is held.
        /// </summary>
        public void add_Advance(_DSpreadEvents_AdvanceEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs here when no connection point is held, and it creates the empty
                    // list the Add below appends to.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the lock is still released and the list keeps the state it had
                // before this call.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_AdvanceDelegate = handler;
                // Example: with [A, B] already present, this Advance add makes [A, B, V], and
                // removing V later leaves [A, B].
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one Advance subscription for handler. If it was the only helper overall, the
        /// connection point is released.
        /// </summary>
        public void remove_Advance(_DSpreadEvents_AdvanceEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: three helpers give a count of 3, and the Advance helper, wherever
                    // it sits, is found by index.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The null test on the Advance slot filters out helpers of all other
                        // events.
                        if (helper.m_AdvanceDelegate != null && helper.m_AdvanceDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With a count above 1 the other helpers still need the connection
                            // point, so it stays.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Exactly one Advance helper is removed before the loop ends.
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
        /// Adds a BlockSelected handler on its own sink and cookie.
        /// </summary>
        public void add_BlockSelected(_DSpreadEvents_BlockSelectedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs once per lifetime of a connection point, and later adds skip it.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The out cookie identifies this BlockSelected subscription apart from all others
                // at the control.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // This is the slot remove_BlockSelected compares against.
                helper.m_BlockSelectedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first BlockSelected sink equal to handler. Each duplicate add needs its own
        /// removal.
        /// </summary>
        public void remove_BlockSelected(_DSpreadEvents_BlockSelectedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: a count of 1 with a single BlockSelected helper leads to a match at
                    // index 0 and a full release.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A different delegate for BlockSelected fails Equals, so that helper
                        // stays and the scan goes on.
                        if (helper.m_BlockSelectedDelegate != null && helper.m_BlockSelectedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count from before removal decides the release, so the newly
                            // empty list is detected.
                            if (cEventSinkHelpers == 1)
                            {
                                // After the release the field is cleared next, and Init must run
                                // before the next Advise.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ButtonClicked handler. It uses the instance lock shared by all subscription
        /// changes.
        /// </summary>
        public void add_ButtonClicked(_DSpreadEvents_ButtonClickedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // After a full release this runs Init again, giving the provider a connection
                    // point and an empty list.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // A ButtonClicked sink is advised even if an equal handler is already subscribed,
                // so it may fire twice.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ButtonClickedDelegate = handler;
                // The helper joins the list after its cookie and delegate are set, so no scan sees
                // it half filled.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ButtonClicked subscription for handler, matched by target and method.
        /// </summary>
        public void remove_ButtonClicked(_DSpreadEvents_ButtonClickedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: helpers for Click and ButtonClicked give 2, and removing
                    // ButtonClicked leaves Click subscribed.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only the ButtonClicked slot is compared, so the Click helper is passed
                        // over.
                        if (helper.m_ButtonClickedDelegate != null && helper.m_ButtonClickedDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: in the two-helper case the count is 2, so the connection
                            // point stays for the Click helper.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The break stops the scan once ButtonClicked has been removed.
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
        /// Adds a Change handler with a separate sink.
        /// </summary>
        public void add_Change(_DSpreadEvents_ChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is reached only while no connection point is held, and that happens
                    // only when no helper exists.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The Change sink is registered here. A refused sink throws and leaves the
                // provider unchanged.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ChangeDelegate = handler;
                // Example: the list [A] becomes [A, C] and a later remove_Change with C's delegate
                // removes index 1.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first Change sink matching handler. Removing with nothing subscribed returns at
        /// once.
        /// </summary>
        public void remove_Change(_DSpreadEvents_ChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count covers all events, so this method can detect when it removes the
                    // very last helper.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A Change handler equal to the stored one by target and method is
                        // removed, even if it is a different delegate instance.
                        if (helper.m_ChangeDelegate != null && helper.m_ChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: if the Change helper is the last in the list, the count
                            // read was 1, so the connection point goes too.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release runs after the Unadvise of the final sink.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a Click handler. Init runs first if the connection point is null.
        /// </summary>
        public void add_Click(_DSpreadEvents_ClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: Click is added first after construction, so this runs Init, and a
                    // DblClick add afterwards skips it.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The cookie for the Click sink comes from the connection point and is kept on the
                // helper.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only the Click slot is set, so remove_DblClick and the other removals skip this
                // helper.
                helper.m_ClickDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one Click subscription for handler. The connection point goes only with the last
        /// helper of any event.
        /// </summary>
        public void remove_Click(_DSpreadEvents_ClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [C (Click), D (DblClick)] gives 2, and remove_Click matches C at
                    // index 0.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Click and DblClick helpers are told apart by which slot is non-null.
                        if (helper.m_ClickDelegate != null && helper.m_ClickDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with only C left the count is 1, so removing it releases
                            // the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // After one removal the loop exits, leaving any later equal Click
                            // helper in place.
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
        /// Adds a ColWidthChange handler on its own sink.
        /// </summary>
        public void add_ColWidthChange(_DSpreadEvents_ColWidthChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Once a connection point is held it is reused, so Init does not run again for
                    // this add.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: a ColWidthChange add while three helpers exist gives a fourth cookie
                // and a list of 4.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ColWidthChangeDelegate = handler;
                // The list records the helper, so remove_ColWidthChange can find it and its
                // cookie.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ColWidthChange sink equal to handler, then stops the search.
        /// </summary>
        public void remove_ColWidthChange(_DSpreadEvents_ColWidthChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is the number of helpers of all events when the remove starts.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A helper matches when its ColWidthChange slot holds a delegate equal to
                        // the argument.
                        if (helper.m_ColWidthChangeDelegate != null && helper.m_ColWidthChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Only an emptied list causes the release. Otherwise the connection
                            // point is still needed.
                            if (cEventSinkHelpers == 1)
                            {
                                // Dropping the runtime reference here matches the lookup that Init
                                // made earlier.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a CustomFunction handler. A failed Advise leaves the list untouched.
        /// </summary>
        public void add_CustomFunction(_DSpreadEvents_CustomFunctionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is the only place the list is created, so this call must come before
                    // the Add below when no list exists.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: after this Advise the control holds one more sink. If it throws, the
                // count of sinks is unchanged.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The CustomFunction and ScriptCustomFunction slots are separate, and this sets
                // the first.
                helper.m_CustomFunctionDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one CustomFunction subscription for handler. A null handler never matches.
        /// </summary>
        public void remove_CustomFunction(_DSpreadEvents_CustomFunctionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: with one CustomFunction helper and one ScriptCustomFunction helper
                    // the count is 2.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The ScriptCustomFunction helper has a null CustomFunction slot, so it
                        // fails this test.
                        if (helper.m_CustomFunctionDelegate != null && helper.m_CustomFunctionDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // In the two-helper example the count is 2, so the connection point
                            // stays after this removal.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The scan ends after one removal, with the list one entry shorter.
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
        /// Adds a DataColConfig handler with a fresh cookie.
        /// </summary>
        public void add_DataColConfig(_DSpreadEvents_DataColConfigEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: on the first subscription of any event this runs Init, which
                    // creates an empty list and fetches the connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The cookie comes back from the connection point for this DataColConfig sink.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DataColConfigDelegate = handler;
                // The helper is added last, after Advise, the cookie and the delegate slot are all
                // done.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first DataColConfig sink matching handler, and releases the connection point if
        /// the list held only that one.
        /// </summary>
        public void remove_DataColConfig(_DSpreadEvents_DataColConfigEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // This count is fixed for the loop, and the loop ends right after any
                    // RemoveAt.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The DataColConfig slot is checked, so helpers of other events do not
                        // match.
                        if (helper.m_DataColConfigDelegate != null && helper.m_DataColConfigDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count above 1 means others remain, and the connection point stays.
                            if (cEventSinkHelpers == 1)
                            {
                                // Once the last sink was unadvised, the connection point is
                                // released and Init must run again later.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a DataFill handler. Duplicate adds advise duplicate sinks.
        /// </summary>
        public void add_DataFill(_DSpreadEvents_DataFillEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs only if no connection point is held, which means only if the list
                    // is null too.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Each DataFill add advises its own sink, so duplicate handlers are called once
                // per add.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Example: the DataFill and ScriptDataFill handlers of the same method sit on
                // separate helpers with separate slots.
                helper.m_DataFillDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one DataFill subscription for handler. Other events' helpers are skipped by the null
        /// test.
        /// </summary>
        public void remove_DataFill(_DSpreadEvents_DataFillEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: a count of 2 with [F (DataFill), S (ScriptDataFill)] means removing
                    // F keeps the connection point for S.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only the DataFill slot is compared, so S is skipped even if it holds an
                        // equal delegate.
                        if (helper.m_DataFillDelegate != null && helper.m_DataFillDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 means the removed helper was the only one, and both
                            // fields are cleared.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The loop stops after one DataFill helper is removed.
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
        /// Adds a DblClick handler on its own sink. The connection point is looked up when none is
        /// held.
        /// </summary>
        public void add_DblClick(_DSpreadEvents_DblClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: if all handlers were removed and DblClick is added next, this Init
                    // fetches a new connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The sink is advised and its cookie returned. Failure throws before any change to
                // the list.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DblClickDelegate = handler;
                // Entries are appended, so the oldest DblClick helper with an equal delegate is
                // the one found first.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first DblClick sink equal to handler. Unknown handlers leave everything as it was.
        /// </summary>
        public void remove_DblClick(_DSpreadEvents_DblClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is taken under the lock, so it matches the list for the whole
                    // scan.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: with two DblClick helpers for handlers H and G, removing G
                        // skips index 0 and matches index 1.
                        if (helper.m_DblClickDelegate != null && helper.m_DblClickDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Only the removal of the last helper of any event reaches the
                            // release.
                            if (cEventSinkHelpers == 1)
                            {
                                // ReleaseComObject drops the runtime reference, and the next two
                                // lines clear both fields.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a DragDropBlock handler with a separate sink and cookie.
        /// </summary>
        public void add_DragDropBlock(_DSpreadEvents_DragDropBlockEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is skipped when a connection point is held, since live helpers already
                    // depend on it.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: this DragDropBlock sink gets its own cookie even when a
                // ScriptDragDropBlock sink exists.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The DragDropBlock slot marks this helper for remove_DragDropBlock.
                helper.m_DragDropBlockDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one DragDropBlock subscription for handler. With nothing subscribed, the call does
        /// nothing.
        /// </summary>
        public void remove_DragDropBlock(_DSpreadEvents_DragDropBlockEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: one DragDropBlock and one ScriptDragDropBlock helper give 2, and
                    // removing either keeps the connection point.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Slots for other events are null on this helper, so their removals skip
                        // it, and this test skips theirs.
                        if (helper.m_DragDropBlockDelegate != null && helper.m_DragDropBlockDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 signals the last helper, and only then are the fields
                            // cleared.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // One DragDropBlock removal per call, and the loop ends here.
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
        /// Adds a DrawItem handler under the shared instance lock.
        /// </summary>
        public void add_DrawItem(_DSpreadEvents_DrawItemEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // The lookup runs once until a full release, and later DrawItem adds reuse the
                    // connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: a DrawItem add while a Click helper exists gives the list [Click,
                // DrawItem] and a second cookie.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DrawItemDelegate = handler;
                // The helper becomes findable by remove_DrawItem once it is in the list.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first DrawItem sink matching handler. The connection point stays while other
        /// helpers exist.
        /// </summary>
        public void remove_DrawItem(_DSpreadEvents_DrawItemEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The bound counts helpers of all events and is read while no other thread can
                    // change the list.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only a non-null DrawItem slot is compared, so the test never calls
                        // Equals on null.
                        if (helper.m_DrawItemDelegate != null && helper.m_DrawItemDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: in [Click, DrawItem] removing DrawItem sees a count of 2,
                            // so the connection point stays for Click.
                            if (cEventSinkHelpers == 1)
                            {
                                // Release happens only for the last helper, so no live sink loses
                                // its connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds an EditError handler. Init runs lazily if needed.
        /// </summary>
        public void add_EditError(_DSpreadEvents_EditErrorEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs if the previous subscriptions were all removed or none were made
                    // yet.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the EditError handler is not subscribed and the list is
                // unchanged.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The EditError slot is set here and nowhere else on this helper.
                helper.m_EditErrorDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one EditError subscription for handler. A second identical add stays until removed
        /// again.
        /// </summary>
        public void remove_EditError(_DSpreadEvents_EditErrorEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: a list of [E1, E2], both EditError with the same handler, gives a
                    // count of 2. The call removes E1 and leaves E2 subscribed.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate.Equals matches E1 first because the scan starts at index 0.
                        if (helper.m_EditErrorDelegate != null && helper.m_EditErrorDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // In the two-helper example the count is 2, so the connection point is
                            // kept for E2.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The loop stops after E1, which is why E2 needs another call.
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
        /// Adds an EditMode handler on its own sink.
        /// </summary>
        public void add_EditMode(_DSpreadEvents_EditModeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs before Advise here only when the provider has no connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: an EditMode add returns cookie K, which is stored on the helper so
                // remove_EditMode can later unadvise K.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_EditModeDelegate = handler;
                // Adding the helper to the list completes the subscription record.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first EditMode sink equal to handler. Release follows only when it was the last
        /// helper of any event.
        /// </summary>
        public void remove_EditMode(_DSpreadEvents_EditModeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count covers helpers of all events, and a value of 1 here can only mean
                    // this method removes the last one.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // EditMode and EditError keep separate slots, so one handler used for both
                        // is removed from each separately.
                        if (helper.m_EditModeDelegate != null && helper.m_EditModeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With a count of 1 the list has become empty, so the connection point
                            // is no longer needed.
                            if (cEventSinkHelpers == 1)
                            {
                                // The released reference is replaced with null next, so Init runs
                                // on the next add.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds an EnterRow handler with a new cookie.
        /// </summary>
        public void add_EnterRow(_DSpreadEvents_EnterRowEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // The connection point found by Init is shared by EnterRow and every other
                    // event's helpers.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise is the only step that contacts the control, and it happens before the
                // provider's state changes.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Example: if EnterRow and LeaveRow both get handler H, each add sets its own slot
                // on its own helper.
                helper.m_EnterRowDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one EnterRow subscription for handler. A null handler matches nothing.
        /// </summary>
        public void remove_EnterRow(_DSpreadEvents_EnterRowEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [R (EnterRow), L (LeaveRow)] gives a count of 2. remove_EnterRow
                    // matches R only.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A null EnterRow argument never equals a stored delegate, so such a call
                        // changes nothing.
                        if (helper.m_EnterRowDelegate != null && helper.m_EnterRowDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Only the last remaining helper triggers the release of the shared
                            // connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // After one EnterRow removal the loop ends.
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
        /// Adds a LeaveCell handler. Advise precedes the list update.
        /// </summary>
        public void add_LeaveCell(_DSpreadEvents_LeaveCellEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init restores both fields together when neither is held.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: the control issues a cookie for this LeaveCell sink, and the helper
                // keeps it until remove_LeaveCell uses it.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_LeaveCellDelegate = handler;
                // The helper joins the shared list. Its position there depends on the order of all
                // adds.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first LeaveCell sink matching handler, then stops.
        /// </summary>
        public void remove_LeaveCell(_DSpreadEvents_LeaveCellEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [C (LeaveCell), S (ScriptLeaveCell)] gives a count of 2, and
                    // removing C leaves S and the connection point.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The LeaveCell slot is compared, so ScriptLeaveCell helpers are skipped.
                        if (helper.m_LeaveCellDelegate != null && helper.m_LeaveCellDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // When C was the only helper, the count is 1 and the connection point
                            // is released.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release follows the Unadvise of the last sink, and the
                                // fields are cleared next.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a LeaveRow handler on a separate sink.
        /// </summary>
        public void add_LeaveRow(_DSpreadEvents_LeaveRowEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs here only if no helper of any event exists.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise can throw, and then the new helper is dropped and the list stays
                // unchanged.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only the LeaveRow slot is set, so LeaveRow removals are the only ones that match
                // this helper.
                helper.m_LeaveRowDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one LeaveRow subscription for handler. If the list had one entry, both fields become
        /// null afterwards.
        /// </summary>
        public void remove_LeaveRow(_DSpreadEvents_LeaveRowEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: a single LeaveRow helper gives a count of 1, the only case in which
                    // this method clears both fields.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The null test keeps Equals from being called on helpers that serve other
                        // events.
                        if (helper.m_LeaveRowDelegate != null && helper.m_LeaveRowDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With more than one helper before removal the connection point stays
                            // held.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The search stops after one LeaveRow removal.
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
        /// Adds a PrintAbort handler. The connection point is fetched first when none is held.
        /// </summary>
        public void add_PrintAbort(_DSpreadEvents_PrintAbortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: after construction PrintAbort is the first add, so this call runs
                    // Init.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The sink is registered for PrintAbort, and its cookie is returned through the
                // out parameter.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PrintAbortDelegate = handler;
                // PrintAbort and ScriptPrintAbort helpers live in the same list, told apart by
                // their slots.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first PrintAbort sink equal to handler. Removing with nothing subscribed has no
        /// effect.
        /// </summary>
        public void remove_PrintAbort(_DSpreadEvents_PrintAbortEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count read here covers the PrintAbort and ScriptPrintAbort helpers
                    // alike.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Example: the ScriptPrintAbort helper's PrintAbort slot is null, so it
                        // fails this test even for the same handler.
                        if (helper.m_PrintAbortDelegate != null && helper.m_PrintAbortDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 here means the PrintAbort helper was the only one left.
                            if (cEventSinkHelpers == 1)
                            {
                                // The released connection point is not reused, and Init fetches a
                                // new reference on the next add.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a QueryAdvance handler with its own sink and cookie.
        /// </summary>
        public void add_QueryAdvance(_DSpreadEvents_QueryAdvanceEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs inside the lock, so no other thread sees the list missing while
                    // the connection point is set.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: two QueryAdvance adds of handler H give two cookies and two helpers,
                // and each needs its own remove.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The slot is what remove_QueryAdvance compares, so it must be set before the
                // helper enters the list.
                helper.m_QueryAdvanceDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one QueryAdvance subscription for handler. The connection point is kept while other
        /// helpers remain.
        /// </summary>
        public void remove_QueryAdvance(_DSpreadEvents_QueryAdvanceEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The loop is bounded by the count of all helpers, taken before any removal.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A helper matches only if its QueryAdvance delegate is set and equal to
                        // the argument.
                        if (helper.m_QueryAdvanceDelegate != null && helper.m_QueryAdvanceDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with two helpers for H, the first remove sees a count of 2
                            // and keeps the connection point for the second.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Stopping here leaves the second QueryAdvance helper in place.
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
        /// Adds a QueryData handler. Duplicate adds remain separate subscriptions.
        /// </summary>
        public void add_QueryData(_DSpreadEvents_QueryDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is only reached while nothing is subscribed for any event.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If the control refuses the sink, Advise throws and the provider's state is left
                // untouched.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_QueryDataDelegate = handler;
                // Example: the list grows from n to n + 1 entries, and the new QueryData helper
                // sits at index n.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first QueryData sink matching handler. Unknown handlers change nothing.
        /// </summary>
        public void remove_QueryData(_DSpreadEvents_QueryDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // A null list means nothing is subscribed, and the call ends after taking and
                    // releasing the lock.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The QueryData slot is compared, so the ScriptQueryData helpers are never
                        // removed here.
                        if (helper.m_QueryDataDelegate != null && helper.m_QueryDataDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: a count of 3 before removal leaves 2 helpers, so the
                            // connection point stays.
                            if (cEventSinkHelpers == 1)
                            {
                                // This only runs after the last sink has been unadvised, so no
                                // sink of this provider still uses the connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a RightClick handler under the shared lock.
        /// </summary>
        public void add_RightClick(_DSpreadEvents_RightClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is the first step after a full release, so RightClick subscriptions
                    // work again after everything was removed.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: RightClick and Click handlers get separate sinks and cookies, even when
                // they share one delegate.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The RightClick slot is set, and remove_Click will not match this helper.
                helper.m_RightClickDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one RightClick subscription for handler, compared with Delegate.Equals.
        /// </summary>
        public void remove_RightClick(_DSpreadEvents_RightClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is fixed while the lock is held and covers every event's helpers.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate.Equals matches separately built delegates for the same method
                        // and target, as well as the same instance.
                        if (helper.m_RightClickDelegate != null && helper.m_RightClickDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with [Click, RightClick] the count is 2, so removing
                            // RightClick keeps the connection point.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The loop ends after one RightClick helper is removed.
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
        /// Adds a RowHeightChange handler on a new sink.
        /// </summary>
        public void add_RowHeightChange(_DSpreadEvents_RowHeightChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // A held connection point is reused, so Init runs only for the first
                    // subscription or after a full release.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The cookie returned for this RowHeightChange sink is unique to this
                // subscription.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_RowHeightChangeDelegate = handler;
                // Example: with [ColWidthChange] already present this add makes [ColWidthChange,
                // RowHeightChange].
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first RowHeightChange sink equal to handler. The last helper overall takes the
        /// connection point with it.
        /// </summary>
        public void remove_RowHeightChange(_DSpreadEvents_RowHeightChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: in [ColWidthChange, RowHeightChange] the count is 2, and the
                    // RowHeightChange match is at index 1.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The ColWidthChange helper has a null RowHeightChange slot and is
                        // skipped.
                        if (helper.m_RowHeightChangeDelegate != null && helper.m_RowHeightChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Only a count of 1 leads to the release, and here it is 2, so the
                            // connection point stays.
                            if (cEventSinkHelpers == 1)
                            {
                                // When reached, this runs after the last Unadvise, and the fields
                                // are cleared right after.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a SelChange handler. Init runs lazily when needed.
        /// </summary>
        public void add_SelChange(_DSpreadEvents_SelChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs while both fields are null and sets them both.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: a SelChange add while the control rejects sinks throws here, and the
                // list keeps its old count.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The SelChange slot is the only one set by this method, so remove_SelChange is
                // the only removal that can match.
                helper.m_SelChangeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one SelChange subscription for handler. A null handler never matches.
        /// </summary>
        public void remove_SelChange(_DSpreadEvents_SelChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count covers every helper, which lets this method tell when it removes
                    // the last one.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A SelChange helper matches only with an equal delegate, so another
                        // handler's helper stays.
                        if (helper.m_SelChangeDelegate != null && helper.m_SelChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with only the SelChange helper left, the count is 1, and
                            // the connection point is released.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The scan ends after one removal.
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
        /// Adds a TopLeftChange handler with its own cookie.
        /// </summary>
        public void add_TopLeftChange(_DSpreadEvents_TopLeftChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // The lookup runs once and its result is shared, so a TopLeftChange add right
                    // after another add reuses it.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: if Advise returns cookie 12 for this sink, the helper stores 12, and
                // remove_TopLeftChange passes 12 to Unadvise.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_TopLeftChangeDelegate = handler;
                // Appending keeps the helper until remove_TopLeftChange takes it out.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first TopLeftChange sink matching handler, then stops.
        /// </summary>
        public void remove_TopLeftChange(_DSpreadEvents_TopLeftChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: three helpers of other events plus one TopLeftChange helper give a
                    // count of 4.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // In that example the three other helpers fail the null test and the
                        // TopLeftChange helper is matched.
                        if (helper.m_TopLeftChangeDelegate != null && helper.m_TopLeftChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 4 keeps the connection point, since three helpers remain.
                            if (cEventSinkHelpers == 1)
                            {
                                // Release runs only when the list held this helper alone, so no
                                // other sink loses its connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a UserFormulaEntered handler on a separate sink.
        /// </summary>
        public void add_UserFormulaEntered(_DSpreadEvents_UserFormulaEnteredEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs when the provider holds no connection point, as after construction
                    // or after a full release.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the UserFormulaEntered sink and returns its cookie. On failure
                // nothing is recorded.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Example: a UserFormulaEntered handler stored here is found by
                // remove_UserFormulaEntered through Delegate.Equals.
                helper.m_UserFormulaEnteredDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one UserFormulaEntered subscription for handler. With nothing subscribed, the call
        /// returns at once.
        /// </summary>
        public void remove_UserFormulaEntered(_DSpreadEvents_UserFormulaEnteredEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read once, under the lock, before the loop starts.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only the UserFormulaEntered slot is tested, so no helper of another
                        // event matches.
                        if (helper.m_UserFormulaEnteredDelegate != null && helper.m_UserFormulaEnteredDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // If the list held more than this helper, the connection point stays
                            // for the rest.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // After the first UserFormulaEntered match the loop ends, so equal
                            // duplicates stay.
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
        /// Adds a VirtualClearData handler. Each add advises its own sink.
        /// </summary>
        public void add_VirtualClearData(_DSpreadEvents_VirtualClearDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: when VirtualClearData is the only event used, its first add runs
                    // Init and its last remove releases the connection point.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Every add advises anew, so duplicate VirtualClearData handlers mean duplicate
                // sinks at the control.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_VirtualClearDataDelegate = handler;
                // The list is where removal later finds this helper's cookie.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first VirtualClearData sink equal to handler. The connection point is released
        /// only if no other helper remains.
        /// </summary>
        public void remove_VirtualClearData(_DSpreadEvents_VirtualClearDataEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: one VirtualClearData helper gives a count of 1, so a matching
                    // remove clears both fields.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The VirtualClearData slot is compared only when it is non-null, so
                        // Equals is never called on null.
                        if (helper.m_VirtualClearDataDelegate != null && helper.m_VirtualClearDataDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // When the list had other helpers, the count is above 1 and the
                            // connection point stays.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release matches the single lookup made by Init for this
                                // connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a PrintMsgBox handler. The connection point is fetched when none is held.
        /// </summary>
        public void add_PrintMsgBox(_DSpreadEvents_PrintMsgBoxEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init is skipped while a connection point is held, which is whenever any
                    // helper exists.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: PrintMsgBox and ScriptPrintMsgBox handlers get different sinks and
                // cookies.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The PrintMsgBox slot is set, which only remove_PrintMsgBox tests.
                helper.m_PrintMsgBoxDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one PrintMsgBox subscription for handler. Unknown handlers have no effect.
        /// </summary>
        public void remove_PrintMsgBox(_DSpreadEvents_PrintMsgBoxEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [P (PrintMsgBox), S (ScriptPrintMsgBox)] gives 2, and
                    // remove_PrintMsgBox looks at P first.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The ScriptPrintMsgBox helper has a null PrintMsgBox slot, so it can
                        // never match here.
                        if (helper.m_PrintMsgBoxDelegate != null && helper.m_PrintMsgBoxDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // In the two-helper case the count is 2 and the connection point is
                            // kept for S.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // One PrintMsgBox helper removed per call, and the loop ends here.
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
        /// Adds a ComboCloseUp handler with a new sink and cookie.
        /// </summary>
        public void add_ComboCloseUp(_DSpreadEvents_ComboCloseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs here only while the list is null, so it never wipes helpers that
                    // are still subscribed.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: a ComboCloseUp sink is advised and its cookie kept, independent of
                // ComboDropDown or ComboSelChange sinks.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ComboCloseUpDelegate = handler;
                // Entries are appended in add order, which decides which equal ComboCloseUp helper
                // a removal finds first.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ComboCloseUp sink matching handler. A duplicate needs its own call.
        /// </summary>
        public void remove_ComboCloseUp(_DSpreadEvents_ComboCloseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: with helpers for ComboCloseUp, ComboDropDown and ComboSelChange the
                    // count is 3.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // In that example only the ComboCloseUp helper has a non-null slot for
                        // this test.
                        if (helper.m_ComboCloseUpDelegate != null && helper.m_ComboCloseUpDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 3 keeps the connection point, since the two other combo
                            // helpers remain.
                            if (cEventSinkHelpers == 1)
                            {
                                // This runs only when the removed helper was the last of any
                                // event, and the fields are cleared next.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a ComboDropDown handler under the shared lock.
        /// </summary>
        public void add_ComboDropDown(_DSpreadEvents_ComboDropDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // The connection point is looked up once and then shared by all combo events
                    // and every other event.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: if ComboDropDown is added twice with handler H, two Advise calls run
                // and two cookies are kept.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // This slot lets remove_ComboDropDown find this helper among all events' helpers.
                helper.m_ComboDropDownDelegate = handler;
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ComboDropDown subscription for handler. The last helper of any event releases the
        /// connection point.
        /// </summary>
        public void remove_ComboDropDown(_DSpreadEvents_ComboDropDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is fixed for the loop, which ends at the first ComboDropDown
                    // match.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // In the two-add example the first helper for H, at the lower index, is
                        // matched first.
                        if (helper.m_ComboDropDownDelegate != null && helper.m_ComboDropDownDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // When other helpers remain, the count is above 1 and the connection
                            // point is kept.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Breaking after one removal leaves the second ComboDropDown helper
                            // for H subscribed.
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
        /// Adds a ComboSelChange handler on its own sink.
        /// </summary>
        public void add_ComboSelChange(_DSpreadEvents_ComboSelChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init runs only when neither field is set.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // Example: a ComboSelChange sink added after a full release gets its cookie from
                // the connection point that Init just fetched again.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ComboSelChangeDelegate = handler;
                // The helper enters the list only after a successful Advise.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ComboSelChange sink equal to handler. A null handler matches nothing.
        /// </summary>
        public void remove_ComboSelChange(_DSpreadEvents_ComboSelChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: if the list holds just this ComboSelChange helper, the count is 1
                    // and a match releases everything.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A null stored slot marks a helper of another event, and the test passes
                        // over it.
                        if (helper.m_ComboSelChangeDelegate != null && helper.m_ComboSelChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count from before RemoveAt decides the release, so an emptied
                            // list is detected.
                            if (cEventSinkHelpers == 1)
                            {
                                // The release comes after the Unadvise of the last sink, while the
                                // connection point is no longer needed.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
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
        /// Adds a TextTipFetch handler. A failed Advise adds no entry.
        /// </summary>
        public void add_TextTipFetch(_DSpreadEvents_TextTipFetchEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Init only runs for the first subscription of any event, or the first one
                    // after everything was removed.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the TextTipFetch handler stays unsubscribed and the lock is
                // released in the finally.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_TextTipFetchDelegate = handler;
                // Example: TextTipFetch and ScriptTextTipFetch handlers are separate helpers in
                // the same list.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one TextTipFetch subscription for handler, then stops the search.
        /// </summary>
        public void remove_TextTipFetch(_DSpreadEvents_TextTipFetchEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count taken here includes the ScriptTextTipFetch helpers as well.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only the TextTipFetch slot is compared, so ScriptTextTipFetch helpers
                        // are left alone.
                        if (helper.m_TextTipFetchDelegate != null && helper.m_TextTipFetchDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 means this was the last helper, and only then is the
                            // connection point released.
                            if (cEventSinkHelpers == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The search ends after one TextTipFetch helper is removed.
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
        /// Adds an EditChange handler with a separate sink and cookie. Init runs first when needed.
        /// </summary>
        public void add_EditChange(_DSpreadEvents_EditChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: a provider whose last handler was just removed has both fields
                    // null, so this EditChange add runs Init again.
                    Init();
                }

                _DSpreadEvents_SinkHelper helper = new _DSpreadEvents_SinkHelper();
                int cookie = 0;
                // The sink is registered and its cookie filled. A failing call throws before the
                // list changes.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_EditChangeDelegate = handler;
                // This helper's EditChange slot and cookie are now in the list, where
                // remove_EditChange can find them.
                m_aEventSinkHelpers.Add(helper);

            }
            finally
            {
                // The lock is released here whether the add succeeded or threw.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first EditChange sink matching handler. If the list held only that helper, the
        /// connection point is released and the next add looks it up again.
        /// </summary>
        public void remove_EditChange(_DSpreadEvents_EditChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Example: [M (EditMode), C (EditChange)] gives a count of 2, and removing C
                    // leaves M and the connection point.
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  helper;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        helper = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // EditMode and EditChange use separate slots, so only C can match this
                        // test.
                        if (helper.m_EditChangeDelegate != null && helper.m_EditChangeDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With a count of 1, the EditChange helper was the only one left, so
                            // both fields are cleared below.
                            if (cEventSinkHelpers == 1)
                            {
                                // The connection point is released after the final Unadvise, and
                                // Init will look it up again for the next add.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }

            }
            finally
            {
                // The finally releases the lock on every path out of the method, including a
                // failed Unadvise or release.
                System.Threading.Monitor.Exit(this);
            }
        }
#endregion


        /// <summary>
        /// Only stores the container. No connection point is looked up and nothing is advised until
        /// the first handler is added. pUnk must implement IConnectionPointContainer, or the cast
        /// throws InvalidCastException.
        /// </summary>
        public _DSpreadEvents_EventProvider(System.Object pUnk)
        {
            // The cast runs here, so a wrong object fails at construction rather than at the first
            // subscription. Init reads this field on every lookup, including the lookups after a
            // full release.
            m_ConnectionPointContainer = (IConnectionPointContainer)pUnk;
        }
        /// <summary>
        /// Runs the finalization logic now, then tells the GC not to run the finalizer again, so
        /// that cleanup happens once.
        /// </summary>
        public void Dispose()
        {
            // C# code cannot call Finalize directly, so reflection looks it up as a non-public
            // instance method and invokes it with no arguments. An exception thrown inside it
            // arrives wrapped in TargetInvocationException, and the SuppressFinalize call below is
            // then skipped.
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // This comes after Finalize, so the object stays registered for finalization if
            // Finalize throws.
            System.GC.SuppressFinalize(this);
        }

    }
}
