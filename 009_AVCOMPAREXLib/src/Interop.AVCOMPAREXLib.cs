/*
 * Declares the managed interop types for a COM control. AvCompareXClass has no managed bodies, so
 * the runtime carries out each of its properties and methods as a call into the COM object. Calls
 * coming back from the control arrive at _DAvCompareXEvents_SinkHelper. The sink passes each
 * callback on to the delegate stored for it. The two classes are tied together only by the handler
 * types: the six events on AvCompareXClass and the six delegate fields on the sink use the same
 * delegate types and argument lists. The sink holds no state beyond those fields and an int
 * cookie, and it passes nothing on until a delegate is assigned.
 */
namespace AVCOMPAREXLib
{
    /// <summary>
    /// Suppresses the generated class interface, so COM callers see this object only through
    /// _DAvCompareXEvents, the interface that AvCompareXClass names as its event source further
    /// down.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DAvCompareXEvents_SinkHelper : _DAvCompareXEvents
    {
        /// <summary>
        /// There is one public delegate field per callback method. Any holder of the instance may
        /// assign, combine or clear them, and whatever a field holds at the moment of a callback is
        /// what runs. Each field is typed with the same handler type as the matching event on
        /// AvCompareXClass.
        /// </summary>
        public _DAvCompareXEvents_FlipChangedEventHandler m_FlipChangedDelegate;
        public _DAvCompareXEvents_RotateChangedEventHandler m_RotateChangedDelegate;
        public _DAvCompareXEvents_PageChangedEventHandler m_PageChangedDelegate;
        /// <summary>
        /// The only field whose delegate takes more than one argument: four doubles, passed on by
        /// ExtentsChanged below.
        /// </summary>
        public _DAvCompareXEvents_ExtentsChangedEventHandler m_ExtentsChangedDelegate;
        /// <summary>
        /// The only field whose delegate takes a reference-type argument; HelpString passes a
        /// string through it without looking at it.
        /// </summary>
        public _DAvCompareXEvents_HelpStringEventHandler m_HelpStringDelegate;
        public _DAvCompareXEvents_StatusChangedEventHandler m_StatusChangedDelegate;
        /// <summary>
        /// Named as a connection cookie. Within this class it is only set to 0 in the constructor
        /// and never read, so its meaning comes entirely from whoever assigns it later.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Passes the new flip value on unchanged. With no delegate assigned, the call is dropped
        /// and the value is not kept anywhere. A handler attached later therefore never learns of
        /// earlier changes and should read the Flip property if it needs the current state.
        /// </summary>
        public void FlipChanged(short nNewFlip)
        {
            // This null test makes a callback with no subscriber a no-op; invoking the null field
            // directly would throw NullReferenceException back into the calling control.
            if (m_FlipChangedDelegate != null)
            {
                // A combined delegate runs its handlers in the order they were added. If one
                // throws, the later ones do not run and the exception leaves this method toward
                // the caller.
                m_FlipChangedDelegate(nNewFlip);
                return;
            }
        }
        /// <summary>
        /// Same shape as FlipChanged: the short rotation value goes to m_RotateChangedDelegate as
        /// given, with no range check. For example, if the control reports 90, every attached
        /// handler receives 90.
        /// </summary>
        public void RotateChanged(short nNewRotate)
        {
            // A null field means nobody listens for rotation changes; the value is then discarded
            // without error.
            if (m_RotateChangedDelegate != null)
            {
                // The delegate is read from the field once at this point, so a handler removed by
                // another thread just before the test may still be called.
                m_RotateChangedDelegate(nNewRotate);
                return;
            }
        }
        /// <summary>
        /// Passes the short page value straight on. This code keeps no page number of its own, so
        /// the Page property on the control stays the place to read the current page.
        /// </summary>
        public void PageChanged(short nNewPage)
        {
            // With no page handler, the notification is lost; nothing queues it for a handler
            // added later.
            if (m_PageChangedDelegate != null)
            {
                // Handlers run on whatever thread the callback arrives on, because this method
                // adds no dispatching of its own.
                m_PageChangedDelegate(nNewPage);
                return;
            }
        }
        /// <summary>
        /// Takes the four extent values in the order min X, min Y, max X, max Y and passes them on
        /// in that same order. All four are double, so swapping two here would compile and quietly
        /// hand handlers transposed coordinates. For example, (0, 0, 100, 50) would become (0, 100,
        /// 0, 50) if the second and third arguments were exchanged.
        /// </summary>
        public void ExtentsChanged(double ExtMinX, double ExtMinY, double ExtMaxX, double ExtMaxY)
        {
            // When no handler is set, the four values are dropped; they are not written to the
            // ExtMinX to ExtMaxY properties by this code.
            if (m_ExtentsChangedDelegate != null)
            {
                // No check such as min below max is made here. Reversed or NaN extents reach
                // handlers exactly as the control sent them.
                m_ExtentsChangedDelegate(ExtMinX, ExtMinY, ExtMaxX, ExtMaxY);
                return;
            }
        }
        /// <summary>
        /// Passes a message string on without checking it. Handlers must cope with empty text or
        /// null, since neither is filtered here.
        /// </summary>
        public void HelpString(string szMsg)
        {
            // An unassigned help handler turns the call into a no-op; the text is not buffered.
            if (m_HelpStringDelegate != null)
            {
                // The same string reference received from the callback is handed to the delegate;
                // this method neither trims nor formats it.
                m_HelpStringDelegate(szMsg);
                return;
            }
        }
        /// <summary>
        /// Passes the short status value on as received. No mapping of status numbers to meanings
        /// exists in this code, so handlers interpret the raw value.
        /// </summary>
        public void StatusChanged(short nNewStatus)
        {
            // Without a status handler, status changes are discarded silently.
            if (m_StatusChangedDelegate != null)
            {
                // An exception thrown by a status handler propagates out of this method just as it
                // would for the other callbacks.
                m_StatusChangedDelegate(nNewStatus);
                return;
            }
        }

        /// <summary>
        /// Sets each field explicitly to the value the runtime would give a new object anyway. A
        /// fresh sink therefore has cookie 0, and every callback is a no-op until a delegate field
        /// is assigned.
        /// </summary>
        internal _DAvCompareXEvents_SinkHelper()
        {
            // The cookie starts at 0 and this class never changes it afterwards.
            m_dwCookie = 0;
            m_FlipChangedDelegate = null;
            m_RotateChangedDelegate = null;
            m_PageChangedDelegate = null;
            m_ExtentsChangedDelegate = null;
            m_HelpStringDelegate = null;
            m_StatusChangedDelegate = null;
        }
    }



    /// <summary>
    /// FCanCreate and FControl mark the type in its type library as creatable and as a control.
    /// GuidAttribute supplies the class identifier that ComImport uses to activate the COM object
    /// when managed code creates an instance with new.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [global::System.Runtime.InteropServices.GuidAttribute("CF1DAA9D-4300-11D5-B7EC-00E0291BF403")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("AVCOMPAREXLib._DAvCompareXEvents\0\0")]
    [global::System.Runtime.InteropServices.ComImport()]
    public class AvCompareXClass : AVCOMPAREXLib._DAvCompareX, AVCOMPAREXLib.AvCompareX, AVCOMPAREXLib._DAvCompareXEvents_Event
    {
        /// <summary>
        /// DispIdAttribute gives the dispatch identifier for this member. Members from File1
        /// through SetLicenseFilePath run from 1 to 46 in declaration order, with properties first
        /// and methods after them.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern string File1 {
            // InternalCall together with MethodCodeType.Runtime means the accessor has no IL body,
            // and the runtime provides the implementation by calling into the COM object. The same
            // pair appears on every accessor and method that follows.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// A second string property declared exactly like File1; only its dispatch id, 2, tells the
        /// two apart.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern string File2 {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Dispatch ids 3 to 7 are five bool properties with identical get and set declarations,
        /// each read from and written to the control directly.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern bool ShowMainToolBar {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern bool ShowAuxiToolBar {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern bool ShowStatusBar {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern bool ShowScrollBar {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern bool EnablePopupMenu {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Exposed as an unsigned 32-bit integer. No layout for the value is defined in this code,
        /// so callers pass the raw number through unchanged.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern uint CtlBgColor {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Rotate, Flip and Page are short values, the same type that RotateChanged, FlipChanged
        /// and PageChanged deliver. A handler's argument can therefore be compared directly with
        /// the property without conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern short Rotate {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Setting this property goes straight to the control. Any FlipChanged notification comes
        /// back only through the event path, not from this setter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern short Flip {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Declared as short, so page values outside -32768 to 32767 cannot be expressed through
        /// this property.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern short Page {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Another short value passed to the control unchanged; this code defines no named
        /// constants for it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern short ZoomType {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Dispatch ids 13 to 16 hold the four extent coordinates as doubles, in the same min X,
        /// min Y, max X, max Y order in which ExtentsChanged reports them.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern double ExtMinX {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern double ExtMinY {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern double ExtMaxX {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern double ExtMaxY {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Ids 17 to 19 are three bool properties declared the same way as the toolbar switches
        /// above.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern bool ViewAdditions {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual extern bool ViewDeletions {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(19)]
        public virtual extern bool ViewUnchanged {
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Each extern event gets add and remove accessors supplied by the runtime for
        /// _DAvCompareXEvents_Event. The handler type of each event is the one held by the matching
        /// m_ delegate field on the sink.
        /// </summary>
        public virtual extern event _DAvCompareXEvents_FlipChangedEventHandler FlipChanged;
        
        public virtual extern event _DAvCompareXEvents_RotateChangedEventHandler RotateChanged;
        
        public virtual extern event _DAvCompareXEvents_PageChangedEventHandler PageChanged;
        
        /// <summary>
        /// The only event with four arguments; its handler receives the extents in min X, min Y,
        /// max X, max Y order.
        /// </summary>
        public virtual extern event _DAvCompareXEvents_ExtentsChangedEventHandler ExtentsChanged;
        
        /// <summary>
        /// The only event carrying a string; handlers get exactly what HelpString on the sink
        /// passes on.
        /// </summary>
        public virtual extern event _DAvCompareXEvents_HelpStringEventHandler HelpString;
        
        public virtual extern event _DAvCompareXEvents_StatusChangedEventHandler StatusChanged;
        
        /// <summary>
        /// The methods add PreserveSig to InternalCall, so the runtime keeps their declared
        /// signatures instead of rewriting them around an HRESULT; the property accessors above do
        /// not carry it. ZoomFit through ZoomFullResolution take no arguments.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern void ZoomFit();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        public virtual extern void ZoomPrevious();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        public virtual extern void ZoomWidth();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        public virtual extern void ZoomHeight();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        public virtual extern void ZoomFullResolution();
        
        /// <summary>
        /// Takes the factor as a double with no range check on the managed side. Zero, negative or
        /// NaN values go to the control as given.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern void ZoomFactor(double factor);
        
        /// <summary>
        /// Its single bool argument is the only input. PrintPreview and Print share this shape,
        /// with dispatch ids 26 and 27.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        public virtual extern void PrintPreview(bool bDirectPreview);
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(27)]
        public virtual extern void Print(bool bDirectPrint);
        
        /// <summary>
        /// PageNext, PagePrevious and PageSelect take no page number. The page is changed relative
        /// to the current one or chosen by the control, and the Page property reflects the result.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(28)]
        public virtual extern void PageNext();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(29)]
        public virtual extern void PagePrevious();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(30)]
        public virtual extern void PageSelect();
        
        /// <summary>
        /// The four SetContrast methods take no argument, so contrast is set only by choosing one
        /// of them. GetContrast is the read side.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        public virtual extern void SetContrastLight();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(32)]
        public virtual extern void SetContrastDark();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(33)]
        public virtual extern void SetContrastNormal();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(34)]
        public virtual extern void SetContrastDarkest();
        
        /// <summary>
        /// Returns an int. It and SetLicenseFilePath are the only methods here that produce a
        /// value.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(35)]
        public virtual extern int GetContrast();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(36)]
        public virtual extern void SetAntiAlias();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(37)]
        public virtual extern void InvertImage();
        
        /// <summary>
        /// Four argument-less tile-mode methods with consecutive dispatch ids 38 to 41; the names
        /// are used exactly as declared.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(38)]
        public virtual extern void TileModeAutomatic();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(39)]
        public virtual extern void TileModePaparSpace();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(40)]
        public virtual extern void TileModeModelSpace();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(41)]
        public virtual extern void TileModeNoViewPorts();
        
        /// <summary>
        /// Four argument-less methods, ids 42 to 45, each opening a dialog on the control's side;
        /// none returns the user's choice to the caller.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(42)]
        public virtual extern void ShowLayersDlg();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(43)]
        public virtual extern void ShowBlocksDlg();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(44)]
        public virtual extern void ShowNamedViewsDlg();
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(45)]
        public virtual extern void ShowXRefDlg();
        
        /// <summary>
        /// ((int)(46)) is just the value 46, continuing the sequence after ShowXRefDlg at 45.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(((int)(46)))]
        public virtual extern bool SetLicenseFilePath([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string sLicPath);
        
        /// <summary>
        /// The only member whose dispatch id is negative, outside the 1 to 46 run used by every
        /// other member.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();
    }
}
