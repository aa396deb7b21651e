/*
 * Presents the COM source interface _DAutoVueXEvents as ordinary .NET events on the AutoVueX
 * interface. ComEventInterface links the event interface to that source interface and to
 * _DAutoVueXEvents_EventProvider, which the runtime uses to run subscriptions made on a COM
 * object. AutoVueX joins the method interface _DAutoVueX with these events, and CoClass lets C#
 * code write new AutoVueX() to create an AutoVueXClass instance.
 */
using System.Runtime.InteropServices;

namespace AUTOVUEXLib
{
    /// <summary>
    /// ComVisible(false) keeps this managed-only event view from being exported to COM, and FHidden
    /// marks it hidden in type library browsers.
    /// </summary>
    [ComEventInterface(typeof(_DAutoVueXEvents), typeof(_DAutoVueXEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DAutoVueXEvents_Event
    {
        event _DAutoVueXEvents_ModeChangedEventHandler ModeChanged;
        event _DAutoVueXEvents_StatusChangedEventHandler StatusChanged;
        event _DAutoVueXEvents_HelpStringEventHandler HelpString;
        event _DAutoVueXEvents_ExtentsChangedEventHandler ExtentsChanged;
        event _DAutoVueXEvents_PageChangedEventHandler PageChanged;
        event _DAutoVueXEvents_RotateChangedEventHandler RotateChanged;
        event _DAutoVueXEvents_FlipChangedEventHandler FlipChanged;
        event _DAutoVueXEvents_BookmarkFiredEventHandler BookmarkFired;
        event _DAutoVueXEvents_OnLMButtonDownEventHandler OnLMButtonDown;
        event _DAutoVueXEvents_OnLMButtonUpEventHandler OnLMButtonUp;
        event _DAutoVueXEvents_OnLMButtonDblClkEventHandler OnLMButtonDblClk;
        event _DAutoVueXEvents_OnRMButtonDownEventHandler OnRMButtonDown;
        event _DAutoVueXEvents_OnRMButtonUpEventHandler OnRMButtonUp;
        event _DAutoVueXEvents_OnRMButtonDblClkEventHandler OnRMButtonDblClk;
        event _DAutoVueXEvents_OnMMButtonDownEventHandler OnMMButtonDown;
        event _DAutoVueXEvents_OnMMButtonUpEventHandler OnMMButtonUp;
        event _DAutoVueXEvents_OnMMButtonDblClkEventHandler OnMMButtonDblClk;
        event _DAutoVueXEvents_OnMouseMoveEventHandler OnMouseMove;
        event _DAutoVueXEvents_OnNewDocumentEventHandler OnNewDocument;
        event _DAutoVueXEvents_OnFileLoadProgressEventHandler OnFileLoadProgress;
        event _DAutoVueXEvents_CrossProbeEventEventHandler CrossProbeEvent;
        event _DAutoVueXEvents_BasefileHyperlinkEventEventHandler BasefileHyperlinkEvent;
    }

    /// <summary>
    /// ComImport with this GUID means the interface has no managed implementation; its calls go to
    /// the COM object that answers for this interface identifier.
    /// </summary>
    [Guid("B6FCC213-D303-11D1-BC6C-0000C078797F")]
    [CoClass(typeof(AutoVueXClass))]
    [ComImport]
    public interface AutoVueX : _DAutoVueX, _DAutoVueXEvents_Event
    {
    }
}
