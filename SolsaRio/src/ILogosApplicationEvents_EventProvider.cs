using System.Runtime.InteropServices;
using System;
using System.Collections;

namespace SolsaRio
{
    sealed partial class ILogosApplicationEvents_EventProvider : ILogosApplicationEvents_Event, IDisposable
    {
        /// <summary>
        /// This is the container passed to the constructor. The connection point is looked up from
        /// it only on the first add.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// The list holds every advised sink, one per added handler, across all five events. It is
        /// null until the first add, and null again after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means not connected. Add then calls Init, and remove returns early because the sink
        /// list is also null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp;
            System.Runtime.InteropServices.ComTypes.IConnectionPointContainer cpc;
            Guid g;

            cpc = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_ConnectionPointContainer;
            // This is the IID of the outgoing interface whose connection point is requested.
            // FindConnectionPoint throws if the container has none for it.
            byte[] local = { 0xB0, 0x79, 0x5, 0xD8, 0x69, 0xEB, 0x17, 0x42, 0xA1, 0x70, 0xF0, 0xBE, 0xC3, 0xB, 0x26, 0x72 };
            g = new Guid(local);
            cpc.FindConnectionPoint(ref g, out tmp);
            m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tmp;
            // A fresh list is made each time the connection point is found again, because the last
            // remove sets the list to null.
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_PanelOpened(ILogosApplicationEvents_PanelOpenedEventHandler a)
        {
            // Every add and remove locks the same object, which guards both the sink list and the
            // connection point.
            lock (this)
            {
                // This connects lazily on the first subscription, and again after everything was
                // removed.
                if ((m_ConnectionPoint) == null) Init();
                ILogosApplicationEvents_SinkHelper tmp = new SolsaRio.ILogosApplicationEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the sink is stored. If it throws, nothing is added to the
                // list.
                m_ConnectionPoint.Advise((object)tmp, out cookie);
                tmp.m_dwCookie = cookie;
                // Each call makes its own sink and cookie. Adding the same handler twice raises it
                // twice and needs two removes.
                tmp.m_PanelOpenedDelegate = a;
                m_aEventSinkHelpers.Add((object)tmp);
            }
        }

        public void remove_PanelOpened(ILogosApplicationEvents_PanelOpenedEventHandler a)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                // The count is taken before removing. The loop breaks at the first match, so the
                // index never passes the shortened list.
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper tmp = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // This uses delegate equality, meaning the same target and method. Sinks for
                    // other events have this field null and are skipped. A handler that is not
                    // found is ignored.
                    if ((tmp.m_PanelOpenedDelegate != null) && tmp.m_PanelOpenedDelegate.Equals(a))
                    {
                        // The sink leaves the list before Unadvise, so it is gone from the list
                        // even if Unadvise throws.
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                        // A size of 1 means this was the last sink of any event. The connection
                        // point is released and both fields reset, so a later add reconnects
                        // through Init.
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
        /// This follows the same pattern as add_PanelOpened, but sets the PanelActivated field.
        /// </summary>
        public void add_PanelActivated(ILogosApplicationEvents_PanelActivatedEventHandler a)
        {
            lock (this)
            {
                if ((m_ConnectionPoint) == null) Init();
                ILogosApplicationEvents_SinkHelper tmp = new SolsaRio.ILogosApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise((object)tmp, out cookie);
                tmp.m_dwCookie = cookie;
                tmp.m_PanelActivatedDelegate = a;
                m_aEventSinkHelpers.Add((object)tmp);
            }
        }

        /// <summary>
        /// This works like remove_PanelOpened but matches the PanelActivated field. Removing the
        /// last sink of any event releases the connection point.
        /// </summary>
        public void remove_PanelActivated(ILogosApplicationEvents_PanelActivatedEventHandler a)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper tmp = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((tmp.m_PanelActivatedDelegate != null) && tmp.m_PanelActivatedDelegate.Equals(a))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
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
        /// This follows the same pattern as add_PanelOpened, but sets the PanelChanged field.
        /// </summary>
        public void add_PanelChanged(ILogosApplicationEvents_PanelChangedEventHandler a)
        {
            lock (this)
            {
                if ((m_ConnectionPoint) == null) Init();
                ILogosApplicationEvents_SinkHelper tmp = new SolsaRio.ILogosApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise((object)tmp, out cookie);
                tmp.m_dwCookie = cookie;
                tmp.m_PanelChangedDelegate = a;
                m_aEventSinkHelpers.Add((object)tmp);
            }
        }

        /// <summary>
        /// This works like remove_PanelOpened but matches the PanelChanged field.
        /// </summary>
        public void remove_PanelChanged(ILogosApplicationEvents_PanelChangedEventHandler a)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper tmp = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((tmp.m_PanelChangedDelegate != null) && tmp.m_PanelChangedDelegate.Equals(a))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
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
        /// This follows the same pattern as add_PanelOpened, but sets the PanelClosed field.
        /// </summary>
        public void add_PanelClosed(ILogosApplicationEvents_PanelClosedEventHandler a)
        {
            lock (this)
            {
                if ((m_ConnectionPoint) == null) Init();
                ILogosApplicationEvents_SinkHelper tmp = new SolsaRio.ILogosApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise((object)tmp, out cookie);
                tmp.m_dwCookie = cookie;
                tmp.m_PanelClosedDelegate = a;
                m_aEventSinkHelpers.Add((object)tmp);
            }
        }

        /// <summary>
        /// This works like remove_PanelOpened but matches the PanelClosed field.
        /// </summary>
        public void remove_PanelClosed(ILogosApplicationEvents_PanelClosedEventHandler a)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper tmp = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((tmp.m_PanelClosedDelegate != null) && tmp.m_PanelClosedDelegate.Equals(a))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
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
        /// This follows the same pattern as add_PanelOpened, but sets the Exiting field.
        /// </summary>
        public void add_Exiting(ILogosApplicationEvents_ExitingEventHandler a)
        {
            lock (this)
            {
                if ((m_ConnectionPoint) == null) Init();
                ILogosApplicationEvents_SinkHelper tmp = new SolsaRio.ILogosApplicationEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise((object)tmp, out cookie);
                tmp.m_dwCookie = cookie;
                tmp.m_ExitingDelegate = a;
                m_aEventSinkHelpers.Add((object)tmp);
            }
        }

        /// <summary>
        /// This works like remove_PanelOpened but matches the Exiting field.
        /// </summary>
        public void remove_Exiting(ILogosApplicationEvents_ExitingEventHandler a)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                int aEventSinkHelperSize = m_aEventSinkHelpers.Count;
                for (int i = 0; i < aEventSinkHelperSize; i++)
                {
                    ILogosApplicationEvents_SinkHelper tmp = (ILogosApplicationEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if ((tmp.m_ExitingDelegate != null) && tmp.m_ExitingDelegate.Equals(a))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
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
        /// The cast throws if the object lacks IConnectionPointContainer. Nothing connects until
        /// the first add.
        /// </summary>
        public ILogosApplicationEvents_EventProvider(Object a)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)a;
        }

        public void Dispose()
        {
            Finalize();
            // Suppressing finalization after the explicit call keeps the finalizer from running a
            // second time.
            GC.SuppressFinalize(this);
        }
    }
}
