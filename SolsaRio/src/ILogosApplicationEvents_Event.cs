using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// The runtime reads ComEventInterface when an application object is cast to this interface,
    /// and creates the event provider with that object to connect the handlers.
    /// </summary>
    [ComEventInterface(typeof(ILogosApplicationEvents), typeof(ILogosApplicationEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface ILogosApplicationEvents_Event
    {
        event ILogosApplicationEvents_PanelOpenedEventHandler PanelOpened;

        event ILogosApplicationEvents_PanelActivatedEventHandler PanelActivated;

        event ILogosApplicationEvents_PanelChangedEventHandler PanelChanged;

        event ILogosApplicationEvents_PanelClosedEventHandler PanelClosed;

        event ILogosApplicationEvents_ExitingEventHandler Exiting;
    }
}
