/*
 * Declares the COM interop surface for a document viewer that is reached only through IDispatch.
 * The event interface lists seven parameterless notifications, each with a fixed DispId, and one
 * delegate type mirrors each of them for managed handlers. The viewer interface exposes properties
 * and methods for paging, fit mode, scale, selection and coordinate conversion. Its enums and
 * selection interfaces are opaque here and are passed straight through to the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace MODI
{
	/// <summary>
	/// Calls arrive by DispId through IDispatch, so DispIds 1 to 7 must match what the sender
	/// raises, whatever the method names or their order.
	/// </summary>
	[Guid("9028B775-EC59-4118-862A-EFDEAF5955A4"), TypeLibType(TypeLibTypeFlags.FDispatchable), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _IMiDocViewEvents
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FitmodeChanged();
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ScaleChanged();
		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SelectionChanged();
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PageChanged();
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PageCountChanged();
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CurPageNumChanged();
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void VisibleRectChanged();
	}

	/// <summary>
	/// Each delegate is parameterless and matches one event method by name, so a handler gets no
	/// arguments and must query the viewer itself.
	/// </summary>
	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_CurPageNumChangedEventHandler();

	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_FitmodeChangedEventHandler();

	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_PageChangedEventHandler();

	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_PageCountChangedEventHandler();

	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_ScaleChangedEventHandler();

	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_SelectionChangedEventHandler();

	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_VisibleRectChangedEventHandler();

	/// <summary>
	/// These enums declare no named members, so callers cast the integer values that the viewer
	/// expects.
	/// </summary>
	public enum MiDocviewMode
	{
	}

	public enum MiFITMODE
	{
	}

	public enum MiActionState
	{
	}

	public enum MiVIEWLAYER
	{
	}

	/// <summary>
	/// The viewer's interfaces are bound by DispId through IDispatch, so they are declared with
	/// IDispatch's own interface ID: any automation object answers that cast, and each call is
	/// then dispatched by the DispIds AxMiDocView carries.
	/// </summary>
	[Guid("00020400-0000-0000-C000-000000000046"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IMiSelectableItem
	{
	}

	[Guid("00020400-0000-0000-C000-000000000046"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IMiSelectableImage
	{
	}

	[Guid("00020400-0000-0000-C000-000000000046"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IMiDocView
	{
		/// <summary>
		/// The DispIds are not contiguous, so each property is bound only by its number and not by
		/// its position in the interface.
		/// </summary>
		[DispId(1)]
		object Document { get; set; }
		[DispId(2)]
		string FileName { get; set; }
		[DispId(3)]
		int PageNum { get; set; }
		[DispId(4)]
		int NumPages { get; }
		[DispId(10)]
		MiFITMODE FitMode { get; set; }
		[DispId(11)]
		MiActionState ActionState { get; set; }
		[DispId(12)]
		IMiSelectableItem TextSelection { get; set; }
		[DispId(23)]
		MiDocviewMode DocViewMode { get; set; }
		[DispId(47)]
		IMiSelectableImage ImageSelection { get; set; }
		/// <summary>
		/// The indexed property is split into getter and setter methods, and both take the same
		/// layer index.
		/// </summary>
		bool get_LayerVisible(MiVIEWLAYER index);
		void set_LayerVisible(MiVIEWLAYER index, bool pfVisible);
		void MoveSelectionToView(object pdispSelection);
		void SelectAll(int nPage);
		void SetScale(double dScaleX, double dScaleY);
		/// <summary>
		/// Both arguments are ref, so callers must initialise them before the call even though they
		/// carry the result back.
		/// </summary>
		void GetScale(ref double pdScaleX, ref double pdScaleY);
		void MoveRectIntoView(int left, int top, int right, int bottom);
		void GetVisibleRect(out int left, out int top, out int right, out int bottom);
		void ImageToClient(int nPage, int lX, int lY, out int plSX, out int plSY);
		/// <summary>
		/// The page number is an output here, because a client point falls on one page and that
		/// page is only known after the conversion.
		/// </summary>
		void ClientToImage(int lSX, int lSY, out int pnPage, out int plX, out int plY);
		/// <summary>
		/// Both coordinates are ref, so the conversion overwrites the caller's values in place.
		/// </summary>
		void DocumentToClient(ref int plX, ref int plY);
		void ClientToDocument(ref int plX, ref int plY);
	}
}
