/*
 * Hosts a COM ActiveX control inside Windows Forms and forwards its members through the typed
 * interface IAttachManage. The base AxHost creates the COM object from the class id given to the
 * constructor. AttachInterfaces then stores the object in the ocx field, and CreateSink connects
 * an event sink to the object's IDAttachManageEvents connection point. After that, every property
 * and method passes straight through to ocx and throws InvalidActiveXStateException while ocx is
 * still null. The exceptions are ForeColor and BackColor, which fall back to the base control's
 * values. COM events come back through the sink into the internal RaiseOn methods, which fire the
 * public .NET events.
 */
using AttachManageLIB;
using System;
using System.ComponentModel;
using System.Runtime;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Drawing;
using System.Windows.Forms;

namespace AxAttachManageLIB
{
    /// <summary>
    /// AxHost reads this class id to identify the COM class to host. It must name the same class as
    /// the string passed to the base constructor below. DefaultEvent makes the designer create an
    /// AfterSaveToURL handler when the control is double-clicked.
    /// </summary>
    [AxHost.ClsidAttribute("{1370d837-846b-41a4-96ef-deb01ef20d88}")]
    [DefaultEvent("AfterSaveToURL")]
    [DesignTimeVisible(true)]

    public class AxAttachManage : AxHost
    {
        #region Constructor
        /// <summary>
        /// Passing the class id to AxHost only records which COM class to create. The object is not
        /// created in this constructor, so ocx is still null here, and every forwarding member
        /// would throw if called at this point.
        /// </summary>
        public AxAttachManage()
            : base("1370d837-846b-41a4-96ef-deb01ef20d88")
        {
            // Registers ShowAbout as AxHost's About-box callback, so the host's About action calls
            // into the COM object. Before ocx exists, that action throws like any other member.
            SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(ShowAbout));
        }
        #endregion

        #region Properties
        /// <summary>
        /// Read-write string forwarded to the COM object on every access, with nothing cached in
        /// the wrapper. Hidden serialization keeps the designer from writing this value into
        /// generated initialization code, so it has to be set in code after the control is created.
        /// </summary>
        [DispId(65538)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ProductKey
        {
            get
            {
                // ocx is null until AttachInterfaces has stored the COM interface. Reading this on
                // a control whose COM object was never created throws, and the exception is tagged
                // as a property get so the message names the failing access.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ProductKey", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ProductKey;
            }
            set
            {
                // Setting before the COM object exists throws instead of storing the value for
                // later; no value is remembered by this wrapper.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ProductKey", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ProductKey = value;
            }
        }

        /// <summary>
        /// uint on both sides, so the accepted range is 0 to 4294967295 and negative numbers cannot
        /// be passed at all. The wrapper applies no limit of its own and hands the value to COM
        /// unchanged.
        /// </summary>
        [DispId(65548)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual uint MaxUploadSize
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MaxUploadSize", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.MaxUploadSize;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MaxUploadSize", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.MaxUploadSize = value;
            }
        }

        
        /// <summary>
        /// Another uint setting passed through without checks; 0 is forwarded like any other value,
        /// and whatever it means is decided inside the COM object.
        /// </summary>
        [DispId(65553)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual uint NetworkBufferSize
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("NetworkBufferSize", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.NetworkBufferSize;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("NetworkBufferSize", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.NetworkBufferSize = value;
            }
        }

        
        /// <summary>
        /// String forwarded as is. Interop marshals a null string as a null BSTR, so null and an
        /// empty string can reach the COM side as different values.
        /// </summary>
        [DispId(65566)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DefaultAddFileTypes
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DefaultAddFileTypes", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.DefaultAddFileTypes;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DefaultAddFileTypes", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.DefaultAddFileTypes = value;
            }
        }


        /// <summary>
        /// Read-only: there is no setter, so assigning it is a compile error. Each read queries the
        /// COM object again. The value pairs with GetNetAdaptersInfo, whose index parameter is also
        /// uint.
        /// </summary>
        [DispId(65568)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual uint NetAdaptersCount
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("NetAdaptersCount", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.NetAdaptersCount;
            }
        }

        
        /// <summary>
        /// Caption string forwarded in both directions; no trimming or validation happens in the
        /// wrapper.
        /// </summary>
        [DispId(65581)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FirstColCaption
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FirstColCaption", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.FirstColCaption;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FirstColCaption", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.FirstColCaption = value;
            }
        }


        /// <summary>
        /// Boolean flag forwarded to COM on each get and set; interop converts between the .NET
        /// bool and the COM boolean representation.
        /// </summary>
        [DispId(65562)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsConfirmSaveModified
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsConfirmSaveModified", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsConfirmSaveModified;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsConfirmSaveModified", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsConfirmSaveModified = value;
            }
        }

        /// <summary>
        /// Write-only and hidden from the property grid by Browsable(false). With no getter, its
        /// current state cannot be read back through this wrapper. When ocx is null, the exception
        /// is tagged PropertySet.
        /// </summary>
        [BrowsableAttribute(false)]
        [DispId(65563)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool CancelLastCommand
        {
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CancelLastCommand", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CancelLastCommand = value;
            }
        }

        /// <summary>
        /// Read-write flag; like the other flags, the getter returns the COM object's current value
        /// rather than the last value assigned here.
        /// </summary>
        [DispId(65590)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsShowFileMouseTip
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsShowFileMouseTip", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsShowFileMouseTip;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsShowFileMouseTip", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsShowFileMouseTip = value;
            }
        }

        /// <summary>
        /// uint setting with no conversion in the wrapper; its unit is whatever the COM object
        /// uses, and 0 is passed through unchanged.
        /// </summary>
        [DispId(65589)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual uint ConnectServerTimeOut
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ConnectServerTimeOut", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ConnectServerTimeOut;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ConnectServerTimeOut", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ConnectServerTimeOut = value;
            }
        }

        /// <summary>
        /// Paired uint setting for receiving data, forwarded the same way as ConnectServerTimeOut
        /// and equally unchecked here.
        /// </summary>
        [DispId(65588)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual uint ReceiveDataTimeOut
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ReceiveDataTimeOut", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ReceiveDataTimeOut;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ReceiveDataTimeOut", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ReceiveDataTimeOut = value;
            }
        }
        
        /// <summary>
        /// Read-write flag; each set calls COM immediately, so it can be changed at any time after
        /// the object exists.
        /// </summary>
        [DispId(65582)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsEnableEditMenuItem
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableEditMenuItem", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsEnableEditMenuItem;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableEditMenuItem", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsEnableEditMenuItem = value;
            }
        }

        /// <summary>
        /// Read-write flag handled exactly like IsEnableEditMenuItem; the two are independent
        /// properties on the COM interface.
        /// </summary>
        [DispId(65583)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsEnableOpenMenuItem
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableOpenMenuItem", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsEnableOpenMenuItem;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableOpenMenuItem", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsEnableOpenMenuItem = value;
            }
        }

        /// <summary>
        /// Read-write flag forwarded to COM; its getter throws before the object exists, like the
        /// others.
        /// </summary>
        [DispId(65585)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsConfirmDelFiles
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsConfirmDelFiles", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsConfirmDelFiles;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsConfirmDelFiles", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsConfirmDelFiles = value;
            }
        }

        
        /// <summary>
        /// Enum from the interop assembly, passed through without a range check. An integer cast to
        /// calnonoViewType that matches no defined member still reaches COM unchanged.
        /// </summary>
        [DispId(65556)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual calnonoViewType ViewType
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ViewType", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ViewType;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ViewType", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ViewType = value;
            }
        }

        /// <summary>
        /// Read-write flag forwarded directly to the COM object.
        /// </summary>
        [DispId(65546)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsDirectConnect
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsDirectConnect", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsDirectConnect;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsDirectConnect", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsDirectConnect = value;
            }
        }

        
        /// <summary>
        /// Read-only count fetched from COM on every read. Using it in a loop condition re-queries
        /// each iteration, and the value can change between reads, for example after AddLocalFile
        /// or AddServerFile.
        /// </summary>
        [DispId(65567)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int FilesCount
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FilesCount", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.FilesCount;
            }
        }
        
        /// <summary>
        /// String setting forwarded as is; a null assignment reaches COM as a null BSTR.
        /// </summary>
        [DispId(65554)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DelFileField
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DelFileField", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.DelFileField;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DelFileField", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.DelFileField = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM; it is separate from IsUseUTF8URL further down.
        /// </summary>
        [DispId(65545)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsUseUTF8Data
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsUseUTF8Data", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsUseUTF8Data;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsUseUTF8Data", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsUseUTF8Data = value;
            }
        }

        
        /// <summary>
        /// Read-only flag computed by the COM object and fetched again on each read, so it reflects
        /// the object's state at that moment.
        /// </summary>
        [DispId(65552)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsNeedSaveToServer
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsNeedSaveToServer", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsNeedSaveToServer;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65578)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsShowContextMenu
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsShowContextMenu", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsShowContextMenu;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsShowContextMenu", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsShowContextMenu = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM; the wrapper does not combine it with IsEnableAdd or
        /// IsPermitAddDelFiles in any way.
        /// </summary>
        [DispId(65579)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsReadOnlyMode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsReadOnlyMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsReadOnlyMode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsReadOnlyMode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsReadOnlyMode = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65593)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsEnableAdd
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableAdd", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsEnableAdd;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableAdd", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsEnableAdd = value;
            }
        }


        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65594)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsEnableViewDetail
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableViewDetail", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsEnableViewDetail;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableViewDetail", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsEnableViewDetail = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM; each property is a separate COM call with no ordering
        /// imposed here.
        /// </summary>
        [DispId(65555)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsPermitAddDelFiles
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsPermitAddDelFiles", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsPermitAddDelFiles;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsPermitAddDelFiles", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsPermitAddDelFiles = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65592)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsEnableSaveAll
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableSaveAll", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsEnableSaveAll;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsEnableSaveAll", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsEnableSaveAll = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65549)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Statusbar
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Statusbar", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Statusbar;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Statusbar", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Statusbar = value;
            }
        }
        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65560)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Toolbar
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Toolbar", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Toolbar;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Toolbar", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Toolbar = value;
            }
        }
        
        
        /// <summary>
        /// Read-only int fetched live from COM. This wrapper does not tie it to FilesCount or
        /// LocalFilesCount by any calculation.
        /// </summary>
        [DispId(65570)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ServerFilesCount
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ServerFilesCount", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ServerFilesCount;
            }
        }
        
        
        /// <summary>
        /// Read-only int fetched live from COM on each access.
        /// </summary>
        [DispId(65571)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int LocalFilesCount
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LocalFilesCount", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.LocalFilesCount;
            }
        }
        
        
        /// <summary>
        /// Read-only string fetched from COM on each read. It is a separate call from StatusCode,
        /// so reading both is not atomic and the state can change between the two calls.
        /// </summary>
        [DispId(65541)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string StatusMessage
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("StatusMessage", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.StatusMessage;
            }
        }
        
        
        /// <summary>
        /// Read-only int fetched live from COM.
        /// </summary>
        [DispId(65542)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int StatusCode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("StatusCode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.StatusCode;
            }
        }

        
        /// <summary>
        /// Read-only count fetched from COM; it can change after AddCustomMenuItem,
        /// RemoveCustomMenuItem or ClearAllCustomMenuItems.
        /// </summary>
        [DispId(65575)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MenuItemCount
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MenuItemCount", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.MenuItemCount;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65543)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsUseUTF8URL
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsUseUTF8URL", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsUseUTF8URL;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsUseUTF8URL", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsUseUTF8URL = value;
            }
        }

        
        /// <summary>
        /// Read-write flag forwarded to COM.
        /// </summary>
        [DispId(65544)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsUseControlAgent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsUseControlAgent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsUseControlAgent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsUseControlAgent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.IsUseControlAgent = value;
            }
        }

        
        /// <summary>
        /// Enum property passed through unchanged. It is declared virtual and does not override the
        /// base control's members, unlike ForeColor and BackColor.
        /// </summary>
        [DispId(-504)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual calnonoBorderStyle BorderStyle
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.BorderStyle;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.BorderStyle = value;
            }
        }

        /// <summary>
        /// Read-write string forwarded to COM.
        /// </summary>
        [DispId(65537)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ProductCaption
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ProductCaption", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ProductCaption;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ProductCaption", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ProductCaption = value;
            }
        }


        /// <summary>
        /// Overrides Control.ForeColor. Unlike most properties here, it never throws for a null ocx
        /// and instead falls back to the value held by the base control. ComAliasName records that
        /// the COM side stores the color as a uint OLE color.
        /// </summary>
        [DispId(-513)]
        [ComAliasName("System.UInt32")]
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Color ForeColor
        {
            get
            {
                // The COM object is read only when ocx exists and AxHost's PropsValid reports that
                // its properties can be accessed now. Otherwise the base value is returned, so the
                // designer and early layout code get a usable color.
                if ((ocx != null) && PropsValid())
                {
                    // Converts the uint OLE color to a Color. For example, 0x00332211 becomes
                    // R=0x11, G=0x22, B=0x33, because OLE colors keep red in the low byte.
                    return GetColorFromOleColor(this.ocx.ForeColor);
                }
                return base.ForeColor;
            }
            set
            {
                // The base value is set first, so it is kept even when ocx is null. The COM object
                // is updated only if it already exists.
                base.ForeColor = value;
                if (ocx != null)
                    this.ocx.ForeColor = AxHost.GetOleColorFromColor(value);
            }
        }

        
        /// <summary>
        /// Unlike ForeColor and BackColor, this property has no base fallback and throws while ocx
        /// is null. The COM side holds a uint OLE color, as ComAliasName records, and both
        /// accessors convert.
        /// </summary>
        [DispId(-503)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual Color BorderColor
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BorderColor", AxHost.ActiveXInvokeKind.PropertyGet);
                return GetColorFromOleColor(ocx.BorderColor);
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BorderColor", AxHost.ActiveXInvokeKind.PropertySet);
                // GetOleColorFromColor drops alpha. Color.FromArgb(128, 0x11, 0x22, 0x33) becomes
                // 0x00332211, and reading it back yields an opaque color with the same red, green
                // and blue.
                ocx.BorderColor = GetOleColorFromColor(value);
            }
        }

        
        /// <summary>
        /// Read-write string forwarded to COM.
        /// </summary>
        [DispId(65539)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string MakerCaption
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MakerCaption", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.MakerCaption;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MakerCaption", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.MakerCaption = value;
            }
        }

        
        /// <summary>
        /// Read-write string forwarded to COM; the value is passed through unchanged and never
        /// stored by the wrapper.
        /// </summary>
        [DispId(65540)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string MakerKey
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MakerKey", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.MakerKey;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MakerKey", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.MakerKey = value;
            }
        }

        
        /// <summary>
        /// Same scheme as ForeColor: it falls back to the base color when ocx is null or PropsValid
        /// is false, and on set the base is updated before the COM object.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DispId(-501)]
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Color BackColor
        {
            get
            {
                if ((ocx != null) && PropsValid())
                {
                    return GetColorFromOleColor(this.ocx.BackColor);
                }
                return base.BackColor;
            }
            set
            {
                base.BackColor = value;
                if (ocx != null)
                    this.ocx.BackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        #endregion

        #region InnerEvents
        /// <summary>
        /// Public .NET events that mirror the COM event interface IDAttachManageEvents. None of
        /// them can fire until CreateSink has connected the sink. Each is raised only through its
        /// matching internal RaiseOn method below.
        /// </summary>
        public event IDAttachManageEvents_BeforeFileOpenedEventHandler BeforeFileOpened;
        public event IDAttachManageEvents_OnCustomMenuCommandEventHandler OnCustomMenuCommand;
        public event IDAttachManageEvents_OnFileSelectededEventHandler OnFileSelecteded;
        public event IDAttachManageEvents_BeforeFileAddedEventHandler BeforeFileAdded;
        public event IDAttachManageEvents_BeforeFileCommandEventHandler BeforeFileCommand;
        public event IDAttachManageEvents_OnLocalFileAddedEventHandler OnLocalFileAdded;
        public event IDAttachManageEvents_OnSelectChangeEventHandler OnSelectChange;
        public event IDAttachManageEvents_OnStatusChangeEventHandler OnStatusChange;
        /// <summary>
        /// Default event named by DefaultEvent on the class; it is raised through
        /// RaiseOnAfterSaveToURL.
        /// </summary>
        public event IDAttachManageEvents_AfterSaveToURLEventHandler AfterSaveToURL;
        #endregion

        #region Methods
        /// <summary>
        /// Forwards to COM with no arguments. It is declared virtual and shadows nothing from the
        /// base class by signature, so callers reach the COM object's Reset.
        /// </summary>
        public virtual void Reset()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Reset", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Reset();
        }

        /// <summary>
        /// Parameterless call forwarded to COM; the exception for a null ocx is tagged
        /// MethodInvoke.
        /// </summary>
        public virtual void ResetViewSort()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("ResetViewSort", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.ResetViewSort();
        }
        /// <summary>
        /// Acts on whatever the COM object currently has selected. Selection can be set first
        /// through SelectFile.
        /// </summary>
        public virtual void MoveSelectFileDown()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("MoveSelectFileDown", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.MoveSelectFileDown();
        }
        public virtual void MoveSelectFileUp()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("MoveSelectFileUp", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.MoveSelectFileUp();
        }

        /// <summary>
        /// The index is passed unchecked. Its meaning depends on the custom menu items added with
        /// AddCustomMenuItem, and MenuItemCount gives the current count.
        /// </summary>
        public virtual void DoCustomCommand(int cmdIndex)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("DoCustomCommand", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.DoCustomCommand(cmdIndex);
        }

        public virtual void ClearAllCustomMenuItems()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("ClearAllCustomMenuItems", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.ClearAllCustomMenuItems();
        }

        /// <summary>
        /// The index goes to COM without a bounds check against MenuItemCount; the COM object
        /// decides what an out-of-range value does.
        /// </summary>
        public virtual void RemoveCustomMenuItem(int index)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("RemoveCustomMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.RemoveCustomMenuItem(index);
        }

        /// <summary>
        /// Only the caption is required. C# callers may omit the [Optional] object arguments, and
        /// omitted ones are passed as Type.Missing, so the COM object applies its own defaults for
        /// them.
        /// </summary>
        public virtual void AddCustomMenuItem(string cmnuCaption, [Optional] object isSeparator, [Optional] object isNeedSelectItem, [Optional] object cmnuID)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("AddCustomMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.AddCustomMenuItem(cmnuCaption, isSeparator, isNeedSelectItem, cmnuID);
        }

        /// <summary>
        /// Returns the COM object's IAttachFile for the index as is, with no range check here.
        /// Loops should stay within FilesCount, read before the loop if the list may change.
        /// </summary>
        public virtual IAttachFile GetFile(int index)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GetFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.GetFile(index);
        }

        /// <summary>
        /// Both arguments are uint and forwarded as is. NetAdaptersCount is the matching count
        /// property.
        /// </summary>
        public virtual string GetNetAdaptersInfo(uint index, uint infoType)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GetNetAdaptersInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.GetNetAdaptersInfo(index, infoType);
        }

        /// <summary>
        /// Column index and caption are forwarded unchanged; this wrapper does not validate the
        /// index.
        /// </summary>
        public virtual void SetCustomColumnCaption(int colIndex, string bstr)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("SetCustomColumnCaption", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.SetCustomColumnCaption(colIndex, bstr);
        }

        /// <summary>
        /// Forwards the visibility flag for the given column index.
        /// </summary>
        public virtual void SetColumnVisible(int colIndex, bool vbool)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("SetColumnVisible", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.SetColumnVisible(colIndex, vbool);
        }

        /// <summary>
        /// Every parameter is optional. A bare AddFromScanner() call sends Type.Missing for all
        /// five, leaving every choice to the COM object.
        /// </summary>
        public virtual void AddFromScanner([Optional] object fileName, [Optional] object fileType, [Optional] object jpegQuality, [Optional] object isAllowSelectFileType, [Optional] object isShowScannerUI)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("AddFromScanner", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.AddFromScanner(fileName, fileType, jpegQuality, isAllowSelectFileType, isShowScannerUI);
        }
        /// <summary>
        /// Queries COM for one index; pairs with SelectFile, which changes the same state.
        /// </summary>
        public virtual bool IsFileSelected(int index)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("IsFileSelected", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.IsFileSelected(index);
        }

        /// <summary>
        /// Selection changes made here can raise OnSelectChange through the sink.
        /// </summary>
        public virtual void SelectFile(int index, bool vbool)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("SelectFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.SelectFile(index, vbool);
        }

        /// <summary>
        /// The enum value is forwarded without a range check, so an integer cast to
        /// calnonoCommandId that matches no member still reaches COM.
        /// </summary>
        public virtual void DoCommand(calnonoCommandId cmdid)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("DoCommand", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.DoCommand(cmdid);
        }

        /// <summary>
        /// All four arguments are optional and default to Type.Missing when omitted. The returned
        /// void gives no count of files added, so FilesCount or LocalFilesCount must be read
        /// afterwards.
        /// </summary>
        public virtual void AddLocalFile([Optional] object fileOrDirName, [Optional] object promptSelect, [Optional] object permitMultiSelect, [Optional] object fileType)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("AddLocalFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.AddLocalFile(fileOrDirName, promptSelect, permitMultiSelect, fileType);
        }

        /// <summary>
        /// url is the one required argument, typed object so that any variant can be passed. The
        /// rest default to Type.Missing. The IAttachFile returned by COM is handed back unchanged.
        /// </summary>
        public virtual IAttachFile AddServerFile(object url, [Optional] object fileName, [Optional] object fileSize, [Optional] object modifyTimeStr, [Optional] object isAllowEdit)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("AddServerFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.AddServerFile(url, fileName, fileSize, modifyTimeStr, isAllowEdit);
        }

        /// <summary>
        /// url and fileFieldName are required and the other three are optional. The call returns
        /// void, so the wrapper gives the caller no result value from the call itself.
        /// </summary>
        public virtual void BeginSaveToURL(object url, object fileFieldName, [Optional] object cpara, [Optional] object htmlForm, [Optional] object maxWaitSeconds)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("BeginSaveToURL", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.BeginSaveToURL(url, fileFieldName, cpara, htmlForm, maxWaitSeconds);
        }

        /// <summary>
        /// Also reached through the About-box delegate registered in the constructor, so the host's
        /// About action throws while ocx is null.
        /// </summary>
        public virtual void ShowAbout()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("ShowAbout", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.ShowAbout();
        }

        #endregion Methods

        #region Attach/Detach ActiveX

        /// <summary>
        /// AxHost calls this to hook up events. It builds the sink around this control and advises
        /// it on the COM object's IDAttachManageEvents connection point. The cookie is kept so
        /// DetachSink can disconnect later.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The sink must exist before the cookie is created, and ConnectionPointCookie
                // needs ocx, so this relies on AttachInterfaces having set ocx beforehand.
                eventMulticaster = new AxAttachManageEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(IDAttachManageEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this when tearing the control down. Disconnecting the cookie stops further
        /// COM events from reaching the sink created in CreateSink.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this once the COM object exists; the interface stored here is what every
        /// forwarding member checks for null.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the COM object AxHost created. The cast to IAttachManage performs
                // a COM interface query, and once it succeeds the members stop throwing
                // InvalidActiveXStateException.
                ocx = (IAttachManage)GetOcx();
            }
            catch (Exception)
            {
            }
        }
        #endregion
        
        #region EventMulticaster

        /// <summary>
        /// Passes the sender and event object through unchanged. Handlers run synchronously on the
        /// calling thread, in subscription order, and with no subscribers the call does nothing.
        /// </summary>
        internal void RaiseOnBeforeFileOpened(object sender, IDAttachManageEvents_BeforeFileOpenedEvent e)
        {
            if (BeforeFileOpened != null)
                BeforeFileOpened(sender, e);
        }

        /// <summary>
        /// Internal, so only code in this assembly can raise the public OnCustomMenuCommand event;
        /// the same null test skips raising when no handler is attached.
        /// </summary>
        internal void RaiseOnOnCustomMenuCommand(object sender, IDAttachManageEvents_OnCustomMenuCommandEvent e)
        {
            if (OnCustomMenuCommand != null)
                OnCustomMenuCommand(sender, e);
        }

        /// <summary>
        /// Forwards to OnFileSelecteded handlers; the method name keeps the event's spelling with
        /// an extra On prefix, matching the pattern used by the other raise methods.
        /// </summary>
        internal void RaiseOnOnFileSelecteded(object sender, IDAttachManageEvents_OnFileSelectededEvent e)
        {
            if (OnFileSelecteded != null)
                OnFileSelecteded(sender, e);
        }

        /// <summary>
        /// Same pattern as above: a null test, then a synchronous call with the arguments as given.
        /// </summary>
        internal void RaiseOnBeforeFileAdded(object sender, IDAttachManageEvents_BeforeFileAddedEvent e)
        {
            if (BeforeFileAdded != null)
                BeforeFileAdded(sender, e);
        }

        /// <summary>
        /// Raises BeforeFileCommand with the COM event object passed unchanged, so handlers see the
        /// same instance the sink received.
        /// </summary>
        internal void RaiseOnBeforeFileCommand(object sender, IDAttachManageEvents_BeforeFileCommandEvent e)
        {
            if (BeforeFileCommand != null)
                BeforeFileCommand(sender, e);
        }

        /// <summary>
        /// Raises OnLocalFileAdded; an exception thrown by a handler propagates back to the caller
        /// of this method.
        /// </summary>
        internal void RaiseOnOnLocalFileAdded(object sender, IDAttachManageEvents_OnLocalFileAddedEvent e)
        {
            if (OnLocalFileAdded != null)
                OnLocalFileAdded(sender, e);
        }

        /// <summary>
        /// Raises OnSelectChange for subscribers; with none attached, the event is dropped.
        /// </summary>
        internal void RaiseOnOnSelectChange(object sender, IDAttachManageEvents_OnSelectChangeEvent e)
        {
            if (OnSelectChange != null)
                OnSelectChange(sender, e);
        }

        /// <summary>
        /// Raises OnStatusChange; handlers can read StatusCode and StatusMessage on this control
        /// for the current values.
        /// </summary>
        internal void RaiseOnOnStatusChange(object sender, IDAttachManageEvents_OnStatusChangeEvent e)
        {
            if (OnStatusChange != null)
                OnStatusChange(sender, e);
        }

        /// <summary>
        /// Raises the default event AfterSaveToURL with the sender and arguments unchanged.
        /// </summary>
        internal void RaiseOnAfterSaveToURL(object sender, IDAttachManageEvents_AfterSaveToURLEvent e)
        {
            if (AfterSaveToURL != null)
                AfterSaveToURL(sender, e);
        }
        
        #endregion

        #region Fields 

        /// <summary>
        /// Typed COM interface of the hosted object. It is null until AttachInterfaces succeeds and
        /// is the value every forwarding member tests first.
        /// </summary>
        private IAttachManage ocx;
        /// <summary>
        /// Sink created in CreateSink. The field keeps a reference to it for as long as this
        /// control lives.
        /// </summary>
        private AxAttachManageEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection-point cookie from CreateSink; DetachSink needs it to disconnect the sink.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        #endregion
    }    
}
