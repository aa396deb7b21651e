/*
 * Handler signature taking four BSTR strings as input, and IsCancel by reference so that the
 * handler's value is passed back to the caller.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN, [In, Out] ref bool IsCancel);
}
