// Part of the control stand-ins: the connection point through which AxHost.ConnectionPointCookie
// advises a wrapper's event multicaster, and the sinks on which a stand-in raises its events.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveXStandIns
{
    public class ConnectionPointControl<TEvents> : Control, IConnectionPointContainer, IConnectionPoint
    {
        private readonly Dictionary<int, TEvents> sinks = new Dictionary<int, TEvents>();
        private int lastCookie;

        protected IEnumerable<TEvents> Sinks
        {
            get { return sinks.Values.ToList(); }
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // CONNECT_E_NOCONNECTION: the control has no other event interface.
            if (riid != typeof(TEvents).GUID) throw new COMException("No connection point for " + riid, unchecked((int)0x80040200));
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            sinks.Add(pdwCookie, (TEvents)pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            sinks.Remove(dwCookie);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotImplementedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotImplementedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }
    }
}
