using System;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    sealed partial class ILogosApplicationEvents_EventProvider
    {
        event ILogosApplicationEvents_PanelOpenedEventHandler ILogosApplicationEvents_Event.PanelOpened
        {
            add { add_PanelOpened(value); }
            remove { remove_PanelOpened(value); }
        }

        event ILogosApplicationEvents_PanelActivatedEventHandler ILogosApplicationEvents_Event.PanelActivated
        {
            add { add_PanelActivated(value); }
            remove { remove_PanelActivated(value); }
        }

        event ILogosApplicationEvents_PanelChangedEventHandler ILogosApplicationEvents_Event.PanelChanged
        {
            add { add_PanelChanged(value); }
            remove { remove_PanelChanged(value); }
        }

        event ILogosApplicationEvents_PanelClosedEventHandler ILogosApplicationEvents_Event.PanelClosed
        {
            add { add_PanelClosed(value); }
            remove { remove_PanelClosed(value); }
        }

        event ILogosApplicationEvents_ExitingEventHandler ILogosApplicationEvents_Event.Exiting
        {
            add { add_Exiting(value); }
            remove { remove_Exiting(value); }
        }

        /// <summary>
        /// This is the clean-up path that Dispose calls: every sink still in the list is unadvised,
        /// then the connection point is released and both fields reset, as remove does for the last
        /// sink. It throws nothing. A destructor can't be called by name, so this is a plain method.
        /// </summary>
        public void Finalize()
        {
            lock (this)
            {
                try
                {
                    if (m_ConnectionPoint == null) return;
                    foreach (ILogosApplicationEvents_SinkHelper sink in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                }
                catch (Exception)
                {
                }
                finally
                {
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
        }
    }
}
