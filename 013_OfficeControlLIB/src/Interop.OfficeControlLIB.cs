/*
 * Declares a runtime-callable wrapper for a COM ActiveX control, so managed code can create the
 * control with new and call it like an ordinary class. The class holds no fields and no method has
 * a body: every method is extern with InternalCall, so the runtime forwards each call to the COM
 * object. On the way in, the runtime turns strings into BSTRs, object parameters into VARIANTs and
 * bools into VARIANT_BOOLs. On the way out, it turns results back into managed values and failed
 * HRESULTs into exceptions. All document and menu state lives in the COM object, not in this
 * class. The events at the end are raised by the control through the source interface named on the
 * class attribute.
 */
namespace OfficeControlLIB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The Guid is the CLSID the runtime hands to COM when code writes new OfficeControlClass(), so
    /// it must match the registered control or construction throws. ClassInterfaceType.None means
    /// no extra class interface is generated, and calls go through the implemented interfaces. The
    /// ComSourceInterfaces string lists source interface names separated by null characters, and
    /// the closing double null ends the list. FCanCreate and FControl mark the type in the type
    /// library as creatable and as a control.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ComSourceInterfaces("OfficeControlLIB.IDOfficeCtlEvents\0\0"), Guid("C9BC4DFF-4248-4A3C-8A49-63A7D317F404")]
    public class OfficeControlClass : IOfficeControl, OfficeControl, IDOfficeCtlEvents_Event
    {
        /// <summary>
        /// A negative DispId is one of the ids OLE reserves for standard members, and -552 is the
        /// standard about-box id. Keep it as is so hosts that call the standard id still reach this
        /// member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void ShowAbout();
        /// <summary>
        /// When a C# caller leaves out active, the compiler passes Type.Missing, which reaches COM
        /// as a VARIANT holding DISP_E_PARAMNOTFOUND, and the control applies its own default.
        /// Passing null instead sends an empty VARIANT, which the control sees as a different
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10001)]
        public virtual extern void Activate([In, MarshalAs(UnmanagedType.Struct), Optional] object active);
        /// <summary>
        /// ProgId is required and is copied into a BSTR for the call. A null string crosses as a
        /// null BSTR, not as an empty one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10003)]
        public virtual extern void CreateNew([In, MarshalAs(UnmanagedType.BStr)] string ProgId);
        /// <summary>
        /// Document is typed object and sent as a VARIANT, so a string, a number or another value
        /// reaches the control with its own VARIANT type. Which types are accepted is decided by
        /// the control, not by this wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10004)]
        public virtual extern void OpenLocalFile([In, MarshalAs(UnmanagedType.Struct)] object Document, [In, MarshalAs(UnmanagedType.Struct), Optional] object ReadOnly, [In, MarshalAs(UnmanagedType.Struct), Optional] object ProgId);
        /// <summary>
        /// Only URL is required; ReadOnly and ProgId may be omitted. Because PreserveSig is not
        /// set, a failure HRESULT from the control arrives as a thrown exception, often a
        /// COMException, rather than as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10005)]
        public virtual extern void OpenFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object ReadOnly, [In, MarshalAs(UnmanagedType.Struct), Optional] object ProgId);
        /// <summary>
        /// Both parameters are optional, so SaveToLocal() with no arguments is a valid call. How
        /// two missing values are handled is decided inside the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10006)]
        public virtual extern void SaveToLocal([In, MarshalAs(UnmanagedType.Struct), Optional] object SaveAsDocument, [In, MarshalAs(UnmanagedType.Struct), Optional] object OverwriteExisting);
        /// <summary>
        /// URL and FileFieldName are required and the other four may be omitted. The returned BSTR
        /// is converted to a managed string and the native copy is freed by the marshaler; a null
        /// BSTR comes back as null. The argument order must match the type library positions, and
        /// C# named arguments are mapped to those positions by the compiler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10007)]
        public virtual extern string SaveToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI);
        /// <summary>
        /// PromptToSelectPrinter is the only parameter and is optional. A managed bool passed here
        /// becomes VT_BOOL, while an int becomes VT_I4, and the control sees that difference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10008)]
        public virtual extern void PrintOut([In, MarshalAs(UnmanagedType.Struct), Optional] object PromptToSelectPrinter);
        /// <summary>
        /// Takes no arguments and returns nothing. Any error the control reports surfaces only as
        /// an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10009)]
        public virtual extern void Close();
        /// <summary>
        /// DlgType is an enum and is marshaled as its underlying integer. The numeric values in
        /// calnonoShowDialogType must therefore match the ones the control expects; renumbering a
        /// member would change what is sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1000e)]
        public virtual extern void ShowDialog([In] calnonoShowDialogType DlgType);
        /// <summary>
        /// Another no-argument call with no result, reached through its own DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10018)]
        public virtual extern void ShowLicense();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10024)]
        public virtual extern void PrintPreview();
        /// <summary>
        /// username is a required BSTR, and the seven trailing parameters are optional VARIANTs. A
        /// caller can supply only what it needs: DoHandSign("name", left: 10, top: 20) sends VT_I4
        /// values for left and top, and Missing for ps, pclr, psize, canChangePen and signkey.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10025)]
        public virtual extern void DoHandSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object ps, [In, MarshalAs(UnmanagedType.Struct), Optional] object pclr, [In, MarshalAs(UnmanagedType.Struct), Optional] object psize, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object canChangePen, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey);
        /// <summary>
        /// Two required strings are followed by seven optional VARIANTs. With positional arguments
        /// the third value is left and the fourth is top, so inserting or dropping one shifts every
        /// later argument into the wrong slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10026)]
        public virtual extern void AddSignFromURL([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object zorder, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass);
        /// <summary>
        /// Identical to AddSignFromURL except that PromptSelect sits between FileName and left.
        /// Positional argument lists copied from AddSignFromURL therefore land one slot early.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10027)]
        public virtual extern void AddSignFromLocal([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object zorder, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass);
        /// <summary>
        /// IsFloat comes right after URL, before left and top. In the local variant PromptSelect is
        /// inserted first, so the two positional lists differ by one slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10028)]
        public virtual extern void AddPicFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsFloat, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object zorder, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsDoOCR);
        /// <summary>
        /// A required FileName is followed by eight optional VARIANTs. Named arguments avoid
        /// counting positions in a list this long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10029)]
        public virtual extern void AddPicFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsFloat, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object zorder, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsDoOCR);
        /// <summary>
        /// Every parameter is optional, so DoHandDraw() is valid. Its order (ps, pclr, psize, left,
        /// top, canChangePen) matches the tail of DoHandSign after username.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1002a)]
        public virtual extern void DoHandDraw([In, MarshalAs(UnmanagedType.Struct), Optional] object ps, [In, MarshalAs(UnmanagedType.Struct), Optional] object pclr, [In, MarshalAs(UnmanagedType.Struct), Optional] object psize, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object canChangePen);
        /// <summary>
        /// Both inputs are optional, and the result is a BSTR converted to a managed string, or
        /// null if the control returns a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x1002b)]
        public virtual extern string DoCheckSign([In, MarshalAs(UnmanagedType.Struct), Optional] object IsSilent, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey);
        /// <summary>
        /// Has the same six-parameter shape and string result as SaveToURL, so a call can switch
        /// between the two without reordering arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x1002c)]
        public virtual extern string PublishAsHTMLToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI);
        /// <summary>
        /// URL is a plain string here, while OpenFromURL takes an object. A non-string value must
        /// be converted before this call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10030)]
        public virtual extern void AddTemplateFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsConfirmConversions);
        /// <summary>
        /// URL is required as a VARIANT and IsBackground is optional. The string result is whatever
        /// BSTR the control returns when the call completes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10031)]
        public virtual extern string DoWebGet([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsBackground);
        /// <summary>
        /// Adds CPARA between URL and IsBackground compared with DoWebGet. A positional second
        /// argument here is CPARA, not IsBackground.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10032)]
        public virtual extern string DoWebExecute([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsBackground);
        /// <summary>
        /// The four leading strings, including password, are all required and are copied into BSTRs
        /// for the call. ReadOnly and ProgId follow in the same order as OpenLocalFile and
        /// OpenFromURL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10039)]
        public virtual extern void OpenFromODBCds([In, MarshalAs(UnmanagedType.BStr)] string dsName, [In, MarshalAs(UnmanagedType.BStr)] string selectSQL, [In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string password, [In, MarshalAs(UnmanagedType.Struct), Optional] object ReadOnly, [In, MarshalAs(UnmanagedType.Struct), Optional] object ProgId);
        /// <summary>
        /// All four strings are required and there is no optional tail. Passing null for any of
        /// them sends a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1003a)]
        public virtual extern void SaveToODBCds([In, MarshalAs(UnmanagedType.BStr)] string dsName, [In, MarshalAs(UnmanagedType.BStr)] string UpdateSQL, [In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string password);
        /// <summary>
        /// Two of the twelve parameters are required. Unlike SaveToURL and the other upload calls
        /// that return a string, this member returns void, so no value comes back from the call
        /// itself. The security-related options are ordered like those in SaveAsPDFFile.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10044)]
        public virtual extern void PublishAsPDFToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm, [In, MarshalAs(UnmanagedType.Struct), Optional] object SheetName, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowMsg, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseSecurity, [In, MarshalAs(UnmanagedType.Struct), Optional] object OwnerPass, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsPermitPrint, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsPermitCopy);
        /// <summary>
        /// Marked [In, Out] by reference, so the marshaler sends the caller's current value and
        /// then copies whatever VARIANT the control leaves there back into the caller's variable.
        /// The result arrives through the argument, and its managed type follows the VARIANT type;
        /// for example, a SAFEARRAY of bytes becomes a byte[].
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10046)]
        public virtual extern void SaveToVariant([In, Out, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        /// <summary>
        /// pvarValue is passed by reference but marked only [In], so it is sent to the control and
        /// changes are not copied back. DocSize is a separate 32-bit int that the caller supplies
        /// alongside the variant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10047)]
        public virtual extern void OpenFromVariant([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue, [In] int DocSize, [In, MarshalAs(UnmanagedType.Struct), Optional] object ReadOnly, [In, MarshalAs(UnmanagedType.Struct), Optional] object ProgId);
        /// <summary>
        /// set_Data and get_Data share DispId 0x10048 and carry SpecialName, so together they are
        /// the put and get halves of one property on the COM object. The TypeLibFunc flags mark
        /// that property as bindable, shown as bindable, and the default bound property for data
        /// binding.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [DispId(0x10048), TypeLibFunc(TypeLibFuncFlags.FBindable | TypeLibFuncFlags.FDisplayBind | TypeLibFuncFlags.FDefaultBind)]
        public virtual extern void set_Data([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        /// <summary>
        /// Returns the VARIANT converted to object. An empty VARIANT comes back as null, so callers
        /// should check for null before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x10048), TypeLibFunc(TypeLibFuncFlags.FBindable | TypeLibFuncFlags.FDisplayBind | TypeLibFuncFlags.FDefaultBind)]
        public virtual extern object get_Data();
        /// <summary>
        /// All five parameters are optional, but the order (left, top, relative, scale, IsFloat)
        /// differs from DoHandDraw. Calls cannot be swapped between the two without rewriting the
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1004a)]
        public virtual extern void DoHandDraw2([In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsFloat);
        /// <summary>
        /// The second slot here is signkey, while in DoHandSign it is ps. Moving a positional call
        /// from one method to the other would send values to the wrong parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1004b)]
        public virtual extern void DoHandSign2([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale);
        /// <summary>
        /// Has the same signature as SaveNCOToLocal: a required FileName BSTR and an optional
        /// PromptSelect VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1004f)]
        public virtual extern void OpenNCOFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10050)]
        public virtual extern void SaveNCOToLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect);
        /// <summary>
        /// URL is an object here, while AddNCOTemplateFromURL takes a string. A non-string value
        /// passed here reaches the control with its own VARIANT type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10051)]
        public virtual extern void OpenNCOFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL);
        /// <summary>
        /// Has the same six-parameter shape and string result as SaveToURL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10052)]
        public virtual extern string SaveNCOToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI);
        /// <summary>
        /// cmnuID is optional. Leaving it out sends Missing, which is different from passing 0 or
        /// null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10054)]
        public virtual extern void AddCustomMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsSeparator, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsNeedOpenDoc, [In, MarshalAs(UnmanagedType.Struct), Optional] object cmnuID);
        /// <summary>
        /// index crosses as a 32-bit int. How an index maps to items added earlier is decided by
        /// the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10055)]
        public virtual extern void RemoveCustomMenuItem([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10057)]
        public virtual extern void ClearAllCustomMenuItems();
        /// <summary>
        /// Has the same parameter list as AddCustomMenuItem but its own DispId, so it reaches a
        /// different member of the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10058)]
        public virtual extern void AddFileMenuItem([In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsSeparator, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsNeedOpenDoc, [In, MarshalAs(UnmanagedType.Struct), Optional] object cmnuID);
        /// <summary>
        /// Uses the same index rule as RemoveCustomMenuItem, as a plain 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10059)]
        public virtual extern void RemoveFileMenuItem([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1005b)]
        public virtual extern void ClearAllFileMenuItems();
        /// <summary>
        /// Only FileName is required; PromptSelect comes before IsConfirmConversions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1005c)]
        public virtual extern void AddTemplateFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsConfirmConversions);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1005d)]
        public virtual extern void AddNCOTemplateFromLocal([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1005e)]
        public virtual extern void AddNCOTemplateFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL);
        /// <summary>
        /// vbool is a plain bool with no MarshalAs, which COM interop sends as a VARIANT_BOOL (-1
        /// for true, 0 for false). password and ProtectOption are optional VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10060)]
        public virtual extern void SetReadOnly([In] bool vbool, [In, MarshalAs(UnmanagedType.Struct), Optional] object password, [In, MarshalAs(UnmanagedType.Struct), Optional] object ProtectOption);
        /// <summary>
        /// FileName is required and IsTransparent is optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10062)]
        public virtual extern void SaveSignOrDrawPicture([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsTransparent);
        /// <summary>
        /// signkey is required here, while it is optional in the signing calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10063)]
        public virtual extern void SetAutoCheckSignKey([In, MarshalAs(UnmanagedType.Struct)] object signkey);
        /// <summary>
        /// Has five parameters with no IsShowUI, one fewer than SaveToURL. Otherwise the order and
        /// string result are the same.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10064)]
        public virtual extern string SaveHandSignToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm);
        /// <summary>
        /// The result is a VARIANT converted to object, so callers must check its runtime type; an
        /// empty result comes back as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x10068)]
        public virtual extern object GetBookmarkValue([In, MarshalAs(UnmanagedType.Struct)] object BookmarkName);
        /// <summary>
        /// Both the name and the value are required VARIANTs; the value keeps whatever VARIANT type
        /// the caller's object produces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10069)]
        public virtual extern void SetBookmarkValue([In, MarshalAs(UnmanagedType.Struct)] object BookmarkName, [In, MarshalAs(UnmanagedType.Struct)] object varValue);
        /// <summary>
        /// SheetName and RangeName pass through with whatever VARIANT type the caller supplies. If
        /// the control returns a SAFEARRAY, the result arrives as a managed array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x1006a)]
        public virtual extern object GetRangeValue([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName);
        /// <summary>
        /// All three arguments are required. varValue is converted from the caller's object, so
        /// passing 1 sends VT_I4 and passing "1" sends VT_BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1006b)]
        public virtual extern void SetRangeValue([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In, MarshalAs(UnmanagedType.Struct)] object varValue);
        /// <summary>
        /// Has the same parameters and object result as GetRangeValue, under a separate DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x1006c)]
        public virtual extern object GetRangeFormula([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName);
        /// <summary>
        /// Mirrors SetRangeValue's three required VARIANTs under its own DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1006d)]
        public virtual extern void SetRangeFormula([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In, MarshalAs(UnmanagedType.Struct)] object varValue);
        /// <summary>
        /// Returns a 32-bit int with no further conversion. The meaning of the number is defined by
        /// the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1006e)]
        public virtual extern int GetOfficeVer();
        /// <summary>
        /// isLocked is an object, not a bool, so passing true yields VT_BOOL and passing 1 yields
        /// VT_I4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10071)]
        public virtual extern void SetRangeLocked([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In, MarshalAs(UnmanagedType.Struct)] object isLocked);
        /// <summary>
        /// All four parameters are required: a BSTR, a VARIANT_BOOL, a VARIANT and a 32-bit int, in
        /// that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10073)]
        public virtual extern void SetSignsVisible([In, MarshalAs(UnmanagedType.BStr)] string Signer, [In] bool vbool, [In, MarshalAs(UnmanagedType.Struct)] object signkey, [In] int signType);
        /// <summary>
        /// colorIndex is a plain 32-bit int, while the sheet and range names are VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10075)]
        public virtual extern void SetRangeColorIndex([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object RangeName, [In] int colorIndex);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10077)]
        public virtual extern void AddDigitalSignature();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10079)]
        public virtual extern void ReDigitalSignature();
        /// <summary>
        /// IsSilent is optional; leaving it out sends Missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10080)]
        public virtual extern void VerifyDigitalSignature([In, MarshalAs(UnmanagedType.Struct), Optional] object IsSilent);
        /// <summary>
        /// GetDSCount, GetValidDSCount and GetSemiValidDSCount each return a 32-bit int through
        /// separate DispIds. This wrapper enforces no relation between them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10082)]
        public virtual extern int GetDSCount();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10083)]
        public virtual extern int GetValidDSCount();
        /// <summary>
        /// All four parameters are optional, so AddSheet() is a valid call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10086)]
        public virtual extern void AddSheet([In, MarshalAs(UnmanagedType.Struct), Optional] object Before, [In, MarshalAs(UnmanagedType.Struct), Optional] object After, [In, MarshalAs(UnmanagedType.Struct), Optional] object Count, [In, MarshalAs(UnmanagedType.Struct), Optional] object Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10087)]
        public virtual extern int GetSheetsCount();
        /// <summary>
        /// All four parameters are required VARIANTs. Integer row and col values box to VT_I4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10088)]
        public virtual extern void AddSheetPic([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct)] object row, [In, MarshalAs(UnmanagedType.Struct)] object col, [In, MarshalAs(UnmanagedType.Struct)] object picPath);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10089)]
        public virtual extern int GetSemiValidDSCount();
        /// <summary>
        /// SheetIndexOrName is a VARIANT, so an int arrives as VT_I4 and a string as VT_BSTR; the
        /// control sees which one was passed. SheetNewName is a required BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1008a)]
        public virtual extern void SetSheetName([In, MarshalAs(UnmanagedType.Struct)] object SheetIndexOrName, [In, MarshalAs(UnmanagedType.BStr)] string SheetNewName);
        /// <summary>
        /// Has the same signature as AddSignFromEKey: a required username followed by seven
        /// optional VARIANTs in the same order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1008b)]
        public virtual extern void AddSignFromEKeyAndDSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object zorder, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1008c)]
        public virtual extern void SetSheetSelType([In, MarshalAs(UnmanagedType.Struct)] object SheetIndexOrName, [In] int selType);
        /// <summary>
        /// vbool is a VARIANT_BOOL and password is an optional VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1008d)]
        public virtual extern void EnterRevisionMode([In] bool vbool, [In, MarshalAs(UnmanagedType.Struct), Optional] object password);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1008e)]
        public virtual extern void TrackRevisions([In] bool vbool);
        /// <summary>
        /// Both arguments are required. The bar is selected by a VARIANT that can be an int or a
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1008f)]
        public virtual extern void ShowCommandBar([In, MarshalAs(UnmanagedType.Struct)] object CommandbarIndexOrName, [In] bool vbool);
        /// <summary>
        /// Takes the same Signer, signkey and signType as SetSignsVisible, without the bool, and
        /// all three are required.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10095)]
        public virtual extern void ClearSigns([In, MarshalAs(UnmanagedType.BStr)] string Signer, [In, MarshalAs(UnmanagedType.Struct)] object signkey, [In] int signType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10096)]
        public virtual extern void ExitPrintPreview();
        /// <summary>
        /// After two required strings come ten optional VARIANTs. Named arguments avoid misplacing
        /// values in a list this long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10097)]
        public virtual extern void AddSecSignFromURL([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrintMode, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseCertificate, [In, MarshalAs(UnmanagedType.Struct), Optional] object isLocked, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsCheckDocChange, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsAddComment);
        /// <summary>
        /// Inserts PromptSelect after FileName, so every later positional argument sits one slot
        /// further than in AddSecSignFromURL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10098)]
        public virtual extern void AddSecSignFromLocal([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrintMode, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseCertificate, [In, MarshalAs(UnmanagedType.Struct), Optional] object isLocked, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsCheckDocChange, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsAddComment);
        /// <summary>
        /// SheetName is required; row and col are optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10099)]
        public virtual extern void ActiveExcelRange([In, MarshalAs(UnmanagedType.Struct)] object SheetName, [In, MarshalAs(UnmanagedType.Struct), Optional] object row, [In, MarshalAs(UnmanagedType.Struct), Optional] object col);
        /// <summary>
        /// Has no source argument, so left is second here, while left is third in
        /// AddSecSignFromURL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1009a)]
        public virtual extern void AddSecHandSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrintMode, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseCertificate, [In, MarshalAs(UnmanagedType.Struct), Optional] object isLocked, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsCheckDocChange, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsAddComment);
        /// <summary>
        /// Returns a VARIANT as object; an empty VARIANT gives null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x1009b)]
        public virtual extern object GetOleData();
        /// <summary>
        /// pvarValue is passed by reference and marked only [In], so nothing is copied back.
        /// PutBase64Value, by contrast, takes its value by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1009c)]
        public virtual extern void PutOleData([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        /// <summary>
        /// AddCustomMenu2, AddCustomMenuItem2, EnableCustomMenuItem2 and RemoveCustomMenu2 all take
        /// int positions instead of the index used by AddCustomMenuItem.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1009e)]
        public virtual extern void AddCustomMenu2([In] int menuPos, [In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption);
        /// <summary>
        /// An item is placed by three 32-bit positions plus the isSubMenu VARIANT_BOOL, all
        /// required. Only IsSeparator and cmnuID may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1009f)]
        public virtual extern void AddCustomMenuItem2([In] int menuPos, [In] int subMenuPos, [In] int subsubMenuPos, [In] bool isSubMenu, [In, MarshalAs(UnmanagedType.BStr)] string cmnuCaption, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsSeparator, [In, MarshalAs(UnmanagedType.Struct), Optional] object cmnuID);
        /// <summary>
        /// Uses the same menuPos, subMenuPos and subsubMenuPos triple as AddCustomMenuItem2,
        /// followed by a required VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10100)]
        public virtual extern void EnableCustomMenuItem2([In] int menuPos, [In] int subMenuPos, [In] int subsubMenuPos, [In] bool bEnabled);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10101)]
        public virtual extern void RemoveCustomMenu2([In] int menuPos);
        /// <summary>
        /// Adds ekeySignIndex just before IsAddComment. A positional list copied from
        /// AddSecHandSign must insert one extra value there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10102)]
        public virtual extern void AddSecSignFromEkey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrintMode, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseCertificate, [In, MarshalAs(UnmanagedType.Struct), Optional] object isLocked, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsCheckDocChange, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass, [In, MarshalAs(UnmanagedType.Struct), Optional] object ekeySignIndex, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsAddComment);
        /// <summary>
        /// saveformat is a required 32-bit int placed first; the remaining six parameters follow
        /// SaveToURL's order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10103)]
        public virtual extern string SaveAsOtherFormatToURL([In] int saveformat, [In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI);
        /// <summary>
        /// Returns void, with IsShowProgress placed between URL and the ReadOnly and ProgId pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10104)]
        public virtual extern void BeginOpenFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowProgress, [In, MarshalAs(UnmanagedType.Struct), Optional] object ReadOnly, [In, MarshalAs(UnmanagedType.Struct), Optional] object ProgId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10107)]
        public virtual extern int GetWPSVer();
        /// <summary>
        /// The only parameter is optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10108)]
        public virtual extern void AddPicFromScanner([In, MarshalAs(UnmanagedType.Struct), Optional] object IsDoOCR);
        /// <summary>
        /// Has the same signature as AddSignFromEKeyAndDSign under a different DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10109)]
        public virtual extern void AddSignFromEKey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object signkey, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object scale, [In, MarshalAs(UnmanagedType.Struct), Optional] object zorder, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1010b)]
        public virtual extern void SaveAsHTMLFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect);
        /// <summary>
        /// saveformat uses the same int parameter as SaveAsOtherFormatToURL, but here it comes
        /// before a string FileName.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1010c)]
        public virtual extern void SaveAsOtherFormatFile([In] int saveformat, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect);
        /// <summary>
        /// PrinterName is third, ahead of CPARA, while CPARA is third in the SaveToURL family.
        /// Positional arguments copied from SaveToURL would be shifted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x1010f)]
        public virtual extern string SaveAsPrnFileToURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct)] object FileFieldName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrinterName, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object HTMLForm);
        /// <summary>
        /// URL is required and the other four are optional. Copies is an object, so an int sends
        /// VT_I4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10110)]
        public virtual extern string PrintPrnFromURL([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object DocName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptUser, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrinterName, [In, MarshalAs(UnmanagedType.Struct), Optional] object Copies);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10111)]
        public virtual extern void DoOCR([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object Prompt, [In, MarshalAs(UnmanagedType.Struct), Optional] object InsertParagraph);
        /// <summary>
        /// The bool result comes back as a VARIANT_BOOL converted by the runtime: 0 becomes false
        /// and any other value becomes true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10200)]
        public virtual extern bool IsURLSignPassOk([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.BStr)] string signpass);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10201)]
        public virtual extern bool IsLocalSignPassOk([In, MarshalAs(UnmanagedType.BStr)] string SignFile, [In, MarshalAs(UnmanagedType.BStr)] string signpass);
        /// <summary>
        /// ComAliasName records that the int is the type library's OLE_HANDLE. It is 32 bits, so
        /// code that needs an IntPtr must wrap it with new IntPtr(value).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10204)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        public virtual extern int GetWindowHandle();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10207)]
        public virtual extern bool IsCALNONOSecSignInstalled();
        /// <summary>
        /// set_NCOData and get_NCOData share DispId 0x10209 and form one property. Unlike Data,
        /// this property carries no binding flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [DispId(0x10209)]
        public virtual extern void set_NCOData([In, MarshalAs(UnmanagedType.Struct)] ref object pvarValue);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x10209)]
        public virtual extern object get_NCOData();
        /// <summary>
        /// Takes no arguments; AddHTTPHeader passes one header string per call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1020a)]
        public virtual extern void HTTPHeaderReset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1020b)]
        public virtual extern void AddHTTPHeader([In, MarshalAs(UnmanagedType.BStr)] string HeaderStr);
        /// <summary>
        /// Has the same list as AddSecHandSign without the final IsAddComment.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1020d)]
        public virtual extern void AddSecKeyBoardComment([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, MarshalAs(UnmanagedType.Struct), Optional] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object relative, [In, MarshalAs(UnmanagedType.Struct), Optional] object PrintMode, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseCertificate, [In, MarshalAs(UnmanagedType.Struct), Optional] object isLocked, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsCheckDocChange, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI, [In, MarshalAs(UnmanagedType.Struct), Optional] object signpass);
        /// <summary>
        /// The options after SheetName follow PublishAsPDFToURL's order. FileName is a BSTR here,
        /// while the URL methods use VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10212)]
        public virtual extern void SaveAsPDFFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object PromptSelect, [In, MarshalAs(UnmanagedType.Struct), Optional] object SheetName, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowMsg, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsUseSecurity, [In, MarshalAs(UnmanagedType.Struct), Optional] object OwnerPass, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsPermitPrint, [In, MarshalAs(UnmanagedType.Struct), Optional] object IsPermitCopy);
        /// <summary>
        /// All four strings are required and the result is a VARIANT_BOOL converted to bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10213)]
        public virtual extern bool BeforeDoSecSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN);
        /// <summary>
        /// Adds a fifth required string, EkeySN, after the four used by BeforeDoSecSign.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10214)]
        public virtual extern bool BeforeDoSecSignFromEkey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN, [In, MarshalAs(UnmanagedType.BStr)] string EkeySN);
        /// <summary>
        /// Same as DoWebExecute without the IsBackground parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10215)]
        public virtual extern string DoWebExecute2([In, MarshalAs(UnmanagedType.Struct)] object URL, [In, MarshalAs(UnmanagedType.Struct), Optional] object CPARA);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10218)]
        public virtual extern bool IsPDFCreatorInstalled();
        /// <summary>
        /// IsShowUI is optional. The result is a VARIANT as object, whose managed type follows what
        /// the control returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1021d)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetBase64Value([In, MarshalAs(UnmanagedType.Struct), Optional] object IsShowUI);
        /// <summary>
        /// varValue is passed by value, so the caller's variable is never changed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1021e)]
        public virtual extern void PutBase64Value([In, MarshalAs(UnmanagedType.Struct)] object varValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x10224)]
        public virtual extern int GetDrivesCount();
        /// <summary>
        /// index crosses as a plain 32-bit int, and the string result is converted from a BSTR.
        /// Which range of indexes is valid is decided by the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x10225)]
        public virtual extern string GetDriveName([In] int index);
        /// <summary>
        /// These extern events are implemented through the source interface named in
        /// ComSourceInterfaces. Adding a handler connects to the COM object's event source, and
        /// removing the handler disconnects it. Each event's arguments are fixed by its delegate
        /// type, which must match the control's event interface.
        /// </summary>
        public virtual extern event IDOfficeCtlEvents_OnFileCommandEventHandler OnFileCommand;
        public virtual extern event IDOfficeCtlEvents_OnDocumentOpenedEventHandler OnDocumentOpened;
        public virtual extern event IDOfficeCtlEvents_OnDocumentClosedEventHandler OnDocumentClosed;
        public virtual extern event IDOfficeCtlEvents_AfterPreviewClosedEventHandler AfterPreviewClosed;
        public virtual extern event IDOfficeCtlEvents_OnStatusChangeEventHandler OnStatusChange;
        public virtual extern event IDOfficeCtlEvents_OnWebGetFinishedEventHandler OnWebGetFinished;
        public virtual extern event IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler OnWebExecuteFinished;
        public virtual extern event IDOfficeCtlEvents_OnCustomMenuCmdEventHandler OnCustomMenuCmd;
        public virtual extern event IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler OnCustomFileMenuCmd;
        public virtual extern event IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler AfterHandSignOrDraw;
        public virtual extern event IDOfficeCtlEvents_AfterCheckSignEventHandler AfterCheckSign;
        public virtual extern event IDOfficeCtlEvents_OnSignSelectEventHandler OnSignSelect;
        public virtual extern event IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler OnSheetSelectionChange;
        public virtual extern event IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler OnSheetBeforeDoubleClick;
        public virtual extern event IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler OnSheetBeforeRightClick;
        public virtual extern event IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler OnWordWPSSelChange;
        public virtual extern event IDOfficeCtlEvents_OnSheetChangeEventHandler OnSheetChange;
        public virtual extern event IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler OnCustomMenuCmd2;
        public virtual extern event IDOfficeCtlEvents_AfterOpenFromURLEventHandler AfterOpenFromURL;
        public virtual extern event IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler BeforeOriginalMenuCommand;
        public virtual extern event IDOfficeCtlEvents_BeforeAddSignEventHandler BeforeAddSign;
        public virtual extern event IDOfficeCtlEvents_OnDocActivatedEventHandler OnDocActivated;
        public virtual extern event IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler OnPrintPrnFromURLEvent;
        public virtual extern event IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler OnWordBeforeRightClick;
        public virtual extern event IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler OnPPTBeforeRightClick;
        public virtual extern event IDOfficeCtlEvents_BeforeDocUploadedEventHandler BeforeDocUploaded;
        public virtual extern event IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler OnBeforeDoSecSign;
        public virtual extern event IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler OnBeforeDoSecSignFromEkey;
        public virtual extern event IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler AfterPublishAsPDFToURL;
        public virtual extern event IDOfficeCtlEvents_OnPPTSlideShowBeginEventHandler OnPPTSlideShowBegin;
        public virtual extern event IDOfficeCtlEvents_OnPPTSlideShowEndEventHandler OnPPTSlideShowEnd;
        public virtual extern event IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler OnPPTSlideShowNextSlide;
        public virtual extern event IDOfficeCtlEvents_OnSecSignSetInfoEventHandler OnSecSignSetInfo;
    }
}
