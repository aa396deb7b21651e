/*
 * Declares the dual COM interface through which .NET drives the attachment control. Each member is
 * bound to a native vtable slot by its declaration order, and to its DispId for late-bound
 * callers. AttachManageClass implements this interface, so managed calls on the class resolve
 * through these slots. All work runs natively, and results come back as BSTRs, VARIANT_BOOLs,
 * integers or IAttachFile pointers.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    /// <summary>
    /// With no InterfaceType attribute, the runtime treats this ComImport interface as dual and
    /// calls through its vtable, with slots taken in declaration order. Swapping two members with
    /// the same signature, such as two bool properties, would still compile but call the wrong
    /// native function, so members must keep this order.
    /// </summary>
    [ComImport, GuidAttribute("1370D836-846B-41A4-96EF-DEB01EF20D88"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IAttachManage
    {
        /// <summary>
        /// Listing DispId before MethodImpl has no effect on binding. The -552 About-box ID matters
        /// only to late-bound callers.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowAbout();
        /// <summary>
        /// The four stock-ID properties are here so that a container can set appearance through the
        /// standard OLE IDs. Colors stay raw uint values in both directions.
        /// </summary>
        [DispId(-513)]
        uint ForeColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(-513)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-513)][param: In] set; }
        [DispId(-504)]
        calnonoBorderStyle BorderStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)][param: In] set; }
        [DispId(-503)]
        uint BorderColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(-503)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-503)][param: In] set; }
        [DispId(-501)]
        uint BackColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)][param: In] set; }
        /// <summary>
        /// Each of these string setters hands a freshly allocated BSTR to the native code, and each
        /// getter's BSTR is copied and released, so managed code never holds native string memory.
        /// </summary>
        [DispId(0x10001)]
        string ProductCaption { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10001)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10001)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10002)]
        string ProductKey { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10002)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10002)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10003)]
        string MakerCaption { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10003)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10003)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10004)]
        string MakerKey { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10004)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10004)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10005)]
        string StatusMessage { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10005)][return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// StatusCode is a signed int, so negative codes come back unchanged.
        /// </summary>
        [DispId(0x10006)]
        int StatusCode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10006)] get; }
        /// <summary>
        /// Each bool flag crosses as VARIANT_BOOL. A native value of -1 reads as true, and 0 reads
        /// as false.
        /// </summary>
        [DispId(0x10007)]
        bool IsUseUTF8URL { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10007)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10007)][param: In] set; }
        [DispId(0x10008)]
        bool IsUseControlAgent { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10008)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10008)][param: In] set; }
        [DispId(0x10009)]
        bool IsUseUTF8Data { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10009)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10009)][param: In] set; }
        [DispId(0x1000A)]
        bool IsDirectConnect { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000A)][param: In] set; }
        /// <summary>
        /// An explicit null for an optional object crosses as an empty VARIANT, while an omitted
        /// argument crosses as a missing-parameter VARIANT. The native side may treat these two
        /// cases differently.
        /// </summary>
        [DispId(0x1000B), MethodImpl(MethodImplOptions.InternalCall)]
        void BeginSaveToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object MaxWaitSeconds);
        [DispId(0x1000C)]
        uint MaxUploadSize { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000C)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000C)][param: In] set; }
        [DispId(0x1000D)]
        bool Statusbar { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000D)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000D)][param: In] set; }
        /// <summary>
        /// The returned IAttachFile is a new managed wrapper around a native pointer. Because
        /// ModifyTimeStr is untyped, both a string and a DateTime compile; a DateTime would cross
        /// as a date VARIANT, not as a string.
        /// </summary>
        [DispId(0x1000E), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAttachFile AddServerFile([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileSize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ModifyTimeStr, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowEdit);
        /// <summary>
        /// FileOrDirName and the other arguments are VARIANTs. For example, passing true for
        /// PromptSelect boxes a bool that crosses as a VARIANT_BOOL VARIANT.
        /// </summary>
        [DispId(0x1000F), MethodImpl(MethodImplOptions.InternalCall)]
        void AddLocalFile([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileOrDirName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PermitMultiSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType);
        [DispId(0x10010)]
        bool IsNeedSaveToServer { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10010)] get; }
        [DispId(0x10011)]
        uint NetworkBufferSize { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10011)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10011)][param: In] set; }
        [DispId(0x10012)]
        string DelFileField { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10012)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10012)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10013)]
        bool IsPermitAddDelFiles { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10013)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10013)][param: In] set; }
        [DispId(0x10014)]
        calnonoViewType ViewType { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10014)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10014)][param: In] set; }
        /// <summary>
        /// The enum crosses as its integer value, so the native side decides how to handle an
        /// unnamed value.
        /// </summary>
        [DispId(0x10015), MethodImpl(MethodImplOptions.InternalCall)]
        void DoCommand([In] calnonoCommandId cmdid);
        /// <summary>
        /// SelectFile and IsFileSelected take the same signed int index. Neither checks it before
        /// the call.
        /// </summary>
        [DispId(0x10016), MethodImpl(MethodImplOptions.InternalCall)]
        void SelectFile([In] int index, [In] bool vbool);
        [DispId(0x10017), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsFileSelected([In] int index);
        [DispId(0x10018)]
        bool Toolbar { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10018)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10018)][param: In] set; }
        /// <summary>
        /// JpegQuality is untyped. For example, passing 80 boxes an int that crosses as a 32-bit
        /// integer VARIANT, while 80.0 crosses as a double VARIANT; which of these is accepted is
        /// up to the native code.
        /// </summary>
        [DispId(0x10019), MethodImpl(MethodImplOptions.InternalCall)]
        void AddFromScanner([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object JpegQuality, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowSelectFileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowScannerUI);
        [DispId(0x1001A)]
        bool IsConfirmSaveModified { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001A)][param: In] set; }
        /// <summary>
        /// This property is write-only, so nothing can be read back to confirm that it was set.
        /// </summary>
        [DispId(0x1001B)]
        bool CancelLastCommand { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001B)][param: In] set; }
        [DispId(0x1001C), MethodImpl(MethodImplOptions.InternalCall)]
        void SetColumnVisible([In] int ColIndex, [In] bool vbool);
        [DispId(0x1001D), MethodImpl(MethodImplOptions.InternalCall)]
        void SetCustomColumnCaption([In] int ColIndex, [In, MarshalAs(UnmanagedType.BStr)] string bstr);
        [DispId(0x1001E)]
        string DefaultAddFileTypes { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001E)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001E)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// FilesCount, ServerFilesCount and LocalFilesCount are signed ints read live on each call.
        /// </summary>
        [DispId(0x1001F)]
        int FilesCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001F)] get; }
        [DispId(0x10020)]
        uint NetAdaptersCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10020)] get; }
        /// <summary>
        /// Both the adapter index and the info kind are unsigned, so a negative value cannot be
        /// passed.
        /// </summary>
        [DispId(0x10021), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetNetAdaptersInfo([In] uint index, [In] uint InfoType);
        [DispId(0x10022)]
        int ServerFilesCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10022)] get; }
        [DispId(0x10023)]
        int LocalFilesCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10023)] get; }
        /// <summary>
        /// Each call can return a different managed wrapper for the same native entry, so compare
        /// entries by their properties rather than by reference.
        /// </summary>
        [DispId(0x10024), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAttachFile GetFile([In] int index);
        /// <summary>
        /// Only the caption is a typed BSTR. The separator flag, the selection requirement and the
        /// ID are optional VARIANTs, so they can be omitted from C#.
        /// </summary>
        [DispId(0x10025), MethodImpl(MethodImplOptions.InternalCall)]
        void AddCustomMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsNeedSelectItem, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        [DispId(0x10026), MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveCustomMenuItem([In] int index);
        [DispId(0x10027)]
        int MenuItemCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10027)] get; }
        [DispId(0x10028), MethodImpl(MethodImplOptions.InternalCall)]
        void ClearAllCustomMenuItems();
        /// <summary>
        /// cmdIndex is a plain int with no managed range check.
        /// </summary>
        [DispId(0x10029), MethodImpl(MethodImplOptions.InternalCall)]
        void DoCustomCommand([In] int cmdIndex);
        [DispId(0x1002A)]
        bool IsShowContextMenu { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002A)][param: In] set; }
        [DispId(0x1002B)]
        bool IsReadOnlyMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002B)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002B)][param: In] set; }
        [DispId(0x1002D)]
        string FirstColCaption { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002D)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002D)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x1002E)]
        bool IsEnableEditMenuItem { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002E)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002E)][param: In] set; }
        [DispId(0x1002F)]
        bool IsEnableOpenMenuItem { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002F)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002F)][param: In] set; }
        [DispId(0x10030), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveSelectFileUp();
        [DispId(0x10031)]
        bool IsConfirmDelFiles { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10031)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10031)][param: In] set; }
        [DispId(0x10032), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveSelectFileDown();
        [DispId(0x10033), MethodImpl(MethodImplOptions.InternalCall)]
        void ResetViewSort();
        /// <summary>
        /// Both timeouts are uint, so assigning a negative int constant does not compile without an
        /// explicit cast.
        /// </summary>
        [DispId(0x10034)]
        uint ReceiveDataTimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10034)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10034)][param: In] set; }
        [DispId(0x10035)]
        uint ConnectServerTimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10035)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10035)][param: In] set; }
        [DispId(0x10036)]
        bool IsShowFileMouseTip { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10036)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10036)][param: In] set; }
        /// <summary>
        /// Reset takes no arguments and returns nothing. What it clears is defined entirely by the
        /// native control.
        /// </summary>
        [DispId(0x10037), MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        [DispId(0x10038)]
        bool IsEnableSaveAll { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10038)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10038)][param: In] set; }
        [DispId(0x10039)]
        bool IsEnableAdd { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10039)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10039)][param: In] set; }
        [DispId(0x1003A)]
        bool IsEnableViewDetail { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1003A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1003A)][param: In] set; }
    }
}
