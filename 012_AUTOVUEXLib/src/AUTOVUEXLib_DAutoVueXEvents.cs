/*
 * Declares the callback contract a COM control uses to report events to managed code, plus one
 * delegate type per event. The interface is dispatch-only, so the control reaches a sink by
 * calling IDispatch with the numeric ids given here. Each delegate's parameter list copies the
 * matching interface method exactly, so a sink implementing the interface can hand each call,
 * argument for argument, to a handler of that delegate type. No state is shared and no call order
 * is required by this code.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AUTOVUEXLib
{
    /// <summary>
    /// Dispatch-only COM import: the runtime supplies no managed bodies, and the Guid must match
    /// the interface id the control expects, or a sink built on it will not be accepted.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("B6FCC214-D303-11D1-BC6C-0000C078797F")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DAutoVueXEvents
    {
        /// <summary>
        /// Calls arrive by DispId rather than by name or declaration order, so these numbers are
        /// the binding; renumbering or swapping two ids silently routes events to the wrong method.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ModeChanged(short nOldMode, short nNewMode);
        /// <summary>
        /// PreserveSig keeps the declared signature as is, and InternalCall marks a method with no
        /// managed body; every member of the interface carries both.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void StatusChanged(short nNewStatus);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void HelpString([MarshalAs(UnmanagedType.BStr)] string szMsg);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void ExtentsChanged(double ExtMinX, double ExtMinY, double ExtMaxX, double ExtMaxY);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void PageChanged(short nNewPage);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        void RotateChanged(short nNewRotate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        void FlipChanged(short nNewFlip);
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BookmarkFired([MarshalAs(UnmanagedType.BStr)] string szFileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        void OnLMButtonDown(double xPos, double yPos);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        void OnLMButtonUp(double xPos, double yPos);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        void OnLMButtonDblClk(double xPos, double yPos);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        void OnRMButtonDown(double xPos, double yPos);
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnRMButtonUp(double xPos, double yPos);
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnRMButtonDblClk(double xPos, double yPos);
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMMButtonDown(double xPos, double yPos);
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMMButtonUp(double xPos, double yPos);
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMMButtonDblClk(double xPos, double yPos);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        void OnMouseMove(double xPos, double yPos);
        [DispId(19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnNewDocument([MarshalAs(UnmanagedType.BStr)] string szFileName);
        [DispId(20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnFileLoadProgress(double percent);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(21)]
        void CrossProbeEvent(short nEventType);
        /// <summary>
        /// The only event here that mixes types: two shorts followed by a BSTR string, whose
        /// meaning this code leaves to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(22)]
        void BasefileHyperlinkEvent(short nEventType, short nArg1, [MarshalAs(UnmanagedType.BStr)] string szArg2);
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of what the assembly exposes to COM; each one
    /// exists only for managed handlers and mirrors one interface method.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_BasefileHyperlinkEventEventHandler(short nEventType, short nArg1, [MarshalAs(UnmanagedType.BStr)] string szArg2);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_BookmarkFiredEventHandler([MarshalAs(UnmanagedType.BStr)] string szFileName);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_CrossProbeEventEventHandler(short nEventType);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_ExtentsChangedEventHandler(double ExtMinX, double ExtMinY, double ExtMaxX, double ExtMaxY);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_FlipChangedEventHandler(short nNewFlip);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_HelpStringEventHandler([MarshalAs(UnmanagedType.BStr)] string szMsg);

    /// <summary>
    /// Unlike the other single-value change events, this one passes both the old and the new mode.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_ModeChangedEventHandler(short nOldMode, short nNewMode);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnFileLoadProgressEventHandler(double percent);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnLMButtonDblClkEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnLMButtonDownEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnLMButtonUpEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnMMButtonDblClkEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnMMButtonDownEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnMMButtonUpEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnMouseMoveEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnNewDocumentEventHandler([MarshalAs(UnmanagedType.BStr)] string szFileName);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnRMButtonDblClkEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnRMButtonDownEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_OnRMButtonUpEventHandler(double xPos, double yPos);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_PageChangedEventHandler(short nNewPage);

    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_RotateChangedEventHandler(short nNewRotate);

    /// <summary>
    /// Any change to an interface method's parameters must be repeated in its delegate here, or
    /// handlers can no longer be called with the event's arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DAutoVueXEvents_StatusChangedEventHandler(short nNewStatus);
}
