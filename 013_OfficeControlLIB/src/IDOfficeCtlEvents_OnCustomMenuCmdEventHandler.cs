/*
 * Handler signature taking an int menuIndex, a BSTR menuCaption and an int myMenuID.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnCustomMenuCmdEventHandler([In] int menuIndex, [In, MarshalAs(UnmanagedType.BStr)] string menuCaption, [In] int myMenuID);
}
