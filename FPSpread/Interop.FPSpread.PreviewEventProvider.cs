/*
 * Connects .NET delegates to a COM object's outgoing event interface through a connection point.
 * The constructor keeps the object as an IConnectionPointContainer. The first add_ call, or the
 * first one after all subscriptions were removed, runs Init, which looks up the connection point
 * for a fixed interface ID and creates the helper list. Every add_ call advises a new sink helper
 * that carries one delegate and its cookie. Every remove_ call unadvises the first helper whose
 * delegate for that event equals the argument, and releases the connection point when the list
 * becomes empty. All add_ and remove_ calls lock the instance, so they run one at a time.
 */
namespace FPSpread
{

internal sealed partial class _DSpreadPreviewEvents_EventProvider
: System.IDisposable
{
    #region Private Members

    /// <summary>
    /// Called only when m_ConnectionPoint is null. It fills both the connection point and a new,
    /// empty helper list, so the two are set together.
    /// </summary>
    private void Init()
    {
        System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
        // The 16 bytes are read in the order the System.Guid byte-array constructor defines. They
        // name the one event interface whose connection point is requested, so changing any byte
        // points the provider at a different interface.
        System.Guid eventsIid = new System.Guid(new byte[] {
         203, 65, 248, 65, 22, 174, 213, 17, 136, 23, 0, 80, 218, 110, 245, 229});
        // The interop signature takes the interface ID by ref. A failure HRESULT surfaces as an
        // exception before m_ConnectionPoint is assigned, so the field stays null and the next
        // add_ call tries Init again.
        m_ConnectionPointContainer.FindConnectionPoint(ref eventsIid, out connectionPoint);
        m_ConnectionPoint = connectionPoint;
        // A fresh list is made on every Init, so helpers from an earlier, torn-down connection are
        // never carried over.
        m_aEventSinkHelpers = new System.Collections.ArrayList();
    }


    #endregion

    #region IDisposable Members

    /// <summary>
    /// Disposal runs the instance's Finalize method by reflection, then tells the garbage collector
    /// not to finalize the object again.
    /// </summary>
    public void Dispose()
    {
        // GetMethod with Instance and NonPublic finds the protected Finalize that every object
        // has. Invoke with a null argument array calls it with no parameters.
        this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
        // Once Finalize has run here, SuppressFinalize stops the garbage collector from running it
        // a second time later.
        System.GC.SuppressFinalize(this);
    }

    #endregion

    #region Constructor

    /// <summary>
    /// The cast throws InvalidCastException if the wrapped object does not implement
    /// IConnectionPointContainer. No connection point is fetched here; that waits for the first
    /// add_ call.
    /// </summary>
    public _DSpreadPreviewEvents_EventProvider(object RCWObj)
    {
        m_ConnectionPointContainer =
           (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) RCWObj;
    }

    #endregion

    #region Event PageChange

    /// <summary>
    /// Each call opens a separate COM connection with its own helper, even for a delegate already
    /// subscribed. Adding the same PageChange handler twice therefore gives two helpers and two
    /// cookies, and it takes two remove calls to drop them.
    /// </summary>
    public void add_PageChange(_DSpreadPreviewEvents_PageChangeEventHandler  PageChangeEventDelegate)
    {
        // Locking the instance makes the null check, Init, Advise and the list update one step.
        // Without it, two first subscribers could both run Init and one helper list would be lost.
        System.Threading.Monitor.Enter(this);
        try
        {
            // The connection point is null before the first subscription and again after the last
            // remove has released it. In both cases Init fetches it afresh.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // Advise gives the helper to the COM object as its event sink and returns a cookie
            // naming this connection. If Advise throws, the helper is never stored, and the
            // finally block still releases the lock.
            m_ConnectionPoint.Advise(helper, out cookie);
            // The cookie is stored on the helper because Unadvise in remove_PageChange needs
            // exactly this value to end the connection.
            helper.m_dwCookie = cookie;
            helper.m_PageChangeDelegate = PageChangeEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes at most one subscription: the first helper whose PageChange delegate equals the
    /// argument. An unknown delegate, or a call before any add, changes nothing and throws nothing.
    /// </summary>
    public void remove_PageChange(_DSpreadPreviewEvents_PageChangeEventHandler  PageChangeEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            // The list is null before the first subscription and after the last one has been
            // removed, so there is nothing to search then.
            if (m_aEventSinkHelpers != null)
            {
                // The count is read once. That is sound only because the loop breaks right after
                // RemoveAt, so the shorter list is never indexed with the old bound.
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Each helper has just one delegate set, for the event it was advised for, so
                    // helpers for other events have a null PageChange field and are skipped before
                    // Equals. Delegate equality compares the method and target, so a new delegate
                    // over the same method and object still matches.
                    if ((sinkHelper.m_PageChangeDelegate != null) &&
                        sinkHelper.m_PageChangeDelegate.Equals(PageChangeEventDelegate))
                    {
                        // The helper leaves the list before Unadvise. If Unadvise throws, the
                        // helper is already gone from the list and the finally block still
                        // releases the lock.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // cnt is the count before the removal, so 1 means the list is now empty.
                        // For example, with one PageChange and one Zoom helper, removing
                        // PageChange sees cnt 2 and keeps the connection point open; removing Zoom
                        // afterwards sees cnt 1 and tears it down.
                        if (cnt == 1)
                        {
                            // Releasing the connection point's runtime callable wrapper and
                            // nulling both fields puts the provider back in its unsubscribed
                            // state, so the next add_ call for any event runs Init again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only one match is removed per call, matching the one Advise made per
                        // add_ call.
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

    #endregion

    #region Event Zoom

    /// <summary>
    /// Same scheme as PageChange: a new helper and a new COM connection for each subscription, with
    /// only the Zoom delegate set on the helper.
    /// </summary>
    public void add_Zoom(_DSpreadPreviewEvents_ZoomEventHandler  ZoomEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            // Any event's add_ method may be the first call, so each one repeats this lazy Init
            // check.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            // Only this field is set, which is how remove_Zoom later tells Zoom helpers apart from
            // helpers for other events.
            helper.m_ZoomDelegate = ZoomEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Searches only the Zoom delegate field, so helpers advised for other events are never removed
    /// here, even when they wrap the same method.
    /// </summary>
    public void remove_Zoom(_DSpreadPreviewEvents_ZoomEventHandler  ZoomEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_ZoomDelegate != null) &&
                        sinkHelper.m_ZoomDelegate.Equals(ZoomEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Helpers for every event share this list, so any remaining helper, for
                        // whatever event, keeps cnt above 1 and the connection point open.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event OLECompleteDrag

    /// <summary>
    /// Registers an OLECompleteDrag handler. The helper list is shared by all events, so this
    /// helper sits beside helpers for every other event.
    /// </summary>
    public void add_OLECompleteDrag(_DSpreadPreviewEvents_OLECompleteDragEventHandler  OLECompleteDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // Advise runs while the instance lock is held, so the COM call is part of the same
            // critical section as the list update.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OLECompleteDragDelegate = OLECompleteDragEventDelegate;
            // The helper is stored only after Advise succeeded and the cookie was recorded, so
            // every listed helper has a live connection.
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// The first matching OLECompleteDrag helper in list order is removed. With duplicates, the
    /// earliest subscription goes first.
    /// </summary>
    public void remove_OLECompleteDrag(_DSpreadPreviewEvents_OLECompleteDragEventHandler  OLECompleteDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_OLECompleteDragDelegate != null) &&
                        sinkHelper.m_OLECompleteDragDelegate.Equals(OLECompleteDragEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise uses the cookie recorded when this helper was advised, ending
                        // that one connection while other helpers stay advised.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event OLEDragDrop

    /// <summary>
    /// Registers an OLEDragDrop handler with its own sink helper and cookie; nothing is shared with
    /// earlier subscriptions except the connection point and list.
    /// </summary>
    public void add_OLEDragDrop(_DSpreadPreviewEvents_OLEDragDropEventHandler  OLEDragDropEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // Each Advise call produces its own cookie, so several helpers for the same event
            // remain separately removable.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OLEDragDropDelegate = OLEDragDropEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes one OLEDragDrop subscription by delegate equality. Passing a different delegate
    /// instance over the same method and target still finds it.
    /// </summary>
    public void remove_OLEDragDrop(_DSpreadPreviewEvents_OLEDragDropEventHandler  OLEDragDropEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // The null test comes first because most helpers in the shared list belong to
                    // other events and leave this field null.
                    if ((sinkHelper.m_OLEDragDropDelegate != null) &&
                        sinkHelper.m_OLEDragDropDelegate.Equals(OLEDragDropEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // When this was the only helper left, the connection point is released and
                        // both fields reset, so a later add_ call starts over with Init.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event OLEDragOver

    /// <summary>
    /// Registers an OLEDragOver handler. A null delegate is not rejected: the helper is advised and
    /// stored with a null field, and no remove_OLEDragOver call can match it because of the null
    /// test there.
    /// </summary>
    public void add_OLEDragOver(_DSpreadPreviewEvents_OLEDragOverEventHandler  OLEDragOverEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            // When the provider is already connected, Init is skipped and the existing connection
            // point and list are reused.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OLEDragOverDelegate = OLEDragOverEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one OLEDragOver handler. The loop stops at the first match, so later duplicates
    /// stay advised.
    /// </summary>
    public void remove_OLEDragOver(_DSpreadPreviewEvents_OLEDragOverEventHandler  OLEDragOverEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_OLEDragOverDelegate != null) &&
                        sinkHelper.m_OLEDragOverDelegate.Equals(OLEDragOverEventDelegate))
                    {
                        // Removal shifts later helpers down by one. Because the loop breaks at
                        // once, the shift never causes an entry to be skipped or read out of
                        // range.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            // From here on the provider holds no COM connection point until the
                            // next subscription.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event OLEGiveFeedback

    /// <summary>
    /// Registers an OLEGiveFeedback handler on a new connection with its own helper.
    /// </summary>
    public void add_OLEGiveFeedback(_DSpreadPreviewEvents_OLEGiveFeedbackEventHandler  OLEGiveFeedbackEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // The cookie comes back through the out parameter and is only meaningful for this
            // connection point instance; it is not reused after a teardown and Init.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OLEGiveFeedbackDelegate = OLEGiveFeedbackEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Finds and unadvises the first OLEGiveFeedback helper whose delegate equals the argument.
    /// </summary>
    public void remove_OLEGiveFeedback(_DSpreadPreviewEvents_OLEGiveFeedbackEventHandler  OLEGiveFeedbackEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                // For example, with three helpers the loop can visit indices 0 to 2. A match at
                // index 1 is removed and the loop ends, so index 2 is never read from the now
                // two-item list.
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_OLEGiveFeedbackDelegate != null) &&
                        sinkHelper.m_OLEGiveFeedbackDelegate.Equals(OLEGiveFeedbackEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // cnt counts every event's helpers, not just OLEGiveFeedback ones, so
                        // teardown happens only when no subscription of any kind remains.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event OLESetData

    /// <summary>
    /// Registers an OLESetData handler. As with every add_ method, the lock is released in finally
    /// even when Init or Advise throws.
    /// </summary>
    public void add_OLESetData(_DSpreadPreviewEvents_OLESetDataEventHandler  OLESetDataEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // Advise is called on the shared connection point, so every helper in the list is a
            // sink on the same COM object.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OLESetDataDelegate = OLESetDataEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one OLESetData handler; if none matches, the list and connection point are left
    /// as they were.
    /// </summary>
    public void remove_OLESetData(_DSpreadPreviewEvents_OLESetDataEventHandler  OLESetDataEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            // A remove call on a fresh or fully unsubscribed provider returns right away because
            // the list is null.
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_OLESetDataDelegate != null) &&
                        sinkHelper.m_OLESetDataDelegate.Equals(OLESetDataEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // If Unadvise throws, the teardown below is skipped even when this was the
                        // last helper, so the connection point stays set while the list may be
                        // empty.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event OLEStartDrag

    /// <summary>
    /// Registers an OLEStartDrag handler with a new helper whose only delegate is this one.
    /// </summary>
    public void add_OLEStartDrag(_DSpreadPreviewEvents_OLEStartDragEventHandler  OLEStartDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            // A null connection point means no live subscription exists, so Init both finds the
            // point and replaces the helper list.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OLEStartDragDelegate = OLEStartDragEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first OLEStartDrag helper whose delegate equals the argument, then unadvises it.
    /// </summary>
    public void remove_OLEStartDrag(_DSpreadPreviewEvents_OLEStartDragEventHandler  OLEStartDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Equals is called on the stored delegate, never on the argument, so passing
                    // null simply finds no match.
                    if ((sinkHelper.m_OLEStartDragDelegate != null) &&
                        sinkHelper.m_OLEStartDragDelegate.Equals(OLEStartDragEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The last helper's removal releases the connection point. Later remove
                        // calls then see a null list and do nothing.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event ScriptOLECompleteDrag

    /// <summary>
    /// Registers a ScriptOLECompleteDrag handler. It follows the same path as OLECompleteDrag but
    /// fills a separate delegate field.
    /// </summary>
    public void add_ScriptOLECompleteDrag(_DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler  ScriptOLECompleteDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            // Setting only this field keeps the helper invisible to every other event's remove_
            // method.
            helper.m_ScriptOLECompleteDragDelegate = ScriptOLECompleteDragEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes one ScriptOLECompleteDrag subscription. Helpers advised for OLECompleteDrag are not
    /// touched, because only this field is compared.
    /// </summary>
    public void remove_ScriptOLECompleteDrag(_DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler  ScriptOLECompleteDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_ScriptOLECompleteDragDelegate != null) &&
                        sinkHelper.m_ScriptOLECompleteDragDelegate.Equals(ScriptOLECompleteDragEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Ending the connection by cookie affects only this helper's sink; others
                        // on the same connection point keep receiving calls.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            // The wrapper is released only here, when the last subscription goes,
                            // not on each Unadvise.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event ScriptOLEDragDrop

    /// <summary>
    /// Registers a ScriptOLEDragDrop handler through a new Advise call.
    /// </summary>
    public void add_ScriptOLEDragDrop(_DSpreadPreviewEvents_ScriptOLEDragDropEventHandler  ScriptOLEDragDropEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // If the connection point has been released by another thread's remove call, that call
            // ran under the same lock, so this add_ call has already seen the null and run Init.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_ScriptOLEDragDropDelegate = ScriptOLEDragDropEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first ScriptOLEDragDrop helper equal to the argument; later duplicates stay in
    /// the list.
    /// </summary>
    public void remove_ScriptOLEDragDrop(_DSpreadPreviewEvents_ScriptOLEDragDropEventHandler  ScriptOLEDragDropEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_ScriptOLEDragDropDelegate != null) &&
                        sinkHelper.m_ScriptOLEDragDropDelegate.Equals(ScriptOLEDragDropEventDelegate))
                    {
                        // The index points at the matched helper, so RemoveAt drops exactly the
                        // entry just tested.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event ScriptOLEDragOver

    /// <summary>
    /// Registers a ScriptOLEDragOver handler, adding one more connection to the shared connection
    /// point.
    /// </summary>
    public void add_ScriptOLEDragOver(_DSpreadPreviewEvents_ScriptOLEDragOverEventHandler  ScriptOLEDragOverEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_ScriptOLEDragOverDelegate = ScriptOLEDragOverEventDelegate;
            // The list and the COM connections grow together: one entry per successful Advise.
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one ScriptOLEDragOver handler by delegate equality.
    /// </summary>
    public void remove_ScriptOLEDragOver(_DSpreadPreviewEvents_ScriptOLEDragOverEventHandler  ScriptOLEDragOverEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // The field is null on helpers made for any other event, so the null test
                    // filters them out.
                    if ((sinkHelper.m_ScriptOLEDragOverDelegate != null) &&
                        sinkHelper.m_ScriptOLEDragOverDelegate.Equals(ScriptOLEDragOverEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Clearing the list reference rather than leaving an empty list is
                            // what the null checks in every remove_ method and the Init check in
                            // every add_ method rely on.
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

    #endregion

    #region Event ScriptOLEGiveFeedback

    /// <summary>
    /// Registers a ScriptOLEGiveFeedback handler with its own helper and cookie.
    /// </summary>
    public void add_ScriptOLEGiveFeedback(_DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler  ScriptOLEGiveFeedbackEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // After this call the COM object holds a reference to the helper as a sink until the
            // matching Unadvise.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_ScriptOLEGiveFeedbackDelegate = ScriptOLEGiveFeedbackEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first ScriptOLEGiveFeedback helper matching the argument and ends its
    /// connection.
    /// </summary>
    public void remove_ScriptOLEGiveFeedback(_DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler  ScriptOLEGiveFeedbackEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // A match needs the same delegate type, method and target; a handler over
                    // another method stays subscribed.
                    if ((sinkHelper.m_ScriptOLEGiveFeedbackDelegate != null) &&
                        sinkHelper.m_ScriptOLEGiveFeedbackDelegate.Equals(ScriptOLEGiveFeedbackEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Only when the removed helper was the sole entry does the provider
                        // release the connection point.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event ScriptOLEStartDrag

    /// <summary>
    /// Registers a ScriptOLEStartDrag handler; each call advises a new helper even for a delegate
    /// already present.
    /// </summary>
    public void add_ScriptOLEStartDrag(_DSpreadPreviewEvents_ScriptOLEStartDragEventHandler  ScriptOLEStartDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            // The delegate goes on the helper after Advise has returned, still inside the lock, so
            // remove_ScriptOLEStartDrag cannot see a half-filled helper in the list.
            helper.m_ScriptOLEStartDragDelegate = ScriptOLEStartDragEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one ScriptOLEStartDrag handler; at most one helper is unadvised per call.
    /// </summary>
    public void remove_ScriptOLEStartDrag(_DSpreadPreviewEvents_ScriptOLEStartDragEventHandler  ScriptOLEStartDragEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_ScriptOLEStartDragDelegate != null) &&
                        sinkHelper.m_ScriptOLEStartDragDelegate.Equals(ScriptOLEStartDragEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // The cookie identifies the connection made when this specific helper was
                        // advised.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event Click

    /// <summary>
    /// Registers a Click handler through a new connection on the shared connection point.
    /// </summary>
    public void add_Click(_DSpreadPreviewEvents_ClickEventHandler  ClickEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            // Init runs here when Click is the first event subscribed, or the first after a full
            // teardown.
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_ClickDelegate = ClickEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first Click helper whose delegate equals the argument.
    /// </summary>
    public void remove_Click(_DSpreadPreviewEvents_ClickEventHandler  ClickEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_ClickDelegate != null) &&
                        sinkHelper.m_ClickDelegate.Equals(ClickEventDelegate))
                    {
                        // The helper is taken out of the list before the COM call, so the list
                        // never holds a helper whose connection was already ended.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            // After the last Click or other subscription is removed, the wrapper
                            // is released and both fields become null.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event DblClick

    /// <summary>
    /// Registers a DblClick handler with a new helper, separate from any Click helpers.
    /// </summary>
    public void add_DblClick(_DSpreadPreviewEvents_DblClickEventHandler  DblClickEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // Advise may throw for a COM failure; the list then stays unchanged and the lock is
            // still released.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_DblClickDelegate = DblClickEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one DblClick handler; Click helpers are never matched here because their
    /// DblClick field is null.
    /// </summary>
    public void remove_DblClick(_DSpreadPreviewEvents_DblClickEventHandler  DblClickEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_DblClickDelegate != null) &&
                        sinkHelper.m_DblClickDelegate.Equals(DblClickEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // For example, with one DblClick and two Click helpers, cnt is 3, so
                        // removing the DblClick helper leaves the connection point open for the
                        // two Click helpers.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event KeyDown

    /// <summary>
    /// Registers a KeyDown handler on its own COM connection.
    /// </summary>
    public void add_KeyDown(_DSpreadPreviewEvents_KeyDownEventHandler  KeyDownEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            // This is the only delegate field set on the helper, so only remove_KeyDown can match
            // it.
            helper.m_KeyDownDelegate = KeyDownEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first KeyDown helper equal to the argument and ends that connection.
    /// </summary>
    public void remove_KeyDown(_DSpreadPreviewEvents_KeyDownEventHandler  KeyDownEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                // The count covers helpers for all events, which is why it decides teardown below.
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_KeyDownDelegate != null) &&
                        sinkHelper.m_KeyDownDelegate.Equals(KeyDownEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Leaving the loop here keeps the old count from being used against the
                        // shortened list.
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

    #endregion

    #region Event KeyPress

    /// <summary>
    /// Registers a KeyPress handler; adding the same delegate again advises a second helper.
    /// </summary>
    public void add_KeyPress(_DSpreadPreviewEvents_KeyPressEventHandler  KeyPressEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // The cookie returned here is the only handle remove_KeyPress has for ending this
            // connection.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_KeyPressDelegate = KeyPressEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one KeyPress handler; other KeyPress subscriptions stay advised.
    /// </summary>
    public void remove_KeyPress(_DSpreadPreviewEvents_KeyPressEventHandler  KeyPressEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_KeyPressDelegate != null) &&
                        sinkHelper.m_KeyPressDelegate.Equals(KeyPressEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // cnt 1 means this KeyPress helper was the only subscription of any event,
                        // so the connection point is released.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event KeyUp

    /// <summary>
    /// Registers a KeyUp handler using the same lazy-init, advise and store sequence as the other
    /// add_ methods.
    /// </summary>
    public void add_KeyUp(_DSpreadPreviewEvents_KeyUpEventHandler  KeyUpEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            // Storing the delegate separately per helper lets one connection point serve every
            // event while remove_ methods still tell helpers apart.
            helper.m_KeyUpDelegate = KeyUpEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first KeyUp helper whose delegate equals the argument.
    /// </summary>
    public void remove_KeyUp(_DSpreadPreviewEvents_KeyUpEventHandler  KeyUpEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // The argument may be null; since the stored delegate is tested for null first
                    // and Equals is called on it, a null argument never matches.
                    if ((sinkHelper.m_KeyUpDelegate != null) &&
                        sinkHelper.m_KeyUpDelegate.Equals(KeyUpEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event MouseDown

    /// <summary>
    /// Registers a MouseDown handler with a newly advised helper.
    /// </summary>
    public void add_MouseDown(_DSpreadPreviewEvents_MouseDownEventHandler  MouseDownEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            // Advise is made on m_ConnectionPoint, which the check above guarantees is set by this
            // point.
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_MouseDownDelegate = MouseDownEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Unsubscribes one MouseDown handler and, if it was the last subscription, releases the
    /// connection point.
    /// </summary>
    public void remove_MouseDown(_DSpreadPreviewEvents_MouseDownEventHandler  MouseDownEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_MouseDownDelegate != null) &&
                        sinkHelper.m_MouseDownDelegate.Equals(MouseDownEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise runs under the instance lock, so no add_ call can reuse the
                        // connection point while this connection is being ended.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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

    #endregion

    #region Event MouseMove

    /// <summary>
    /// Registers a MouseMove handler on a separate COM connection.
    /// </summary>
    public void add_MouseMove(_DSpreadPreviewEvents_MouseMoveEventHandler  MouseMoveEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_MouseMoveDelegate = MouseMoveEventDelegate;
            // Adding the helper last means a failure in any earlier step leaves the list as it
            // was.
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first MouseMove helper matching the argument.
    /// </summary>
    public void remove_MouseMove(_DSpreadPreviewEvents_MouseMoveEventHandler  MouseMoveEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_MouseMoveDelegate != null) &&
                        sinkHelper.m_MouseMoveDelegate.Equals(MouseMoveEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // With the list set to null, the next remove call of any event returns
                            // at once, and the next add_ call rebuilds the list in Init.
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

    #endregion

    #region Event MouseUp

    /// <summary>
    /// Registers a MouseUp handler; as with every add_ method, each call advises a new helper and
    /// stores it with its cookie.
    /// </summary>
    public void add_MouseUp(_DSpreadPreviewEvents_MouseUpEventHandler  MouseUpEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_ConnectionPoint == null)
            {
                Init();
            }
            _DSpreadPreviewEvents_SinkHelper helper = new _DSpreadPreviewEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            // Only the MouseUp field is set, so remove_MouseUp is the only method that can find
            // this helper.
            helper.m_MouseUpDelegate = MouseUpEventDelegate;
            m_aEventSinkHelpers.Add(helper);
        }
        finally
        {
            System.Threading.Monitor.Exit(this);
        }
   }

    /// <summary>
    /// Removes the first MouseUp helper whose delegate equals the argument and unadvises it.
    /// </summary>
    public void remove_MouseUp(_DSpreadPreviewEvents_MouseUpEventHandler  MouseUpEventDelegate)
    {
        System.Threading.Monitor.Enter(this);
        try
        {
            if (m_aEventSinkHelpers != null)
            {
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    _DSpreadPreviewEvents_SinkHelper sinkHelper =
                        (_DSpreadPreviewEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if ((sinkHelper.m_MouseUpDelegate != null) &&
                        sinkHelper.m_MouseUpDelegate.Equals(MouseUpEventDelegate))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // When the list held only this helper, the whole connection is torn down;
                        // otherwise the connection point stays for the remaining helpers.
                        if (cnt == 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
            // The lock is released in finally, so an exception from Unadvise or ReleaseComObject
            // does not leave the instance locked.
            System.Threading.Monitor.Exit(this);
        }
    }

    #endregion
}
}
