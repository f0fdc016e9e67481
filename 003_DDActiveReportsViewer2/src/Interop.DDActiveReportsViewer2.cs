/*
 * Wraps a COM object's connection-point container so that .NET delegates can subscribe to the
 * viewer's COM events. Each add_ method looks up the shared connection point on its first use,
 * advises a new sink helper that carries one delegate, and records the helper with its cookie in a
 * list. Each remove_ method finds the first helper holding an equal delegate for the same event
 * kind, unadvises it, and releases the connection point once the list would become empty. Release
 * and Dispose unadvise whatever is still listed. Every method that touches the shared state locks
 * on the instance.
 */
namespace DDActiveReportsViewer2
{
    internal sealed partial class IARViewerEvents_EventProvider : IARViewerEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Set once by the constructor and never cleared; Init asks it for the connection point
        /// again each time the previous one has been released.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per successful add, across all event kinds. It is null before the
        /// first add and again after the last helper is removed or after Release.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// A null value means no sink is advised, so add_ methods run Init and Release returns
        /// early. It is shared by every event kind, so one live subscription of any kind keeps it
        /// alive for all of them.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point and starts an empty helper list. It is called only from
        /// the add_ methods, under the lock, when no connection point is held, so it also rebuilds
        /// the list that the last remove or Release set to null.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // These 16 bytes form the interface identifier whose connection point is requested.
            // The System.Guid byte-array constructor takes them in its own field order and
            // requires exactly 16 of them.
            System.Guid riid = new System.Guid(new byte[] { 0xa2, 0xc2, 0xc7, 0x00, 0x82, 0x8b, 0xd1, 0x11, 0x8b, 0x57, 0x00, 0xa0, 0xc9, 0x8c, 0xd9, 0x2b });
            // Through the ComTypes interface a failing HRESULT surfaces as an exception. The
            // assignments below are then skipped, so the field stays null and the next add tries
            // again.
            m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            // The list is created only after the lookup succeeds, so the list and the connection
            // point are null or non-null together.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes one MouseDown handler by giving it a dedicated sink and a dedicated COM
        /// connection. Two adds of the same handler give two sinks and two cookies, and each needs
        /// its own remove.
        /// </summary>
        public void add_MouseDown(IARViewerEvents_MouseDownEventHandler NewSink)
        {
            // Serializes this method with every other add_, every remove_ and Release, which all
            // read and replace the same two fields.
            lock (this)
            {
                // Lazy lookup. On the first add, or the first add after the last remove, the
                // connection point is fetched again here.
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the sink is never added to the list and the fields keep their
                // earlier values. The lock statement still releases the lock.
                m_ConnectionPoint.Advise(oSink, out cookie);
                // The cookie is kept on the sink so that remove_MouseDown and Release can later
                // pass it to Unadvise.
                oSink.m_dwCookie = cookie;
                oSink.m_MouseDownDelegate = NewSink;
                // Only after a successful Advise is the sink listed. The list order is the order
                // of the adds, and the removes search it from the start.
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Unsubscribes the first listed sink whose MouseDown delegate equals NewSink. Sinks
        /// created for other event kinds have a null MouseDown delegate and are skipped. If nothing
        /// matches, nothing changes.
        /// </summary>
        public void remove_MouseDown(IARViewerEvents_MouseDownEventHandler NewSink)
        {
            lock (this)
            {
                // A null list means there is no subscription at all: nothing has been added yet,
                // the last sink was removed, or Release ran. The method then does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is taken before any removal. That is only sound because the loop
                    // stops right after the single RemoveAt below.
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The null check skips helpers that serve other events. Delegate equality
                        // compares target and method, so a new delegate built from the same method
                        // and instance still matches.
                        if ((null != item.m_MouseDownDelegate) && (item.m_MouseDownDelegate.Equals(NewSink)))
                        {
                            // The entry leaves the list before Unadvise runs. If Unadvise throws,
                            // the helper is already gone and its cookie is no longer held anywhere
                            // in this class.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            // Example: the list holds a MouseDown sink and a KeyDown sink, so cnt
                            // is 2. Removing the MouseDown sink breaks here and the connection
                            // point stays for the KeyDown sink. Only when cnt was 1 does the code
                            // fall through.
                            if (cnt > 1) break;
                            // With the last sink gone, the runtime callable wrapper for the
                            // connection point is released. The fields are nulled so that the next
                            // add runs Init again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Setting the list to null, not clearing it, keeps it in step with the
                            // connection point field, which Init relies on.
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Same pattern as add_MouseDown, but the delegate goes into the MouseMove slot of its own
        /// sink. A sink created here is found only by remove_MouseMove.
        /// </summary>
        public void add_MouseMove(IARViewerEvents_MouseMoveEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_MouseMoveDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Searches only the MouseMove slot. A handler added through add_MouseDown is not removed
        /// here even if it is the same delegate object.
        /// </summary>
        public void remove_MouseMove(IARViewerEvents_MouseMoveEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only the first match is taken. If the same handler was added three
                        // times, three calls are needed before its connections are all gone.
                        if ((null != item.m_MouseMoveDelegate) && (item.m_MouseMoveDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Each call advises a new connection, even when an equal MouseUp handler is already
        /// listed. Duplicates are not merged.
        /// </summary>
        public void add_MouseUp(IARViewerEvents_MouseUpEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_MouseUpDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Works like the other removes. When this is the only subscription left, the connection
        /// point is also released and the next add of any kind performs a fresh lookup.
        /// </summary>
        public void remove_MouseUp(IARViewerEvents_MouseUpEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_MouseUpDelegate) && (item.m_MouseUpDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// A null NewSink is not rejected: a sink with an empty DblClick slot is still advised and
        /// listed.
        /// </summary>
        public void add_DblClick(IARViewerEvents_DblClickEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_DblClickDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Passing null never matches, because Equals(null) on a delegate returns false. A sink
        /// added with a null handler therefore stays advised until Release.
        /// </summary>
        public void remove_DblClick(IARViewerEvents_DblClickEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_DblClickDelegate) && (item.m_DblClickDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            // Falls through only when cnt was 1, so the list has just become
                            // empty.
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// The delegate is stored after Advise returns but inside the same lock, so no remove can
        /// see this sink without its KeyDown slot set.
        /// </summary>
        public void add_KeyDown(IARViewerEvents_KeyDownEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_KeyDownDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// The loop must end right after RemoveAt. Later items shift down by one while cnt still
        /// holds the old count, so continuing would index past the end.
        /// </summary>
        public void remove_KeyDown(IARViewerEvents_KeyDownEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_KeyDownDelegate) && (item.m_KeyDownDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// The cookie starts at 0 only because an out argument must be assigned; Advise overwrites
        /// it on success.
        /// </summary>
        public void add_KeyPress(IARViewerEvents_KeyPressEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_KeyPressDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes at most one sink per call and returns silently when NewSink was never added.
        /// </summary>
        public void remove_KeyPress(IARViewerEvents_KeyPressEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_KeyPressDelegate) && (item.m_KeyPressDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            // Example: KeyPress is the only subscription, so cnt is 1. After
                            // RemoveAt the list is empty, and the code unadvises, releases the
                            // connection point and nulls both fields.
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes KeyUp handlers. The connection point it advises on is the same one every
        /// other event kind uses.
        /// </summary>
        public void add_KeyUp(IARViewerEvents_KeyUpEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_KeyUpDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// An exception from Unadvise leaves the lock via the lock statement and propagates to the
        /// caller. The removed entry does not return to the list.
        /// </summary>
        public void remove_KeyUp(IARViewerEvents_KeyUpEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_KeyUpDelegate) && (item.m_KeyUpDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Like the other adds, this may trigger Init. If FindConnectionPoint fails, the exception
        /// reaches the caller and no sink is advised.
        /// </summary>
        public void add_ToolbarClick(IARViewerEvents_ToolbarClickEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_ToolbarClickDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Matches on the ToolbarClick slot only, comparing by delegate equality.
        /// </summary>
        public void remove_ToolbarClick(IARViewerEvents_ToolbarClickEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_ToolbarClickDelegate) && (item.m_ToolbarClickDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes a handler stored in the m__HyperLinkOldDelegate slot. That slot is separate
        /// from the one add_hyperLink uses, so the two events are added and removed independently.
        /// </summary>
        public void add__HyperLinkOld(IARViewerEvents__HyperLinkOldEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m__HyperLinkOldDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes from the m__HyperLinkOldDelegate slot only. A handler added through
        /// add_hyperLink is not found here.
        /// </summary>
        public void remove__HyperLinkOld(IARViewerEvents__HyperLinkOldEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m__HyperLinkOldDelegate) && (item.m__HyperLinkOldDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Example: after three adds, for LoadCompleted, ZoomChanged and Error, the list holds
        /// three sinks with their own cookies, in that order.
        /// </summary>
        public void add_LoadCompleted(IARViewerEvents_LoadCompletedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_LoadCompletedDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Continuing that example, removing the LoadCompleted handler takes index 0 with cnt 3 and
        /// breaks. The other two sinks shift to indices 0 and 1.
        /// </summary>
        public void remove_LoadCompleted(IARViewerEvents_LoadCompletedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_LoadCompletedDelegate) && (item.m_LoadCompletedDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise uses the cookie returned when this sink was advised.
                            // Passing another sink's cookie would detach the wrong connection.
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes TOCClick handlers in the same lock-protected way as the other adds.
        /// </summary>
        public void add_TOCClick(IARViewerEvents_TOCClickEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_TOCClickDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes the first TOCClick sink whose delegate equals NewSink.
        /// </summary>
        public void remove_TOCClick(IARViewerEvents_TOCClickEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_TOCClickDelegate) && (item.m_TOCClickDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            // Unadvise has already run for this cookie, so the connection point is
                            // released only after its last connection has been detached.
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Stores NewSink in the TOCSelChange slot of a newly advised sink.
        /// </summary>
        public void add_TOCSelChange(IARViewerEvents_TOCSelChangeEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_TOCSelChangeDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Same search as the other removes, limited to the TOCSelChange slot.
        /// </summary>
        public void remove_TOCSelChange(IARViewerEvents_TOCSelChangeEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_TOCSelChangeDelegate) && (item.m_TOCSelChangeDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes a handler in the m__ErrorOldDelegate slot. That slot is separate from the one
        /// add_Error fills.
        /// </summary>
        public void add__ErrorOld(IARViewerEvents__ErrorOldEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m__ErrorOldDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes from the m__ErrorOldDelegate slot only. Handlers added through add_Error are not
        /// matched.
        /// </summary>
        public void remove__ErrorOld(IARViewerEvents__ErrorOldEventHandler NewSink)
        {
            // The same instance lock is taken by Release, so a Dispose running at the same time
            // waits until this removal has finished.
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m__ErrorOldDelegate) && (item.m__ErrorOldDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes PrintAborted handlers. Each call costs one COM connection until it is removed
        /// or Release runs.
        /// </summary>
        public void add_PrintAborted(IARViewerEvents_PrintAbortedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_PrintAbortedDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Called before any add, the list is still null and the method returns without touching
        /// the connection point.
        /// </summary>
        public void remove_PrintAborted(IARViewerEvents_PrintAbortedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    // An empty list cannot reach this loop with a live connection point, because
                    // the last removal nulls the list instead of leaving it empty.
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_PrintAbortedDelegate) && (item.m_PrintAbortedDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes FindProgress handlers through a new sink advised on the shared connection
        /// point.
        /// </summary>
        public void add_FindProgress(IARViewerEvents_FindProgressEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_FindProgressDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Unsubscribes the first FindProgress sink holding an equal delegate.
        /// </summary>
        public void remove_FindProgress(IARViewerEvents_FindProgressEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_FindProgressDelegate) && (item.m_FindProgressDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes MouseOver handlers. Like every add, it leaves the list and the connection
        /// point both non-null on success.
        /// </summary>
        public void add_MouseOver(IARViewerEvents_MouseOverEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_MouseOverDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes one MouseOver sink. When it was the last one, the shared connection point goes
        /// with it.
        /// </summary>
        public void remove_MouseOver(IARViewerEvents_MouseOverEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_MouseOverDelegate) && (item.m_MouseOverDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Stores NewSink in the m_hyperLinkDelegate slot, which is distinct from the
        /// m__HyperLinkOldDelegate slot.
        /// </summary>
        public void add_hyperLink(IARViewerEvents_hyperLinkEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_hyperLinkDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Matches only the m_hyperLinkDelegate slot of each listed sink.
        /// </summary>
        public void remove_hyperLink(IARViewerEvents_hyperLinkEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_hyperLinkDelegate) && (item.m_hyperLinkDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes ZoomChanged handlers on the connection point that Init found.
        /// </summary>
        public void add_ZoomChanged(IARViewerEvents_ZoomChangedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_ZoomChangedDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes the first ZoomChanged sink whose delegate equals NewSink.
        /// </summary>
        public void remove_ZoomChanged(IARViewerEvents_ZoomChangedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_ZoomChangedDelegate) && (item.m_ZoomChangedDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            // With more subscriptions left, the connection point stays, whatever
                            // event kinds those subscriptions are for.
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes PageModeChanged handlers, each with its own cookie.
        /// </summary>
        public void add_PageModeChanged(IARViewerEvents_PageModeChangedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_PageModeChangedDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes one PageModeChanged sink per call.
        /// </summary>
        public void remove_PageModeChanged(IARViewerEvents_PageModeChangedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_PageModeChangedDelegate) && (item.m_PageModeChangedDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes ControlLoaded handlers. Init runs here if no other subscription is live.
        /// </summary>
        public void add_ControlLoaded(IARViewerEvents_ControlLoadedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_ControlLoadedDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Removes the first ControlLoaded sink holding an equal delegate.
        /// </summary>
        public void remove_ControlLoaded(IARViewerEvents_ControlLoadedEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_ControlLoadedDelegate) && (item.m_ControlLoadedDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Subscribes Error handlers in the m_ErrorDelegate slot, separate from
        /// m__ErrorOldDelegate.
        /// </summary>
        public void add_Error(IARViewerEvents_ErrorEventHandler NewSink)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARViewerEvents_SinkHelper oSink = new IARViewerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(oSink, out cookie);
                oSink.m_dwCookie = cookie;
                oSink.m_ErrorDelegate = NewSink;
                m_aEventSinkHelpers.Add(oSink);
            }
        }

        /// <summary>
        /// Last of the removes. Matching, unadvising and releasing work exactly as in
        /// remove_MouseDown.
        /// </summary>
        public void remove_Error(IARViewerEvents_ErrorEventHandler NewSink)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++)
                    {
                        IARViewerEvents_SinkHelper item = (IARViewerEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((null != item.m_ErrorDelegate) && (item.m_ErrorDelegate.Equals(NewSink)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (cnt > 1) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
			}
        }

        /// <summary>
        /// Takes the object whose events are to be forwarded. No connection point is requested
        /// until the first add.
        /// </summary>
        public IARViewerEvents_EventProvider(object objToWrap)
        {
            // The cast throws InvalidCastException when objToWrap does not implement
            // IConnectionPointContainer, so construction fails rather than a later add.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)objToWrap;
        }

        /// <summary>
        /// Runs only if Dispose was not called, and detaches any sinks still advised.
        /// </summary>
        ~IARViewerEvents_EventProvider()
        {
            this.Release();
        }

        /// <summary>
        /// Unadvises every sink still listed and releases the connection point, as the last remove
        /// does. It runs from the finalizer too, which must not throw, so failures are dropped.
        /// </summary>
        private void Release()
        {
            // Any exception, including one from Unadvise or ReleaseComObject, is swallowed below.
            // The fields may then be left non-null.
            try
            {
                lock (this)
                {
                    // Returns when nothing is advised: no add has happened, the last sink was
                    // removed, or Release has already run. That makes repeated Dispose calls
                    // harmless.
                    if (m_ConnectionPoint == null) return;
                    // While the connection point is non-null the list is also non-null, because
                    // Init sets both and every release path nulls both.
                    foreach (IARViewerEvents_SinkHelper item in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(item.m_dwCookie);
                    // The connection point is released after all cookies are unadvised, matching
                    // the order the removes use.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    // Leaving both fields null lets a later add start over through Init.
                    m_aEventSinkHelpers = null;
                }
            }
            catch (System.Exception)
            {
            }
        }

        public void Dispose()
        {
            // Detaches everything now, on the calling thread, rather than waiting for the
            // finalizer.
            this.Release();
            // Once Release has run, the finalizer has nothing left to do, so it is suppressed.
            System.GC.SuppressFinalize(this);
        }
    }
}
