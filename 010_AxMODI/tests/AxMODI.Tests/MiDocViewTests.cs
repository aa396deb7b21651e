/*
 * Checks two behaviours of the AxMiDocView wrapper: setting a property on a new wrapper with no
 * control behind it throws, and its multicaster forwards PageChanged to the wrapper's own event.
 */
using System;
using System.Windows.Forms;
using AxMODI;
using Xunit;

public class MiDocViewTests
{
    [Fact]
    public void WrapperWithoutControlThrowsInvalidActiveXState()
    {
        var viewer = new AxMiDocView();
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => viewer.FileName = "scan.tif");
    }

    [Fact]
    public void MulticasterRaisesWrapperEventWithSender()
    {
        var viewer = new AxMiDocView();
        object sender = null;
        EventArgs args = null;
        viewer.PageChanged += (s, e) => { sender = s; args = e; };
        // The multicaster is called directly, with no control created behind the wrapper.
        new AxMiDocViewEventMulticaster(viewer).PageChanged();
        Assert.Same(viewer, sender);
        Assert.NotNull(args);
    }
}
