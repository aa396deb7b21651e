using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace MODI
{
	/// <summary>
	/// Dispatch-only event interface: the viewer raises each notification by DispId through
	/// IDispatch, so the DispId values, not method order or names, must match what the control
	/// fires.
	/// </summary>
	[Guid("9028B775-EC59-4118-862A-EFDEAF5955A4"), TypeLibType(TypeLibTypeFlags.FDispatchable), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _IMiDocViewEvents
	{
		/// <summary>
		/// DispIds 1 through 7 map one-to-one to the handler delegates below; renumbering silently
		/// routes an event to the wrong handler.
		/// </summary>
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
	/// Each delegate takes no arguments, so a handler must query the viewer itself for the new
	/// page, scale or selection.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_CurPageNumChangedEventHandler();

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_FitmodeChangedEventHandler();

	[ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
	public delegate void _IMiDocViewEvents_PageChangedEventHandler();

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_PageCountChangedEventHandler();

	[ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
	public delegate void _IMiDocViewEvents_ScaleChangedEventHandler();

	[ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
	public delegate void _IMiDocViewEvents_SelectionChangedEventHandler();

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public delegate void _IMiDocViewEvents_VisibleRectChangedEventHandler();
}
