/*
 * Delegate hidden from COM that matches the argument-free AfterPreviewClosed event, DispId 4.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_AfterPreviewClosedEventHandler();
}
