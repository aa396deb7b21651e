/*
 * Handler signature whose StatusCode arrives as a COM VARIANT, because object is marshalled as
 * UnmanagedType.Struct, so its runtime type can vary.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnStatusChangeEventHandler([In, MarshalAs(UnmanagedType.BStr)] string StatusText, [In, MarshalAs(UnmanagedType.Struct)] object StatusCode);
}
