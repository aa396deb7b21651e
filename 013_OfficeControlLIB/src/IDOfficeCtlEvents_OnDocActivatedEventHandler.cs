/*
 * Delegate hidden from COM, matching OnDocActivated, DispId 0x16 = 22, with one bool.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnDocActivatedEventHandler([In] bool IsActivated);
}
