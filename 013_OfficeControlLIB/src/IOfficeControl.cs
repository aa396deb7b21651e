/*
 * Declares the managed view of a COM dual interface exposed by a native document control, so .NET
 * code can drive that control through a runtime callable wrapper. A caller reaches the control by
 * casting its COM object to this interface. Each call is then routed either through the vtable, in
 * declaration order, or through IDispatch by the DispId on each member. Most parameters are typed
 * object and marshaled as VARIANT, so callers may pass any convertible value and leave optional
 * ones out, while string parameters travel as BSTR. Nothing is implemented here, because ComImport
 * leaves every body to the native control.
 */
namespace OfficeControlLIB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface ID that QueryInterface must match when a COM object is cast to
    /// this type, so it has to equal the one the native control registers. With no InterfaceType
    /// attribute, a ComImport interface defaults to dual, so vtable slots follow member order.
    /// Inserting, removing or reordering a member shifts every later slot, and calls then land on
    /// the wrong native method. FHidden only hides the interface in type-library browsers; FDual
    /// and FDispatchable record that it is reachable through both the vtable and IDispatch.
    /// </summary>
    [ComImport, Guid("C9BC4DFE-4248-4A3C-8A49-63A7D317F404"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IOfficeControl
    {
        /// <summary>
        /// -552 is the standard OLE dispatch ID for a control's About box, so containers that call
        /// that fixed number reach this member.
        /// </summary>
        [DispId(-552)]
        void ShowAbout();
        /// <summary>
        /// An Optional object parameter with no default value lets a C# caller omit the argument.
        /// The compiler then supplies Type.Missing, which interop passes as a VT_ERROR VARIANT
        /// carrying DISP_E_PARAMNOTFOUND, the usual COM signal for a missing argument. The same
        /// holds for every Optional object parameter below.
        /// </summary>
        [DispId(0x10001)]
        void Activate([In, Optional, MarshalAs(UnmanagedType.Struct)] object active);
        /// <summary>
        /// ProgId here is a plain string marshaled as BSTR, unlike the VARIANT-typed ProgId of the
        /// Open methods, so it is required and cannot be left out; a null string reaches the native
        /// side as a null BSTR.
        /// </summary>
        [DispId(0x10003)]
        void CreateNew([In, MarshalAs(UnmanagedType.BStr)] string ProgId);
        /// <summary>
        /// Document is a required VARIANT, while ReadOnly and ProgId are optional, so
        /// OpenLocalFile(path) sends the path plus two missing-argument markers. The VARIANT
        /// carries its own type tag: a string path arrives as VT_BSTR, and a boxed true passed as
        /// ReadOnly arrives as VT_BOOL.
        /// </summary>
        [DispId(0x10004)]
        void OpenLocalFile([In, MarshalAs(UnmanagedType.Struct)] object Document, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ProgId);
        /// <summary>
        /// Same argument shape as OpenLocalFile, with the location given as a VARIANT.
        /// BeginOpenFromURL, further down, puts an extra IsShowProgress before the same ReadOnly
        /// and ProgId pair, so positional argument lists are not interchangeable between the two.
        /// </summary>
        [DispId(0x10005)]
        void OpenFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ProgId);
        [DispId(0x10006)]
        void SaveToLocal([In, Optional, MarshalAs(UnmanagedType.Struct)] object SaveAsDocument, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OverwriteExisting);
        /// <summary>
        /// The return attribute makes the native BSTR result arrive as a managed string, and
        /// interop frees the BSTR after copying it. URL and FileFieldName are required. The four
        /// trailing VARIANTs are optional but positional, so supplying only IsShowUI means passing
        /// Type.Missing for CPARA, FileName and HTMLForm, or using C# named arguments.
        /// </summary>
        [DispId(0x10007)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI);
        [DispId(0x10008)]
        void PrintOut([In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptToSelectPrinter);
        [DispId(0x10009)]
        void Close();
        /// <summary>
        /// DlgType carries no MarshalAs and is passed by value, so it crosses as its own declared
        /// type rather than being wrapped in a VARIANT, and it must be a calnonoShowDialogType
        /// value.
        /// </summary>
        [DispId(0x1000e)]
        void ShowDialog([In] calnonoShowDialogType DlgType);
        [DispId(0x10018)]
        void ShowLicense();
        [DispId(0x10024)]
        void PrintPreview();
        /// <summary>
        /// username is the only required argument, and the seven VARIANTs after it are optional but
        /// positional. DoHandSign2 also takes username and signkey, but puts signkey second,
        /// followed by left and top. Copying an argument list from one method to the other
        /// therefore shifts the meanings of the arguments.
        /// </summary>
        [DispId(0x10025)]
        void DoHandSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ps, [In, Optional, MarshalAs(UnmanagedType.Struct)] object pclr, [In, Optional, MarshalAs(UnmanagedType.Struct)] object psize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object canChangePen, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey);
        /// <summary>
        /// AddSignFromURL and AddSignFromLocal share the trailing sequence left, top, signkey,
        /// relative, scale, zorder, signpass. AddSignFromLocal inserts PromptSelect before left, so
        /// positional arguments line up between the two only from left onward.
        /// </summary>
        [DispId(0x10026)]
        void AddSignFromURL([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object zorder, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass);
        [DispId(0x10027)]
        void AddSignFromLocal([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object zorder, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass);
        /// <summary>
        /// AddPicFromLocal mirrors this list but inserts PromptSelect before IsFloat. The URL or
        /// file name is the only required argument in each, and IsDoOCR is last in both.
        /// </summary>
        [DispId(0x10028)]
        void AddPicFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsFloat, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object zorder, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsDoOCR);
        [DispId(0x10029)]
        void AddPicFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsFloat, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object zorder, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsDoOCR);
        [DispId(0x1002a)]
        void DoHandDraw([In, Optional, MarshalAs(UnmanagedType.Struct)] object ps, [In, Optional, MarshalAs(UnmanagedType.Struct)] object pclr, [In, Optional, MarshalAs(UnmanagedType.Struct)] object psize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object canChangePen);
        /// <summary>
        /// Both arguments are optional, so DoCheckSign() with no arguments is a valid call; its
        /// BSTR result is copied into a managed string.
        /// </summary>
        [DispId(0x1002b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string DoCheckSign([In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSilent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey);
        [DispId(0x1002c)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string PublishAsHTMLToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI);
        [DispId(0x10030)]
        void AddTemplateFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsConfirmConversions);
        [DispId(0x10031)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string DoWebGet([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsBackground);
        [DispId(0x10032)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string DoWebExecute([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsBackground);
        /// <summary>
        /// dsName, selectSQL, username and password are required BSTR strings that cannot be
        /// omitted, unlike the optional VARIANT ReadOnly and ProgId after them. SaveToODBCds takes
        /// the same four strings, with UpdateSQL in place of selectSQL and no optional tail.
        /// </summary>
        [DispId(0x10039)]
        void OpenFromODBCds([In, MarshalAs(UnmanagedType.BStr)] string dsName, [In, MarshalAs(UnmanagedType.BStr)] string selectSQL, [In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ProgId);
        [DispId(0x1003a)]
        void SaveToODBCds([In, MarshalAs(UnmanagedType.BStr)] string dsName, [In, MarshalAs(UnmanagedType.BStr)] string UpdateSQL, [In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string password);
        /// <summary>
        /// Twelve arguments, of which only URL and FileFieldName are required. It declares void, so
        /// the caller gets no string back, unlike SaveToURL and PublishAsHTMLToURL. The trailing
        /// security options match SaveAsPDFFile's tail, except that IsShowUI sits between SheetName
        /// and IsShowMsg here.
        /// </summary>
        [DispId(0x10044)]
        void PublishAsPDFToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowMsg, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseSecurity, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OwnerPass, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsPermitPrint, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsPermitCopy);
        /// <summary>
        /// [In, Out] on a ref object marshals as a VARIANT pointer that the native side fills. The
        /// caller's variable is replaced by whatever VARIANT comes back, so the result arrives
        /// through this argument rather than a return value.
        /// </summary>
        [DispId(0x10046)]
        void SaveToVariant([In, Out, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        /// <summary>
        /// pvarValue goes by reference as a VARIANT pointer but is marked [In] only, so changes
        /// made on the native side are not copied back into the caller's variable. DocSize travels
        /// separately as a 32-bit int and is required.
        /// </summary>
        [DispId(0x10047)]
        void OpenFromVariant([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue, [In] int DocSize, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ProgId);
        /// <summary>
        /// The get/put pair share DispId 0x10048, which makes Data a single COM property rather
        /// than two methods. TypeLibFunc's FBindable, FDisplayBind and FDefaultBind mark Data as
        /// the control's default bindable property. Changing either DispId splits
        /// the property for late-bound callers.
        /// </summary>
        [DispId(0x10048)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable | TypeLibFuncFlags.FDisplayBind | TypeLibFuncFlags.FDefaultBind)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Data();
        /// <summary>
        /// The set half takes its VARIANT by ref, matching a property put that receives a VARIANT
        /// pointer. Here the getter precedes the setter, while NCOData below declares set before
        /// get. Each pair must keep its declared order, because vtable slots follow member order.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FBindable | TypeLibFuncFlags.FDisplayBind | TypeLibFuncFlags.FDefaultBind)]
        [DispId(0x10048)]
        void set_Data([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        /// <summary>
        /// All five arguments are optional. left and top come first here but fourth and fifth in
        /// DoHandDraw, so the two methods are not argument-compatible.
        /// </summary>
        [DispId(0x1004a)]
        void DoHandDraw2([In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsFloat);
        [DispId(0x1004b)]
        void DoHandSign2([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale);
        /// <summary>
        /// FileName is a required BSTR and PromptSelect an optional VARIANT. SaveNCOToLocal,
        /// AddNCOTemplateFromLocal, SaveAsHTMLFile and the PromptSelect-taking template method
        /// follow the same file-then-prompt order.
        /// </summary>
        [DispId(0x1004f)]
        void OpenNCOFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect);
        [DispId(0x10050)]
        void SaveNCOToLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect);
        [DispId(0x10051)]
        void OpenNCOFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL);
        [DispId(0x10052)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveNCOToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI);
        /// <summary>
        /// cmnuCaption is a required BSTR, followed by three optional VARIANTs. AddFileMenuItem has
        /// the identical shape, and the Remove and ClearAll pairs mirror each other in the same
        /// way.
        /// </summary>
        [DispId(0x10054)]
        void AddCustomMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsNeedOpenDoc, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        /// <summary>
        /// index is a by-value 32-bit int rather than a VARIANT, so it must always be supplied and
        /// cannot be passed as Type.Missing.
        /// </summary>
        [DispId(0x10055)]
        void RemoveCustomMenuItem([In] int index);
        [DispId(0x10057)]
        void ClearAllCustomMenuItems();
        [DispId(0x10058)]
        void AddFileMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsNeedOpenDoc, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        [DispId(0x10059)]
        void RemoveFileMenuItem([In] int index);
        [DispId(0x1005b)]
        void ClearAllFileMenuItems();
        [DispId(0x1005c)]
        void AddTemplateFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsConfirmConversions);
        [DispId(0x1005d)]
        void AddNCOTemplateFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect);
        [DispId(0x1005e)]
        void AddNCOTemplateFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL);
        /// <summary>
        /// vbool is a System.Boolean on a COM interface, which marshals by default as VARIANT_BOOL,
        /// so true reaches the native side as -1 and false as 0. password and ProtectOption remain
        /// optional VARIANTs.
        /// </summary>
        [DispId(0x10060)]
        void SetReadOnly([In] bool vbool, [In, Optional, MarshalAs(UnmanagedType.Struct)] object password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ProtectOption);
        [DispId(0x10062)]
        void SaveSignOrDrawPicture([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsTransparent);
        [DispId(0x10063)]
        void SetAutoCheckSignKey([In, MarshalAs(UnmanagedType.Struct)] object signkey);
        [DispId(0x10064)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveHandSignToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm);
        /// <summary>
        /// The returned VARIANT converts to a managed object by its type tag, so callers must check
        /// the runtime type: VT_BSTR arrives as string, VT_I4 as int, and VT_EMPTY as null.
        /// </summary>
        [DispId(0x10068)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetBookmarkValue([In, MarshalAs(UnmanagedType.Struct)] object BookmarkName);
        [DispId(0x10069)]
        void SetBookmarkValue([In, MarshalAs(UnmanagedType.Struct)] object BookmarkName, [In, MarshalAs(UnmanagedType.Struct)] object varValue);
        /// <summary>
        /// SheetName and RangeName are both required VARIANTs. The Set, Formula and Locked range
        /// methods below keep the same sheet-then-range order, with the value or flag added last.
        /// </summary>
        [DispId(0x1006a)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetRangeValue([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName);
        [DispId(0x1006b)]
        void SetRangeValue([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In, MarshalAs(UnmanagedType.Struct)] object varValue);
        [DispId(0x1006c)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetRangeFormula([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName);
        [DispId(0x1006d)]
        void SetRangeFormula([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In, MarshalAs(UnmanagedType.Struct)] object varValue);
        [DispId(0x1006e)]
        int GetOfficeVer();
        [DispId(0x10071)]
        void SetRangeLocked([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In, MarshalAs(UnmanagedType.Struct)] object isLocked);
        /// <summary>
        /// All four arguments are required: Signer as BSTR, vbool as VARIANT_BOOL, signkey as
        /// VARIANT and signType as a plain int. ClearSigns takes the same Signer, signkey, signType
        /// trio without the flag.
        /// </summary>
        [DispId(0x10073)]
        void SetSignsVisible([In, MarshalAs(UnmanagedType.BStr)] string Signer, [In] bool vbool, [In, MarshalAs(UnmanagedType.Struct)] object signkey, [In] int signType);
        [DispId(0x10075)]
        void SetRangeColorIndex([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In] int colorIndex);
        [DispId(0x10077)]
        void AddDigitalSignature();
        [DispId(0x10079)]
        void ReDigitalSignature();
        [DispId(0x10080)]
        void VerifyDigitalSignature([In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSilent);
        [DispId(0x10082)]
        int GetDSCount();
        [DispId(0x10083)]
        int GetValidDSCount();
        /// <summary>
        /// All four arguments are optional, so AddSheet() with no arguments is a valid call.
        /// </summary>
        [DispId(0x10086)]
        void AddSheet([In, Optional, MarshalAs(UnmanagedType.Struct)] object Before, [In, Optional, MarshalAs(UnmanagedType.Struct)] object After, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Count, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Type);
        [DispId(0x10087)]
        int GetSheetsCount();
        [DispId(0x10088)]
        void AddSheetPic([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object row, [In, MarshalAs(UnmanagedType.Struct)] object col, [In, MarshalAs(UnmanagedType.Struct)] object picPath);
        [DispId(0x10089)]
        int GetSemiValidDSCount();
        /// <summary>
        /// SheetIndexOrName is a VARIANT, so it can carry either a number or a string, while the
        /// new name must be a BSTR string.
        /// </summary>
        [DispId(0x1008a)]
        void SetSheetName([In, MarshalAs(UnmanagedType.Struct)] object SheetIndexOrName, [In, MarshalAs(UnmanagedType.BStr)] string SheetNewName);
        [DispId(0x1008b)]
        void AddSignFromEKeyAndDSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object zorder, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass);
        [DispId(0x1008c)]
        void SetSheetSelType([In, MarshalAs(UnmanagedType.Struct)] object SheetIndexOrName, [In] int selType);
        [DispId(0x1008d)]
        void EnterRevisionMode([In] bool vbool, [In, Optional, MarshalAs(UnmanagedType.Struct)] object password);
        [DispId(0x1008e)]
        void TrackRevisions([In] bool vbool);
        [DispId(0x1008f)]
        void ShowCommandBar([In, MarshalAs(UnmanagedType.Struct)] object CommandbarIndexOrName, [In] bool vbool);
        [DispId(0x10095)]
        void ClearSigns([In, MarshalAs(UnmanagedType.BStr)] string Signer, [In, MarshalAs(UnmanagedType.Struct)] object signkey, [In] int signType);
        [DispId(0x10096)]
        void ExitPrintPreview();
        /// <summary>
        /// The AddSec family shares a long optional tail. AddSecSignFromLocal inserts PromptSelect
        /// after FileName, AddSecHandSign drops the URL, AddSecSignFromEkey adds ekeySignIndex
        /// before IsAddComment, and AddSecKeyBoardComment ends at signpass. Positional calls copied
        /// between them misalign.
        /// </summary>
        [DispId(0x10097)]
        void AddSecSignFromURL([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrintMode, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseCertificate, [In, Optional, MarshalAs(UnmanagedType.Struct)] object isLocked, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsCheckDocChange, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAddComment);
        [DispId(0x10098)]
        void AddSecSignFromLocal([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrintMode, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseCertificate, [In, Optional, MarshalAs(UnmanagedType.Struct)] object isLocked, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsCheckDocChange, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAddComment);
        /// <summary>
        /// SheetName is required, while row and col are optional VARIANTs that may be omitted.
        /// </summary>
        [DispId(0x10099)]
        void ActiveExcelRange([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object row, [In, Optional, MarshalAs(UnmanagedType.Struct)] object col);
        [DispId(0x1009a)]
        void AddSecHandSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrintMode, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseCertificate, [In, Optional, MarshalAs(UnmanagedType.Struct)] object isLocked, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsCheckDocChange, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAddComment);
        [DispId(0x1009b)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetOleData();
        /// <summary>
        /// The native side receives a VARIANT pointer, but with [In] only nothing is copied back;
        /// GetOleData above is the read side.
        /// </summary>
        [DispId(0x1009c)]
        void PutOleData([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        [DispId(0x1009e)]
        void AddCustomMenu2([In] int menuPos, [In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption);
        /// <summary>
        /// menuPos, subMenuPos, subsubMenuPos and isSubMenu are required by-value arguments, with
        /// isSubMenu marshaled as VARIANT_BOOL. EnableCustomMenuItem2 addresses an item with the
        /// same three positions.
        /// </summary>
        [DispId(0x1009f)]
        void AddCustomMenuItem2([In] int menuPos, [In] int subMenuPos, [In] int subsubMenuPos, [In] bool isSubMenu, [In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsSeparator, [In, Optional, MarshalAs(UnmanagedType.Struct)] object cmnuID);
        [DispId(0x10100)]
        void EnableCustomMenuItem2([In] int menuPos, [In] int subMenuPos, [In] int subsubMenuPos, [In] bool bEnabled);
        [DispId(0x10101)]
        void RemoveCustomMenu2([In] int menuPos);
        [DispId(0x10102)]
        void AddSecSignFromEkey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrintMode, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseCertificate, [In, Optional, MarshalAs(UnmanagedType.Struct)] object isLocked, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsCheckDocChange, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ekeySignIndex, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsAddComment);
        /// <summary>
        /// saveformat is a required by-value int placed first. The remaining arguments follow
        /// SaveToURL's order and optionality exactly.
        /// </summary>
        [DispId(0x10103)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveAsOtherFormatToURL([In] int saveformat, [In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI);
        [DispId(0x10104)]
        void BeginOpenFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowProgress, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ProgId);
        [DispId(0x10107)]
        int GetWPSVer();
        [DispId(0x10108)]
        void AddPicFromScanner([In, Optional, MarshalAs(UnmanagedType.Struct)] object IsDoOCR);
        [DispId(0x10109)]
        void AddSignFromEKey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signkey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object scale, [In, Optional, MarshalAs(UnmanagedType.Struct)] object zorder, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass);
        [DispId(0x1010b)]
        void SaveAsHTMLFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect);
        [DispId(0x1010c)]
        void SaveAsOtherFormatFile([In] int saveformat, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect);
        /// <summary>
        /// PrinterName is inserted third, before CPARA, so this list does not line up positionally
        /// with SaveToURL even though both begin with URL and FileFieldName.
        /// </summary>
        [DispId(0x1010f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveAsPrnFileToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrinterName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HTMLForm);
        [DispId(0x10110)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string PrintPrnFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DocName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptUser, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrinterName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Copies);
        [DispId(0x10111)]
        void DoOCR([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Prompt, [In, Optional, MarshalAs(UnmanagedType.Struct)] object InsertParagraph);
        /// <summary>
        /// A bool return on a COM interface is unmarshaled from VARIANT_BOOL: zero becomes false
        /// and any other value becomes true.
        /// </summary>
        [DispId(0x10200)]
        bool IsURLSignPassOk([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.BStr)] string signpass);
        [DispId(0x10201)]
        bool IsLocalSignPassOk([In, MarshalAs(UnmanagedType.BStr)] string SignFile, [In, MarshalAs(UnmanagedType.BStr)] string signpass);
        /// <summary>
        /// ComAliasName only records that the native type is stdole.OLE_HANDLE; the value still
        /// crosses as a 32-bit int, so a caller needing an IntPtr widens it, for example with new
        /// IntPtr(handle).
        /// </summary>
        [DispId(0x10204)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        int GetWindowHandle();
        [DispId(0x10207)]
        bool IsCALNONOSecSignInstalled();
        /// <summary>
        /// This pair shares DispId 0x10209 in the same way Data shares 0x10048, and those two pairs
        /// are the only repeated DispIds in the interface. Here the setter is declared first.
        /// </summary>
        [DispId(0x10209)]
        void set_NCOData([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        [DispId(0x10209)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_NCOData();
        [DispId(0x1020a)]
        void HTTPHeaderReset();
        [DispId(0x1020b)]
        void AddHTTPHeader([In, MarshalAs(UnmanagedType.BStr)] string HeaderStr);
        [DispId(0x1020d)]
        void AddSecKeyBoardComment([In, MarshalAs(UnmanagedType.BStr)] string username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, Optional, MarshalAs(UnmanagedType.Struct)] object relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PrintMode, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseCertificate, [In, Optional, MarshalAs(UnmanagedType.Struct)] object isLocked, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsCheckDocChange, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI, [In, Optional, MarshalAs(UnmanagedType.Struct)] object signpass);
        /// <summary>
        /// FileName is required and the rest are optional. The tail, from SheetName onward, matches
        /// PublishAsPDFToURL except that IsShowUI is absent.
        /// </summary>
        [DispId(0x10212)]
        void SaveAsPDFFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PromptSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowMsg, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsUseSecurity, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OwnerPass, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsPermitPrint, [In, Optional, MarshalAs(UnmanagedType.Struct)] object IsPermitCopy);
        /// <summary>
        /// All four BSTRs are required. BeforeDoSecSignFromEkey takes the same four plus EkeySN
        /// last.
        /// </summary>
        [DispId(0x10213)]
        bool BeforeDoSecSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN);
        [DispId(0x10214)]
        bool BeforeDoSecSignFromEkey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN, [In, MarshalAs(UnmanagedType.BStr)] string EkeySN);
        /// <summary>
        /// DoWebExecute2 has the same shape as DoWebExecute without the trailing IsBackground.
        /// </summary>
        [DispId(0x10215)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string DoWebExecute2([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CPARA);
        [DispId(0x10218)]
        bool IsPDFCreatorInstalled();
        [DispId(0x1021d)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetBase64Value([In, Optional, MarshalAs(UnmanagedType.Struct)] object IsShowUI);
        /// <summary>
        /// varValue is passed by value, unlike set_Data, set_NCOData and PutOleData, which take
        /// their VARIANT by ref.
        /// </summary>
        [DispId(0x1021e)]
        void PutBase64Value([In, MarshalAs(UnmanagedType.Struct)] object varValue);
        [DispId(0x10224)]
        int GetDrivesCount();
        /// <summary>
        /// index is a required by-value int, and the name comes back as a BSTR copied into a
        /// managed string; GetDrivesCount supplies the count that index is meant to range over.
        /// </summary>
        [DispId(0x10225)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDriveName([In] int index);
    }
}
