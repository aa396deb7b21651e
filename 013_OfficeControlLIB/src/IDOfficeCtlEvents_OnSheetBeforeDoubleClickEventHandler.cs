/*
 * Delegate hidden from COM, matching OnSheetBeforeDoubleClick, DispId 14: sheet, row, column and a
 * by-reference IsCancel.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler([In, MarshalAs(UnmanagedType.BStr)] string SheetName, [In] int row, [In] int col, [In, Out] ref bool IsCancel);
}
