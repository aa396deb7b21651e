/*
 * Declares the AfterPublishAsPDFToURL handler, which gets a BSTR result string and a VARIANT error
 * code.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler([In, MarshalAs(UnmanagedType.BStr)] string RetData, [In, MarshalAs(UnmanagedType.Struct)] object ErrorCode);
}
