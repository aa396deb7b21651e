/*
 * Delegate hidden from COM, matching OnDocumentOpened, DispId 2: a BSTR file name and an IDispatch
 * document.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnDocumentOpenedEventHandler([In, MarshalAs(UnmanagedType.BStr)] string File, [In, MarshalAs(UnmanagedType.IDispatch)] object Document);
}
