/*
 * Turns .NET event subscriptions on the application's events into COM connection-point
 * subscriptions. The constructor stores the container, and the first add_ call runs Init, which
 * finds the connection point and creates the sink list. Each add_ advises a new sink and stores
 * the handler in that sink's matching delegate field. Each remove_ unadvises the first sink
 * holding an equal handler. When that sink was the last one, remove_ also releases the point so
 * that the next add_ starts over. All add_ and remove_ calls lock on the provider instance.
 */
using System.Runtime.InteropServices;
using System;
using System.Collections;

namespace SolsaRio
{
    sealed partial class ILogosApplicationEvents_EventProvider : ILogosApplicationEvents_Event, IDisposable
    {
        /// <summary>
        /// Set by the constructor. Init asks it for the connection point every time the point has
        /// been cleared.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one sink per add_ call, each carrying the single delegate its add_ assigned. It is
        /// null before the first add_ and again after the last sink is removed, which every remove_
        /// checks so it can return early.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// A null value means the provider is not initialised. Each add_ calls Init when it is
        /// null, and a remove_ that takes out the last sink sets it back to null along with the
        /// list.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called with the lock held. It builds the IID from the bytes, asks the container for that
        /// connection point and starts an empty sink list. If FindConnectionPoint throws, the
        /// exception leaves add_ before any sink is advised.
        /// </summary>
        private void Init()
        {
            // The Guid(byte[]) constructor requires exactly 16 bytes and reads its first three
            // fields little-endian.
            byte[] iidBytes = { 0xB0, 0x79, 0x5, 0xD8, 0x69, 0xEB, 0x17, 0x42, 0xA1, 0x70, 0xF0, 0xBE, 0xC3, 0xB, 0x26, 0x72 };
            Guid iid = new Guid(iidBytes);
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Every subscription gets its own sink and its own cookie. Adding the same handler twice
        /// advises two sinks, so the handler runs twice per event until it has been removed twice.
        /// </summary>
        public void add_PanelOpened(ILogosApplicationEvents_PanelOpenedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                ILogosApplicationEvents_SinkHelper sink = new ILogosApplicationEvents_SinkHelper();
                // Advise writes the cookie straight into the sink's field, and remove_ later hands
                // that cookie to Unadvise. The delegate is set only after Advise returns, so an
                // event delivered in between finds a null field and the sink skips it.
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_PanelOpenedDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
        }

        /// <summary>
        /// Returns quietly when no sinks exist and does nothing when none matches. Each call
        /// removes at most one sink, the first one that matches.
        /// </summary>
        public void remove_PanelOpened(ILogosApplicationEvents_PanelOpenedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                // The count is read before removal. The break right after RemoveAt stops the loop,
                // so this stale bound is never used to index past the new end.
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper sink = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Delegate equality compares target and method, so a fresh delegate for the
                    // same method on the same object still matches. Sinks made for other events
                    // leave this field null and are skipped.
                    if ((sink.m_PanelOpenedDelegate != null) && sink.m_PanelOpenedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        // Tests the count from before removal, so a value of 1 means the list is
                        // now empty. For example, with two sinks, removing one keeps the point
                        // advised. Removing the last one releases the COM point and clears both
                        // fields, so the next add_ calls Init again.
                        if (aEventSinkHelperSize == 1)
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

        /// <summary>
        /// Follows the same steps as add_PanelOpened, but stores the handler in the PanelActivated
        /// field.
        /// </summary>
        public void add_PanelActivated(ILogosApplicationEvents_PanelActivatedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                ILogosApplicationEvents_SinkHelper sink = new ILogosApplicationEvents_SinkHelper();
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_PanelActivatedDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
        }

        /// <summary>
        /// Follows the same matching and teardown as remove_PanelOpened, applied to the
        /// PanelActivated field.
        /// </summary>
        public void remove_PanelActivated(ILogosApplicationEvents_PanelActivatedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper sink = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((sink.m_PanelActivatedDelegate != null) && sink.m_PanelActivatedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        if (aEventSinkHelperSize == 1)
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

        /// <summary>
        /// Follows the same steps as add_PanelOpened, but stores the handler in the PanelChanged
        /// field.
        /// </summary>
        public void add_PanelChanged(ILogosApplicationEvents_PanelChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                ILogosApplicationEvents_SinkHelper sink = new ILogosApplicationEvents_SinkHelper();
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_PanelChangedDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
        }

        /// <summary>
        /// Follows the same matching and teardown as remove_PanelOpened, applied to the
        /// PanelChanged field.
        /// </summary>
        public void remove_PanelChanged(ILogosApplicationEvents_PanelChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper sink = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((sink.m_PanelChangedDelegate != null) && sink.m_PanelChangedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        if (aEventSinkHelperSize == 1)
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

        /// <summary>
        /// Follows the same steps as add_PanelOpened, but stores the handler in the PanelClosed
        /// field.
        /// </summary>
        public void add_PanelClosed(ILogosApplicationEvents_PanelClosedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                ILogosApplicationEvents_SinkHelper sink = new ILogosApplicationEvents_SinkHelper();
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_PanelClosedDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
        }

        /// <summary>
        /// Follows the same matching and teardown as remove_PanelOpened, applied to the PanelClosed
        /// field.
        /// </summary>
        public void remove_PanelClosed(ILogosApplicationEvents_PanelClosedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper sink = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((sink.m_PanelClosedDelegate != null) && sink.m_PanelClosedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        if (aEventSinkHelperSize == 1)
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

        /// <summary>
        /// Follows the same steps as add_PanelOpened, but stores the handler in the Exiting field.
        /// </summary>
        public void add_Exiting(ILogosApplicationEvents_ExitingEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                ILogosApplicationEvents_SinkHelper sink = new ILogosApplicationEvents_SinkHelper();
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_ExitingDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
        }

        /// <summary>
        /// Follows the same matching and teardown as remove_PanelOpened, applied to the Exiting
        /// field.
        /// </summary>
        public void remove_Exiting(ILogosApplicationEvents_ExitingEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper sink = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((sink.m_ExitingDelegate != null) && sink.m_ExitingDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        if (aEventSinkHelperSize == 1)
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

        /// <summary>
        /// The argument must implement IConnectionPointContainer. If it does not, the cast throws
        /// InvalidCastException here rather than at the first add_.
        /// </summary>
        public ILogosApplicationEvents_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Runs the Finalize cleanup immediately, then tells the garbage collector not to run the
        /// finalizer again for this instance.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
