/*
 * Delegate hidden from COM, matching OnSecSignSetInfo, DispId 0x21 = 33: a BSTR user name, an int
 * signType and an IDispatch object.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnSecSignSetInfoEventHandler([In, MarshalAs(UnmanagedType.BStr)] string username, [In] int signType, [In, MarshalAs(UnmanagedType.IDispatch)] object SecSignObject);
}
