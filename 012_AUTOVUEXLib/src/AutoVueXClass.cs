/*
 * Wraps a native COM control so .NET code can create it and call it. No property, method or event
 * here has a body: the runtime creates the native object from the class GUID and routes each use
 * to it. Properties and methods are reached by dispatch IDs, numbered 1 to 115 in declaration
 * order plus one negative stock ID. The event members attach to the outgoing interface named on
 * the class. Strings cross as BSTRs, two results come back as IDispatch objects, and several calls
 * return int counts or identifiers that other calls take back in.
 */
namespace AUTOVUEXLib
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
 
	/// <summary>
	/// ComImport makes the runtime build instances through COM from the Guid instead of running
	/// managed code. ClassInterfaceType.None stops an extra class interface from being generated,
	/// so calls go through the listed interfaces. FCanCreate and FControl mark the type as
	/// creatable and as a control in the type library. ComSourceInterfaces names _DAutoVueXEvents
	/// as the interface the native object fires its events through, which is what the extern events
	/// at the end of the class attach to.
	/// </summary>
	[ComSourceInterfaces(typeof(_DAutoVueXEvents))]
	[Guid("B6FCC215-D303-11D1-BC6C-0000C078797F")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
	[ComImport]
	public class AutoVueXClass : _DAutoVueX, AutoVueX, _DAutoVueXEvents_Event
	{
		
		/// <summary>
		/// Both accessors go through dispatch ID 1. The managed string is converted to a BSTR when
		/// set and converted back to a new managed string on each get, so the class holds no copy
		/// between calls.
		/// </summary>
		[DispId(1)]
		public virtual extern string SRC { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }

		/// <summary>
		/// The boolean properties from here to dispatch ID 10 are passed straight through. The
		/// runtime converts between the managed bool and the COM form in both directions.
		/// </summary>
		[DispId(2)]
		public virtual extern bool ShowScrollBars { get; set; }

		[DispId(3)]
		public virtual extern bool ShowMainToolBar { get; set; }

		[DispId(4)]
		public virtual extern bool ShowAuxiToolBar { get; set; }

		[DispId(5)]
		public virtual extern bool ShowStatusBar { get; set; }

		[DispId(6)]
		public virtual extern bool EnablePopupMenu { get; set; }

		[DispId(7)]
		public virtual extern bool MrkMainToolbar { get; set; }

		[DispId(8)]
		public virtual extern bool MrkPensToolbar { get; set; }

		[DispId(9)]
		public virtual extern bool MrkEntitiesToolbar { get; set; }

		[DispId(10)]
		public virtual extern bool MrkColorsToolbar { get; set; }

		/// <summary>
		/// Typed as an unsigned 32-bit value, so a caller holding a signed int needs a cast, and
		/// the full unsigned range can be passed without overflow; this class attaches no meaning
		/// to the number.
		/// </summary>
		[DispId(11)]
		public virtual extern uint BgColor { get; set; }

		/// <summary>
		/// Rotate, Flip, Page and Extents are 16-bit shorts, so assigning an int needs an explicit
		/// cast and values outside -32768 to 32767 cannot be expressed. What each number means is
		/// decided by the control.
		/// </summary>
		[DispId(12)]
		public virtual extern short Rotate { get; set; }

		[DispId(13)]
		public virtual extern short Flip { get; set; }

		[DispId(14)]
		public virtual extern short Page { get; set; }

		[DispId(15)]
		public virtual extern short Extents { get; set; }

		/// <summary>
		/// Each of the four extent coordinates is a separate property and a separate dispatch call,
		/// so setting all four takes four round trips and the control receives them one at a time.
		/// </summary>
		[DispId(16)]
		public virtual extern double ExtMinX { get; set; }

		[DispId(17)]
		public virtual extern double ExtMinY { get; set; }

		[DispId(18)]
		public virtual extern double ExtMaxX { get; set; }

		[DispId(19)]
		public virtual extern double ExtMaxY { get; set; }

		/// <summary>
		/// Marshaled as a BSTR in both directions, like SRC; a null string is sent as a null BSTR.
		/// </summary>
		[DispId(20)]
		public virtual extern string MrkFileLocation { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }

		/// <summary>
		/// From here on, each method carries PreserveSig and InternalCall and has no body. The
		/// runtime supplies the implementation and forwards the call, with its marshaled arguments,
		/// to the dispatch ID above it.
		/// </summary>
		[DispId(21)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomFit();

		[DispId(22)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomPrevious();

		[DispId(23)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomWidth();

		[DispId(24)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomHeight();

		/// <summary>
		/// The factor reaches the control unchanged; nothing here rejects zero, negative or
		/// non-finite values.
		/// </summary>
		[DispId(25)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomByFactor(double factor);

		[DispId(26)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomFullResolution();

		/// <summary>
		/// A single bool is the only input; the method returns nothing, so a caller gets no result
		/// from this call to check.
		/// </summary>
		[DispId(27)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void PrintIt(bool bPrintDirect);

		[DispId(28)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void PrintPreview(bool bPreviewDirect, bool bWantFrame);

		/// <summary>
		/// The value comes back as a plain 32-bit int; this class neither interprets it nor keeps
		/// it.
		/// </summary>
		[DispId(29)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetVcetHandle();

		/// <summary>
		/// The bool result is only returned, never thrown, so a caller has to test it to learn how
		/// the call went.
		/// </summary>
		[DispId(30)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool EnterMarkupMode();

		[DispId(31)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool ExitMarkupMode();

		/// <summary>
		/// The result is marshaled as IDispatch, so the caller gets a late-bound COM object typed
		/// as object. Its members must be reached through dynamic or reflection, and the runtime
		/// wrapper keeps the native object referenced until it is released or collected.
		/// </summary>
		[DispId(32)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object MrkObj();

		/// <summary>
		/// Same late-bound IDispatch return as MrkObj, through dispatch ID 33.
		/// </summary>
		[DispId(33)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object PrnObj();

		/// <summary>
		/// Returns a 16-bit short whose values are defined by the control, not by this class.
		/// </summary>
		[DispId(34)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern short GetMode();

		/// <summary>
		/// PageNext, PagePrevious and PageSelect take no arguments and return nothing, so a caller
		/// that needs the state afterwards must read it through a property such as Page.
		/// </summary>
		[DispId(35)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void PageNext();

		[DispId(36)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void PagePrevious();

		[DispId(37)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void PageSelect();

		/// <summary>
		/// Both coordinates come back through the ref parameters. C# requires the caller's
		/// variables to be assigned before the call, and whatever the control writes replaces them
		/// when it returns.
		/// </summary>
		[DispId(38)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool GetMousePos(ref double pPosX, ref double pPosY);

		/// <summary>
		/// MrkWnd and PrnWnd each return a bare 32-bit int with no wrapper around it.
		/// </summary>
		[DispId(39)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int MrkWnd();

		[DispId(40)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int PrnWnd();

		[DispId(41)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool CanClose();

		[DispId(42)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetContrast();

		/// <summary>
		/// Pairs with GetContrast on dispatch IDs 42 and 43. The int goes through unchecked, so any
		/// range rule for it lives in the control.
		/// </summary>
		[DispId(43)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int SetContrast(int contrastValue);

		[DispId(44)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetAntiAlias();

		[DispId(45)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int SetAntiAlias(int antialiasValue);

		/// <summary>
		/// Each Show…Dlg method takes no arguments and returns an int straight from the control; no
		/// code here interprets that value.
		/// </summary>
		[DispId(46)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowLayersDlg();

		[DispId(47)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowBlocksDlg();

		[DispId(48)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowNamedViewsDlg();

		[DispId(49)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowXREFDlg();

		/// <summary>
		/// Takes and returns a bool; a false result throws nothing.
		/// </summary>
		[DispId(50)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool EnableMarkup(bool fShow);

		/// <summary>
		/// The mode name travels as a BSTR; this class does not validate it or restrict it to any
		/// set.
		/// </summary>
		[DispId(51)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool SetMarkupMode([MarshalAs(UnmanagedType.BStr)] string sMarkup);

		/// <summary>
		/// Takes an entry name and its value as two BSTRs. Neither string is checked here, and a
		/// null string is passed as a null BSTR.
		/// </summary>
		[DispId(52)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void SetPrintOptions([MarshalAs(UnmanagedType.BStr)] string sEntry, [MarshalAs(UnmanagedType.BStr)] string sValue);

		/// <summary>
		/// The path is sent as a BSTR and the outcome comes back only as a bool.
		/// </summary>
		[DispId(53)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool SetLicenseFilePath([MarshalAs(UnmanagedType.BStr)] string sLicPath);

		/// <summary>
		/// Sends all four bounds in one dispatch call, unlike setting ExtMinX through ExtMaxY one
		/// by one. The argument order is min X, min Y, max X, max Y, and nothing here swaps a
		/// minimum that exceeds its maximum.
		/// </summary>
		[DispId(54)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomInWorld(double MinX, double MinY, double MaxX, double MaxY);

		/// <summary>
		/// EnablePanMode, EnableZoomBoxMode, EnableRotateMode and EnableManipulators each take one
		/// bool and return nothing, so none gives a result to check.
		/// </summary>
		[DispId(55)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void EnablePanMode(bool bEnable);

		/// <summary>
		/// This int is the only count exposed for the index-taking cross-probe getters. The class
		/// caches nothing, so each call asks the control afresh.
		/// </summary>
		[DispId(56)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetNumCrossProbeEntities();

		/// <summary>
		/// Any range rule for nIndex is applied by the control, not here; the name comes back as a
		/// new managed string.
		/// </summary>
		[DispId(57)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetCrossProbeEntityType(int nIndex);

		[DispId(58)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetCrossProbeEntityName(int nIndex);

		[DispId(59)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ClearCrossProbeEntities();

		/// <summary>
		/// Takes a type and a name as two BSTRs; nothing here checks for duplicates or empty
		/// values.
		/// </summary>
		[DispId(60)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void AddCrossProbeEntity([MarshalAs(UnmanagedType.BStr)] string sType, [MarshalAs(UnmanagedType.BStr)] string sName);

		[DispId(61)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ZoomSelected();

		[DispId(62)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ShowNetConnectivity();

		/// <summary>
		/// The ECAD entity calls are keyed by a type string. The getters below add an int index,
		/// and the attribute getters add a third int.
		/// </summary>
		[DispId(63)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetNumEcadEntities([MarshalAs(UnmanagedType.BStr)] string sType);

		[DispId(64)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetEcadEntityName([MarshalAs(UnmanagedType.BStr)] string sType, int lIndex);

		[DispId(65)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetEcadEntityNAttr([MarshalAs(UnmanagedType.BStr)] string sType, int lIndex);

		/// <summary>
		/// Takes the same sType and lIndex pair as GetEcadEntityNAttr, plus a third int j. All
		/// three values are forwarded without bounds checks.
		/// </summary>
		[DispId(66)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetEcadEntityAttrName([MarshalAs(UnmanagedType.BStr)] string sType, int lIndex, int j);

		[DispId(67)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetEcadEntityAttrValue([MarshalAs(UnmanagedType.BStr)] string sType, int lIndex, int j);

		/// <summary>
		/// The entity-definition calls use only int indices: lIndex alone, or lIndex with lAttr for
		/// attributes. No type string is involved.
		/// </summary>
		[DispId(68)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetNumEcadEntityDefs();

		[DispId(69)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetEcadEntityDefName(int lIndex);

		[DispId(70)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetEcadEntityDefFlags(int lIndex);

		[DispId(71)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetEcadEntityDefNAttr(int lIndex);

		[DispId(72)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetEcadEntityDefAttrName(int lIndex, int lAttr);

		[DispId(73)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetEcadEntityDefAttrFlags(int lIndex, int lAttr);

		[DispId(74)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int GetEcadEntityDefAttrType(int lIndex, int lAttr);

		[DispId(75)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowEntityTypeFilterDlg();

		[DispId(76)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowVerifyDesignDlg();

		[DispId(77)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowEntityBrowserDlg();

		[DispId(78)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowBillOfMaterialDlg();

		[DispId(79)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowEntityPropertiesDlg();

		[DispId(80)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowFileVersionInfoDlg();

		/// <summary>
		/// SetPageByTitle, SetNamedView and SetNamedViewByName return nothing, so a caller cannot
		/// tell from the call alone whether a title, index or name matched.
		/// </summary>
		[DispId(81)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void SetPageByTitle([MarshalAs(UnmanagedType.BStr)] string sTitle);

		[DispId(82)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void SetNamedView(int lIndex);

		[DispId(83)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void SetNamedViewByName([MarshalAs(UnmanagedType.BStr)] string sName);

		[DispId(84)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowImportDesignDlg();

		[DispId(85)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void EnableZoomBoxMode(bool bEnable);

		[DispId(86)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void EnableRotateMode(bool bEnable);

		/// <summary>
		/// The 16-bit nType goes through unchecked and an int comes back; this class defines no
		/// values for either.
		/// </summary>
		[DispId(87)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ReCenter(short nType);

		[DispId(88)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowPMIFilteringDlg();

		[DispId(89)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowLightingDlg();

		[DispId(90)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowDefineSectionDlg();

		[DispId(91)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowUserCoordSystemsDlg();

		[DispId(92)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void EnableManipulators(bool bEnable);

		[DispId(93)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowPartAlignmentDlg();

		[DispId(94)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowModelTransformDlg();

		[DispId(95)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ResetTransformation();

		[DispId(96)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowInterferenceCheckDlg();

		[DispId(97)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int SelectOverlay();

		[DispId(98)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool RemoveOverlay(int ID);

		/// <summary>
		/// Takes no ID; the single-overlay form above takes an int ID and returns a bool.
		/// </summary>
		[DispId(99)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void RemoveOverlays();

		/// <summary>
		/// LoadOverlay and AddOverlay return an int, the same type as the ID parameter that the
		/// other overlay calls take. The two trailing bools are forwarded as given.
		/// </summary>
		[DispId(100)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int LoadOverlay([MarshalAs(UnmanagedType.BStr)] string sFileName, double x, double y, double scale, bool positionByUser, bool sizeByUser);

		/// <summary>
		/// Returns a string and, in the same call, writes x, y and scale into the caller's ref
		/// variables. The separate getters below each take the same int ID and return a single
		/// double.
		/// </summary>
		[DispId(101)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetOverlayParameters(int ID, ref double x, ref double y, ref double scale);

		[DispId(102)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetOverlayFileName(int ID);

		[DispId(103)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern double GetOverlayPosX(int ID);

		[DispId(104)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern double GetOverlayPosY(int ID);

		[DispId(105)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern double GetOverlayScale(int ID);

		[DispId(106)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int AddOverlay([MarshalAs(UnmanagedType.BStr)] string sFileName);

		/// <summary>
		/// Takes the same x, y, scale and two trailing bools as LoadOverlay, plus the ID in front,
		/// and reports the outcome only as a bool.
		/// </summary>
		[DispId(107)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool SetOverlayParameters(int ID, double x, double y, double scale, bool positionByUser, bool sizeByUser);

		/// <summary>
		/// Export3DBom, ExportEdaBom and DumpModelTree take file names as BSTRs and report the
		/// outcome only as a bool; no path is checked here.
		/// </summary>
		[DispId(108)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool Export3DBom([MarshalAs(UnmanagedType.BStr)] string sFileName);

		[DispId(109)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool ExportEdaBom([MarshalAs(UnmanagedType.BStr)] string sFileName, [MarshalAs(UnmanagedType.BStr)] string sFormat, bool bCurPage, [MarshalAs(UnmanagedType.BStr)] string sAttributes);

		[DispId(110)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern bool DumpModelTree([MarshalAs(UnmanagedType.BStr)] string sFileName);

		[DispId(111)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowConvertDialog();

		[DispId(112)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void ConvertIt();

		/// <summary>
		/// sValue2 is optional: a C# caller that omits it sends an empty string, because the
		/// DefaultParameterValue attribute supplies that default at the call site.
		/// </summary>
		[DispId(113)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void SetConvertOptions([MarshalAs(UnmanagedType.BStr)] string sEntry, [MarshalAs(UnmanagedType.BStr)] string sValue1, [Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string sValue2);

		[DispId(114)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int ShowExplodeDialog();

		[DispId(115)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern int Show3DSearchDialog();

		/// <summary>
		/// Dispatch ID -552 is the stock about-box identifier defined by the OLE control standard,
		/// not one of this control's own numbered members.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		
		
		
	
		public virtual extern void AboutBox();

		/// <summary>
		/// Each event is extern and backed by the runtime's COM event support. Adding the first
		/// handler connects a sink to the control through _DAutoVueXEvents, and handlers are called
		/// when the control fires the matching event.
		/// </summary>
		public virtual extern event _DAutoVueXEvents_ModeChangedEventHandler ModeChanged;
		public virtual extern event _DAutoVueXEvents_StatusChangedEventHandler StatusChanged;
		public virtual extern event _DAutoVueXEvents_HelpStringEventHandler HelpString;
		public virtual extern event _DAutoVueXEvents_ExtentsChangedEventHandler ExtentsChanged;
		public virtual extern event _DAutoVueXEvents_PageChangedEventHandler PageChanged;
		public virtual extern event _DAutoVueXEvents_RotateChangedEventHandler RotateChanged;
		public virtual extern event _DAutoVueXEvents_FlipChangedEventHandler FlipChanged;
		public virtual extern event _DAutoVueXEvents_BookmarkFiredEventHandler BookmarkFired;
		/// <summary>
		/// Nine button events follow: left, right and middle buttons, each with down, up and
		/// double-click.
		/// </summary>
		public virtual extern event _DAutoVueXEvents_OnLMButtonDownEventHandler OnLMButtonDown;
		public virtual extern event _DAutoVueXEvents_OnLMButtonUpEventHandler OnLMButtonUp;
		public virtual extern event _DAutoVueXEvents_OnLMButtonDblClkEventHandler OnLMButtonDblClk;
		public virtual extern event _DAutoVueXEvents_OnRMButtonDownEventHandler OnRMButtonDown;
		public virtual extern event _DAutoVueXEvents_OnRMButtonUpEventHandler OnRMButtonUp;
		public virtual extern event _DAutoVueXEvents_OnRMButtonDblClkEventHandler OnRMButtonDblClk;
		public virtual extern event _DAutoVueXEvents_OnMMButtonDownEventHandler OnMMButtonDown;
		public virtual extern event _DAutoVueXEvents_OnMMButtonUpEventHandler OnMMButtonUp;
		public virtual extern event _DAutoVueXEvents_OnMMButtonDblClkEventHandler OnMMButtonDblClk;
		/// <summary>
		/// Raised through the same sink as the button events; each handler is invoked by the
		/// control's event firing, not by any managed timer or loop.
		/// </summary>
		public virtual extern event _DAutoVueXEvents_OnMouseMoveEventHandler OnMouseMove;
		public virtual extern event _DAutoVueXEvents_OnNewDocumentEventHandler OnNewDocument;
		/// <summary>
		/// The three remaining events after this one use the same sink connection; their handler
		/// signatures come from the delegate types named here.
		/// </summary>
		public virtual extern event _DAutoVueXEvents_OnFileLoadProgressEventHandler OnFileLoadProgress;
		public virtual extern event _DAutoVueXEvents_CrossProbeEventEventHandler CrossProbeEvent;
		public virtual extern event _DAutoVueXEvents_BasefileHyperlinkEventEventHandler BasefileHyperlinkEvent;
	}
}
