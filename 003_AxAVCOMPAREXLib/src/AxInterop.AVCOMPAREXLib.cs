/*
 * Wraps a COM ActiveX control in a Windows Forms AxHost so it can sit on a form and be driven from
 * .NET code. Each property and method first checks that the typed interface reference ocx has been
 * obtained, then forwards the call unchanged to the control. Only the background colour is
 * converted on the way. Control events travel the other way: CreateSink registers a sink object
 * for the control's event interface, and the internal Raise methods pass notifications on to the
 * public .NET events together with small argument classes carrying the event's values. AxHost
 * drives this lifecycle by calling AttachInterfaces, CreateSink and DetachSink, so ocx and cookie
 * are filled in by those overrides, not by the constructor.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Design;
using System.Drawing;
namespace AxAVCOMPAREXLib {
    
    
    /// <summary>
    /// The attribute and the string passed to the base constructor carry the same CLSID; the
    /// constructor string is the class AxHost instantiates. StatusChanged is marked as the default
    /// event, the one a designer wires up when the control is double-clicked.
    /// </summary>
    [AxHost.ClsidAttribute("{cf1daa9d-4300-11d5-b7ec-00e0291bf403}")]
    [DesignTimeVisibleAttribute(true)]
    [DefaultEventAttribute("StatusChanged")]
    public class AxAvCompareX : AxHost {
        
        /// <summary>
        /// Typed reference to the live control, set only in AttachInterfaces. While it is null,
        /// every property and method that forwards to the control throws
        /// InvalidActiveXStateException instead of calling into COM.
        /// </summary>
        private AVCOMPAREXLib._DAvCompareX ocx;
        
        /// <summary>
        /// Event sink created in CreateSink with a reference back to this host and registered with
        /// the control for its event interface. Holding it in a field keeps it referenced for as
        /// long as the host is.
        /// </summary>
        private AxAvCompareXEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle for the event connection made in CreateSink, which DetachSink uses to disconnect;
        /// it stays null if CreateSink failed before assigning it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        
        /// <summary>
        /// Only the CLSID is handed to AxHost here and ocx is not set, so until AxHost calls
        /// AttachInterfaces every property and method below throws.
        /// </summary>
        public AxAvCompareX() : 
                base("cf1daa9d-4300-11d5-b7ec-00e0291bf403") {
            // Registers AboutBox as the handler AxHost calls for its About command. That handler
            // throws if the control has not been created yet.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }
        
        /// <summary>
        /// Dispatch id 1 ties this property to the control's automation member. Hidden
        /// serialization keeps the designer from writing File1 into form initialisation code, so it
        /// has to be set at run time, after the control exists, or the setter throws.
        /// </summary>
        [DispIdAttribute(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string File1 {
            get {
                // Reading before the control is created raises the AxHost exception naming the
                // property and the kind of access, a get here, rather than a
                // NullReferenceException.
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("File1", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.File1;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("File1", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is passed to the control as is; this wrapper checks neither null nor
                // empty values.
                this.ocx.File1 = value;
            }
        }
        
        /// <summary>
        /// Handled exactly like File1 but with dispatch id 2; the two setters are independent and
        /// this wrapper imposes no order between them.
        /// </summary>
        [DispIdAttribute(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string File2 {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("File2", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.File2;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("File2", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.File2 = value;
            }
        }
        
        /// <summary>
        /// This and the next three flags (dispatch ids 3 to 6) are plain bool pass-throughs with
        /// the same null guard. The value read back is whatever the control reports, because
        /// nothing is cached in the wrapper.
        /// </summary>
        [DispIdAttribute(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowMainToolBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowMainToolBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowMainToolBar;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowMainToolBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowMainToolBar = value;
            }
        }
        
        [DispIdAttribute(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowAuxiToolBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowAuxiToolBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowAuxiToolBar;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowAuxiToolBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowAuxiToolBar = value;
            }
        }
        
        [DispIdAttribute(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowStatusBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowStatusBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowStatusBar;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowStatusBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowStatusBar = value;
            }
        }
        
        [DispIdAttribute(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowScrollBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowScrollBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowScrollBar;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowScrollBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowScrollBar = value;
            }
        }
        
        /// <summary>
        /// Same bool pass-through pattern with dispatch id 7.
        /// </summary>
        [DispIdAttribute(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EnablePopupMenu {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("EnablePopupMenu", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnablePopupMenu;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("EnablePopupMenu", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnablePopupMenu = value;
            }
        }
        
        /// <summary>
        /// The control stores this colour as an unsigned 32-bit OLE colour, as the alias attribute
        /// records, so the getter and setter convert between that form and System.Drawing.Color.
        /// </summary>
        [ComAliasNameAttribute("System.UInt32")]
        [DispIdAttribute(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color CtlBgColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlBgColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // OLE colours keep red in the low byte, so a stored 0x000000FF reads back as pure
                // red (255, 0, 0).
                return AxHost.GetColorFromOleColor(this.ocx.CtlBgColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlBgColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Example: Color.Blue, RGB (0, 0, 255), is sent as 0x00FF0000, with blue in the
                // third byte; the alpha channel of the .NET colour is not carried over.
                this.ocx.CtlBgColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Rotate, Flip, Page and ZoomType are 16-bit values forwarded without any range check, so
        /// any rule on allowed values is left to the control. RotateChanged and FlipChanged below
        /// report new values as a short of the same width.
        /// </summary>
        [DispIdAttribute(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Rotate {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Rotate;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Rotate = value;
            }
        }
        
        [DispIdAttribute(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Flip {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Flip", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Flip;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Flip", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Flip = value;
            }
        }
        
        /// <summary>
        /// Because Page is a short, page numbers above 32767 cannot be expressed through this
        /// property; the PageChanged argument is likewise a short.
        /// </summary>
        [DispIdAttribute(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Page {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Page", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Page;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Page", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Page = value;
            }
        }
        
        [DispIdAttribute(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short ZoomType {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ZoomType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ZoomType;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ZoomType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ZoomType = value;
            }
        }
        
        /// <summary>
        /// ExtMinX, ExtMinY, ExtMaxX and ExtMaxY (dispatch ids 13 to 16) are four separate double
        /// pass-throughs. Setting all four makes four COM calls, and the wrapper does not check
        /// that a minimum stays below its maximum.
        /// </summary>
        [DispIdAttribute(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMinX {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMinX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMinX;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMinX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMinX = value;
            }
        }
        
        [DispIdAttribute(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMinY {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMinY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMinY;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMinY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMinY = value;
            }
        }
        
        [DispIdAttribute(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMaxX {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMaxX;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMaxX = value;
            }
        }
        
        [DispIdAttribute(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMaxY {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMaxY;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMaxY = value;
            }
        }
        
        /// <summary>
        /// ViewAdditions, ViewDeletions and ViewUnchanged (ids 17 to 19) are independent bool
        /// pass-throughs; the wrapper accepts any combination, including all three false.
        /// </summary>
        [DispIdAttribute(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ViewAdditions {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ViewAdditions", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ViewAdditions;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ViewAdditions", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ViewAdditions = value;
            }
        }
        
        [DispIdAttribute(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ViewDeletions {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ViewDeletions", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ViewDeletions;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ViewDeletions", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ViewDeletions = value;
            }
        }
        
        [DispIdAttribute(19)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ViewUnchanged {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ViewUnchanged", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ViewUnchanged;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ViewUnchanged", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ViewUnchanged = value;
            }
        }
        
        /// <summary>
        /// Each event is invoked only through its matching internal Raise method below, since a C#
        /// event can be invoked only inside its declaring class. Subscribing works even before the
        /// control exists, because adding a handler makes no COM call.
        /// </summary>
        public event _DAvCompareXEvents_FlipChangedEventHandler FlipChanged;
        
        public event _DAvCompareXEvents_RotateChangedEventHandler RotateChanged;
        
        public event _DAvCompareXEvents_PageChangedEventHandler PageChanged;
        
        public event _DAvCompareXEvents_ExtentsChangedEventHandler ExtentsChanged;
        
        public event _DAvCompareXEvents_HelpStringEventHandler HelpString;
        
        /// <summary>
        /// StatusChanged is the default event named on the class, and its argument carries the new
        /// status as a short.
        /// </summary>
        public event _DAvCompareXEvents_StatusChangedEventHandler StatusChanged;
        
        /// <summary>
        /// Also the target of the delegate registered in the constructor, so the designer's About
        /// command ends up here and throws if ocx is still null.
        /// </summary>
        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// Forwards the path unchanged and returns the control's bool result as is. The wrapper
        /// adds no check of its own, so the returned bool is the caller's only indication of the
        /// outcome.
        /// </summary>
        public virtual bool SetLicenseFilePath(string sLicPath) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetLicenseFilePath", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetLicenseFilePath(sLicPath);
        }
        
        /// <summary>
        /// The Show...Dlg methods take no arguments and return nothing to the caller; each is a
        /// single forwarded call behind the usual null guard.
        /// </summary>
        public virtual void ShowXRefDlg() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ShowXRefDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowXRefDlg();
        }
        
        public virtual void ShowNamedViewsDlg() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ShowNamedViewsDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowNamedViewsDlg();
        }
        
        public virtual void ShowBlocksDlg() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ShowBlocksDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowBlocksDlg();
        }
        
        public virtual void ShowLayersDlg() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ShowLayersDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowLayersDlg();
        }
        
        /// <summary>
        /// The four TileMode methods are separate argument-free calls. The wrapper keeps no record
        /// of which one was called last, so a caller that needs the current mode has to track it.
        /// </summary>
        public virtual void TileModeNoViewPorts() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TileModeNoViewPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TileModeNoViewPorts();
        }
        
        public virtual void TileModeModelSpace() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TileModeModelSpace", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TileModeModelSpace();
        }
        
        public virtual void TileModePaparSpace() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TileModePaparSpace", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TileModePaparSpace();
        }
        
        public virtual void TileModeAutomatic() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TileModeAutomatic", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TileModeAutomatic();
        }
        
        /// <summary>
        /// Argument-free command forwarded directly; calling it twice makes two COM calls, since
        /// there is no local state to skip repeats.
        /// </summary>
        public virtual void InvertImage() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("InvertImage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InvertImage();
        }
        
        public virtual void SetAntiAlias() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetAntiAlias", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetAntiAlias();
        }
        
        /// <summary>
        /// Returns the control's int value unchanged. The four SetContrast methods below change it
        /// only through fixed named levels, because no setter taking a number is exposed here.
        /// </summary>
        public virtual int GetContrast() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetContrast", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetContrast();
        }
        
        public virtual void SetContrastDarkest() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetContrastDarkest", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetContrastDarkest();
        }
        
        public virtual void SetContrastNormal() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetContrastNormal", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetContrastNormal();
        }
        
        public virtual void SetContrastDark() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetContrastDark", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetContrastDark();
        }
        
        public virtual void SetContrastLight() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetContrastLight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetContrastLight();
        }
        
        /// <summary>
        /// PageSelect, PagePrevious and PageNext return nothing, so code that needs the resulting
        /// page number has to read the Page property afterwards.
        /// </summary>
        public virtual void PageSelect() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("PageSelect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PageSelect();
        }
        
        public virtual void PagePrevious() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("PagePrevious", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PagePrevious();
        }
        
        public virtual void PageNext() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("PageNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PageNext();
        }
        
        /// <summary>
        /// The bool flag is forwarded unchanged; its meaning is decided by the control.
        /// PrintPreview below follows the same pattern.
        /// </summary>
        public virtual void Print(bool bDirectPrint) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Print", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Print(bDirectPrint);
        }
        
        public virtual void PrintPreview(bool bDirectPreview) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("PrintPreview", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintPreview(bDirectPreview);
        }
        
        /// <summary>
        /// The double is passed through with no check, so zero, negative or NaN values reach the
        /// control unaltered.
        /// </summary>
        public virtual void ZoomFactor(double factor) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ZoomFactor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFactor(factor);
        }
        
        /// <summary>
        /// ZoomFullResolution through ZoomFit are argument-free commands with the usual null guard.
        /// </summary>
        public virtual void ZoomFullResolution() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ZoomFullResolution", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFullResolution();
        }
        
        public virtual void ZoomHeight() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ZoomHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomHeight();
        }
        
        public virtual void ZoomWidth() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ZoomWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomWidth();
        }
        
        public virtual void ZoomPrevious() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ZoomPrevious", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomPrevious();
        }
        
        public virtual void ZoomFit() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ZoomFit", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFit();
        }
        
        /// <summary>
        /// AxHost override that hooks up events. It builds the sink, then connects it to the
        /// control's connection point for the _DAvCompareXEvents interface, passing the typed ocx,
        /// so it depends on AttachInterfaces having set ocx. Any exception is caught and dropped,
        /// so a failed hookup leaves the host running with no events and without any error reaching
        /// the caller.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxAvCompareXEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(AVCOMPAREXLib._DAvCompareXEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Breaks the event connection through the cookie. The empty catch also absorbs the case
        /// where CreateSink never set cookie, in which case nothing is disconnected; neither field
        /// is cleared here.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this so the wrapper can fetch its typed interface: GetOcx returns the
        /// underlying COM object, and the cast yields the interface every forwarding member uses.
        /// If the cast throws, the exception is swallowed and ocx stays null, so later calls throw
        /// InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((AVCOMPAREXLib._DAvCompareX)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Invokes FlipChanged with the sender and argument exactly as received; with no
        /// subscribers nothing happens. This and the other Raise methods are internal, so only code
        /// in this assembly can fire the public events.
        /// </summary>
        internal void RaiseOnFlipChanged(object sender, _DAvCompareXEvents_FlipChangedEvent e) {
            if ((FlipChanged != null)) {
                FlipChanged(sender, e);
            }
        }
        
        internal void RaiseOnRotateChanged(object sender, _DAvCompareXEvents_RotateChangedEvent e) {
            if ((RotateChanged != null)) {
                RotateChanged(sender, e);
            }
        }
        
        internal void RaiseOnPageChanged(object sender, _DAvCompareXEvents_PageChangedEvent e) {
            if ((PageChanged != null)) {
                PageChanged(sender, e);
            }
        }
        
        /// <summary>
        /// All four extents arrive in one argument object, so a handler sees a consistent set from
        /// a single notification rather than four separate property reads.
        /// </summary>
        internal void RaiseOnExtentsChanged(object sender, _DAvCompareXEvents_ExtentsChangedEvent e) {
            if ((ExtentsChanged != null)) {
                ExtentsChanged(sender, e);
            }
        }
        
        /// <summary>
        /// The message string is handed on without being inspected or altered.
        /// </summary>
        internal void RaiseOnHelpString(object sender, _DAvCompareXEvents_HelpStringEvent e) {
            if ((HelpString != null)) {
                HelpString(sender, e);
            }
        }
        
        internal void RaiseOnStatusChanged(object sender, _DAvCompareXEvents_StatusChangedEvent e) {
            if ((StatusChanged != null)) {
                StatusChanged(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Argument holder for FlipChanged, with a public mutable field set once by the constructor.
    /// All handlers for one raise share this object, so a handler that changes the field affects
    /// the handlers invoked after it.
    /// </summary>
    public class _DAvCompareXEvents_FlipChangedEvent {
        
        public short nNewFlip;
        
        public _DAvCompareXEvents_FlipChangedEvent(short nNewFlip) {
            this.nNewFlip = nNewFlip;
        }
    }
    
    public class _DAvCompareXEvents_RotateChangedEvent {
        
        public short nNewRotate;
        
        public _DAvCompareXEvents_RotateChangedEvent(short nNewRotate) {
            this.nNewRotate = nNewRotate;
        }
    }
    
    public class _DAvCompareXEvents_PageChangedEvent {
        
        public short nNewPage;
        
        public _DAvCompareXEvents_PageChangedEvent(short nNewPage) {
            this.nNewPage = nNewPage;
        }
    }
    
    /// <summary>
    /// The constructor takes its four doubles in the order min X, min Y, max X, max Y. Because all
    /// share one type, swapping two at a call site still compiles and silently mixes the extents.
    /// </summary>
    public class _DAvCompareXEvents_ExtentsChangedEvent {
        
        public double extMinX;
        
        public double extMinY;
        
        public double extMaxX;
        
        public double extMaxY;
        
        public _DAvCompareXEvents_ExtentsChangedEvent(double extMinX, double extMinY, double extMaxX, double extMaxY) {
            this.extMinX = extMinX;
            this.extMinY = extMinY;
            this.extMaxX = extMaxX;
            this.extMaxY = extMaxY;
        }
    }
    
    /// <summary>
    /// Carries a single message string to HelpString handlers, with the same shared-object
    /// behaviour as the other argument classes.
    /// </summary>
    public class _DAvCompareXEvents_HelpStringEvent {
        
        public string szMsg;
        
        public _DAvCompareXEvents_HelpStringEvent(string szMsg) {
            this.szMsg = szMsg;
        }
    }
    
    /// <summary>
    /// Carries the new status as a short; the meaning of each value is defined by the control.
    /// </summary>
    public class _DAvCompareXEvents_StatusChangedEvent {
        
        public short nNewStatus;
        
        public _DAvCompareXEvents_StatusChangedEvent(short nNewStatus) {
            this.nNewStatus = nNewStatus;
        }
    }
    
    /// <summary>
    /// Delegate types for the six public events. Each takes the sender plus the matching argument
    /// class, following the usual (sender, e) shape, although the argument classes do not derive
    /// from EventArgs.
    /// </summary>
    public delegate void _DAvCompareXEvents_FlipChangedEventHandler(object sender, _DAvCompareXEvents_FlipChangedEvent e);
    
    public delegate void _DAvCompareXEvents_RotateChangedEventHandler(object sender, _DAvCompareXEvents_RotateChangedEvent e);
    
    public delegate void _DAvCompareXEvents_PageChangedEventHandler(object sender, _DAvCompareXEvents_PageChangedEvent e);
    
    public delegate void _DAvCompareXEvents_ExtentsChangedEventHandler(object sender, _DAvCompareXEvents_ExtentsChangedEvent e);
    
    public delegate void _DAvCompareXEvents_HelpStringEventHandler(object sender, _DAvCompareXEvents_HelpStringEvent e);
    
    public delegate void _DAvCompareXEvents_StatusChangedEventHandler(object sender, _DAvCompareXEvents_StatusChangedEvent e);
}
