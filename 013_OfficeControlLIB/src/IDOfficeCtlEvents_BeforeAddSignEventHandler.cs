/*
 * Declares the BeforeAddSign handler, which gets two BSTR names and an IsCancel flag passed by
 * reference, so the handler's value goes back.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_BeforeAddSignEventHandler([In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, Out] ref bool IsCancel);
}
