/*
 * Delegate hidden from COM that matches the argument-free OnDocumentClosed event, DispId 3.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnDocumentClosedEventHandler();
}
