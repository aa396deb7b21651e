/*
 * Declares the managed side of a COM dispatch control that takes two files (File1, File2) and
 * exposes view toggles for additions, deletions and unchanged parts, plus zoom, page, contrast,
 * tile-mode and print commands. _DAvCompareX carries the properties and commands, and
 * _DAvCompareXEvents is the outgoing interface the control calls back on. AvCompareX joins the two
 * so client code can create the control and handle its callbacks as ordinary .NET events. No
 * member has a managed body, so every call crosses into the COM object by its DispId. Event data
 * flows the other way: each callback becomes a call of the matching delegate declared at the end.
 */
namespace AVCOMPAREXLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;

    /// <summary>
    /// The control calls this outgoing interface on a connected sink, and its Guid differs from
    /// _DAvCompareX's. Incoming calls are matched by DispId 1 to 6, not by name, so those numbers
    /// must stay as they are.
    /// </summary>
    [Guid("CF1DAA9C-4300-11D5-B7EC-00E0291BF403"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface _DAvCompareXEvents
    {
        /// <summary>
        /// Each event passes only the new value, so a handler that needs the previous one must
        /// store it itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void StatusChanged(short nNewStatus);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void HelpString([MarshalAs(UnmanagedType.BStr)] string szMsg);
        /// <summary>
        /// The four corners come in min X, min Y, max X, max Y order, the same order as the ExtMinX
        /// to ExtMaxY properties (DispIds 13 to 16).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void ExtentsChanged(double ExtMinX, double ExtMinY, double ExtMaxX, double ExtMaxY);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void PageChanged(short nNewPage);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void RotateChanged(short nNewRotate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        void FlipChanged(short nNewFlip);
    }

    /// <summary>
    /// This interface is dispatch-only, so calls go through IDispatch::Invoke with the listed
    /// DispId. Renaming a member here leaves the call working, but changing a DispId or a parameter
    /// type breaks it.
    /// </summary>
    [Guid("CF1DAA9B-4300-11D5-B7EC-00E0291BF403"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface _DAvCompareX
    {
        [DispId(1)]
        string File1 { get; set; }
        [DispId(2)]
        string File2 { get; set; }
        [DispId(3)]
        bool ShowMainToolBar { get; set; }
        [DispId(4)]
        bool ShowAuxiToolBar { get; set; }
        [DispId(5)]
        bool ShowStatusBar { get; set; }
        [DispId(6)]
        bool ShowScrollBar { get; set; }
        [DispId(7)]
        bool EnablePopupMenu { get; set; }
        [DispId(8)]
        uint CtlBgColor { get; set; }
        /// <summary>
        /// Rotate, Flip and Page are shorts, the same type that RotateChanged, FlipChanged and
        /// PageChanged deliver.
        /// </summary>
        [DispId(9)]
        short Rotate { get; set; }
        [DispId(10)]
        short Flip { get; set; }
        [DispId(11)]
        short Page { get; set; }
        [DispId(12)]
        short ZoomType { get; set; }
        /// <summary>
        /// A rectangle is set one coordinate per property, and the same four values come back
        /// together in ExtentsChanged.
        /// </summary>
        [DispId(13)]
        double ExtMinX { get; set; }
        [DispId(14)]
        double ExtMinY { get; set; }
        [DispId(15)]
        double ExtMaxX { get; set; }
        [DispId(16)]
        double ExtMaxY { get; set; }
        [DispId(17)]
        bool ViewAdditions { get; set; }
        [DispId(18)]
        bool ViewDeletions { get; set; }
        [DispId(19)]
        bool ViewUnchanged { get; set; }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        void ZoomFit();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(21)]
        void ZoomPrevious();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(22)]
        void ZoomWidth();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(23)]
        void ZoomHeight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(24)]
        void ZoomFullResolution();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(25)]
        void ZoomFactor(double factor);
        /// <summary>
        /// The bool parameters here and the bool properties above are passed as VARIANT_BOOL
        /// through IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(26)]
        void PrintPreview(bool bDirectPreview);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(27)]
        void Print(bool bDirectPrint);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(28)]
        void PageNext();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(29)]
        void PagePrevious();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(30)]
        void PageSelect();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(31)]
        void SetContrastLight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(32)]
        void SetContrastDark();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(33)]
        void SetContrastNormal();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(34)]
        void SetContrastDarkest();
        /// <summary>
        /// The four SetContrast methods take no argument and each selects a level by name, so
        /// GetContrast is the only way to read the current level back, as an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(35)]
        int GetContrast();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(36)]
        void SetAntiAlias();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(37)]
        void InvertImage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(38)]
        void TileModeAutomatic();
        /// <summary>
        /// The misspelt name must stay as it is only when code binds to the member by name. The
        /// call itself still goes through DispId 39.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(39)]
        void TileModePaparSpace();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(40)]
        void TileModeModelSpace();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(41)]
        void TileModeNoViewPorts();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(42)]
        void ShowLayersDlg();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(43)]
        void ShowBlocksDlg();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(44)]
        void ShowNamedViewsDlg();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(45)]
        void ShowXRefDlg();
        /// <summary>
        /// 0x2e is 46, the next number after ShowXRefDlg's 45. The path goes out as a BSTR, and the
        /// bool result comes back converted from VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x2e)]
        bool SetLicenseFilePath([MarshalAs(UnmanagedType.BStr)] string sLicPath);
        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX that OLE control containers use for an About
        /// command, so it must not be renumbered to fit the sequence above.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();
    }

    /// <summary>
    /// The coclass's default interface: `new AvCompareX()` creates AvCompareXClass, and its events
    /// come from _DAvCompareXEvents_Event.
    /// </summary>
    [Guid("CF1DAA9B-4300-11D5-B7EC-00E0291BF403"), CoClass(typeof(AvCompareXClass)), ComImport]
    public interface AvCompareX : _DAvCompareX, _DAvCompareXEvents_Event
    {
    }

    /// <summary>
    /// The events of _DAvCompareXEvents as .NET events; the runtime serves them on a COM object
    /// through _DAvCompareXEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_DAvCompareXEvents), typeof(_DAvCompareXEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DAvCompareXEvents_Event
    {
        /// <summary>
        /// Each event here matches by name a method of _DAvCompareXEvents and uses a delegate with
        /// the same parameter types and order.
        /// </summary>
        event _DAvCompareXEvents_FlipChangedEventHandler FlipChanged;
        event _DAvCompareXEvents_RotateChangedEventHandler RotateChanged;
        event _DAvCompareXEvents_PageChangedEventHandler PageChanged;
        event _DAvCompareXEvents_ExtentsChangedEventHandler ExtentsChanged;
        event _DAvCompareXEvents_HelpStringEventHandler HelpString;
        event _DAvCompareXEvents_StatusChangedEventHandler StatusChanged;
    }

    /// <summary>
    /// The delegate parameters repeat the source method's types and order exactly.
    /// ComVisible(false) keeps these managed-only types out of any type library exported from the
    /// assembly.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAvCompareXEvents_ExtentsChangedEventHandler(double ExtMinX, double ExtMinY, double ExtMaxX, double ExtMaxY);

    [ComVisible(false)]
    public delegate void _DAvCompareXEvents_FlipChangedEventHandler(short nNewFlip);

    /// <summary>
    /// The message arrives as a BSTR and is marshalled to a managed string before the handler runs.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAvCompareXEvents_HelpStringEventHandler([MarshalAs(UnmanagedType.BStr)] string szMsg);

    [ComVisible(false)]
    public delegate void _DAvCompareXEvents_PageChangedEventHandler(short nNewPage);

    [ComVisible(false)]
    public delegate void _DAvCompareXEvents_RotateChangedEventHandler(short nNewRotate);

    /// <summary>
    /// nNewStatus is passed through as the raw short the control sends, and this declaration gives
    /// its values no meaning.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAvCompareXEvents_StatusChangedEventHandler(short nNewStatus);
}
