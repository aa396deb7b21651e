/*
 * Hosts an ActiveX document-viewing control inside a Windows Forms AxHost and exposes its COM
 * interface as ordinary .NET properties, methods and events. After AxHost creates the control,
 * AttachInterfaces stores the COM interface in ocx. Each property and method then checks ocx and
 * forwards the call, or throws InvalidActiveXStateException if ocx is still null. CreateSink
 * connects an AxMiDocViewEventMulticaster to the control's event source. The control calls that
 * multicaster back, and it calls the internal Raise methods, which invoke the delegates that the
 * event accessors maintain.
 */
namespace AxMODI
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.CompilerServices;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Windows.Forms.Design;
	using System.ComponentModel.Design;
	using System.ComponentModel.Design.Serialization;
	using MODI;

	/// <summary>
	/// The CLSID here and the string passed to the base constructor are the same value and must be
	/// kept in step. DefaultEvent makes the designer create a FitmodeChanged handler when the
	/// control is double-clicked.
	/// </summary>
	[ DesignTimeVisible(true),
	 DefaultEvent("FitmodeChanged"),
	 ClsidAttribute("{ef347a62-ba21-42e4-94a0-1c0a6d7fdfe7}")]
	public class AxMiDocView : AxHost
	{
		/// <summary>
		/// Null until AttachInterfaces casts the result of GetOcx, so any member used before the
		/// control exists, or after a failed cast, throws InvalidActiveXStateException instead of a
		/// NullReferenceException.
		/// </summary>
		private IMiDocView ocx;
		/// <summary>
		/// Created together with cookie in CreateSink and kept referenced here, so the object
		/// receiving COM callbacks lives as long as the host.
		/// </summary>
		private AxMiDocViewEventMulticaster eventMulticaster;
		/// <summary>
		/// Holds the connection-point advise made in CreateSink; DetachSink disconnects it, and it
		/// stays null if CreateSink failed.
		/// </summary>
		private ConnectionPointCookie cookie;

		/// <summary>
		/// Each event has one backing delegate. It is null while no handler is subscribed, is
		/// written only by that event's add and remove accessors, and is read by the matching Raise
		/// method.
		/// </summary>
		private EventHandler onvisiblerectchanged;

		private EventHandler oncurpagenumchanged;

		private EventHandler onpagecountchanged;

		private EventHandler onpagechanged;

		private EventHandler onselectionchanged;

		private EventHandler onscalechanged;

		private EventHandler onfitmodechanged;

		/// <summary>
		/// AxHost uses this CLSID string to create the ActiveX control.
		/// </summary>
		public AxMiDocView() : base("ef347a62-ba21-42e4-94a0-1c0a6d7fdfe7")
		{
		}

		#region Property
		/// <summary>
		/// Hidden keeps the designer from writing these values into InitializeComponent, where they
		/// would run before the control is attached. DispId gives the COM dispatch id for each
		/// member.
		/// </summary>
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(1), 
		 Bindable(true)]
		public virtual object Document
		{
			get 
			{
			    // Every getter and setter follows this pattern: fail with the member name and
			    // access kind when ocx is missing, otherwise forward unchanged.
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("Document", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Document;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("Document", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Document = value;
			}
		}
		
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(2), 
		 Bindable(true)]
		public virtual string FileName
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.FileName;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FileName = value;
			}
		}
		
		/// <summary>
		/// Read-only: there is no setter, so the page count can only change through the control
		/// itself, which reports it through PageCountChanged.
		/// </summary>
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(4), 
		 Bindable(true)]
		public virtual System.Int32 NumPages
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("NumPages", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.NumPages;
			}
		}
		
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(23)]
		public virtual MiDocviewMode DocViewMode
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("DocViewMode", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DocViewMode;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("DocViewMode", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.DocViewMode = value;
			}
		}
		
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(3), 
		 Bindable(true)]
		public virtual System.Int32 PageNum
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("PageNum", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PageNum;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("PageNum", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PageNum = value;
			}
		}
		
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(10), 
		 Bindable(true)]
		public virtual MiFITMODE FitMode
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("FitMode", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.FitMode;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("FitMode", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FitMode = value;
			}
		}
		
		[
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(11), 
		 Bindable(true)]
		public virtual MiActionState ActionState
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("ActionState", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ActionState;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("ActionState", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ActionState = value;
			}
		}
		
		/// <summary>
		/// Browsable(false) hides the selection objects from the property grid, but they stay
		/// readable and writable from code.
		/// </summary>
		[
		 Browsable(false), 
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(12), 
		 Bindable(true)]
		public virtual IMiSelectableItem TextSelection
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("TextSelection", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.TextSelection;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("TextSelection", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.TextSelection = value;
			}
		}
		
		[
		 Browsable(false), 
		 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), 
		 DispId(47), 
		 Bindable(true)]
		public virtual IMiSelectableImage ImageSelection
		{
			get 
			{
			    if (ocx == null ) throw new AxHost.InvalidActiveXStateException("ImageSelection", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ImageSelection;
			}
			set 
			{
				if (ocx == null )  throw new AxHost.InvalidActiveXStateException("ImageSelection", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ImageSelection = value;
			}
		}
		#endregion Property
	
		#region Event
		public event EventHandler VisibleRectChanged
		{
			// Synchronized locks this instance for the accessor, so concurrent subscribe and
			// unsubscribe calls cannot lose a handler. Removing a handler that was never added
			// leaves the list unchanged, and removing the last handler sets the field back to
			// null.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				onvisiblerectchanged = (EventHandler)Delegate.Combine(onvisiblerectchanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				onvisiblerectchanged = (EventHandler)Delegate.Remove(onvisiblerectchanged, value);
			}
		}

		public event EventHandler CurPageNumChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				oncurpagenumchanged = (EventHandler)Delegate.Combine(oncurpagenumchanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				oncurpagenumchanged = (EventHandler)Delegate.Remove(oncurpagenumchanged, value);
			}
		}

		public event EventHandler PageCountChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				onpagecountchanged = (EventHandler)Delegate.Combine(onpagecountchanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				onpagecountchanged = (EventHandler)Delegate.Remove(onpagecountchanged, value);
			}
		}

		public event EventHandler PageChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				onpagechanged = (EventHandler)Delegate.Combine(onpagechanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				onpagechanged = (EventHandler)Delegate.Remove(onpagechanged, value);
			}
		}

		public event EventHandler SelectionChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				onselectionchanged = (EventHandler)Delegate.Combine(onselectionchanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				onselectionchanged = (EventHandler)Delegate.Remove(onselectionchanged, value);
			}
		}

		public event EventHandler ScaleChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				onscalechanged = (EventHandler)Delegate.Combine(onscalechanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				onscalechanged = (EventHandler)Delegate.Remove(onscalechanged, value);
			}
		}

		public event EventHandler FitmodeChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add 
			{
				onfitmodechanged = (EventHandler)Delegate.Combine(onfitmodechanged, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove 
			{
				onfitmodechanged = (EventHandler)Delegate.Remove(onfitmodechanged, value);
			}
		}

		#endregion Event
		#region Method
		/// <summary>
		/// The control's indexed layer-visibility property is exposed as this get and set method
		/// pair, taking the layer as the index.
		/// </summary>
		public virtual bool get_LayerVisible(MiVIEWLAYER index){
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("get_LayerVisible", AxHost.ActiveXInvokeKind.MethodInvoke);
				return ocx.get_LayerVisible(index);
		}
		
		public virtual void set_LayerVisible(MiVIEWLAYER index, bool pfVisible)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("set_LayerVisible", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.set_LayerVisible(index, pfVisible);
		}
		
		public virtual void MoveSelectionToView(Object pdispSelection)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("MoveSelectionToView", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.MoveSelectionToView(pdispSelection);
		}

		public virtual void SelectAll(int nPage)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("SelectAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SelectAll(nPage);
		}

		public virtual void SetScale(double dScaleX, double dScaleY)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("SetScale", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetScale(dScaleX, dScaleY);
		}
		
		/// <summary>
		/// The scale values come back through the ref arguments.
		/// </summary>
		public virtual void GetScale(ref double pdScaleX, ref double pdScaleY)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("GetScale", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.GetScale(ref pdScaleX, ref pdScaleY);
		}
		
		public virtual void MoveRectIntoView(int left, int top, int right, int bottom)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("MoveRectIntoView", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.MoveRectIntoView(left, top, right, bottom);
		}

		/// <summary>
		/// All four edges come back as out values from the control, so the caller's variables need
		/// no initial values.
		/// </summary>
		public virtual void GetVisibleRect(out int left, out int top, out int right, out int bottom)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("GetVisibleRect", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.GetVisibleRect(out  left, out  top, out  right, out  bottom);
		}

		public virtual void ImageToClient(int nPage, int lX, int lY, out int plSX, out int plSY)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("ImageToClient", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.ImageToClient(nPage, lX, lY, out  plSX, out  plSY);
		}
		
		/// <summary>
		/// Unlike ImageToClient, the page is an output here, because the control reports which page
		/// the client point falls on.
		/// </summary>
		public virtual void ClientToImage(int lSX, int lSY, out int pnPage, out int plX, out int plY)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("ClientToImage", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.ClientToImage(lSX, lSY, out  pnPage, out  plX, out  plY);
		}
		
		/// <summary>
		/// The coordinates are converted in place: the caller's variables hold the converted values
		/// when the call returns.
		/// </summary>
		public virtual void DocumentToClient(ref int plX, ref int plY)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("DocumentToClient", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.DocumentToClient(ref plX, ref plY);
		}
		
		public virtual void ClientToDocument(ref int plX, ref int plY)
		{
			if (ocx == null ) throw new AxHost.InvalidActiveXStateException("ClientToDocument", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.ClientToDocument(ref plX, ref plY);
		}
		#endregion Method
		
		#region overriding sink and interface methods of AxHost
		/// <summary>
		/// AxHost calls this after AttachInterfaces, and it depends on ocx being set. If ocx is
		/// null or the advise fails, the exception is swallowed, cookie stays null, and none of the
		/// events ever fire.
		/// </summary>
		protected override void CreateSink() 
		{
			try
			{
				eventMulticaster = new AxMiDocViewEventMulticaster(this);
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(_IMiDocViewEvents));
			}
			catch(Exception ) 
			{
			}
		}

		/// <summary>
		/// Any exception is swallowed, including the NullReferenceException raised when CreateSink
		/// never set cookie.
		/// </summary>
		protected override void DetachSink() 
		{
			try
			{
				cookie.Disconnect();
			}
			catch(Exception) 
			{
			}
		}

		/// <summary>
		/// If the cast fails the exception is swallowed and ocx stays null, so every later property
		/// or method call throws InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces() 
		{
			try 
			{
				ocx = (IMiDocView)GetOcx();
			}
			catch(Exception) 
			{
			}
		}
		#endregion overriding sink and interface methods of AxHost

		#region Raising event only from associated AxMiDocViewEventMulticaster
	    /// <summary>
	    /// These methods are internal so only code in this assembly, such as the multicaster, can
	    /// raise the events. Invoking the combined delegate runs each handler in the order it
	    /// subscribed, and an exception from a handler propagates back into the COM callback that
	    /// triggered it.
	    /// </summary>
	    internal void RaiseOnVisibleRectChanged(object sender, EventArgs e) 
		{ 
			if(onvisiblerectchanged != null) 
				onvisiblerectchanged(sender, e);
		}

		internal void RaiseOnCurPageNumChanged(object sender, EventArgs e) 
		{ 
			if(oncurpagenumchanged != null) 
				oncurpagenumchanged(sender, e);
		}

		internal void RaiseOnPageCountChanged(object sender, EventArgs e) 
		{ 
			if(onpagecountchanged != null) 
				onpagecountchanged(sender, e);
		}

		internal void RaiseOnPageChanged(object sender, EventArgs e) 
		{ 
			if(onpagechanged != null) 
				onpagechanged(sender, e);
		}

		internal void RaiseOnSelectionChanged(object sender, EventArgs e) 
		{ 
			if(onselectionchanged != null) 
				onselectionchanged(sender, e);
		}

		internal void RaiseOnScaleChanged(object sender, EventArgs e) 
		{ 
			if(onscalechanged != null) 
				onscalechanged(sender, e);
		}

		internal void RaiseOnFitmodeChanged(object sender, EventArgs e) 
		{ 
			if(onfitmodechanged != null) 
				onfitmodechanged(sender, e);
		}

		#endregion Raising event only from associated AxMiDocViewEventMulticaster
	}

	/// <summary>
	///    This class implements an COM interface.
	/// </summary>
	public class AxMiDocViewEventMulticaster : _IMiDocViewEvents{
		/// <summary>
		/// Set once by the constructor. Every callback routes through it to the host's Raise
		/// methods.
		/// </summary>
		private AxMiDocView parent;

		/// <summary>
		/// The host passes itself in from CreateSink, so callbacks reach the control that made the
		/// connection.
		/// </summary>
		public AxMiDocViewEventMulticaster(AxMiDocView parent) 
		{
			this.parent = parent;
		}

		public virtual void VisibleRectChanged() 
		{
			// The viewer's notifications have no arguments, so handlers get an empty EventArgs and
			// must read state such as PageNum or GetScale from the control.
			// The wrapper control is passed as sender, so handlers see the AxMiDocView and not the
			// COM object.
			parent.RaiseOnVisibleRectChanged(parent, new EventArgs());
		}

		/// <summary>
		/// Every remaining callback follows the VisibleRectChanged pattern, with an empty EventArgs
		/// and the host passed as sender.
		/// </summary>
		public virtual void CurPageNumChanged() 
		{
			parent.RaiseOnCurPageNumChanged(parent, new EventArgs());
		}


		public virtual void PageCountChanged() 
		{
			parent.RaiseOnPageCountChanged(parent, new EventArgs());
		}

		public virtual void PageChanged() 
		{
			parent.RaiseOnPageChanged(parent, new EventArgs());
		}

		public virtual void SelectionChanged() 
		{
			parent.RaiseOnSelectionChanged(parent, new EventArgs());
		}

		public virtual void ScaleChanged() 
		{
			parent.RaiseOnScaleChanged(parent, new EventArgs());
		}

		public virtual void FitmodeChanged() 
		{
			parent.RaiseOnFitmodeChanged(parent, new EventArgs());
		}

	}
}
