/*
 * Declares the BeforeOriginalMenuCommand handler, which gets a BSTR menu title and an IsCancel
 * flag passed back by reference.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler([In, MarshalAs(UnmanagedType.BStr)] string menuTitle, [In, Out] ref bool IsCancel);
}
