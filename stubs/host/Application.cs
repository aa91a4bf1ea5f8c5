// Stand-in for the host application, a whole program reached over COM, which this machine lacks.
// A plain managed object in place of the COM application: it keeps its panels and raises the
// events of ILogosApplicationEvents on every sink advised at its one connection point.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using SolsaRio;

namespace Stubs
{
    public class Application : ILogosApplication, IConnectionPointContainer
    {
        private readonly ConnectionPoint m_ConnectionPoint = new ConnectionPoint();
        private readonly PanelCollection m_Panels = new PanelCollection();
        private readonly HashSet<string> m_Layouts = new HashSet<string>();
        private Panel m_ActivePanel;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(ILogosApplicationEvents).GUID)
                throw new COMException("No connection point for this interface.", ConnectionPoint.CONNECT_E_NOCONNECTION);
            ppCP = m_ConnectionPoint;
        }

        /// <summary>
        /// This stub throws NotImplementedException, whereas a COM connection point container
        /// returns an enumerator over its connection points.
        /// </summary>
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void Activate()
        {
            if (m_ActivePanel != null) m_ConnectionPoint.Raise(s => s.PanelActivated(m_ActivePanel));
        }

        public void ExecuteUri(string Uri)
        {
            Panel panel = new Panel(this, "panel" + (m_Panels.Count + 1));
            m_Panels.Add(panel);
            m_ConnectionPoint.Raise(s => s.PanelOpened(panel));
            m_ActivePanel = panel;
            Activate();
        }

        public LogosNavigationRequest CreateNavigationRequest()
        {
            return new NavigationRequest();
        }

        public void Navigate(LogosNavigationRequest Request)
        {
            if (m_ActivePanel != null) m_ActivePanel.Navigate(Request);
        }

        internal void RaisePanelChanged(Panel panel, LogosNavigationRequest request)
        {
            m_ConnectionPoint.Raise(s => s.PanelChanged(panel, request));
        }

        public LogosPanel GetActivePanel()
        {
            return m_ActivePanel;
        }

        public LogosPanelCollection GetOpenPanels()
        {
            return m_Panels;
        }

        public LogosPanel GetPanel(string PanelId)
        {
            return m_Panels.Find(p => p.Id == PanelId);
        }

        public void Exit()
        {
            foreach (Panel panel in m_Panels) m_ConnectionPoint.Raise(s => s.PanelClosed(panel));
            m_Panels.Clear();
            m_ActivePanel = null;
            m_ConnectionPoint.Raise(s => s.Exiting());
        }

        public bool LoadLayout(string LayoutName)
        {
            return m_Layouts.Contains(LayoutName);
        }

        public void SaveLayout(string LayoutName)
        {
            m_Layouts.Add(LayoutName);
        }
    }

    public class PanelCollection : List<Panel>, LogosPanelCollection
    {
    }

    public class NavigationRequest : LogosNavigationRequest
    {
    }
}
