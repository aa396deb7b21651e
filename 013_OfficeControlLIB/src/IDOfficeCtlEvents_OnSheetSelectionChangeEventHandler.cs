/*
 * Handler signature taking a BSTR sheet name and an int row and col, all as input.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler([In, MarshalAs(UnmanagedType.BStr)] string SheetName, [In] int row, [In] int col);
}
