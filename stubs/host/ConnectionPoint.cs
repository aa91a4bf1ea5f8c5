// Stand-in for the host application's connection point for ILogosApplicationEvents: Advise keeps
// a sink under a new cookie, Unadvise drops it, and Raise calls every sink still advised.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using SolsaRio;

namespace Stubs
{
    public class ConnectionPoint : IConnectionPoint
    {
        public const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200);

        private readonly Dictionary<int, ILogosApplicationEvents> m_Sinks = new Dictionary<int, ILogosApplicationEvents>();
        private int m_LastCookie;

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++m_LastCookie;
            m_Sinks.Add(pdwCookie, (ILogosApplicationEvents)pUnkSink);
        }

        /// <summary>
        /// This stub ignores unknown cookies, while the COM contract has Unadvise fail with
        /// CONNECT_E_NOCONNECTION.
        /// </summary>
        public void Unadvise(int dwCookie)
        {
            m_Sinks.Remove(dwCookie);
        }

        internal void Raise(Action<ILogosApplicationEvents> call)
        {
            foreach (ILogosApplicationEvents sink in new List<ILogosApplicationEvents>(m_Sinks.Values)) call(sink);
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            throw new NotImplementedException();
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            throw new NotImplementedException();
        }

        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
    }
}
