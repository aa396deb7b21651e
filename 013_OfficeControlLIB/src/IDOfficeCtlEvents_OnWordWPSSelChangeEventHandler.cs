/*
 * Handler signature taking Selection as an IDispatch COM object, for late-bound access.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object Selection);
}
