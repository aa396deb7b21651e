/*
 * Checks the AxAvCompareX wrapper and the AVCOMPAREXLib event classes directly: a property set
 * with no control instance, the multicaster raising ExtentsChanged, a sink helper forwarding
 * HelpString, and advise and unadvise through a ManagedConnectionPoint.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using AVCOMPAREXLib;
using AxAVCOMPAREXLib;
using Xunit;

public class AvCompareXTests
{
    [Fact]
    public void WrapperWithoutControlThrowsInvalidActiveXState()
    {
        var viewer = new AxAvCompareX();
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => viewer.File1 = "a.dwg");
    }

    [Fact]
    public void MulticasterRaisesWrapperEventWithSenderAndArguments()
    {
        var viewer = new AxAvCompareX();
        object sender = null;
        _DAvCompareXEvents_ExtentsChangedEvent args = null;
        viewer.ExtentsChanged += (s, e) => { sender = s; args = e; };
        new AxAvCompareXEventMulticaster(viewer).ExtentsChanged(1, 2, 3, 4);
        Assert.Same(viewer, sender);
        // The leading 1.0 makes the expected array double[], so 2, 3 and 4 become doubles to match
        // the extent fields.
        Assert.Equal(new[] { 1.0, 2, 3, 4 }, new[] { args.extMinX, args.extMinY, args.extMaxX, args.extMaxY });
    }

    [Fact]
    public void SinkHelperCallsItsDelegate()
    {
        // Passing true lets Activator use a non-public parameterless constructor. The delegate
        // field is then set by hand rather than by an event provider.
        var sink = (_DAvCompareXEvents_SinkHelper)Activator.CreateInstance(typeof(_DAvCompareXEvents_SinkHelper), true);
        string message = null;
        sink.m_HelpStringDelegate = m => message = m;
        ((_DAvCompareXEvents)sink).HelpString("ready");
        Assert.Equal("ready", message);
    }

    [Fact]
    public void EventProviderAdvisesOnAddAndUnadvisesOnRemove()
    {
        var container = new ManagedConnectionPoint(typeof(_DAvCompareXEvents));
        var providerType = typeof(_DAvCompareXEvents_Event).Assembly.GetType("AVCOMPAREXLib._DAvCompareXEvents_EventProvider");
        var events = (_DAvCompareXEvents_Event)Activator.CreateInstance(providerType, container);
        short page = 0;
        AVCOMPAREXLib._DAvCompareXEvents_PageChangedEventHandler first = p => page = p, second = p => { };
        events.PageChanged -= first; // before any add: nothing to remove
        events.PageChanged += first;
        events.PageChanged += second;
        // Two handlers on one event give two sinks, not one shared sink.
        Assert.Equal(2, container.Sinks.Count);
        ((_DAvCompareXEvents)container.Sinks.Values.First()).PageChanged(7);
        Assert.Equal(7, page);
        events.PageChanged -= first;
        // Removing first drops only cookie 1, and second's sink stays under cookie 2.
        Assert.Equal(new[] { 2 }, container.Sinks.Keys);
    }
}
