/*
 * Delegate hidden from COM, matching AfterOpenFromURL, DispId 0x13 = 19; its VARIANT StatusCode
 * stays Optional.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_AfterOpenFromURLEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object Document, [Optional, MarshalAs(UnmanagedType.Struct), In] object StatusCode);
}
