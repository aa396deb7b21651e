/*
 * Handler signature taking Selection as an IDispatch COM object, and IsCancel by reference so that
 * the handler's value is passed back to the caller.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object Selection, [In, Out] ref bool IsCancel);
}
