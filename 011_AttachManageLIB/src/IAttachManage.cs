using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    /// <summary>
    /// Primary dual interface of the control; AttachManageClass implements it, so member order,
    /// signatures and DispIds here must stay identical to the class declarations.
    /// </summary>
    [ComImport, GuidAttribute("1370D836-846B-41A4-96EF-DEB01EF20D88"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IAttachManage
    {
        /// <summary>
        /// DispId -552 is the standard COM About-box id, which containers use to show this command.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowAbout();
        /// <summary>
        /// Uploads to URL, posting files under FileFieldName; the remaining form data and wait
        /// limit are optional VARIANTs. The method name suggests it only starts the upload, so
        /// completion is not known on return.
        /// </summary>
        [DispId(0x1000B), MethodImpl(MethodImplOptions.InternalCall)]
        void BeginSaveToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object MaxWaitSeconds);
        /// <summary>
        /// URL is required; file name, size, modification time and edit permission are optional and
        /// passed as VARIANTs.
        /// </summary>
        [DispId(0x1000E), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAttachFile AddServerFile([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileSize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ModifyTimeStr, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowEdit);
        /// <summary>
        /// All parameters are optional VARIANTs, so the call can be made with no arguments.
        /// </summary>
        [DispId(0x1000F), MethodImpl(MethodImplOptions.InternalCall)]
        void AddLocalFile([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileOrDirName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PermitMultiSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType);
        [DispId(0x10015), MethodImpl(MethodImplOptions.InternalCall)]
        void DoCommand([In] calnonoCommandId cmdid);
        [DispId(0x10016), MethodImpl(MethodImplOptions.InternalCall)]
        void SelectFile([In] int index, [In] bool vbool);
        [DispId(0x10017), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsFileSelected([In] int index);
        [DispId(0x10019), MethodImpl(MethodImplOptions.InternalCall)]
        void AddFromScanner([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object JpegQuality, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowSelectFileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowScannerUI);
        /// <summary>
        /// Column indexes here and in SetCustomColumnCaption follow the native control's column
        /// numbering.
        /// </summary>
        [DispId(0x1001C), MethodImpl(MethodImplOptions.InternalCall)]
        void SetColumnVisible([In] int ColIndex, [In] bool vbool);
        [DispId(0x1001D), MethodImpl(MethodImplOptions.InternalCall)]
        void SetCustomColumnCaption([In] int ColIndex, [In, MarshalAs(UnmanagedType.BStr)] string bstr);
        /// <summary>
        /// Returns a BStr; the meaning of InfoType values is defined by the native control.
        /// </summary>
        [DispId(0x10021), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetNetAdaptersInfo([In] uint index, [In] uint InfoType);
        [DispId(0x10024), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAttachFile GetFile([In] int index);
        [DispId(0x10025), MethodImpl(MethodImplOptions.InternalCall)]
        void AddCustomMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsNeedSelectItem, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        /// <summary>
        /// Removing by index shifts later items, so callers removing several should go from the
        /// highest index down.
        /// </summary>
        [DispId(0x10026), MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveCustomMenuItem([In] int index);
        [DispId(0x10028), MethodImpl(MethodImplOptions.InternalCall)]
        void ClearAllCustomMenuItems();
        [DispId(0x10029), MethodImpl(MethodImplOptions.InternalCall)]
        void DoCustomCommand([In] int cmdIndex);
        /// <summary>
        /// Acts on the current selection, so SelectFile must be used first to choose which files
        /// move.
        /// </summary>
        [DispId(0x10030), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveSelectFileUp();
        [DispId(0x10032), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveSelectFileDown();
        [DispId(0x10033), MethodImpl(MethodImplOptions.InternalCall)]
        void ResetViewSort();
        [DispId(0x10037), MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
    }
}
