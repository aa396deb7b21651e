/*
 * Declares the BeforeDocUploaded handler, which gets the control's file data as an object
 * marshalled from a VARIANT.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_BeforeDocUploadedEventHandler([In, MarshalAs(UnmanagedType.Struct)] object ControlFileData);
}
