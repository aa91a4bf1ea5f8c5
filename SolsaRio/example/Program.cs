using System;
using System.Runtime.InteropServices;
using SolsaRio;
using Stubs;

namespace Example
{
    /// <summary>
    /// Launches the stand-in host application, connects a handler to each of its five events as the
    /// runtime does for a COM object cast to ILogosApplicationEvents_Event, opens a panel for each
    /// argument and prints one line per event received.
    /// </summary>
    static class Program
    {
        static string Id(object panel)
        {
            return ((Panel)panel).Id;
        }

        static void Main(string[] args)
        {
            Launcher launcher = new Launcher();
            launcher.LaunchApplication();
            Stubs.Application application = launcher.Application;

            ComEventInterfaceAttribute events = (ComEventInterfaceAttribute)Attribute.GetCustomAttribute(typeof(ILogosApplicationEvents_Event), typeof(ComEventInterfaceAttribute));
            ILogosApplicationEvents_Event provider = (ILogosApplicationEvents_Event)Activator.CreateInstance(events.EventProvider, application);

            ILogosApplicationEvents_PanelActivatedEventHandler activated = p => Console.WriteLine("PanelActivated " + Id(p));
            provider.PanelOpened += p => Console.WriteLine("PanelOpened " + Id(p));
            provider.PanelActivated += activated;
            provider.PanelChanged += (p, hint) => Console.WriteLine("PanelChanged " + Id(p) + " hint " + hint);
            provider.PanelClosed += p => Console.WriteLine("PanelClosed " + Id(p));
            provider.Exiting += () => Console.WriteLine("Exiting");

            foreach (string uri in args) application.ExecuteUri(uri);
            application.Navigate(application.CreateNavigationRequest());
            application.SaveLayout("example");
            application.LoadLayout("example");
            provider.PanelActivated -= activated;
            application.Activate();
            application.Exit();
            ((IDisposable)provider).Dispose();
        }
    }
}
