/*
 * Handler signature taking an int StatusCode and three BSTR strings, URL, DocName and MoreInfo,
 * all as input only.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler([In] int StatusCode, [In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.BStr)] string DocName, [In, MarshalAs(UnmanagedType.BStr)] string MoreInfo);
}
