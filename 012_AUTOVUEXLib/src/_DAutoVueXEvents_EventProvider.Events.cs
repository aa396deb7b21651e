/*
 * Implements the 22 events of _DAutoVueXEvents_Event explicitly on the event provider. Each add
 * accessor passes the subscriber's delegate to the add_ method of the same name, and each remove
 * accessor passes it to the matching remove_ method. Because these are explicit interface
 * implementations, they can be reached only through a _DAutoVueXEvents_Event reference, which is
 * how a += or -= on an AutoVueX variable arrives here. The accessors keep no delegate field of
 * their own, so all handler bookkeeping lives in the add_ and remove_ methods.
 */
namespace AUTOVUEXLib {
    
    
    // The events of _DAutoVueXEvents_Event, each handed to its add_ and remove_ method.
    internal sealed partial class _DAutoVueXEvents_EventProvider {
        
        /// <summary>
        /// A += on ModeChanged runs this add accessor, which calls add_ModeChanged with that
        /// delegate; a -= hands the delegate being removed to remove_ModeChanged.
        /// </summary>
        event _DAutoVueXEvents_ModeChangedEventHandler _DAutoVueXEvents_Event.ModeChanged { add { this.add_ModeChanged(value); } remove { this.remove_ModeChanged(value); } }
        event _DAutoVueXEvents_StatusChangedEventHandler _DAutoVueXEvents_Event.StatusChanged { add { this.add_StatusChanged(value); } remove { this.remove_StatusChanged(value); } }
        event _DAutoVueXEvents_HelpStringEventHandler _DAutoVueXEvents_Event.HelpString { add { this.add_HelpString(value); } remove { this.remove_HelpString(value); } }
        event _DAutoVueXEvents_ExtentsChangedEventHandler _DAutoVueXEvents_Event.ExtentsChanged { add { this.add_ExtentsChanged(value); } remove { this.remove_ExtentsChanged(value); } }
        event _DAutoVueXEvents_PageChangedEventHandler _DAutoVueXEvents_Event.PageChanged { add { this.add_PageChanged(value); } remove { this.remove_PageChanged(value); } }
        event _DAutoVueXEvents_RotateChangedEventHandler _DAutoVueXEvents_Event.RotateChanged { add { this.add_RotateChanged(value); } remove { this.remove_RotateChanged(value); } }
        event _DAutoVueXEvents_FlipChangedEventHandler _DAutoVueXEvents_Event.FlipChanged { add { this.add_FlipChanged(value); } remove { this.remove_FlipChanged(value); } }
        event _DAutoVueXEvents_BookmarkFiredEventHandler _DAutoVueXEvents_Event.BookmarkFired { add { this.add_BookmarkFired(value); } remove { this.remove_BookmarkFired(value); } }
        /// <summary>
        /// The left, right and middle button events all use the same one-line forwarding. A new
        /// event needs a declaration in _DAutoVueXEvents_Event, an accessor here and matching add_
        /// and remove_ methods, or the class does not compile.
        /// </summary>
        event _DAutoVueXEvents_OnLMButtonDownEventHandler _DAutoVueXEvents_Event.OnLMButtonDown { add { this.add_OnLMButtonDown(value); } remove { this.remove_OnLMButtonDown(value); } }
        event _DAutoVueXEvents_OnLMButtonUpEventHandler _DAutoVueXEvents_Event.OnLMButtonUp { add { this.add_OnLMButtonUp(value); } remove { this.remove_OnLMButtonUp(value); } }
        event _DAutoVueXEvents_OnLMButtonDblClkEventHandler _DAutoVueXEvents_Event.OnLMButtonDblClk { add { this.add_OnLMButtonDblClk(value); } remove { this.remove_OnLMButtonDblClk(value); } }
        event _DAutoVueXEvents_OnRMButtonDownEventHandler _DAutoVueXEvents_Event.OnRMButtonDown { add { this.add_OnRMButtonDown(value); } remove { this.remove_OnRMButtonDown(value); } }
        event _DAutoVueXEvents_OnRMButtonUpEventHandler _DAutoVueXEvents_Event.OnRMButtonUp { add { this.add_OnRMButtonUp(value); } remove { this.remove_OnRMButtonUp(value); } }
        event _DAutoVueXEvents_OnRMButtonDblClkEventHandler _DAutoVueXEvents_Event.OnRMButtonDblClk { add { this.add_OnRMButtonDblClk(value); } remove { this.remove_OnRMButtonDblClk(value); } }
        event _DAutoVueXEvents_OnMMButtonDownEventHandler _DAutoVueXEvents_Event.OnMMButtonDown { add { this.add_OnMMButtonDown(value); } remove { this.remove_OnMMButtonDown(value); } }
        event _DAutoVueXEvents_OnMMButtonUpEventHandler _DAutoVueXEvents_Event.OnMMButtonUp { add { this.add_OnMMButtonUp(value); } remove { this.remove_OnMMButtonUp(value); } }
        event _DAutoVueXEvents_OnMMButtonDblClkEventHandler _DAutoVueXEvents_Event.OnMMButtonDblClk { add { this.add_OnMMButtonDblClk(value); } remove { this.remove_OnMMButtonDblClk(value); } }
        /// <summary>
        /// OnMouseMove gets no filtering or throttling at this layer; each subscription is handed
        /// on exactly as given.
        /// </summary>
        event _DAutoVueXEvents_OnMouseMoveEventHandler _DAutoVueXEvents_Event.OnMouseMove { add { this.add_OnMouseMove(value); } remove { this.remove_OnMouseMove(value); } }
        event _DAutoVueXEvents_OnNewDocumentEventHandler _DAutoVueXEvents_Event.OnNewDocument { add { this.add_OnNewDocument(value); } remove { this.remove_OnNewDocument(value); } }
        event _DAutoVueXEvents_OnFileLoadProgressEventHandler _DAutoVueXEvents_Event.OnFileLoadProgress { add { this.add_OnFileLoadProgress(value); } remove { this.remove_OnFileLoadProgress(value); } }
        event _DAutoVueXEvents_CrossProbeEventEventHandler _DAutoVueXEvents_Event.CrossProbeEvent { add { this.add_CrossProbeEvent(value); } remove { this.remove_CrossProbeEvent(value); } }
        /// <summary>
        /// The names in the add_ and remove_ calls must match the event. If two events shared a
        /// delegate type, a mismatched name would wire a handler to the wrong event with no compile
        /// error.
        /// </summary>
        event _DAutoVueXEvents_BasefileHyperlinkEventEventHandler _DAutoVueXEvents_Event.BasefileHyperlinkEvent { add { this.add_BasefileHyperlinkEvent(value); } remove { this.remove_BasefileHyperlinkEvent(value); } }
    }
}
