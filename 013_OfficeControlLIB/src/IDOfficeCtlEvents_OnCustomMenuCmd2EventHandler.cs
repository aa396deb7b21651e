/*
 * Delegate hidden from COM, matching OnCustomMenuCmd2, DispId 0x12 = 18: three menu levels, a
 * caption and myMenuID.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler([In] int menuPos, [In] int subMenuPos, [In] int subsubMenuPos, [In, MarshalAs(UnmanagedType.BStr)] string menuCaption, [In] int myMenuID);
}
