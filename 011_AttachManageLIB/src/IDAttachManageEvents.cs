/*
 * Declares the COM interop surface for the attachment control's events and its creatable
 * interface. IDAttachManageEvents is the raw dispatch event interface. IDAttachManageEvents_Event
 * is its .NET event form, and the ComEventInterface attribute binds it to
 * IDAttachManageEvents_EventProvider, which does the connection point work. AttachManage joins
 * IAttachManage with that event form, so one reference serves for calls and for subscriptions.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    /// <summary>
    /// Dispatch-only source interface of the control's events; the provider's connection point
    /// uses its Guid.
    /// </summary>
    [ComImport, Guid("1370D839-846B-41A4-96EF-DEB01EF20D88"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDAttachManageEvents
    {
        /// <summary>
        /// Dispatch events arrive through IDispatch::Invoke by DispId, so each number, not the
        /// order of the methods, selects the method that runs; changing a DispId changes which
        /// event a call reaches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void BeforeFileOpened([In] calnonoCommandId cmdType, [In, MarshalAs(UnmanagedType.Struct)] object attachFile);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void OnCustomMenuCommand([In] int menuIndex, [In, MarshalAs(UnmanagedType.BStr)] string menuCaption, [In] int myMenuID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void OnFileSelecteded([In, MarshalAs(UnmanagedType.Struct)] object attachFile);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void BeforeFileAdded([In] bool isServerFile, [In, MarshalAs(UnmanagedType.BStr)] string filePathOrURL, [In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] int fileSize);
        /// <summary>
        /// attachFile is marked Optional here and in OnLocalFileAdded; the other VARIANT parameters
        /// of this interface are not.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void BeforeFileCommand([In] calnonoCommandId cmdType, [In] bool isServerFile, [In, MarshalAs(UnmanagedType.BStr)] string filePathOrURL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object attachFile);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void OnLocalFileAdded([In, MarshalAs(UnmanagedType.BStr)] string filePath, [In, MarshalAs(UnmanagedType.BStr)] string attachName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object attachFile);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void OnSelectChange([In, MarshalAs(UnmanagedType.Struct)] object selectCount);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void OnStatusChange([In, MarshalAs(UnmanagedType.BStr)] string statusText, [In, MarshalAs(UnmanagedType.Struct)] object statusCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void AfterSaveToURL([In, MarshalAs(UnmanagedType.BStr)] string retData, [In, MarshalAs(UnmanagedType.Struct)] object errorCode);
    }

    /// <summary>
    /// The runtime uses ComEventInterface to route += and -= on an AttachManage object to
    /// IDAttachManageEvents_EventProvider, built with that COM object as its container.
    /// ComVisible(false) keeps this .NET-only view out of what COM sees.
    /// </summary>
    [ComEventInterface(typeof(IDAttachManageEvents), typeof(IDAttachManageEvents_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IDAttachManageEvents_Event
    {
        event IDAttachManageEvents_BeforeFileOpenedEventHandler BeforeFileOpened;
        event IDAttachManageEvents_OnCustomMenuCommandEventHandler OnCustomMenuCommand;
        event IDAttachManageEvents_OnFileSelectededEventHandler OnFileSelecteded;
        event IDAttachManageEvents_BeforeFileAddedEventHandler BeforeFileAdded;
        event IDAttachManageEvents_BeforeFileCommandEventHandler BeforeFileCommand;
        event IDAttachManageEvents_OnLocalFileAddedEventHandler OnLocalFileAdded;
        event IDAttachManageEvents_OnSelectChangeEventHandler OnSelectChange;
        event IDAttachManageEvents_OnStatusChangeEventHandler OnStatusChange;
        event IDAttachManageEvents_AfterSaveToURLEventHandler AfterSaveToURL;
    }

    /// <summary>
    /// CoClass lets code write new AttachManage(), which creates an AttachManageClass. Because
    /// AttachManage also extends IDAttachManageEvents_Event, handlers can be attached to the same
    /// reference with +=.
    /// </summary>
    [ComImport, Guid("1370D836-846B-41A4-96EF-DEB01EF20D88"), CoClass(typeof(AttachManageClass))]
    public interface AttachManage : IAttachManage, IDAttachManageEvents_Event
    {
    }
}
