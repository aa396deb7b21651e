/*
 * Wraps an ActiveX control, identified by the class id in its attributes, as a Windows Forms
 * control by deriving from AxHost. The AxHost base creates the control and calls AttachInterfaces,
 * which stores the control's dispatch interface in the ocx field. It also calls CreateSink, which
 * connects an event sink to the control's event interface and reads ocx, so it depends on
 * AttachInterfaces having set that field. Every property and method forwards to ocx after checking
 * that it is set, and throws InvalidActiveXStateException when it is not. Events flow the other
 * way: the internal Raise methods hand each event to the handlers attached to the matching public
 * event.
 */
namespace AxAUTOVUEXLib
{
    using System;
    using System.Drawing;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Security.Permissions;
    using Microsoft.Win32;
    using System.Windows.Forms;
    using System.ComponentModel.Design;
    using System.Drawing.Design;

    /// <summary>
    /// AxHost uses the class id in ClsidAttribute to create the ActiveX control.
    /// DefaultEventAttribute makes ModeChanged the event the forms designer picks when the control
    /// is double-clicked. DesignTimeVisibleAttribute(true) lets the control appear on the design
    /// surface and in the component tray.
    /// </summary>
    [AxHost.ClsidAttribute("{b6fcc215-d303-11d1-bc6c-0000c078797f}"), DefaultEventAttribute("ModeChanged"), DesignTimeVisibleAttribute(true)]
    public class AxAutoVueX : AxHost
    {
        /// <summary>
        /// Typed dispatch interface of the live control, set only in AttachInterfaces. While it is
        /// null, every wrapper member below throws InvalidActiveXStateException instead of calling
        /// into the control.
        /// </summary>
        private AUTOVUEXLib._DAutoVueX ocx;

        /// <summary>
        /// Sink object handed to the control's connection point in CreateSink. It is kept in a
        /// field so the object stays referenced for as long as the connection is open.
        /// </summary>
        private AxAutoVueXEventMulticaster eventMulticaster;

        /// <summary>
        /// Handle for the event connection made in CreateSink. DetachSink uses it to disconnect; if
        /// CreateSink never assigned it, the Disconnect call there fails and its catch absorbs the
        /// error.
        /// </summary>
        private ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the same class id as the ClsidAttribute to AxHost, which creates the control from
        /// that id. The two strings must stay identical, or the attribute and the hosted control
        /// will refer to different classes.
        /// </summary>
        public AxAutoVueX() : 
                base("b6fcc215-d303-11d1-bc6c-0000c078797f")
        {
            // Registers AboutBox as the About box handler. AboutBox itself throws when ocx is
            // null, so the About box works only once the control exists.
            this.SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// DispId(1) ties this property to the control's dispatch member. Hidden serialization
        /// means the designer writes no code for it, so any value must be set at run time after the
        /// control has been created. The other properties in this class follow the same pattern.
        /// </summary>
        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string SRC
        {
            get
            {
                // The check runs on every access, including reads. Reading the property before the
                // control has been created throws instead of returning a default value.
                if ((this.ocx == null))
                {
                    // The exception carries the member name and PropertyGet, so the message
                    // identifies which access was attempted too early.
                    throw new AxHost.InvalidActiveXStateException("SRC", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value comes straight from the control on each read and is not cached, so two
                // reads can differ if the control changed its state in between.
                return this.ocx.SRC;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SRC", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is passed to the control without validation. Any range rule or failure
                // is enforced by the control, and a COM error surfaces here as an exception.
                this.ocx.SRC = value;
            }
        }

        [DispId(2), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowScrollBars
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowScrollBars", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowScrollBars;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowScrollBars", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowScrollBars = value;
            }
        }

        [DispId(3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowMainToolBar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowMainToolBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowMainToolBar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowMainToolBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowMainToolBar = value;
            }
        }

        [DispId(4), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowAuxiToolBar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowAuxiToolBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowAuxiToolBar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowAuxiToolBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowAuxiToolBar = value;
            }
        }

        [DispId(5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowStatusBar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowStatusBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowStatusBar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowStatusBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowStatusBar = value;
            }
        }

        [DispId(6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EnablePopupMenu
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnablePopupMenu", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnablePopupMenu;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnablePopupMenu", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnablePopupMenu = value;
            }
        }

        /// <summary>
        /// The Mrk properties have the same shape as the ones above: guard on ocx, then a direct
        /// bool read or write on the control.
        /// </summary>
        [DispId(7), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MrkMainToolbar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkMainToolbar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MrkMainToolbar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkMainToolbar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MrkMainToolbar = value;
            }
        }

        [DispId(8), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MrkPensToolbar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkPensToolbar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MrkPensToolbar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkPensToolbar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MrkPensToolbar = value;
            }
        }

        [DispId(9), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MrkEntitiesToolbar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkEntitiesToolbar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MrkEntitiesToolbar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkEntitiesToolbar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MrkEntitiesToolbar = value;
            }
        }

        [DispId(10), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MrkColorsToolbar
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkColorsToolbar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MrkColorsToolbar;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkColorsToolbar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MrkColorsToolbar = value;
            }
        }

        /// <summary>
        /// DispId 20 sits among members numbered 10 to 12. The control matches each member by its
        /// DispId, not by where it is declared, so reordering these properties changes nothing, but
        /// changing a number would bind to a different member.
        /// </summary>
        [DispId(20), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string MrkFileLocation
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkFileLocation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MrkFileLocation;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MrkFileLocation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MrkFileLocation = value;
            }
        }

        /// <summary>
        /// ComAliasName records that the control's own type is a 32-bit unsigned OLE color. The
        /// wrapper exposes it as System.Drawing.Color and converts the value in both directions.
        /// </summary>
        [DispId(11), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color BgColor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BgColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor turns the OLE value into a Color. OLE colors store red in
                // the low byte, so a stored 255 (0x000000FF) comes back as pure red.
                return AxHost.GetColorFromOleColor(this.ocx.BgColor);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BgColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // GetOleColorFromColor runs the conversion in reverse. Color.Red (R 255, G 0, B 0)
                // is written to the control as 255.
                this.ocx.BgColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// These are plain short values forwarded without any range check. Valid values and their
        /// meanings are decided by the control.
        /// </summary>
        [DispId(12), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Rotate
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Rotate;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Rotate = value;
            }
        }

        [DispId(13), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Flip
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Flip", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Flip;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Flip", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Flip = value;
            }
        }

        /// <summary>
        /// The setter passes the page number through unchanged. The wrapper does no bounds check
        /// against any page count.
        /// </summary>
        [DispId(14), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Page
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Page", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Page;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Page", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Page = value;
            }
        }

        [DispId(15), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Extents
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Extents", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Extents;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Extents", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Extents = value;
            }
        }

        /// <summary>
        /// ExtMinX, ExtMinY, ExtMaxX and ExtMaxY are four separate doubles with DispIds 16 to 19.
        /// Each access is its own call into the control, so the wrapper does not keep min below max
        /// or read all four at the same moment.
        /// </summary>
        [DispId(16), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMinX
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMinX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMinX;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMinX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMinX = value;
            }
        }

        [DispId(17), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMinY
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMinY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMinY;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMinY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMinY = value;
            }
        }

        [DispId(18), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMaxX
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMaxX;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMaxX = value;
            }
        }

        [DispId(19), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double ExtMaxY
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ExtMaxY;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtMaxY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtMaxY = value;
            }
        }

        /// <summary>
        /// All public events are plain delegate fields, raised only through the internal Raise
        /// methods at the end of the class. Nothing here subscribes to them, and attaching a
        /// handler has no effect on the control itself.
        /// </summary>
        public event _DAutoVueXEvents_BasefileHyperlinkEventEventHandler BasefileHyperlinkEvent;

        public event _DAutoVueXEvents_CrossProbeEventEventHandler CrossProbeEvent;

        public event _DAutoVueXEvents_OnFileLoadProgressEventHandler OnFileLoadProgress;

        public event _DAutoVueXEvents_OnNewDocumentEventHandler OnNewDocument;

        public event _DAutoVueXEvents_OnMouseMoveEventHandler OnMouseMove;

        public event _DAutoVueXEvents_OnMMButtonDblClkEventHandler OnMMButtonDblClk;

        public event _DAutoVueXEvents_OnMMButtonUpEventHandler OnMMButtonUp;

        public event _DAutoVueXEvents_OnMMButtonDownEventHandler OnMMButtonDown;

        public event _DAutoVueXEvents_OnRMButtonDblClkEventHandler OnRMButtonDblClk;

        public event _DAutoVueXEvents_OnRMButtonUpEventHandler OnRMButtonUp;

        public event _DAutoVueXEvents_OnRMButtonDownEventHandler OnRMButtonDown;

        public event _DAutoVueXEvents_OnLMButtonDblClkEventHandler OnLMButtonDblClk;

        public event _DAutoVueXEvents_OnLMButtonUpEventHandler OnLMButtonUp;

        public event _DAutoVueXEvents_OnLMButtonDownEventHandler OnLMButtonDown;

        /// <summary>
        /// BookmarkFired, FlipChanged, RotateChanged, PageChanged and ExtentsChanged are declared
        /// next to the Rotate, Flip, Page and Extents properties. The wrapper raises them only when
        /// the sink forwards a notification, never when those properties are set through this
        /// class.
        /// </summary>
        public event _DAutoVueXEvents_BookmarkFiredEventHandler BookmarkFired;

        public event _DAutoVueXEvents_FlipChangedEventHandler FlipChanged;

        public event _DAutoVueXEvents_RotateChangedEventHandler RotateChanged;

        public event _DAutoVueXEvents_PageChangedEventHandler PageChanged;

        public event _DAutoVueXEvents_ExtentsChangedEventHandler ExtentsChanged;

        public event _DAutoVueXEvents_HelpStringEventHandler HelpString;

        public event _DAutoVueXEvents_StatusChangedEventHandler StatusChanged;

        /// <summary>
        /// ModeChanged is the default event named in the class attribute.
        /// </summary>
        public event _DAutoVueXEvents_ModeChangedEventHandler ModeChanged;

        /// <summary>
        /// The constructor registers this method as the About box delegate, so the designer's About
        /// verb also ends up here and is subject to the same ocx check.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// The int returned by this and the other Show…Dlg methods is passed back exactly as the
        /// control produced it. The wrapper gives it no meaning.
        /// </summary>
        public virtual int Show3DSearchDialog()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Show3DSearchDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Show3DSearchDialog();
        }

        public virtual int ShowExplodeDialog()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowExplodeDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowExplodeDialog();
        }

        /// <summary>
        /// sValue2 is marked Optional and is forwarded as received. The wrapper adds no default of
        /// its own.
        /// </summary>
        public virtual void SetConvertOptions(string sEntry, string sValue1, [Optional] string sValue2)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetConvertOptions", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetConvertOptions(sEntry, sValue1, sValue2);
        }

        public virtual void ConvertIt()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ConvertIt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ConvertIt();
        }

        public virtual int ShowConvertDialog()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowConvertDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowConvertDialog();
        }

        /// <summary>
        /// The bool result comes directly from the control. The wrapper does no file handling of
        /// its own, so whether the path is valid or writable is decided by the control.
        /// </summary>
        public virtual bool DumpModelTree(string sFileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DumpModelTree", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DumpModelTree(sFileName);
        }

        /// <summary>
        /// All four arguments go through in the same order. bCurPage is a plain bool and is not
        /// checked against the current page state.
        /// </summary>
        public virtual bool ExportEdaBom(string sFileName, string sFormat, bool bCurPage, string sAttributes)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ExportEdaBom", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ExportEdaBom(sFileName, sFormat, bCurPage, sAttributes);
        }

        public virtual bool Export3DBom(string sFileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Export3DBom", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Export3DBom(sFileName);
        }

        /// <summary>
        /// iD goes to the control unchanged, with no lookup or validation in the wrapper. An
        /// unknown id is handled, or rejected, by the control.
        /// </summary>
        public virtual bool SetOverlayParameters(int iD, double x, double y, double scale, bool positionByUser, bool sizeByUser)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetOverlayParameters", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetOverlayParameters(iD, x, y, scale, positionByUser, sizeByUser);
        }

        /// <summary>
        /// The int the control returns here is passed back unchanged. The wrapper keeps no table
        /// linking it to the iD parameters of the other overlay methods.
        /// </summary>
        public virtual int AddOverlay(string sFileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AddOverlay", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddOverlay(sFileName);
        }

        /// <summary>
        /// GetOverlayScale, GetOverlayPosY and GetOverlayPosX each make their own call into the
        /// control. Reading all three does not give one consistent snapshot if the overlay changes
        /// in between; GetOverlayParameters returns them in one call.
        /// </summary>
        public virtual double GetOverlayScale(int iD)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOverlayScale", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetOverlayScale(iD);
        }

        public virtual double GetOverlayPosY(int iD)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOverlayPosY", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetOverlayPosY(iD);
        }

        public virtual double GetOverlayPosX(int iD)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOverlayPosX", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetOverlayPosX(iD);
        }

        public virtual string GetOverlayFileName(int iD)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOverlayFileName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetOverlayFileName(iD);
        }

        /// <summary>
        /// x, y and scale are passed by reference. Whatever the control writes into them is visible
        /// to the caller after the call returns, and the string result is returned separately.
        /// </summary>
        public virtual string GetOverlayParameters(int iD, ref double x, ref double y, ref double scale)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOverlayParameters", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetOverlayParameters(iD, ref x, ref y, ref scale);
        }

        /// <summary>
        /// This takes the same placement arguments as SetOverlayParameters, with a file name in
        /// place of an id, and returns the control's int result unchanged.
        /// </summary>
        public virtual int LoadOverlay(string sFileName, double x, double y, double scale, bool positionByUser, bool sizeByUser)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadOverlay", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.LoadOverlay(sFileName, x, y, scale, positionByUser, sizeByUser);
        }

        /// <summary>
        /// RemoveOverlays has no result, while RemoveOverlay returns the control's bool for a
        /// single id. Neither touches any state in the wrapper.
        /// </summary>
        public virtual void RemoveOverlays()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RemoveOverlays", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RemoveOverlays();
        }

        public virtual bool RemoveOverlay(int iD)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RemoveOverlay", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.RemoveOverlay(iD);
        }

        public virtual int SelectOverlay()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SelectOverlay", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectOverlay();
        }

        public virtual int ShowInterferenceCheckDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowInterferenceCheckDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowInterferenceCheckDlg();
        }

        public virtual void ResetTransformation()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ResetTransformation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ResetTransformation();
        }

        public virtual int ShowModelTransformDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowModelTransformDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowModelTransformDlg();
        }

        public virtual int ShowPartAlignmentDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowPartAlignmentDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowPartAlignmentDlg();
        }

        public virtual void EnableManipulators(bool bEnable)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableManipulators", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableManipulators(bEnable);
        }

        public virtual int ShowUserCoordSystemsDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowUserCoordSystemsDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowUserCoordSystemsDlg();
        }

        public virtual int ShowDefineSectionDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowDefineSectionDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowDefineSectionDlg();
        }

        public virtual int ShowLightingDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowLightingDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowLightingDlg();
        }

        public virtual int ShowPMIFilteringDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowPMIFilteringDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowPMIFilteringDlg();
        }

        /// <summary>
        /// nType is a short passed straight through. The wrapper defines no allowed values for it.
        /// </summary>
        public virtual int ReCenter(short nType)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReCenter", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReCenter(nType);
        }

        public virtual void EnableRotateMode(bool bEnable)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableRotateMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableRotateMode(bEnable);
        }

        public virtual void EnableZoomBoxMode(bool bEnable)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableZoomBoxMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableZoomBoxMode(bEnable);
        }

        public virtual int ShowImportDesignDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowImportDesignDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowImportDesignDlg();
        }

        /// <summary>
        /// The wrapper has two ways to select a named view: this one by name and SetNamedView by
        /// index. Each forwards its argument as is, and any not-found or out-of-range case is
        /// handled by the control.
        /// </summary>
        public virtual void SetNamedViewByName(string sName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetNamedViewByName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetNamedViewByName(sName);
        }

        /// <summary>
        /// lIndex is not range-checked here; the control receives it exactly as passed.
        /// </summary>
        public virtual void SetNamedView(int lIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetNamedView", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetNamedView(lIndex);
        }

        public virtual void SetPageByTitle(string sTitle)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetPageByTitle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetPageByTitle(sTitle);
        }

        public virtual int ShowFileVersionInfoDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowFileVersionInfoDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowFileVersionInfoDlg();
        }

        public virtual int ShowEntityPropertiesDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowEntityPropertiesDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowEntityPropertiesDlg();
        }

        public virtual int ShowBillOfMaterialDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowBillOfMaterialDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowBillOfMaterialDlg();
        }

        public virtual int ShowEntityBrowserDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowEntityBrowserDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowEntityBrowserDlg();
        }

        public virtual int ShowVerifyDesignDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowVerifyDesignDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowVerifyDesignDlg();
        }

        public virtual int ShowEntityTypeFilterDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowEntityTypeFilterDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowEntityTypeFilterDlg();
        }

        /// <summary>
        /// The EcadEntityDef methods take index pairs with no bounds checks in the wrapper. Callers
        /// typically size loops from GetNumEcadEntityDefs and GetEcadEntityDefNAttr, but the
        /// wrapper enforces no such relationship.
        /// </summary>
        public virtual int GetEcadEntityDefAttrType(int lIndex, int lAttr)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityDefAttrType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityDefAttrType(lIndex, lAttr);
        }

        public virtual int GetEcadEntityDefAttrFlags(int lIndex, int lAttr)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityDefAttrFlags", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityDefAttrFlags(lIndex, lAttr);
        }

        public virtual string GetEcadEntityDefAttrName(int lIndex, int lAttr)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityDefAttrName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityDefAttrName(lIndex, lAttr);
        }

        public virtual int GetEcadEntityDefNAttr(int lIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityDefNAttr", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityDefNAttr(lIndex);
        }

        public virtual int GetEcadEntityDefFlags(int lIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityDefFlags", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityDefFlags(lIndex);
        }

        public virtual string GetEcadEntityDefName(int lIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityDefName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityDefName(lIndex);
        }

        /// <summary>
        /// The count is read from the control on every call and is not cached.
        /// </summary>
        public virtual int GetNumEcadEntityDefs()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetNumEcadEntityDefs", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetNumEcadEntityDefs();
        }

        /// <summary>
        /// sType, lIndex and j are forwarded together. The wrapper does not check them against
        /// GetNumEcadEntities or GetEcadEntityNAttr.
        /// </summary>
        public virtual string GetEcadEntityAttrValue(string sType, int lIndex, int j)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityAttrValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityAttrValue(sType, lIndex, j);
        }

        public virtual string GetEcadEntityAttrName(string sType, int lIndex, int j)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityAttrName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityAttrName(sType, lIndex, j);
        }

        public virtual int GetEcadEntityNAttr(string sType, int lIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityNAttr", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityNAttr(sType, lIndex);
        }

        public virtual string GetEcadEntityName(string sType, int lIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetEcadEntityName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetEcadEntityName(sType, lIndex);
        }

        /// <summary>
        /// sType is passed as given. The wrapper does not check for null or empty strings before
        /// the call.
        /// </summary>
        public virtual int GetNumEcadEntities(string sType)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetNumEcadEntities", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetNumEcadEntities(sType);
        }

        public virtual void ShowNetConnectivity()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowNetConnectivity", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowNetConnectivity();
        }

        public virtual void ZoomSelected()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomSelected", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomSelected();
        }

        /// <summary>
        /// Cross-probe entities are added, cleared and read back by index through these wrappers.
        /// The wrapper itself keeps no list; the control holds all of that state.
        /// </summary>
        public virtual void AddCrossProbeEntity(string sType, string sName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AddCrossProbeEntity", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddCrossProbeEntity(sType, sName);
        }

        public virtual void ClearCrossProbeEntities()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ClearCrossProbeEntities", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearCrossProbeEntities();
        }

        /// <summary>
        /// nIndex is forwarded unchanged. Its valid range is whatever the control accepts;
        /// GetNumCrossProbeEntities reports the current count.
        /// </summary>
        public virtual string GetCrossProbeEntityName(int nIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCrossProbeEntityName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetCrossProbeEntityName(nIndex);
        }

        public virtual string GetCrossProbeEntityType(int nIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCrossProbeEntityType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetCrossProbeEntityType(nIndex);
        }

        /// <summary>
        /// Each call asks the control for the count again, so the value can change after
        /// AddCrossProbeEntity or ClearCrossProbeEntities.
        /// </summary>
        public virtual int GetNumCrossProbeEntities()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetNumCrossProbeEntities", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetNumCrossProbeEntities();
        }

        public virtual void EnablePanMode(bool bEnable)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnablePanMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnablePanMode(bEnable);
        }

        /// <summary>
        /// The four bounds go to the control in min-then-max order. The wrapper does not swap them
        /// if minX is larger than maxX.
        /// </summary>
        public virtual void ZoomInWorld(double minX, double minY, double maxX, double maxY)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomInWorld", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomInWorld(minX, minY, maxX, maxY);
        }

        /// <summary>
        /// The path is forwarded and the bool comes back from the control. The wrapper reads no
        /// files itself.
        /// </summary>
        public virtual bool SetLicenseFilePath(string sLicPath)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetLicenseFilePath", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetLicenseFilePath(sLicPath);
        }

        /// <summary>
        /// sEntry and sValue are forwarded as a pair, as in SetConvertOptions, with no validation
        /// of either string in the wrapper.
        /// </summary>
        public virtual void SetPrintOptions(string sEntry, string sValue)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetPrintOptions", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetPrintOptions(sEntry, sValue);
        }

        /// <summary>
        /// The markup methods below, from SetMarkupMode to EnterMarkupMode, are separate calls into
        /// the control. The wrapper tracks no markup state, so their ordering rules are the
        /// control's own.
        /// </summary>
        public virtual bool SetMarkupMode(string sMarkup)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetMarkupMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetMarkupMode(sMarkup);
        }

        public virtual bool EnableMarkup(bool fShow)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableMarkup", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.EnableMarkup(fShow);
        }

        public virtual int ShowXREFDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowXREFDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowXREFDlg();
        }

        public virtual int ShowNamedViewsDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowNamedViewsDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowNamedViewsDlg();
        }

        public virtual int ShowBlocksDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowBlocksDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowBlocksDlg();
        }

        public virtual int ShowLayersDlg()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowLayersDlg", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ShowLayersDlg();
        }

        /// <summary>
        /// The setters and getters for anti-alias and contrast are separate calls into the control.
        /// The wrapper does not check that a value passed to a setter is what the matching getter
        /// later returns.
        /// </summary>
        public virtual int SetAntiAlias(int antialiasValue)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetAntiAlias", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetAntiAlias(antialiasValue);
        }

        public virtual int GetAntiAlias()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetAntiAlias", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetAntiAlias();
        }

        public virtual int SetContrast(int contrastValue)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetContrast", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetContrast(contrastValue);
        }

        public virtual int GetContrast()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetContrast", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetContrast();
        }

        /// <summary>
        /// The control decides whether it can close. The wrapper neither caches the answer nor acts
        /// on it.
        /// </summary>
        public virtual bool CanClose()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CanClose", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CanClose();
        }

        /// <summary>
        /// PrnWnd and MrkWnd return plain ints from the control, and the wrapper does not interpret
        /// them.
        /// </summary>
        public virtual int PrnWnd()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PrnWnd", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.PrnWnd();
        }

        public virtual int MrkWnd()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MrkWnd", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.MrkWnd();
        }

        /// <summary>
        /// pPosX and pPosY are passed by reference; the control can write the coordinates back into
        /// the caller's variables. The bool result is returned separately.
        /// </summary>
        public virtual bool GetMousePos(ref double pPosX, ref double pPosY)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetMousePos", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetMousePos(ref pPosX, ref pPosY);
        }

        public virtual void PageSelect()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PageSelect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PageSelect();
        }

        public virtual void PagePrevious()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PagePrevious", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PagePrevious();
        }

        public virtual void PageNext()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PageNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PageNext();
        }

        /// <summary>
        /// The mode is read directly from the control. ModeChanged is raised only through the sink,
        /// not by calling this method.
        /// </summary>
        public virtual short GetMode()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetMode();
        }

        /// <summary>
        /// PrnObj and MrkObj return whatever object the control hands back, typed as object. The
        /// wrapper does no cast or lifetime handling on it.
        /// </summary>
        public virtual object PrnObj()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PrnObj", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.PrnObj();
        }

        public virtual object MrkObj()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MrkObj", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.MrkObj();
        }

        public virtual bool ExitMarkupMode()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ExitMarkupMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ExitMarkupMode();
        }

        public virtual bool EnterMarkupMode()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnterMarkupMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.EnterMarkupMode();
        }

        /// <summary>
        /// The int handle is returned exactly as the control reports it.
        /// </summary>
        public virtual int GetVcetHandle()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetVcetHandle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetVcetHandle();
        }

        /// <summary>
        /// Both flags go to the control unchanged; the wrapper adds no print logic of its own.
        /// </summary>
        public virtual void PrintPreview(bool bPreviewDirect, bool bWantFrame)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PrintPreview", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintPreview(bPreviewDirect, bWantFrame);
        }

        public virtual void PrintIt(bool bPrintDirect)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("PrintIt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintIt(bPrintDirect);
        }

        public virtual void ZoomFullResolution()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomFullResolution", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFullResolution();
        }

        /// <summary>
        /// factor is forwarded without checks, so zero or negative values reach the control as is.
        /// </summary>
        public virtual void ZoomByFactor(double factor)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomByFactor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomByFactor(factor);
        }

        public virtual void ZoomHeight()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomHeight();
        }

        public virtual void ZoomWidth()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomWidth();
        }

        public virtual void ZoomPrevious()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomPrevious", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomPrevious();
        }

        /// <summary>
        /// ZoomFit closes the run of parameterless zoom wrappers. Each one only guards ocx and
        /// makes a single call into the control.
        /// </summary>
        public virtual void ZoomFit()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomFit", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFit();
        }

        /// <summary>
        /// AxHost calls this override to hook up events. It uses ocx, so it relies on
        /// AttachInterfaces having stored the interface first; if ocx is still null, creating the
        /// cookie fails.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster gets a reference to this wrapper so that events arriving from
                // the control can be forwarded to the internal Raise methods.
                this.eventMulticaster = new AxAutoVueXEventMulticaster(this);
                // ConnectionPointCookie connects the sink to the control's connection point for
                // the _DAutoVueXEvents interface. If the control does not support that interface,
                // the constructor throws, the empty catch absorbs the error, and no events arrive.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(AUTOVUEXLib._DAutoVueXEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this override to unhook events, the counterpart of CreateSink.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // Disconnect closes the connection opened in CreateSink. When cookie was never
                // set, the call fails and the catch below absorbs the error, so detaching does not
                // throw.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this override once the control instance exists. It is the only place in the
        /// class where ocx is assigned.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the hosted control's object, and the cast asks it for the typed
                // dispatch interface. If the cast fails, the catch absorbs the error and ocx stays
                // null, so every wrapper member then throws InvalidActiveXStateException.
                this.ocx = ((AUTOVUEXLib._DAutoVueX)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Each Raise method forwards an event to the public event of the same name, keeping the
        /// original sender and argument object. The methods are internal, so only code inside this
        /// assembly can call them.
        /// </summary>
        internal void RaiseOnBasefileHyperlinkEvent(object sender, _DAutoVueXEvents_BasefileHyperlinkEventEvent e)
        {
            // With no handlers attached, the event field is null and the call does nothing; the
            // check avoids invoking a null delegate.
            if ((this.BasefileHyperlinkEvent != null))
            {
                this.BasefileHyperlinkEvent(sender, e);
            }
        }

        internal void RaiseOnCrossProbeEvent(object sender, _DAutoVueXEvents_CrossProbeEventEvent e)
        {
            if ((this.CrossProbeEvent != null))
            {
                this.CrossProbeEvent(sender, e);
            }
        }

        internal void RaiseOnOnFileLoadProgress(object sender, _DAutoVueXEvents_OnFileLoadProgressEvent e)
        {
            if ((this.OnFileLoadProgress != null))
            {
                this.OnFileLoadProgress(sender, e);
            }
        }

        internal void RaiseOnOnNewDocument(object sender, _DAutoVueXEvents_OnNewDocumentEvent e)
        {
            if ((this.OnNewDocument != null))
            {
                this.OnNewDocument(sender, e);
            }
        }

        /// <summary>
        /// Mouse move events go through the same null check and direct invoke. Any handler runs
        /// synchronously inside the forwarding call.
        /// </summary>
        internal void RaiseOnOnMouseMove(object sender, _DAutoVueXEvents_OnMouseMoveEvent e)
        {
            if ((this.OnMouseMove != null))
            {
                this.OnMouseMove(sender, e);
            }
        }

        internal void RaiseOnOnMMButtonDblClk(object sender, _DAutoVueXEvents_OnMMButtonDblClkEvent e)
        {
            if ((this.OnMMButtonDblClk != null))
            {
                this.OnMMButtonDblClk(sender, e);
            }
        }

        internal void RaiseOnOnMMButtonUp(object sender, _DAutoVueXEvents_OnMMButtonUpEvent e)
        {
            if ((this.OnMMButtonUp != null))
            {
                this.OnMMButtonUp(sender, e);
            }
        }

        internal void RaiseOnOnMMButtonDown(object sender, _DAutoVueXEvents_OnMMButtonDownEvent e)
        {
            if ((this.OnMMButtonDown != null))
            {
                this.OnMMButtonDown(sender, e);
            }
        }

        internal void RaiseOnOnRMButtonDblClk(object sender, _DAutoVueXEvents_OnRMButtonDblClkEvent e)
        {
            if ((this.OnRMButtonDblClk != null))
            {
                this.OnRMButtonDblClk(sender, e);
            }
        }

        internal void RaiseOnOnRMButtonUp(object sender, _DAutoVueXEvents_OnRMButtonUpEvent e)
        {
            if ((this.OnRMButtonUp != null))
            {
                this.OnRMButtonUp(sender, e);
            }
        }

        internal void RaiseOnOnRMButtonDown(object sender, _DAutoVueXEvents_OnRMButtonDownEvent e)
        {
            if ((this.OnRMButtonDown != null))
            {
                this.OnRMButtonDown(sender, e);
            }
        }

        internal void RaiseOnOnLMButtonDblClk(object sender, _DAutoVueXEvents_OnLMButtonDblClkEvent e)
        {
            if ((this.OnLMButtonDblClk != null))
            {
                this.OnLMButtonDblClk(sender, e);
            }
        }

        internal void RaiseOnOnLMButtonUp(object sender, _DAutoVueXEvents_OnLMButtonUpEvent e)
        {
            if ((this.OnLMButtonUp != null))
            {
                this.OnLMButtonUp(sender, e);
            }
        }

        /// <summary>
        /// An exception thrown by one handler stops the remaining handlers in the multicast chain
        /// and propagates back through this method to its caller.
        /// </summary>
        internal void RaiseOnOnLMButtonDown(object sender, _DAutoVueXEvents_OnLMButtonDownEvent e)
        {
            if ((this.OnLMButtonDown != null))
            {
                this.OnLMButtonDown(sender, e);
            }
        }

        internal void RaiseOnBookmarkFired(object sender, _DAutoVueXEvents_BookmarkFiredEvent e)
        {
            if ((this.BookmarkFired != null))
            {
                this.BookmarkFired(sender, e);
            }
        }

        internal void RaiseOnFlipChanged(object sender, _DAutoVueXEvents_FlipChangedEvent e)
        {
            if ((this.FlipChanged != null))
            {
                this.FlipChanged(sender, e);
            }
        }

        internal void RaiseOnRotateChanged(object sender, _DAutoVueXEvents_RotateChangedEvent e)
        {
            if ((this.RotateChanged != null))
            {
                this.RotateChanged(sender, e);
            }
        }

        /// <summary>
        /// The argument object is passed on unchanged, so every handler sees the same instance.
        /// </summary>
        internal void RaiseOnPageChanged(object sender, _DAutoVueXEvents_PageChangedEvent e)
        {
            if ((this.PageChanged != null))
            {
                this.PageChanged(sender, e);
            }
        }

        internal void RaiseOnExtentsChanged(object sender, _DAutoVueXEvents_ExtentsChangedEvent e)
        {
            if ((this.ExtentsChanged != null))
            {
                this.ExtentsChanged(sender, e);
            }
        }

        internal void RaiseOnHelpString(object sender, _DAutoVueXEvents_HelpStringEvent e)
        {
            if ((this.HelpString != null))
            {
                this.HelpString(sender, e);
            }
        }

        internal void RaiseOnStatusChanged(object sender, _DAutoVueXEvents_StatusChangedEvent e)
        {
            if ((this.StatusChanged != null))
            {
                this.StatusChanged(sender, e);
            }
        }

        /// <summary>
        /// ModeChanged is the designer's default event and is raised the same way as the others,
        /// only when a handler is attached.
        /// </summary>
        internal void RaiseOnModeChanged(object sender, _DAutoVueXEvents_ModeChangedEvent e)
        {
            if ((this.ModeChanged != null))
            {
                this.ModeChanged(sender, e);
            }
        }
    }
}
