// Stand-in for a panel of the host application: it has the id that GetPanel finds, and its
// Navigate raises PanelChanged with the request as the hint.
using System.Collections.Generic;
using SolsaRio;

namespace Stubs
{
    public class Panel : LogosPanel
    {
        private readonly Application m_Application;

        public string Id { get; }

        internal Panel(Application application, string id)
        {
            m_Application = application;
            Id = id;
        }

        public LogosReferenceOrHeadwordCollection GetCurrentReferencesAndHeadwords()
        {
            return new ReferenceOrHeadwordCollection();
        }

        public void Navigate(LogosNavigationRequest Request)
        {
            m_Application.RaisePanelChanged(this, Request);
        }
    }

    public class ReferenceOrHeadwordCollection : List<string>, LogosReferenceOrHeadwordCollection
    {
    }
}
