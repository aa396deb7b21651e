/*
 * Checks the OfficeControlLIB event classes without a control: a sink helper passing a ref cancel
 * flag back, and an event provider advising one sink per handler over a ManagedConnectionPoint.
 */
using System;
using System.Linq;
using OfficeControlLIB;
using Xunit;

public class OfficeControlTests
{
    [Fact]
    public void SinkHelperPassesCancelBackToTheControl()
    {
        var sink = (IDOfficeCtlEvents_SinkHelper)Activator.CreateInstance(typeof(IDOfficeCtlEvents_SinkHelper), true);
        var command = default(calnonoFileCommandType);
        // The handler writes isCancel through ref, so the change reaches the caller's cancel
        // variable, and the test expects true after the call.
        sink.m_OnFileCommandDelegate = (calnonoFileCommandType item, ref bool isCancel) => { command = item; isCancel = true; };
        bool cancel = false;
        ((IDOfficeCtlEvents)sink).OnFileCommand((calnonoFileCommandType)3, ref cancel);
        Assert.Equal((calnonoFileCommandType)3, command);
        Assert.True(cancel);
    }

    [Fact]
    public void EventProviderAdvisesOnAddAndUnadvisesOnRemove()
    {
        var container = new ManagedConnectionPoint(typeof(IDOfficeCtlEvents));
        var providerType = typeof(IDOfficeCtlEvents_Event).Assembly.GetType("OfficeControlLIB.IDOfficeCtlEvents_EventProvider");
        var events = (IDOfficeCtlEvents_Event)Activator.CreateInstance(providerType, container);
        string opened = null;
        IDOfficeCtlEvents_OnDocumentOpenedEventHandler first = (file, document) => opened = file, second = (file, document) => { };
        events.OnDocumentOpened -= first; // before any add: nothing to remove
        events.OnDocumentOpened += first;
        events.OnDocumentOpened += second;
        // The earlier removal advised nothing, so the two adds give exactly two sinks, under
        // cookies 1 and 2.
        Assert.Equal(2, container.Sinks.Count);
        ((IDOfficeCtlEvents)container.Sinks.Values.First()).OnDocumentOpened("a.doc", null);
        Assert.Equal("a.doc", opened);
        events.OnDocumentOpened -= first;
        Assert.Equal(new[] { 2 }, container.Sinks.Keys);
    }
}
