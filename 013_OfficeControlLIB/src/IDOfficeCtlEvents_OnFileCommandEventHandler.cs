/*
 * Delegate hidden from COM, matching OnFileCommand, DispId 1; IsCancel passes by reference.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnFileCommandEventHandler([In] calnonoFileCommandType Item, [In, Out] ref bool IsCancel);
}
