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
            IConnectionPoint    icp = null;
            // This is the interface ID of the event interface, given as the 16 raw bytes that
            // Guid(byte[]) requires. The control must expose a connection point for exactly this
            // ID, or FindConnectionPoint fails and nothing is subscribed.
            Guid                IID_Ifp = new System.Guid(new byte[] { 0xc5, 0x41, 0xf8, 0x41, 0x16, 0xae, 0xd5, 0x11, 0x88, 0x17, 0x0, 0x50, 0xda, 0x6e, 0xf5, 0xe5 });

            // The container came from the constructor and is kept for the object's whole life,
            // because this lookup runs again after every full release of the connection point.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_Ifp, out icp);
            m_ConnectionPoint = (IConnectionPoint)icp;
            // The list is created together with the connection point, and the remove methods set
            // both to null at the same moment. In the shown code either both are set or both are
            // null.
            m_aEventSinkHelpers = new ArrayList();
        }

#region _DSpreadEvents Members

        /// <summary>
        /// Subscribes one handler. Every call advises a new sink with its own cookie, even for a
        /// handler that was already added. Adding the same delegate twice leaves two sinks at the
        /// control, and two removals are needed.
        /// </summary>
        public void add_ScriptKeyUp(_DSpreadEvents_ScriptKeyUpEventHandler c)
        {
            // Every add and remove method locks this same instance. The lazy Init, the Advise and
            // the list update therefore run as one step relative to every other subscription
            // change.
            System.Threading.Monitor.Enter(this);
            try
            {
                // This is null after construction and again after the last handler of any event
                // was removed. In both cases the connection point has to be looked up before
                // Advise can be called.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                // Advise runs before the helper enters the list. If it throws, the list never
                // holds an entry whose cookie was not issued.
                m_ConnectionPoint.Advise(sh, out fc);
                // The cookie is the only key Unadvise accepts, so it has to stay on the helper
                // until removal.
                sh.m_dwCookie = fc;
                // Only this event's delegate slot is set. The remove methods find helpers by that
                // slot, so each helper serves exactly one event.
                sh.m_ScriptKeyUpDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                // Exit sits in finally so the lock is released even when Init or Advise throws.
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Unsubscribes the first sink whose ScriptKeyUp delegate equals c, then stops. A handler
        /// that was never added, or a null c, matches nothing, and the call has no effect.
        /// </summary>
        public void remove_ScriptKeyUp(_DSpreadEvents_ScriptKeyUpEventHandler c)
        {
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
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate.Equals compares target and method, so a new delegate built from
                        // the same method on the same object still matches. The null test skips
                        // helpers that serve other events.
                        if (sh.m_ScriptKeyUpDelegate != null && sh.m_ScriptKeyUpDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Ends only this sink's subscription at the control, using the cookie
                            // from Advise. Sinks of other handlers keep receiving calls.
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds one OLECompleteDrag handler on a sink and cookie of its own. The connection point
        /// is looked up first if none is held.
        /// </summary>
        public void add_OLECompleteDrag(_DSpreadEvents_OLECompleteDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_OLECompleteDragDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first sink whose OLECompleteDrag delegate equals c and unadvises its cookie.
        /// If that sink was the last one for any event, the connection point is released too.
        /// </summary>
        public void remove_OLECompleteDrag(_DSpreadEvents_OLECompleteDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_OLECompleteDragDelegate != null && sh.m_OLECompleteDragDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                            // A count of 1 before removal means this was the only sink left of any
                            // event.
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an OLEDragDrop handler. Each call advises a separate sink, so duplicate adds give
        /// duplicate subscriptions.
        /// </summary>
        public void add_OLEDragDrop(_DSpreadEvents_OLEDragDropEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_OLEDragDropDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLEDragDrop subscription matching c. Null or unknown handlers leave
        /// everything unchanged.
        /// </summary>
        public void remove_OLEDragDrop(_DSpreadEvents_OLEDragDropEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_OLEDragDropDelegate != null && sh.m_OLEDragDropDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an OLEDragOver handler on a new sink. Init runs first when the connection point was
        /// released or never fetched.
        /// </summary>
        public void add_OLEDragOver(_DSpreadEvents_OLEDragOverEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_OLEDragOverDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLEDragOver subscription for c. The connection point is released only when
        /// no sink of any event remains.
        /// </summary>
        public void remove_OLEDragOver(_DSpreadEvents_OLEDragOverEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_OLEDragOverDelegate != null && sh.m_OLEDragOverDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an OLEGiveFeedback handler on its own sink. The cookie it gets back is the key for
        /// its later removal.
        /// </summary>
        public void add_OLEGiveFeedback(_DSpreadEvents_OLEGiveFeedbackEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_OLEGiveFeedbackDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first OLEGiveFeedback sink whose delegate equals c. A second identical
        /// handler stays subscribed until a second call.
        /// </summary>
        public void remove_OLEGiveFeedback(_DSpreadEvents_OLEGiveFeedbackEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_OLEGiveFeedbackDelegate != null && sh.m_OLEGiveFeedbackDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an OLESetData handler. If Advise fails, nothing enters the sink list.
        /// </summary>
        public void add_OLESetData(_DSpreadEvents_OLESetDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_OLESetDataDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLESetData subscription for c. Removing before any add returns at once,
        /// because the list is null.
        /// </summary>
        public void remove_OLESetData(_DSpreadEvents_OLESetDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_OLESetDataDelegate != null && sh.m_OLESetDataDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an OLEStartDrag handler. It takes the same instance lock as every other add and
        /// remove.
        /// </summary>
        public void add_OLEStartDrag(_DSpreadEvents_OLEStartDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_OLEStartDragDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one OLEStartDrag subscription for c. The search runs over the helpers of all
        /// events and skips those whose OLEStartDrag slot is empty.
        /// </summary>
        public void remove_OLEStartDrag(_DSpreadEvents_OLEStartDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_OLEStartDragDelegate != null && sh.m_OLEStartDragDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a BeforeUserSort handler on a new sink with its own cookie.
        /// </summary>
        public void add_BeforeUserSort(_DSpreadEvents_BeforeUserSortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_BeforeUserSortDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first BeforeUserSort sink that equals c. If it was the only sink of any
        /// event, the connection point and the list are both dropped.
        /// </summary>
        public void remove_BeforeUserSort(_DSpreadEvents_BeforeUserSortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_BeforeUserSortDelegate != null && sh.m_BeforeUserSortDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an AfterUserSort handler. The connection point is fetched lazily here when none is
        /// held.
        /// </summary>
        public void add_AfterUserSort(_DSpreadEvents_AfterUserSortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_AfterUserSortDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one AfterUserSort subscription for c. A handler built from the same method and
        /// target also matches, through Delegate.Equals.
        /// </summary>
        public void remove_AfterUserSort(_DSpreadEvents_AfterUserSortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_AfterUserSortDelegate != null && sh.m_AfterUserSortDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a KeyDown handler. Every add gets a separate sink, even for a delegate that is
        /// already subscribed.
        /// </summary>
        public void add_KeyDown(_DSpreadEvents_KeyDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_KeyDownDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one KeyDown subscription for c, stopping at the first match. Unknown handlers
        /// change nothing.
        /// </summary>
        public void remove_KeyDown(_DSpreadEvents_KeyDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_KeyDownDelegate != null && sh.m_KeyDownDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a KeyPress handler on its own sink and cookie.
        /// </summary>
        public void add_KeyPress(_DSpreadEvents_KeyPressEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_KeyPressDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first KeyPress sink matching c. The connection point stays while helpers of
        /// other events remain.
        /// </summary>
        public void remove_KeyPress(_DSpreadEvents_KeyPressEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_KeyPressDelegate != null && sh.m_KeyPressDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a KeyUp handler. Its cookie is saved on the helper so the same sink can later be
        /// unadvised.
        /// </summary>
        public void add_KeyUp(_DSpreadEvents_KeyUpEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_KeyUpDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one KeyUp subscription for c. A null c never matches, because of the null test
        /// on the stored delegate.
        /// </summary>
        public void remove_KeyUp(_DSpreadEvents_KeyUpEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_KeyUpDelegate != null && sh.m_KeyUpDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a MouseDown handler on a new sink. Init runs first if the connection point is null.
        /// </summary>
        public void add_MouseDown(_DSpreadEvents_MouseDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_MouseDownDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first MouseDown sink equal to c. If it was the last sink overall, the next
        /// add looks up the connection point again.
        /// </summary>
        public void remove_MouseDown(_DSpreadEvents_MouseDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_MouseDownDelegate != null && sh.m_MouseDownDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a MouseMove handler. The lazy Init, the Advise and the list update all happen under
        /// the instance lock.
        /// </summary>
        public void add_MouseMove(_DSpreadEvents_MouseMoveEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_MouseMoveDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one MouseMove subscription for c. Each added copy of the same handler needs its
        /// own removal.
        /// </summary>
        public void remove_MouseMove(_DSpreadEvents_MouseMoveEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_MouseMoveDelegate != null && sh.m_MouseMoveDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a MouseUp handler on its own sink and cookie.
        /// </summary>
        public void add_MouseUp(_DSpreadEvents_MouseUpEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_MouseUpDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first MouseUp sink matching c and unadvises it. The count taken before
        /// removal decides whether the connection point is released.
        /// </summary>
        public void remove_MouseUp(_DSpreadEvents_MouseUpEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_MouseUpDelegate != null && sh.m_MouseUpDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptCustomFunction handler. Duplicate adds create duplicate sinks at the
        /// control.
        /// </summary>
        public void add_ScriptCustomFunction(_DSpreadEvents_ScriptCustomFunctionEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptCustomFunctionDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptCustomFunction subscription for c. Calls with nothing subscribed
        /// return without effect.
        /// </summary>
        public void remove_ScriptCustomFunction(_DSpreadEvents_ScriptCustomFunctionEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptCustomFunctionDelegate != null && sh.m_ScriptCustomFunctionDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptDataFill handler on a new sink. The connection point is fetched first if
        /// none is held.
        /// </summary>
        public void add_ScriptDataFill(_DSpreadEvents_ScriptDataFillEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptDataFillDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptDataFill sink equal to c. Release happens only when it was the
        /// single remaining helper of any event.
        /// </summary>
        public void remove_ScriptDataFill(_DSpreadEvents_ScriptDataFillEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptDataFillDelegate != null && sh.m_ScriptDataFillDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptDragDropBlock handler with a cookie of its own.
        /// </summary>
        public void add_ScriptDragDropBlock(_DSpreadEvents_ScriptDragDropBlockEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptDragDropBlockDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptDragDropBlock subscription for c. Helpers of other events are passed
        /// over, because their slot for this event is null.
        /// </summary>
        public void remove_ScriptDragDropBlock(_DSpreadEvents_ScriptDragDropBlockEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptDragDropBlockDelegate != null && sh.m_ScriptDragDropBlockDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptLeaveCell handler. If Advise throws, the list stays as it was.
        /// </summary>
        public void add_ScriptLeaveCell(_DSpreadEvents_ScriptLeaveCellEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptLeaveCellDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptLeaveCell sink matching c, then stops the search.
        /// </summary>
        public void remove_ScriptLeaveCell(_DSpreadEvents_ScriptLeaveCellEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptLeaveCellDelegate != null && sh.m_ScriptLeaveCellDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptLeaveRow handler on a new sink.
        /// </summary>
        public void add_ScriptLeaveRow(_DSpreadEvents_ScriptLeaveRowEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptLeaveRowDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptLeaveRow subscription for c. When the list had one entry, the
        /// connection point is released and both fields are set to null.
        /// </summary>
        public void remove_ScriptLeaveRow(_DSpreadEvents_ScriptLeaveRowEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptLeaveRowDelegate != null && sh.m_ScriptLeaveRowDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptPrintAbort handler. Each call advises separately, so the control may hold
        /// several sinks for one delegate.
        /// </summary>
        public void add_ScriptPrintAbort(_DSpreadEvents_ScriptPrintAbortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptPrintAbortDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptPrintAbort sink whose delegate equals c. Unknown handlers leave
        /// the list unchanged.
        /// </summary>
        public void remove_ScriptPrintAbort(_DSpreadEvents_ScriptPrintAbortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptPrintAbortDelegate != null && sh.m_ScriptPrintAbortDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptQueryAdvance handler on its own sink. Init runs first when the connection
        /// point is null.
        /// </summary>
        public void add_ScriptQueryAdvance(_DSpreadEvents_ScriptQueryAdvanceEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptQueryAdvanceDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptQueryAdvance subscription for c. The list is null when nothing is
        /// subscribed, and the call then does nothing.
        /// </summary>
        public void remove_ScriptQueryAdvance(_DSpreadEvents_ScriptQueryAdvanceEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptQueryAdvanceDelegate != null && sh.m_ScriptQueryAdvanceDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptQueryData handler with a new sink and cookie.
        /// </summary>
        public void add_ScriptQueryData(_DSpreadEvents_ScriptQueryDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptQueryDataDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptQueryData sink matching c. The connection point is kept while
        /// any other helper remains.
        /// </summary>
        public void remove_ScriptQueryData(_DSpreadEvents_ScriptQueryDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptQueryDataDelegate != null && sh.m_ScriptQueryDataDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptPrintMsgBox handler. It runs under the same lock as every other
        /// subscription change.
        /// </summary>
        public void add_ScriptPrintMsgBox(_DSpreadEvents_ScriptPrintMsgBoxEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptPrintMsgBoxDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptPrintMsgBox subscription for c, matched with Delegate.Equals.
        /// </summary>
        public void remove_ScriptPrintMsgBox(_DSpreadEvents_ScriptPrintMsgBoxEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptPrintMsgBoxDelegate != null && sh.m_ScriptPrintMsgBoxDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptTextTipFetch handler on a separate sink.
        /// </summary>
        public void add_ScriptTextTipFetch(_DSpreadEvents_ScriptTextTipFetchEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptTextTipFetchDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptTextTipFetch sink matching c. A duplicate added earlier needs
        /// another call.
        /// </summary>
        public void remove_ScriptTextTipFetch(_DSpreadEvents_ScriptTextTipFetchEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptTextTipFetchDelegate != null && sh.m_ScriptTextTipFetchDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptOLECompleteDrag handler. The connection point is looked up lazily when none
        /// is held.
        /// </summary>
        public void add_ScriptOLECompleteDrag(_DSpreadEvents_ScriptOLECompleteDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptOLECompleteDragDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptOLECompleteDrag subscription for c. When it was the last helper, the
        /// next add fetches the connection point again.
        /// </summary>
        public void remove_ScriptOLECompleteDrag(_DSpreadEvents_ScriptOLECompleteDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptOLECompleteDragDelegate != null && sh.m_ScriptOLECompleteDragDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptOLEDragDrop handler on its own sink and cookie.
        /// </summary>
        public void add_ScriptOLEDragDrop(_DSpreadEvents_ScriptOLEDragDropEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptOLEDragDropDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptOLEDragDrop sink equal to c. A null c matches nothing.
        /// </summary>
        public void remove_ScriptOLEDragDrop(_DSpreadEvents_ScriptOLEDragDropEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptOLEDragDropDelegate != null && sh.m_ScriptOLEDragDropDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptOLEDragOver handler. Advise comes before the list update, so a failure adds
        /// nothing.
        /// </summary>
        public void add_ScriptOLEDragOver(_DSpreadEvents_ScriptOLEDragOverEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptOLEDragOverDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptOLEDragOver subscription for c and unadvises its cookie.
        /// </summary>
        public void remove_ScriptOLEDragOver(_DSpreadEvents_ScriptOLEDragOverEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptOLEDragOverDelegate != null && sh.m_ScriptOLEDragOverDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptOLEGiveFeedback handler with a fresh sink.
        /// </summary>
        public void add_ScriptOLEGiveFeedback(_DSpreadEvents_ScriptOLEGiveFeedbackEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptOLEGiveFeedbackDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptOLEGiveFeedback sink matching c. Release follows only when no
        /// helper of any event is left.
        /// </summary>
        public void remove_ScriptOLEGiveFeedback(_DSpreadEvents_ScriptOLEGiveFeedbackEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptOLEGiveFeedbackDelegate != null && sh.m_ScriptOLEGiveFeedbackDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptOLEStartDrag handler. Duplicate adds are kept as separate subscriptions.
        /// </summary>
        public void add_ScriptOLEStartDrag(_DSpreadEvents_ScriptOLEStartDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptOLEStartDragDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptOLEStartDrag subscription for c. With nothing subscribed, the call
        /// does nothing.
        /// </summary>
        public void remove_ScriptOLEStartDrag(_DSpreadEvents_ScriptOLEStartDragEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptOLEStartDragDelegate != null && sh.m_ScriptOLEStartDragDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptBeforeUserSort handler on its own sink. Init runs first if needed.
        /// </summary>
        public void add_ScriptBeforeUserSort(_DSpreadEvents_ScriptBeforeUserSortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptBeforeUserSortDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptBeforeUserSort sink equal to c, then stops.
        /// </summary>
        public void remove_ScriptBeforeUserSort(_DSpreadEvents_ScriptBeforeUserSortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptBeforeUserSortDelegate != null && sh.m_ScriptBeforeUserSortDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptKeyDown handler with a new cookie.
        /// </summary>
        public void add_ScriptKeyDown(_DSpreadEvents_ScriptKeyDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptKeyDownDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ScriptKeyDown subscription for c. The connection point stays while other
        /// helpers remain.
        /// </summary>
        public void remove_ScriptKeyDown(_DSpreadEvents_ScriptKeyDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptKeyDownDelegate != null && sh.m_ScriptKeyDownDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ScriptKeyPress handler on a separate sink.
        /// </summary>
        public void add_ScriptKeyPress(_DSpreadEvents_ScriptKeyPressEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ScriptKeyPressDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ScriptKeyPress sink matching c. Unknown or null handlers have no
        /// effect.
        /// </summary>
        public void remove_ScriptKeyPress(_DSpreadEvents_ScriptKeyPressEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ScriptKeyPressDelegate != null && sh.m_ScriptKeyPressDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an Advance handler. The connection point is fetched lazily when none is held.
        /// </summary>
        public void add_Advance(_DSpreadEvents_AdvanceEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_AdvanceDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one Advance subscription for c. If it was the only helper overall, the
        /// connection point is released.
        /// </summary>
        public void remove_Advance(_DSpreadEvents_AdvanceEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_AdvanceDelegate != null && sh.m_AdvanceDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a BlockSelected handler on its own sink and cookie.
        /// </summary>
        public void add_BlockSelected(_DSpreadEvents_BlockSelectedEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_BlockSelectedDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first BlockSelected sink equal to c. Each duplicate add needs its own
        /// removal.
        /// </summary>
        public void remove_BlockSelected(_DSpreadEvents_BlockSelectedEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_BlockSelectedDelegate != null && sh.m_BlockSelectedDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ButtonClicked handler. It uses the instance lock shared by all subscription
        /// changes.
        /// </summary>
        public void add_ButtonClicked(_DSpreadEvents_ButtonClickedEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ButtonClickedDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ButtonClicked subscription for c, matched by target and method.
        /// </summary>
        public void remove_ButtonClicked(_DSpreadEvents_ButtonClickedEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ButtonClickedDelegate != null && sh.m_ButtonClickedDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a Change handler with a separate sink.
        /// </summary>
        public void add_Change(_DSpreadEvents_ChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first Change sink matching c. Removing with nothing subscribed returns at
        /// once.
        /// </summary>
        public void remove_Change(_DSpreadEvents_ChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ChangeDelegate != null && sh.m_ChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a Click handler. Init runs first if the connection point is null.
        /// </summary>
        public void add_Click(_DSpreadEvents_ClickEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ClickDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one Click subscription for c. The connection point goes only with the last
        /// helper of any event.
        /// </summary>
        public void remove_Click(_DSpreadEvents_ClickEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ClickDelegate != null && sh.m_ClickDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ColWidthChange handler on its own sink.
        /// </summary>
        public void add_ColWidthChange(_DSpreadEvents_ColWidthChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ColWidthChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ColWidthChange sink equal to c, then stops the search.
        /// </summary>
        public void remove_ColWidthChange(_DSpreadEvents_ColWidthChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ColWidthChangeDelegate != null && sh.m_ColWidthChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a CustomFunction handler. A failed Advise leaves the list untouched.
        /// </summary>
        public void add_CustomFunction(_DSpreadEvents_CustomFunctionEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_CustomFunctionDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one CustomFunction subscription for c. A null c never matches.
        /// </summary>
        public void remove_CustomFunction(_DSpreadEvents_CustomFunctionEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_CustomFunctionDelegate != null && sh.m_CustomFunctionDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a DataColConfig handler with a fresh cookie.
        /// </summary>
        public void add_DataColConfig(_DSpreadEvents_DataColConfigEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_DataColConfigDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first DataColConfig sink matching c, and releases the connection point if
        /// the list held only that one.
        /// </summary>
        public void remove_DataColConfig(_DSpreadEvents_DataColConfigEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_DataColConfigDelegate != null && sh.m_DataColConfigDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a DataFill handler. Duplicate adds advise duplicate sinks.
        /// </summary>
        public void add_DataFill(_DSpreadEvents_DataFillEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_DataFillDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one DataFill subscription for c. Other events' helpers are skipped by the null
        /// test.
        /// </summary>
        public void remove_DataFill(_DSpreadEvents_DataFillEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_DataFillDelegate != null && sh.m_DataFillDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a DblClick handler on its own sink. The connection point is looked up when none is
        /// held.
        /// </summary>
        public void add_DblClick(_DSpreadEvents_DblClickEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_DblClickDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first DblClick sink equal to c. Unknown handlers leave everything as it was.
        /// </summary>
        public void remove_DblClick(_DSpreadEvents_DblClickEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_DblClickDelegate != null && sh.m_DblClickDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a DragDropBlock handler with a separate sink and cookie.
        /// </summary>
        public void add_DragDropBlock(_DSpreadEvents_DragDropBlockEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_DragDropBlockDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one DragDropBlock subscription for c. With nothing subscribed, the call does
        /// nothing.
        /// </summary>
        public void remove_DragDropBlock(_DSpreadEvents_DragDropBlockEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_DragDropBlockDelegate != null && sh.m_DragDropBlockDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a DrawItem handler under the shared instance lock.
        /// </summary>
        public void add_DrawItem(_DSpreadEvents_DrawItemEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_DrawItemDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first DrawItem sink matching c. The connection point stays while other
        /// helpers exist.
        /// </summary>
        public void remove_DrawItem(_DSpreadEvents_DrawItemEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_DrawItemDelegate != null && sh.m_DrawItemDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an EditError handler. Init runs lazily if needed.
        /// </summary>
        public void add_EditError(_DSpreadEvents_EditErrorEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_EditErrorDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one EditError subscription for c. A second identical add stays until removed
        /// again.
        /// </summary>
        public void remove_EditError(_DSpreadEvents_EditErrorEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_EditErrorDelegate != null && sh.m_EditErrorDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an EditMode handler on its own sink.
        /// </summary>
        public void add_EditMode(_DSpreadEvents_EditModeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_EditModeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first EditMode sink equal to c. Release follows only when it was the last
        /// helper of any event.
        /// </summary>
        public void remove_EditMode(_DSpreadEvents_EditModeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_EditModeDelegate != null && sh.m_EditModeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an EnterRow handler with a new cookie.
        /// </summary>
        public void add_EnterRow(_DSpreadEvents_EnterRowEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_EnterRowDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one EnterRow subscription for c. A null c matches nothing.
        /// </summary>
        public void remove_EnterRow(_DSpreadEvents_EnterRowEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_EnterRowDelegate != null && sh.m_EnterRowDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a LeaveCell handler. Advise precedes the list update.
        /// </summary>
        public void add_LeaveCell(_DSpreadEvents_LeaveCellEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_LeaveCellDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first LeaveCell sink matching c, then stops.
        /// </summary>
        public void remove_LeaveCell(_DSpreadEvents_LeaveCellEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_LeaveCellDelegate != null && sh.m_LeaveCellDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a LeaveRow handler on a separate sink.
        /// </summary>
        public void add_LeaveRow(_DSpreadEvents_LeaveRowEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_LeaveRowDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one LeaveRow subscription for c. If the list had one entry, both fields become
        /// null afterwards.
        /// </summary>
        public void remove_LeaveRow(_DSpreadEvents_LeaveRowEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_LeaveRowDelegate != null && sh.m_LeaveRowDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a PrintAbort handler. The connection point is fetched first when none is held.
        /// </summary>
        public void add_PrintAbort(_DSpreadEvents_PrintAbortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_PrintAbortDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first PrintAbort sink equal to c. Removing with nothing subscribed has no
        /// effect.
        /// </summary>
        public void remove_PrintAbort(_DSpreadEvents_PrintAbortEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_PrintAbortDelegate != null && sh.m_PrintAbortDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a QueryAdvance handler with its own sink and cookie.
        /// </summary>
        public void add_QueryAdvance(_DSpreadEvents_QueryAdvanceEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_QueryAdvanceDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one QueryAdvance subscription for c. The connection point is kept while other
        /// helpers remain.
        /// </summary>
        public void remove_QueryAdvance(_DSpreadEvents_QueryAdvanceEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_QueryAdvanceDelegate != null && sh.m_QueryAdvanceDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a QueryData handler. Duplicate adds remain separate subscriptions.
        /// </summary>
        public void add_QueryData(_DSpreadEvents_QueryDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_QueryDataDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first QueryData sink matching c. Unknown handlers change nothing.
        /// </summary>
        public void remove_QueryData(_DSpreadEvents_QueryDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_QueryDataDelegate != null && sh.m_QueryDataDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a RightClick handler under the shared lock.
        /// </summary>
        public void add_RightClick(_DSpreadEvents_RightClickEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_RightClickDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one RightClick subscription for c, compared with Delegate.Equals.
        /// </summary>
        public void remove_RightClick(_DSpreadEvents_RightClickEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_RightClickDelegate != null && sh.m_RightClickDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a RowHeightChange handler on a new sink.
        /// </summary>
        public void add_RowHeightChange(_DSpreadEvents_RowHeightChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_RowHeightChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first RowHeightChange sink equal to c. The last helper overall takes the
        /// connection point with it.
        /// </summary>
        public void remove_RowHeightChange(_DSpreadEvents_RowHeightChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_RowHeightChangeDelegate != null && sh.m_RowHeightChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a SelChange handler. Init runs lazily when needed.
        /// </summary>
        public void add_SelChange(_DSpreadEvents_SelChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_SelChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one SelChange subscription for c. A null c never matches.
        /// </summary>
        public void remove_SelChange(_DSpreadEvents_SelChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_SelChangeDelegate != null && sh.m_SelChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a TopLeftChange handler with its own cookie.
        /// </summary>
        public void add_TopLeftChange(_DSpreadEvents_TopLeftChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_TopLeftChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first TopLeftChange sink matching c, then stops.
        /// </summary>
        public void remove_TopLeftChange(_DSpreadEvents_TopLeftChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_TopLeftChangeDelegate != null && sh.m_TopLeftChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a UserFormulaEntered handler on a separate sink.
        /// </summary>
        public void add_UserFormulaEntered(_DSpreadEvents_UserFormulaEnteredEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_UserFormulaEnteredDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one UserFormulaEntered subscription for c. With nothing subscribed, the call
        /// returns at once.
        /// </summary>
        public void remove_UserFormulaEntered(_DSpreadEvents_UserFormulaEnteredEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_UserFormulaEnteredDelegate != null && sh.m_UserFormulaEnteredDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a VirtualClearData handler. Each add advises its own sink.
        /// </summary>
        public void add_VirtualClearData(_DSpreadEvents_VirtualClearDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_VirtualClearDataDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first VirtualClearData sink equal to c. The connection point is released
        /// only if no other helper remains.
        /// </summary>
        public void remove_VirtualClearData(_DSpreadEvents_VirtualClearDataEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_VirtualClearDataDelegate != null && sh.m_VirtualClearDataDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a PrintMsgBox handler. The connection point is fetched when none is held.
        /// </summary>
        public void add_PrintMsgBox(_DSpreadEvents_PrintMsgBoxEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_PrintMsgBoxDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one PrintMsgBox subscription for c. Unknown handlers have no effect.
        /// </summary>
        public void remove_PrintMsgBox(_DSpreadEvents_PrintMsgBoxEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_PrintMsgBoxDelegate != null && sh.m_PrintMsgBoxDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ComboCloseUp handler with a new sink and cookie.
        /// </summary>
        public void add_ComboCloseUp(_DSpreadEvents_ComboCloseUpEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ComboCloseUpDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ComboCloseUp sink matching c. A duplicate needs its own call.
        /// </summary>
        public void remove_ComboCloseUp(_DSpreadEvents_ComboCloseUpEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ComboCloseUpDelegate != null && sh.m_ComboCloseUpDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ComboDropDown handler under the shared lock.
        /// </summary>
        public void add_ComboDropDown(_DSpreadEvents_ComboDropDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ComboDropDownDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ComboDropDown subscription for c. The last helper of any event releases the
        /// connection point.
        /// </summary>
        public void remove_ComboDropDown(_DSpreadEvents_ComboDropDownEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ComboDropDownDelegate != null && sh.m_ComboDropDownDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a ComboSelChange handler on its own sink.
        /// </summary>
        public void add_ComboSelChange(_DSpreadEvents_ComboSelChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_ComboSelChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ComboSelChange sink equal to c. A null c matches nothing.
        /// </summary>
        public void remove_ComboSelChange(_DSpreadEvents_ComboSelChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_ComboSelChangeDelegate != null && sh.m_ComboSelChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a TextTipFetch handler. A failed Advise adds no entry.
        /// </summary>
        public void add_TextTipFetch(_DSpreadEvents_TextTipFetchEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_TextTipFetchDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one TextTipFetch subscription for c, then stops the search.
        /// </summary>
        public void remove_TextTipFetch(_DSpreadEvents_TextTipFetchEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_TextTipFetchDelegate != null && sh.m_TextTipFetchDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds an EditChange handler with a separate sink and cookie. Init runs first when needed.
        /// </summary>
        public void add_EditChange(_DSpreadEvents_EditChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _DSpreadEvents_SinkHelper sh = new _DSpreadEvents_SinkHelper();
                int fc = 0;
                m_ConnectionPoint.Advise(sh, out fc);
                sh.m_dwCookie = fc;
                sh.m_EditChangeDelegate = c;
                m_aEventSinkHelpers.Add(sh);

            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first EditChange sink matching c. If the list held only that helper, the
        /// connection point is released and the next add looks it up again.
        /// </summary>
        public void remove_EditChange(_DSpreadEvents_EditChangeEventHandler c)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int             cEventSinkHelpers = m_aEventSinkHelpers.Count;
                    _DSpreadEvents_SinkHelper  sh;
                    for (int i = 0; i < cEventSinkHelpers; i++)
                    {
                        sh = (_DSpreadEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sh.m_EditChangeDelegate != null && sh.m_EditChangeDelegate.Equals(c))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sh.m_dwCookie);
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
            m_ConnectionPointContainer = (IConnectionPointContainer)pUnk;
        }
        /// <summary>
        /// Runs the finalization logic now, then tells the GC not to run the finalizer again, so
        /// that cleanup happens once.
        /// </summary>
        public void Dispose()
        {
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // This comes after Finalize, so the object stays registered for finalization if
            // Finalize throws.
            System.GC.SuppressFinalize(this);
        }

    }
}
