using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AUTOVUEXLib;
using Xunit;

#pragma warning disable 618

namespace AxAUTOVUEXLib.Tests
{
    // The control's side of the event connection, in managed code: one connection point that keeps its sinks by cookie.
    class ConnectionPointContainer : UCOMIConnectionPointContainer, UCOMIConnectionPoint
    {
        public Guid Riid;
        public Dictionary<int, object> Sinks = new Dictionary<int, object>();
        int lastCookie;
        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP) { Riid = riid; ppCP = this; }
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++lastCookie; Sinks.Add(pdwCookie, pUnkSink); }
        public void Unadvise(int dwCookie) { Sinks.Remove(dwCookie); }
        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out UCOMIEnumConnections ppEnum) { throw new NotSupportedException(); }

        public _DAutoVueXEvents_Event Provider()
        {
            Type provider = typeof(_DAutoVueX).Assembly.GetType("AUTOVUEXLib._DAutoVueXEvents_EventProvider");
            return (_DAutoVueXEvents_Event)Activator.CreateInstance(provider, this);
        }
    }

    public class AutoVueTests
    {
        [Fact]
        public void WrapperWithoutControlThrowsInvalidActiveXState()
        {
            using (var ax = new AxAutoVueX())
                Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.SRC = "drawing.dwg");
        }

        [Fact]
        public void MulticasterRaisesWrapperEvent()
        {
            using (var ax = new AxAutoVueX())
            {
                object sender = null; _DAutoVueXEvents_ExtentsChangedEvent args = null;
                ax.ExtentsChanged += (s, e) => { sender = s; args = e; };
                new AxAutoVueXEventMulticaster(ax).ExtentsChanged(1.5, 2.5, 3.5, 4.5);
                Assert.Same(ax, sender);
                Assert.Equal(new[] { 1.5, 2.5, 3.5, 4.5 }, new[] { args.extMinX, args.extMinY, args.extMaxX, args.extMaxY });
            }
        }

        [Fact]
        public void EventProviderAdvisesOnAddAndUnadvisesOnRemove()
        {
            var container = new ConnectionPointContainer();
            var events = container.Provider();
            AUTOVUEXLib._DAutoVueXEvents_PageChangedEventHandler page = nNewPage => { };
            events.PageChanged += page;
            events.ModeChanged += (nOldMode, nNewMode) => { };
            Assert.Equal(typeof(_DAutoVueXEvents).GUID, container.Riid);
            Assert.Equal(new[] { 1, 2 }, container.Sinks.Keys);
            events.PageChanged -= page;
            Assert.Equal(new[] { 2 }, container.Sinks.Keys);
        }

        [Fact]
        public void SinkHelperCallsItsDelegate()
        {
            var container = new ConnectionPointContainer();
            var received = new List<object>();
            container.Provider().BasefileHyperlinkEvent += (type, arg1, arg2) => received.AddRange(new object[] { type, arg1, arg2 });
            ((_DAutoVueXEvents)container.Sinks[1]).BasefileHyperlinkEvent(3, 4, "part.dwg");
            Assert.Equal(new object[] { (short)3, (short)4, "part.dwg" }, received);
        }
    }
}
