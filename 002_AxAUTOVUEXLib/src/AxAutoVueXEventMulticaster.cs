/*
 * Receives callbacks through the _DAutoVueXEvents interface and forwards each one to the parent
 * control. Every method packs its arguments into a matching event-argument object and calls the
 * parent's corresponding RaiseOn method, passing the parent itself as the sender, so subscribers
 * see the control rather than this multicaster as the event source. The only state is the parent
 * reference fixed at construction; no method checks it, keeps event data or alters argument
 * values.
 */
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace AxAUTOVUEXLib {
    /// <summary>
    /// Every callback is virtual, so a subclass can override one to filter or replace it before or
    /// instead of forwarding it to the parent.
    /// </summary>
    public class AxAutoVueXEventMulticaster : AUTOVUEXLib._DAutoVueXEvents {
        /// <summary>
        /// Set once in the constructor and read by every callback; if it is null, each callback
        /// throws NullReferenceException on its forwarding call.
        /// </summary>
        private AxAutoVueX parent;
        
        public AxAutoVueXEventMulticaster(AxAutoVueX parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// The three arguments go into the event object in the order received; szArg2 is forwarded
        /// even when null or empty.
        /// </summary>
        public virtual void BasefileHyperlinkEvent(short nEventType, short nArg1, string szArg2) {
            parent.RaiseOnBasefileHyperlinkEvent(parent, new _DAutoVueXEvents_BasefileHyperlinkEventEvent(nEventType, nArg1, szArg2));
        }
        
        public virtual void CrossProbeEvent(short nEventType) {
            parent.RaiseOnCrossProbeEvent(parent, new _DAutoVueXEvents_CrossProbeEventEvent(nEventType));
        }
        
        /// <summary>
        /// The percent value is forwarded exactly as received; nothing here clamps it to a range
        /// such as 0 to 100.
        /// </summary>
        public virtual void OnFileLoadProgress(double percent) {
            parent.RaiseOnOnFileLoadProgress(parent, new _DAutoVueXEvents_OnFileLoadProgressEvent(percent));
        }
        
        public virtual void OnNewDocument(string szFileName) {
            parent.RaiseOnOnNewDocument(parent, new _DAutoVueXEvents_OnNewDocumentEvent(szFileName));
        }
        
        /// <summary>
        /// Both coordinates pass through unchanged. The mouse-button handlers below follow the same
        /// two-coordinate pattern and differ only in which Raise method and event type they use.
        /// </summary>
        public virtual void OnMouseMove(double xPos, double yPos) {
            parent.RaiseOnOnMouseMove(parent, new _DAutoVueXEvents_OnMouseMoveEvent(xPos, yPos));
        }
        
        public virtual void OnMMButtonDblClk(double xPos, double yPos) {
            parent.RaiseOnOnMMButtonDblClk(parent, new _DAutoVueXEvents_OnMMButtonDblClkEvent(xPos, yPos));
        }
        
        public virtual void OnMMButtonUp(double xPos, double yPos) {
            parent.RaiseOnOnMMButtonUp(parent, new _DAutoVueXEvents_OnMMButtonUpEvent(xPos, yPos));
        }
        
        public virtual void OnMMButtonDown(double xPos, double yPos) {
            parent.RaiseOnOnMMButtonDown(parent, new _DAutoVueXEvents_OnMMButtonDownEvent(xPos, yPos));
        }
        
        public virtual void OnRMButtonDblClk(double xPos, double yPos) {
            parent.RaiseOnOnRMButtonDblClk(parent, new _DAutoVueXEvents_OnRMButtonDblClkEvent(xPos, yPos));
        }
        
        public virtual void OnRMButtonUp(double xPos, double yPos) {
            parent.RaiseOnOnRMButtonUp(parent, new _DAutoVueXEvents_OnRMButtonUpEvent(xPos, yPos));
        }
        
        public virtual void OnRMButtonDown(double xPos, double yPos) {
            parent.RaiseOnOnRMButtonDown(parent, new _DAutoVueXEvents_OnRMButtonDownEvent(xPos, yPos));
        }
        
        public virtual void OnLMButtonDblClk(double xPos, double yPos) {
            parent.RaiseOnOnLMButtonDblClk(parent, new _DAutoVueXEvents_OnLMButtonDblClkEvent(xPos, yPos));
        }
        
        public virtual void OnLMButtonUp(double xPos, double yPos) {
            parent.RaiseOnOnLMButtonUp(parent, new _DAutoVueXEvents_OnLMButtonUpEvent(xPos, yPos));
        }
        
        public virtual void OnLMButtonDown(double xPos, double yPos) {
            parent.RaiseOnOnLMButtonDown(parent, new _DAutoVueXEvents_OnLMButtonDownEvent(xPos, yPos));
        }
        
        public virtual void BookmarkFired(string szFileName) {
            parent.RaiseOnBookmarkFired(parent, new _DAutoVueXEvents_BookmarkFiredEvent(szFileName));
        }
        
        public virtual void FlipChanged(short nNewFlip) {
            parent.RaiseOnFlipChanged(parent, new _DAutoVueXEvents_FlipChangedEvent(nNewFlip));
        }
        
        public virtual void RotateChanged(short nNewRotate) {
            parent.RaiseOnRotateChanged(parent, new _DAutoVueXEvents_RotateChangedEvent(nNewRotate));
        }
        
        public virtual void PageChanged(short nNewPage) {
            parent.RaiseOnPageChanged(parent, new _DAutoVueXEvents_PageChangedEvent(nNewPage));
        }
        
        /// <summary>
        /// The four extents are forwarded in the order min X, min Y, max X, max Y, with no check
        /// that each minimum lies below its maximum.
        /// </summary>
        public virtual void ExtentsChanged(double extMinX, double extMinY, double extMaxX, double extMaxY) {
            parent.RaiseOnExtentsChanged(parent, new _DAutoVueXEvents_ExtentsChangedEvent(extMinX, extMinY, extMaxX, extMaxY));
        }
        
        public virtual void HelpString(string szMsg) {
            parent.RaiseOnHelpString(parent, new _DAutoVueXEvents_HelpStringEvent(szMsg));
        }
        
        public virtual void StatusChanged(short nNewStatus) {
            parent.RaiseOnStatusChanged(parent, new _DAutoVueXEvents_StatusChangedEvent(nNewStatus));
        }
        
        /// <summary>
        /// Both modes are forwarded together, so a subscriber receives the old and new value of one
        /// transition in a single event object.
        /// </summary>
        public virtual void ModeChanged(short nOldMode, short nNewMode) {
            parent.RaiseOnModeChanged(parent, new _DAutoVueXEvents_ModeChangedEvent(nOldMode, nNewMode));
        }
    }
}
