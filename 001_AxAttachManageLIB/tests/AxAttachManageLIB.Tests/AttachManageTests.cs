using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AttachManageLIB;
using Xunit;

#pragma warning disable 618

namespace AxAttachManageLIB.Tests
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

        public IDAttachManageEvents_Event Provider()
        {
            Type provider = typeof(IAttachManage).Assembly.GetType("AttachManageLIB.IDAttachManageEvents_EventProvider");
            return (IDAttachManageEvents_Event)Activator.CreateInstance(provider, this);
        }
    }

    public class AttachManageTests
    {
        [Fact]
        public void WrapperWithoutControlThrowsInvalidActiveXState()
        {
            using (var ax = new AxAttachManage())
                Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.AddLocalFile("a.txt"));
        }

        [Fact]
        public void MulticasterRaisesWrapperEvent()
        {
            using (var ax = new AxAttachManage())
            {
                object sender = null; IDAttachManageEvents_BeforeFileCommandEvent args = null;
                var file = new object();
                ax.BeforeFileCommand += (s, e) => { sender = s; args = e; };
                new AxAttachManageEventMulticaster(ax).BeforeFileCommand(calnonoCommandId.calnonoCmdPrint, true, "http://127.0.0.1/a.doc", file);
                Assert.Same(ax, sender);
                Assert.Equal(calnonoCommandId.calnonoCmdPrint, args.cmdType);
                Assert.True(args.isServerFile);
                Assert.Equal("http://127.0.0.1/a.doc", args.filePathOrURL);
                Assert.Same(file, args.attachFile);
            }
        }

        [Fact]
        public void EventProviderAdvisesOnAddAndUnadvisesOnRemove()
        {
            var container = new ConnectionPointContainer();
            var events = container.Provider();
            AttachManageLIB.IDAttachManageEvents_OnStatusChangeEventHandler status = (text, code) => { };
            events.OnStatusChange += status;
            events.AfterSaveToURL += (data, code) => { };
            Assert.Equal(typeof(IDAttachManageEvents).GUID, container.Riid);
            Assert.Equal(new[] { 1, 2 }, container.Sinks.Keys);
            events.OnStatusChange -= status;
            Assert.Equal(new[] { 2 }, container.Sinks.Keys);
        }

        [Fact]
        public void SinkHelperCallsItsDelegate()
        {
            var container = new ConnectionPointContainer();
            var received = new List<object>();
            container.Provider().OnCustomMenuCommand += (index, caption, id) => received.AddRange(new object[] { index, caption, id });
            ((IDAttachManageEvents)container.Sinks[1]).OnCustomMenuCommand(2, "Archive", 7);
            Assert.Equal(new object[] { 2, "Archive", 7 }, received);
        }
    }
}
