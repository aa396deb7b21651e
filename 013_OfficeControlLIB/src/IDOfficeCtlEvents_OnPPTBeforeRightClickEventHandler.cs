/*
 * Delegate hidden from COM, matching OnPPTBeforeRightClick, DispId 0x19 = 25; IsCancel flows back
 * by reference.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object Selection, [In, Out] ref bool IsCancel);
}
