/*
 * Tests the event provider by driving the stub application, plus one container that refuses every
 * connection. ExecuteUri raises PanelOpened, then PanelActivated. Navigate raises PanelChanged
 * with the request as hint, and Exit raises PanelClosed for each open panel, then Exiting.
 * Handlers write only to local lists and counters, so each assertion checks the order or number of
 * calls that arrived.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using SolsaRio;
using Stubs;
using Xunit;

namespace SolsaRio.Tests
{
    public class EventProviderTests
    {
        /// <summary>
        /// Makes the provider as the runtime does for a COM object cast to the event interface.
        /// </summary>
        static ILogosApplicationEvents_Event Connect(object application)
        {
            ComEventInterfaceAttribute events = (ComEventInterfaceAttribute)Attribute.GetCustomAttribute(typeof(ILogosApplicationEvents_Event), typeof(ComEventInterfaceAttribute));
            return (ILogosApplicationEvents_Event)Activator.CreateInstance(events.EventProvider, application);
        }

        /// <summary>
        /// A container with no connection point for ILogosApplicationEvents.
        /// </summary>
        class NoConnectionPoint : IConnectionPointContainer
        {
            public int Finds;

            public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
            {
                // Counts lookups, so the test can show that each add asks again after a refusal.
                Finds++;
                throw new COMException("No connection point.", ConnectionPoint.CONNECT_E_NOCONNECTION);
            }

            public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
            {
                throw new NotImplementedException();
            }
        }

        [Fact]
        public void EachEventReachesItsHandlerWithThePanel()
        {
            Stubs.Application application = new Stubs.Application();
            ILogosApplicationEvents_Event events = Connect(application);
            List<object> seen = new List<object>();
            events.PanelOpened += p => seen.AddRange(new[] { "Opened", p });
            events.PanelActivated += p => seen.AddRange(new[] { "Activated", p });
            events.PanelChanged += (p, hint) => seen.AddRange(new[] { "Changed", p, hint });
            events.PanelClosed += p => seen.AddRange(new[] { "Closed", p });
            events.Exiting += () => seen.Add("Exiting");

            application.ExecuteUri("uri:a");
            LogosPanel panel = application.GetActivePanel();
            LogosNavigationRequest request = application.CreateNavigationRequest();
            application.Navigate(request);
            application.Exit();

            // Panels compare by reference, so this also shows that GetActivePanel returns the
            // panel the events carried, and that the same request object arrives as the
            // PanelChanged hint.
            Assert.Equal(new object[] { "Opened", panel, "Activated", panel, "Changed", panel, request, "Closed", panel, "Exiting" }, seen);
        }

        [Fact]
        public void EachAddAdvisesASinkOfItsOwn()
        {
            Stubs.Application application = new Stubs.Application();
            ILogosApplicationEvents_Event events = Connect(application);
            int activated = 0, exiting = 0;
            ILogosApplicationEvents_PanelActivatedEventHandler handler = p => activated++;
            events.Exiting += () => exiting++;
            // The Exiting add above already made a live connection, and removing a handler that
            // was never added does nothing and does not throw.
            events.PanelActivated -= handler;
            events.PanelActivated += handler;
            // Adding the same delegate twice advises two sinks, so one ExecuteUri counts 2.
            events.PanelActivated += handler;

            application.ExecuteUri("uri:a");
            Assert.Equal(2, activated);

            // This drops only one of the two sinks. The next two lines remove fresh lambdas that
            // equal no added delegate, so they change nothing.
            events.PanelActivated -= handler;
            events.PanelActivated -= p => activated += 100;
            events.Exiting -= () => exiting += 100;
            application.Activate();
            // 2 plus one call from the remaining sink; a result of 2 would mean remove dropped
            // both sinks, and 4 that it dropped none.
            Assert.Equal(3, activated);
            application.Exit();
            Assert.Equal(1, exiting);
        }

        [Fact]
        public void NothingConnectsBeforeTheFirstAddAndARefusedAddKeepsNothing()
        {
            NoConnectionPoint container = new NoConnectionPoint();
            ILogosApplicationEvents_Event events = Connect(container);
            ILogosApplicationEvents_ExitingEventHandler handler = () => { };
            // Creating the provider does not look up the connection point.
            Assert.Equal(0, container.Finds);

            Assert.Throws<COMException>(() => events.Exiting += handler);
            // No connection point is held, so this remove neither throws nor makes a lookup.
            events.Exiting -= handler;
            Assert.Throws<COMException>(() => events.Exiting += handler);
            // There is one lookup per add: the refused add kept nothing, so the second add asked
            // again.
            Assert.Equal(2, container.Finds);
        }

        [Fact]
        public void DisposeUnadvisesEverySink()
        {
            Stubs.Application application = new Stubs.Application();
            ILogosApplicationEvents_Event events = Connect(application);
            int raised = 0;
            events.PanelOpened += p => raised++;
            events.PanelActivated += p => raised++;
            events.Exiting += () => raised++;

            ((IDisposable)events).Dispose();
            // Without the Dispose above, these calls would raise PanelOpened, PanelActivated and
            // Exiting, making raised 3.
            application.ExecuteUri("uri:a");
            application.Exit();
            Assert.Equal(0, raised);
        }
    }
}
