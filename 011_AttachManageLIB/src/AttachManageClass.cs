using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    /// <summary>
    /// The Guid must match the registered coclass of the native control, and the string names the
    /// event source interface with the double null terminator COM interop expects; changing either
    /// breaks creation or event hookup.
    /// </summary>
    [ComImport, Guid("1370D837-846B-41A4-96EF-DEB01EF20D88"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("AttachManageLIB.IDAttachManageEvents\0\0")]
    public class AttachManageClass : IAttachManage, AttachManage, IDAttachManageEvents_Event
    {
        /// <summary>
        /// Every extern member here forwards to the native object by DispId, so each DispId must
        /// equal the one in IAttachManage and in the control's type library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void ShowAbout();
        /// <summary>
        /// Optional VARIANT parameters left out by a C# caller arrive as missing values, letting
        /// the native side apply its own defaults.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000b)]
        public virtual extern void BeginSaveToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object MaxWaitSeconds);
        /// <summary>
        /// A returned interface is a live COM reference to one entry in the control's list, not a
        /// detached copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IAttachFile AddServerFile([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileSize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ModifyTimeStr, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowEdit);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000f)]
        public virtual extern void AddLocalFile([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileOrDirName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PermitMultiSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType);
        /// <summary>
        /// The enum is passed as its integer value, so its members must keep the numbers the native
        /// control defines.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10015)]
        public virtual extern void DoCommand([In] calnonoCommandId cmdid);
        /// <summary>
        /// Index-based members take a zero-based or one-based position as the native control
        /// defines it; the binding adds no range check, so out-of-range values surface as COM
        /// exceptions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10016)]
        public virtual extern void SelectFile([In] int index, [In] bool vbool);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10017)]
        public virtual extern bool IsFileSelected([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10019)]
        public virtual extern void AddFromScanner([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object JpegQuality, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowSelectFileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowScannerUI);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001c)]
        public virtual extern void SetColumnVisible([In] int ColIndex, [In] bool vbool);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001d)]
        public virtual extern void SetCustomColumnCaption([In] int ColIndex, [In, MarshalAs(UnmanagedType.BStr)] string bstr);
        /// <summary>
        /// Both arguments are unsigned, so a negative value computed in C# must be checked before
        /// the cast or it wraps to a large number.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10021)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetNetAdaptersInfo([In] uint index, [In] uint InfoType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10024)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IAttachFile GetFile([In] int index);
        /// <summary>
        /// Only the caption is required; separator and selection flags and the command id stay
        /// optional VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10025)]
        public virtual extern void AddCustomMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsNeedSelectItem, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10026)]
        public virtual extern void RemoveCustomMenuItem([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10028)]
        public virtual extern void ClearAllCustomMenuItems();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10029)]
        public virtual extern void DoCustomCommand([In] int cmdIndex);
        /// <summary>
        /// The DispIds skip numbers; the gaps are ids not bound in this class and must not be
        /// reused for new members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10030)]
        public virtual extern void MoveSelectFileUp();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10032)]
        public virtual extern void MoveSelectFileDown();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10033)]
        public virtual extern void ResetViewSort();
        /// <summary>
        /// Called on the native object directly; the binding keeps no state of its own to clear
        /// alongside it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10037)]
        public virtual extern void Reset();
    }
}
