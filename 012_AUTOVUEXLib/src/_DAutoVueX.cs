/*
 * Declares the dispatch-only COM interface through which managed code drives an embedded viewer
 * control. It covers loading a source, toolbar visibility, view transforms, zooming, paging,
 * printing, Mrk and cross-probe calls, Ecad entity queries, overlays, exports and conversion. Each
 * property access or method call becomes one IDispatch::Invoke on the control, carrying the
 * member's DispId and its arguments packed as VARIANTs, with strings crossing as BSTRs. The
 * interface keeps no state of its own, so every value read back comes from the control at the
 * moment of the call. Callers reach it by casting the control's COM object to this type, and the
 * DispId and argument order of each member decide what the control runs, not its C# name.
 */
namespace AUTOVUEXLib {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Dispatch-only binding to the viewer control. InterfaceIsIDispatch means that
    /// every call goes through IDispatch::Invoke and is matched by DispId, not by the order of
    /// members in this file. TypeLibType keeps the type library flags the binding was
    /// generated from. The GUID must stay identical to the control's dispinterface, or the cast
    /// from the control object to this interface fails.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("B6FCC213-D303-11D1-BC6C-0000C078797F")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DAutoVueX {
        
        /// <summary>
        /// DispIds 1 to 20 are properties. The getter and setter of each share one DispId and
        /// differ only in the Invoke flag: DISPATCH_PROPERTYGET for a read and DISPATCH_PROPERTYPUT
        /// for a write. The BStr attributes on both accessors make the runtime hand the control a
        /// BSTR built from the managed string, and turn the returned BSTR back into a new managed
        /// string, so a read yields a fresh string rather than the instance that was assigned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        string SRC { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// A bool crosses IDispatch as VT_BOOL, where true is sent as -1 and false as 0. For
        /// example, ShowScrollBars = true is one Invoke of DispId 2 with a single VT_BOOL argument
        /// of -1. Reading the property back is a second Invoke, and its result is whatever the
        /// control reports at that moment.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool ShowScrollBars { get; set; }
        
        /// <summary>
        /// ShowMainToolBar, ShowAuxiToolBar and ShowStatusBar each have their own DispId (3, 4 and
        /// 5). Switching several of them takes one Invoke per property, and the control receives
        /// the changes one after another, in the order the statements run.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        bool ShowMainToolBar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        bool ShowAuxiToolBar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        bool ShowStatusBar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool EnablePopupMenu { get; set; }
        
        /// <summary>
        /// The four Mrk toolbar flags at DispIds 7 to 10 behave like the other bool properties: one
        /// Invoke per assignment, no batching, and no value held on the managed side between calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        bool MrkMainToolbar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        bool MrkPensToolbar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        bool MrkEntitiesToolbar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        bool MrkColorsToolbar { get; set; }
        
        /// <summary>
        /// Declared uint, so it travels as VT_UI4 and spans 0 to 4294967295. A value such as
        /// 0xFFFFFFFF fits here but would not fit in an int without an unchecked cast, so keep the
        /// type unsigned when assigning from int-typed sources.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        uint BgColor { get; set; }
        
        /// <summary>
        /// Rotate, Flip, Page and Extents are short (VT_I2), limited to -32768 through 32767. An
        /// int expression must be cast to assign them, and an out-of-range cast wraps silently in
        /// an unchecked context: (short)40000 becomes 40000 - 65536 = -25536 before the control
        /// ever sees it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        short Rotate { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        short Flip { get; set; }
        
        /// <summary>
        /// Page is a 16-bit number, while PageNext, PagePrevious, PageSelect and SetPageByTitle are
        /// separate methods with their own DispIds. Nothing in this interface links them; each is a
        /// distinct Invoke that the control handles on its own.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        short Page { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        short Extents { get; set; }
        
        /// <summary>
        /// The four extent coordinates are separate double properties at DispIds 16 to 19. Setting
        /// a full rectangle through them takes four Invokes, so the control sees three partial
        /// updates before the last one arrives. ZoomInWorld instead passes MinX, MinY, MaxX and
        /// MaxY together in a single call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        double ExtMinX { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        double ExtMinY { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        double ExtMaxX { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        double ExtMaxY { get; set; }
        
        /// <summary>
        /// A BSTR property like SRC. Writing and reading are separate Invokes, so the binding can
        /// only tell what the control now holds by reading it back after the assignment.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        string MrkFileLocation { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// DispIds from 21 onward are methods, invoked with DISPATCH_METHOD. Because members are
        /// matched by DispId, a method added here must carry the DispId the control publishes for
        /// it. Picking the next free number would call a different member or none at all.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomFit();
        
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomPrevious();
        
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomWidth();
        
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomHeight();
        
        /// <summary>
        /// The factor crosses as a VT_R8 double. Its scale and accepted range are decided by the
        /// control, and nothing in this declaration checks the value before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomByFactor(
            double factor);
        
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomFullResolution();
        
        /// <summary>
        /// Takes one VT_BOOL argument, while PrintPreview below takes two. Because bPreviewDirect
        /// and bWantFrame are both bool, swapping them at a call site compiles without warning, so
        /// pass them by name when the call is not obvious.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PrintIt(
            bool bPrintDirect);
        
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PrintPreview(
            bool bPreviewDirect, 
            bool bWantFrame);
        
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetVcetHandle();
        
        /// <summary>
        /// EnterMarkupMode and ExitMarkupMode hand back a bool from the control. The binding passes
        /// it through unchanged and does not act on it, so a caller that needs the outcome must
        /// check it itself. GetMode can then be queried separately for the control's current mode
        /// as a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool EnterMarkupMode();
        
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ExitMarkupMode();
        
        /// <summary>
        /// Marked IDispatch on return, so the result arrives as VT_DISPATCH and the runtime wraps
        /// it in a COM object wrapper typed as object. To use it, cast it to a matching dispatch
        /// interface or call through dynamic. Marshal.ReleaseComObject releases the wrapper's
        /// reference early instead of waiting for garbage collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object MrkObj();
        
        /// <summary>
        /// Same IDispatch return as MrkObj. Each call is a fresh Invoke, so hold on to the returned
        /// object rather than calling again when it is used several times in a row.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object PrnObj();
        
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        short GetMode();
        
        /// <summary>
        /// PageNext, PagePrevious and PageSelect take no arguments and return nothing. Any state
        /// they change has to be read back through another member, in a separate Invoke.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PageNext();
        
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PagePrevious();
        
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PageSelect();
        
        /// <summary>
        /// The two ref doubles go out as by-reference VT_R8 variants, which lets the control write
        /// both coordinates back into the caller's variables within the same Invoke. C# requires
        /// them to be assigned before the call, for example double x = 0, y = 0; GetMousePos(ref x,
        /// ref y);. The bool result is separate from those two values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetMousePos(
            ref double pPosX, 
            ref double pPosY);
        
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int MrkWnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int PrnWnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CanClose();
        
        /// <summary>
        /// GetContrast and SetContrast are two methods with DispIds 42 and 43, not one property, so
        /// they cannot be used with property syntax. SetContrast also returns its own int, distinct
        /// from the contrastValue passed in. GetAntiAlias and SetAntiAlias below are split the same
        /// way.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetContrast();
        
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int SetContrast(
            int contrastValue);
        
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetAntiAlias();
        
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int SetAntiAlias(
            int antialiasValue);
        
        /// <summary>
        /// This and the other Show...Dlg members are argument-less methods returning an int from
        /// the control. The binding does not interpret that value; callers read it from the Invoke
        /// result as-is.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowLayersDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(47)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowBlocksDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(48)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowNamedViewsDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(49)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowXREFDlg();
        
        /// <summary>
        /// EnableMarkup takes a bool and SetMarkupMode a BSTR, and both return bool. A caller
        /// changing Mrk state through both therefore has two results to check, one per Invoke.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool EnableMarkup(
            bool fShow);
        
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetMarkupMode(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sMarkup);
        
        /// <summary>
        /// Entry and value are both strings passed by position. Swapping them still compiles, since
        /// the declaration gives the control no way to tell a name from a value except by argument
        /// position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPrintOptions(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sEntry, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sValue);
        
        /// <summary>
        /// Returns bool. The string is converted to a BSTR only for this call, so the managed
        /// string passed in is not altered.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(53)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetLicenseFilePath(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sLicPath);
        
        /// <summary>
        /// The four doubles reach the control in declaration order. IDispatch::Invoke stores
        /// arguments in rgvarg in reverse, and the runtime builds that array so that MinX is the
        /// first parameter the control reads. Swapping MinX with MaxX compiles silently, so named
        /// arguments help at call sites.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomInWorld(
            double MinX, 
            double MinY, 
            double MaxX, 
            double MaxY);
        
        [System.Runtime.InteropServices.DispIdAttribute(55)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnablePanMode(
            bool bEnable);
        
        /// <summary>
        /// Returns an int count from the control. GetCrossProbeEntityType and
        /// GetCrossProbeEntityName each take an int nIndex, and every lookup is its own Invoke, so
        /// reading type and name for n entities costs 1 + 2n calls: 21 calls for 10 entities.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetNumCrossProbeEntities();
        
        [System.Runtime.InteropServices.DispIdAttribute(57)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetCrossProbeEntityType(
            int nIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(58)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetCrossProbeEntityName(
            int nIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(59)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ClearCrossProbeEntities();
        
        /// <summary>
        /// sType comes before sName, and both are BSTR strings, so an exchanged pair is not caught
        /// at compile time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(60)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddCrossProbeEntity(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sType, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        
        [System.Runtime.InteropServices.DispIdAttribute(61)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomSelected();
        
        [System.Runtime.InteropServices.DispIdAttribute(62)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowNetConnectivity();
        
        /// <summary>
        /// The Ecad entity members take sType as a BSTR first, then int indexes. GetEcadEntityName
        /// and GetEcadEntityNAttr take (sType, lIndex), and the attribute name and value calls add
        /// a third int j. A call such as GetEcadEntityAttrValue(type, 2, 0) therefore sends one
        /// VT_BSTR and two VT_I4 arguments, in that order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(63)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetNumEcadEntities(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sType);
        
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetEcadEntityName(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sType, 
            int lIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetEcadEntityNAttr(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sType, 
            int lIndex);
        
        /// <summary>
        /// lIndex and j are both int, so exchanging them compiles and silently asks the control for
        /// a different pair. Keep the order (sType, lIndex, j), which GetEcadEntityAttrValue
        /// shares.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetEcadEntityAttrName(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sType, 
            int lIndex, 
            int j);
        
        [System.Runtime.InteropServices.DispIdAttribute(67)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetEcadEntityAttrValue(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sType, 
            int lIndex, 
            int j);
        
        /// <summary>
        /// The Def members mirror the entity ones without sType: each is keyed by lIndex alone, and
        /// the attribute-level calls at DispIds 72 to 74 add lAttr as a second int.
        /// GetEcadEntityDefFlags and GetEcadEntityDefAttrFlags return raw ints that the binding
        /// leaves undecoded.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(68)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetNumEcadEntityDefs();
        
        [System.Runtime.InteropServices.DispIdAttribute(69)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetEcadEntityDefName(
            int lIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(70)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetEcadEntityDefFlags(
            int lIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetEcadEntityDefNAttr(
            int lIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(72)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetEcadEntityDefAttrName(
            int lIndex, 
            int lAttr);
        
        [System.Runtime.InteropServices.DispIdAttribute(73)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetEcadEntityDefAttrFlags(
            int lIndex, 
            int lAttr);
        
        [System.Runtime.InteropServices.DispIdAttribute(74)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetEcadEntityDefAttrType(
            int lIndex, 
            int lAttr);
        
        [System.Runtime.InteropServices.DispIdAttribute(75)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowEntityTypeFilterDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(76)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowVerifyDesignDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(77)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowEntityBrowserDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(78)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowBillOfMaterialDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(79)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowEntityPropertiesDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(80)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowFileVersionInfoDlg();
        
        /// <summary>
        /// Selects by string where the Page property uses a short. Each is its own DispId, and the
        /// binding does no lookup of titles itself.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPageByTitle(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sTitle);
        
        /// <summary>
        /// SetNamedView and SetNamedViewByName are two names rather than C# overloads. Each
        /// dispatch member maps to exactly one DispId, so even an overloaded name would still need
        /// two distinct DispIds underneath.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(82)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetNamedView(
            int lIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(83)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetNamedViewByName(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        
        [System.Runtime.InteropServices.DispIdAttribute(84)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowImportDesignDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(85)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableZoomBoxMode(
            bool bEnable);
        
        [System.Runtime.InteropServices.DispIdAttribute(86)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableRotateMode(
            bool bEnable);
        
        /// <summary>
        /// nType is a short, so an int variable must be cast. In an unchecked context (short)70000
        /// wraps to 70000 - 65536 = 4464, which the control then receives as an ordinary 16-bit
        /// value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(87)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ReCenter(
            short nType);
        
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowPMIFilteringDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowLightingDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(90)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowDefineSectionDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowUserCoordSystemsDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableManipulators(
            bool bEnable);
        
        [System.Runtime.InteropServices.DispIdAttribute(93)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowPartAlignmentDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(94)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowModelTransformDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(95)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ResetTransformation();
        
        [System.Runtime.InteropServices.DispIdAttribute(96)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowInterferenceCheckDlg();
        
        [System.Runtime.InteropServices.DispIdAttribute(97)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int SelectOverlay();
        
        /// <summary>
        /// Overlay members identify an overlay by a plain int ID. Nothing in the types ties it to
        /// the ints returned by AddOverlay, LoadOverlay or SelectOverlay, so passing some other int
        /// as an ID compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(98)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool RemoveOverlay(
            int ID);
        
        [System.Runtime.InteropServices.DispIdAttribute(99)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveOverlays();
        
        /// <summary>
        /// Takes six positional arguments: a BSTR, three VT_R8 doubles and two VT_BOOL flags. x, y
        /// and scale share a type, as do positionByUser and sizeByUser, so an accidental swap
        /// within either group compiles. SetOverlayParameters uses the same order, with an int ID
        /// in place of the file name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int LoadOverlay(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFileName, 
            double x, 
            double y, 
            double scale, 
            bool positionByUser, 
            bool sizeByUser);
        
        /// <summary>
        /// x, y and scale are by-reference VT_R8 variants, so the control can fill all three in one
        /// Invoke alongside the returned string. GetOverlayPosX, GetOverlayPosY and GetOverlayScale
        /// cost a separate Invoke each, three calls where this takes one. As with GetMousePos, the
        /// ref variables must be initialized before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(101)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetOverlayParameters(
            int ID, 
            ref double x, 
            ref double y, 
            ref double scale);
        
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetOverlayFileName(
            int ID);
        
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        double GetOverlayPosX(
            int ID);
        
        [System.Runtime.InteropServices.DispIdAttribute(104)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        double GetOverlayPosY(
            int ID);
        
        [System.Runtime.InteropServices.DispIdAttribute(105)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        double GetOverlayScale(
            int ID);
        
        /// <summary>
        /// Takes only the file name, whereas LoadOverlay also carries position, scale and the two
        /// flags. Both return an int from the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(106)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int AddOverlay(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFileName);
        
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetOverlayParameters(
            int ID, 
            double x, 
            double y, 
            double scale, 
            bool positionByUser, 
            bool sizeByUser);
        
        /// <summary>
        /// Export3DBom, DumpModelTree and ExportEdaBom return bool from the control. The binding
        /// passes the result through and raises nothing of its own when it is false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(108)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Export3DBom(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFileName);
        
        /// <summary>
        /// The four arguments come in the order sFileName, sFormat, bCurPage, sAttributes. Three of
        /// them are strings, so exchanging sFormat and sAttributes compiles. The bool in third
        /// position does stop the arguments from sliding by one place, because a string there is a
        /// type error.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(109)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ExportEdaBom(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFileName, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFormat, 
            bool bCurPage, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sAttributes);
        
        [System.Runtime.InteropServices.DispIdAttribute(110)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DumpModelTree(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFileName);
        
        /// <summary>
        /// ShowConvertDialog, ConvertIt and SetConvertOptions are independent DispIds 111 to 113.
        /// The binding enforces no call order among them, so any sequence a caller needs must be
        /// kept by the calling code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(111)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowConvertDialog();
        
        [System.Runtime.InteropServices.DispIdAttribute(112)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ConvertIt();
        
        /// <summary>
        /// sValue2 is optional with a declared default, so C# callers may pass two arguments and
        /// the compiler inserts the default at the call site. The control still receives three
        /// arguments either way. Callers from languages that ignore DefaultParameterValue must
        /// supply sValue2 explicitly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(113)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetConvertOptions(
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sEntry, 
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sValue1, 
            [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sValue2);
        
        [System.Runtime.InteropServices.DispIdAttribute(114)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ShowExplodeDialog();
        
        /// <summary>
        /// Like ShowConvertDialog and ShowExplodeDialog, this uses the Dialog spelling where
        /// earlier members use Dlg. Calls bind by DispId, so renaming either form for consistency
        /// changes only C# call sites, never which member the control runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(115)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int Show3DSearchDialog();
        
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX from the OLE control definitions, the fixed
        /// identifier containers use to ask a control for its About box. It sits outside the 1 to
        /// 115 range used by the other members and must keep that exact negative value for
        /// containers to reach it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
