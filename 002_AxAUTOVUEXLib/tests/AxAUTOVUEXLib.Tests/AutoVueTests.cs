/*
 * Runs the same four checks for the AxAutoVueX wrapper and the AUTOVUEXLib event provider: a
 * property set with no control instance, event raising through the multicaster, advise and
 * unadvise per handler, and a sink calling its delegate.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using AUTOVUEXLib;
using Xunit;

#pragma warning disable 618

namespace AxAUTOVUEXLib.Tests
{
    public class AutoVueTests
    {
        // The provider over a managed connection point that only serves _DAutoVueXEvents.
        static _DAutoVueXEvents_Event Provider(ManagedConnectionPoint container)
        {
            Type provider = typeof(_DAutoVueX).Assembly.GetType("AUTOVUEXLib._DAutoVueXEvents_EventProvider");
            return (_DAutoVueXEvents_Event)Activator.CreateInstance(provider, container);
        }

        [Fact]
        public void WrapperWithoutControlThrowsInvalidActiveXState()
        {
            // Setting SRC on a wrapper that no form hosts is expected to throw, as any call
            // needing the control does.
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
                // The four values go in as min X, min Y, max X, max Y and are read back in that
                // same order.
                new AxAutoVueXEventMulticaster(ax).ExtentsChanged(1.5, 2.5, 3.5, 4.5);
                Assert.Same(ax, sender);
                Assert.Equal(new[] { 1.5, 2.5, 3.5, 4.5 }, new[] { args.extMinX, args.extMinY, args.extMaxX, args.extMaxY });
            }
        }

        [Fact]
        public void EventProviderAdvisesOnAddAndUnadvisesOnRemove()
        {
            var container = new ManagedConnectionPoint(typeof(_DAutoVueXEvents));
            var events = Provider(container);
            AUTOVUEXLib._DAutoVueXEvents_PageChangedEventHandler page = nNewPage => { };
            events.PageChanged -= page; // before any add: nothing to remove
            events.PageChanged += page;
            events.ModeChanged += (nOldMode, nNewMode) => { };
            // Cookies 1 and 2 come from the two adds, because the removal before them advised and
            // unadvised nothing.
            Assert.Equal(new[] { 1, 2 }, container.Sinks.Keys);
            events.PageChanged -= page;
            Assert.Equal(new[] { 2 }, container.Sinks.Keys);
        }

        [Fact]
        public void SinkHelperCallsItsDelegate()
        {
            var container = new ManagedConnectionPoint(typeof(_DAutoVueXEvents));
            var received = new List<object>();
            Provider(container).BasefileHyperlinkEvent += (type, arg1, arg2) => received.AddRange(new object[] { type, arg1, arg2 });
            ((_DAutoVueXEvents)container.Sinks[1]).BasefileHyperlinkEvent(3, 4, "part.dwg");
            // The casts matter: the sink passes 3 and 4 as short, and a boxed short never equals a
            // boxed int.
            Assert.Equal(new object[] { (short)3, (short)4, "part.dwg" }, received);
        }
    }
}
