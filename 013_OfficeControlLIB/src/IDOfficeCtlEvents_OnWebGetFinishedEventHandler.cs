/*
 * Handler signature taking a single BSTR, RetData, converted to a managed string.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnWebGetFinishedEventHandler([In, MarshalAs(UnmanagedType.BStr)] string RetData);
}
