/*
 * Wraps a native COM ActiveX attachment control as a creatable .NET class. Every member is an
 * extern that the runtime forwards to the native object, so no logic runs in managed code. Managed
 * calls go through the interfaces the class implements, and each DispId ties a member to the ID
 * that late-bound and scripting callers use. Files go into the control through AddLocalFile,
 * AddServerFile or AddFromScanner, are read back through FilesCount and GetFile as IAttachFile
 * objects, and are sent on by BeginSaveToURL. Control events reach managed handlers through the
 * source interface named on the class.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    /// <summary>
    /// Because of ComImport and this Guid, constructing the class creates the native object by
    /// CLSID and runs no managed constructor. FCanCreate and FControl mark it as a creatable
    /// control. ClassInterface None stops an extra class interface from being generated. The
    /// ComSourceInterfaces string names the event interface and ends in two null characters, which
    /// that attribute's list format requires.
    /// </summary>
    [ComImport, Guid("1370D837-846B-41A4-96EF-DEB01EF20D88"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("AttachManageLIB.IDAttachManageEvents\0\0")]
    public class AttachManageClass : IAttachManage, AttachManage, IDAttachManageEvents_Event
    {
        /// <summary>
        /// -552 is the stock OLE dispatch ID for an About box, so containers that offer an About
        /// command find this member by that ID. PreserveSig is not set, so a failed HRESULT from
        /// the native call is thrown as a COMException rather than returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void ShowAbout();
        /// <summary>
        /// -513, -504, -503 and -501 are the stock OLE IDs for foreground color, border style,
        /// border color and back color. The colors cross as raw 32-bit unsigned values, with no
        /// managed conversion to or from System.Drawing.Color.
        /// </summary>
        [DispId(-513)]
        public virtual extern uint ForeColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(-513)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-513)][param: In] set; }
        /// <summary>
        /// The enum crosses as its underlying integer. A C# enum can hold values that have no name,
        /// so any such value reaches the native setter unchecked.
        /// </summary>
        [DispId(-504)]
        public virtual extern calnonoBorderStyle BorderStyle { [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)][param: In] set; }
        [DispId(-503)]
        public virtual extern uint BorderColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(-503)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-503)][param: In] set; }
        [DispId(-501)]
        public virtual extern uint BackColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)][param: In] set; }
        /// <summary>
        /// String properties marshal as BSTR. The marshaler allocates a BSTR for each setter
        /// argument, and it copies and frees the BSTR returned by each getter.
        /// </summary>
        [DispId(0x10001)]
        public virtual extern string ProductCaption { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10001)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10001)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10002)]
        public virtual extern string ProductKey { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10002)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10002)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10003)]
        public virtual extern string MakerCaption { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10003)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10003)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10004)]
        public virtual extern string MakerKey { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10004)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10004)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// StatusMessage and StatusCode have getters only, so managed code can read them after a
        /// call but cannot assign them.
        /// </summary>
        [DispId(0x10005)]
        public virtual extern string StatusMessage { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10005)][return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x10006)]
        public virtual extern int StatusCode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10006)] get; }
        /// <summary>
        /// Bool parameters and properties on COM members marshal as VARIANT_BOOL by default, so
        /// true crosses as -1 and false as 0.
        /// </summary>
        [DispId(0x10007)]
        public virtual extern bool IsUseUTF8URL { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10007)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10007)][param: In] set; }
        [DispId(0x10008)]
        public virtual extern bool IsUseControlAgent { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10008)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10008)][param: In] set; }
        [DispId(0x10009)]
        public virtual extern bool IsUseUTF8Data { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10009)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10009)][param: In] set; }
        [DispId(0x1000A)]
        public virtual extern bool IsDirectConnect { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000A)][param: In] set; }
        /// <summary>
        /// URL and FileFieldName are required. CPARA, HTMLForm and MaxWaitSeconds are optional
        /// VARIANTs: a C# caller may leave them out, and the runtime then passes Type.Missing,
        /// which arrives as a missing-parameter VARIANT. The method returns void, so during the
        /// call itself a failure shows only as a COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000b)]
        public virtual extern void BeginSaveToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object MaxWaitSeconds);
        /// <summary>
        /// This is an unsigned 32-bit value, so the largest limit it can express is 4,294,967,295.
        /// The declaration fixes no unit.
        /// </summary>
        [DispId(0x1000C)]
        public virtual extern uint MaxUploadSize { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000C)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000C)][param: In] set; }
        [DispId(0x1000D)]
        public virtual extern bool Statusbar { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000D)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000D)][param: In] set; }
        /// <summary>
        /// Returns the new entry as an interface pointer wrapped for managed use, so the caller can
        /// set its IAttachFile permission flags right after adding it. The size, time and edit
        /// arguments are untyped objects, so a value of the wrong type is not caught at compile
        /// time and is left to the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IAttachFile AddServerFile([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileSize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ModifyTimeStr, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowEdit);
        /// <summary>
        /// All four parameters are optional, so a bare AddLocalFile() compiles. The method returns
        /// nothing, so any entries it adds must be found afterwards through FilesCount and GetFile.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000f)]
        public virtual extern void AddLocalFile([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileOrDirName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PermitMultiSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType);
        [DispId(0x10010)]
        public virtual extern bool IsNeedSaveToServer { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10010)] get; }
        [DispId(0x10011)]
        public virtual extern uint NetworkBufferSize { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10011)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10011)][param: In] set; }
        [DispId(0x10012)]
        public virtual extern string DelFileField { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10012)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10012)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x10013)]
        public virtual extern bool IsPermitAddDelFiles { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10013)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10013)][param: In] set; }
        [DispId(0x10014)]
        public virtual extern calnonoViewType ViewType { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10014)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10014)][param: In] set; }
        /// <summary>
        /// The command ID crosses as its integer value. Which commands exist and what each one does
        /// is decided by the native control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10015)]
        public virtual extern void DoCommand([In] calnonoCommandId cmdid);
        /// <summary>
        /// The managed side does no range check on index. An out-of-range value is left to the
        /// native code, and any failed HRESULT it returns surfaces as a COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10016)]
        public virtual extern void SelectFile([In] int index, [In] bool vbool);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10017)]
        public virtual extern bool IsFileSelected([In] int index);
        [DispId(0x10018)]
        public virtual extern bool Toolbar { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10018)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10018)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10019)]
        public virtual extern void AddFromScanner([In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object JpegQuality, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAllowSelectFileType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowScannerUI);
        [DispId(0x1001A)]
        public virtual extern bool IsConfirmSaveModified { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001A)][param: In] set; }
        /// <summary>
        /// This property has a setter only: C# code can assign it, but reading it does not compile.
        /// </summary>
        [DispId(0x1001B)]
        public virtual extern bool CancelLastCommand { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001B)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001c)]
        public virtual extern void SetColumnVisible([In] int ColIndex, [In] bool vbool);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001d)]
        public virtual extern void SetCustomColumnCaption([In] int ColIndex, [In, MarshalAs(UnmanagedType.BStr)] string bstr);
        [DispId(0x1001E)]
        public virtual extern string DefaultAddFileTypes { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001E)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001E)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Each count is a separate call across the COM boundary and is not cached. A count taken
        /// before files are added or removed goes stale, so re-read it before looping over GetFile.
        /// </summary>
        [DispId(0x1001F)]
        public virtual extern int FilesCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1001F)] get; }
        [DispId(0x10020)]
        public virtual extern uint NetAdaptersCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10020)] get; }
        /// <summary>
        /// Both arguments are unsigned, and NetAdaptersCount is the matching unsigned count. The
        /// returned BSTR is copied into a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10021)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetNetAdaptersInfo([In] uint index, [In] uint InfoType);
        [DispId(0x10022)]
        public virtual extern int ServerFilesCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10022)] get; }
        [DispId(0x10023)]
        public virtual extern int LocalFilesCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10023)] get; }
        /// <summary>
        /// A null interface pointer from the native side arrives as null, so check the result
        /// before calling members on it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10024)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IAttachFile GetFile([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10025)]
        public virtual extern void AddCustomMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsNeedSelectItem, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10026)]
        public virtual extern void RemoveCustomMenuItem([In] int index);
        [DispId(0x10027)]
        public virtual extern int MenuItemCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10027)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10028)]
        public virtual extern void ClearAllCustomMenuItems();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10029)]
        public virtual extern void DoCustomCommand([In] int cmdIndex);
        [DispId(0x1002A)]
        public virtual extern bool IsShowContextMenu { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002A)][param: In] set; }
        [DispId(0x1002B)]
        public virtual extern bool IsReadOnlyMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002B)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002B)][param: In] set; }
        [DispId(0x1002D)]
        public virtual extern string FirstColCaption { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002D)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002D)][param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x1002E)]
        public virtual extern bool IsEnableEditMenuItem { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002E)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002E)][param: In] set; }
        [DispId(0x1002F)]
        public virtual extern bool IsEnableOpenMenuItem { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002F)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1002F)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10030)]
        public virtual extern void MoveSelectFileUp();
        [DispId(0x10031)]
        public virtual extern bool IsConfirmDelFiles { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10031)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10031)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10032)]
        public virtual extern void MoveSelectFileDown();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10033)]
        public virtual extern void ResetViewSort();
        /// <summary>
        /// Both timeouts are unsigned 32-bit values, so a negative timeout cannot be expressed. The
        /// declaration gives no unit.
        /// </summary>
        [DispId(0x10034)]
        public virtual extern uint ReceiveDataTimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10034)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10034)][param: In] set; }
        [DispId(0x10035)]
        public virtual extern uint ConnectServerTimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10035)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10035)][param: In] set; }
        [DispId(0x10036)]
        public virtual extern bool IsShowFileMouseTip { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10036)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10036)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10037)]
        public virtual extern void Reset();
        [DispId(0x10038)]
        public virtual extern bool IsEnableSaveAll { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10038)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10038)][param: In] set; }
        [DispId(0x10039)]
        public virtual extern bool IsEnableAdd { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10039)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10039)][param: In] set; }
        [DispId(0x1003A)]
        public virtual extern bool IsEnableViewDetail { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1003A)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1003A)][param: In] set; }
        /// <summary>
        /// These extern events are the members of IDAttachManageEvents_Event. When a handler is
        /// added, the runtime advises a sink on the control's connection point, so native events
        /// are delivered to the managed delegates.
        /// </summary>
        public virtual extern event IDAttachManageEvents_BeforeFileOpenedEventHandler BeforeFileOpened;
        public virtual extern event IDAttachManageEvents_OnCustomMenuCommandEventHandler OnCustomMenuCommand;
        public virtual extern event IDAttachManageEvents_OnFileSelectededEventHandler OnFileSelecteded;
        public virtual extern event IDAttachManageEvents_BeforeFileAddedEventHandler BeforeFileAdded;
        public virtual extern event IDAttachManageEvents_BeforeFileCommandEventHandler BeforeFileCommand;
        public virtual extern event IDAttachManageEvents_OnLocalFileAddedEventHandler OnLocalFileAdded;
        public virtual extern event IDAttachManageEvents_OnSelectChangeEventHandler OnSelectChange;
        public virtual extern event IDAttachManageEvents_OnStatusChangeEventHandler OnStatusChange;
        public virtual extern event IDAttachManageEvents_AfterSaveToURLEventHandler AfterSaveToURL;
    }
}
