/*
 * Implements the COM event interface that the event provider advises on the connection point. Each
 * instance serves one subscription: the provider fills the cookie through Advise and sets one
 * delegate field. Each callback copies its field to a local and invokes it only when it is
 * non-null. As a result, callbacks for events this sink was not created for do nothing.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// ClassInterfaceType.None exposes only the implemented event interface to COM, and FHidden
    /// hides the class in type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ILogosApplicationEvents_SinkHelper : ILogosApplicationEvents
    {
        /// <summary>
        /// Written by Advise through the out argument and read back for Unadvise. It stays 0 until
        /// Advise runs.
        /// </summary>
        public int m_dwCookie;
        public ILogosApplicationEvents_PanelOpenedEventHandler m_PanelOpenedDelegate;

        public void PanelOpened(object Panel)
        {
            ILogosApplicationEvents_PanelOpenedEventHandler handler = m_PanelOpenedDelegate;
            if (handler != null) handler(Panel);
        }

        public ILogosApplicationEvents_PanelActivatedEventHandler m_PanelActivatedDelegate;

        public void PanelActivated(object Panel)
        {
            ILogosApplicationEvents_PanelActivatedEventHandler handler = m_PanelActivatedDelegate;
            if (handler != null) handler(Panel);
        }

        public ILogosApplicationEvents_PanelChangedEventHandler m_PanelChangedDelegate;

        public void PanelChanged(object Panel, object Hint)
        {
            ILogosApplicationEvents_PanelChangedEventHandler handler = m_PanelChangedDelegate;
            if (handler != null) handler(Panel, Hint);
        }

        public ILogosApplicationEvents_PanelClosedEventHandler m_PanelClosedDelegate;

        public void PanelClosed(object Panel)
        {
            ILogosApplicationEvents_PanelClosedEventHandler handler = m_PanelClosedDelegate;
            if (handler != null) handler(Panel);
        }

        public ILogosApplicationEvents_ExitingEventHandler m_ExitingDelegate;

        public void Exiting()
        {
            ILogosApplicationEvents_ExitingEventHandler handler = m_ExitingDelegate;
            if (handler != null) handler();
        }

        internal ILogosApplicationEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_PanelOpenedDelegate = null;
            m_PanelActivatedDelegate = null;
            m_PanelChangedDelegate = null;
            m_PanelClosedDelegate = null;
            m_ExitingDelegate = null;
        }
    }
}
