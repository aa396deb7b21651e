/*
 * Handler signature taking a bool IsValidSign and a BSTR SignInfo, both as input only.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnSignSelectEventHandler([In] bool IsValidSign, [In, MarshalAs(UnmanagedType.BStr)] string SignInfo);
}
