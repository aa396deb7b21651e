/*
 * Delegate hidden from COM, matching AfterHandSignOrDraw, DispId 10, with both arguments.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler([In] int DrawOrSign, [In] bool IsCanceled);
}
