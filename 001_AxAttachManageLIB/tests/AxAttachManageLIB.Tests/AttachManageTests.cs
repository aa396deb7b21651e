/*
 * Tests the AxAttachManage wrapper and the AttachManageLIB event plumbing without a running
 * ActiveX control. The wrapper is checked for a call made while no form hosts it, and for event
 * raising through its multicaster. The library's event provider is built by reflection over a
 * ManagedConnectionPoint, whose Sinks dictionary shows which sinks were advised under which
 * cookie.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using AttachManageLIB;
using Xunit;

#pragma warning disable 618

namespace AxAttachManageLIB.Tests
{
    public class AttachManageTests
    {
        // The provider over a managed connection point that only serves IDAttachManageEvents.
        static IDAttachManageEvents_Event Provider(ManagedConnectionPoint container)
        {
            // The provider type is looked up by its full name, and Activator hands the container
            // to the constructor that takes one.
            Type provider = typeof(IAttachManage).Assembly.GetType("AttachManageLIB.IDAttachManageEvents_EventProvider");
            return (IDAttachManageEvents_Event)Activator.CreateInstance(provider, container);
        }

        [Fact]
        public void WrapperWithoutControlThrowsInvalidActiveXState()
        {
            // No form hosts the wrapper, so it holds no control instance and the call is expected
            // to throw.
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
            var container = new ManagedConnectionPoint(typeof(IDAttachManageEvents));
            var events = Provider(container);
            AttachManageLIB.IDAttachManageEvents_OnStatusChangeEventHandler status = (text, code) => { };
            events.OnStatusChange -= status; // before any add: nothing to remove
            events.OnStatusChange += status;
            events.AfterSaveToURL += (data, code) => { };
            // ManagedConnectionPoint numbers cookies 1, 2 and so on, so these keys mean each added
            // handler got a sink of its own. They also mean the earlier removal unadvised nothing,
            // since an unknown cookie would have thrown ArgumentException.
            Assert.Equal(new[] { 1, 2 }, container.Sinks.Keys);
            events.OnStatusChange -= status;
            Assert.Equal(new[] { 2 }, container.Sinks.Keys);
        }

        [Fact]
        public void SinkHelperCallsItsDelegate()
        {
            var container = new ManagedConnectionPoint(typeof(IDAttachManageEvents));
            // Sinks[1] is the one sink advised by the add below, and calling its event method
            // should reach the lambda with the three values in order.
            var received = new List<object>();
            Provider(container).OnCustomMenuCommand += (index, caption, id) => received.AddRange(new object[] { index, caption, id });
            ((IDAttachManageEvents)container.Sinks[1]).OnCustomMenuCommand(2, "Archive", 7);
            Assert.Equal(new object[] { 2, "Archive", 7 }, received);
        }
    }
}
