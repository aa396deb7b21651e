using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace AxAUTOVUEXLib {
    /// <summary>
    /// Receives the viewer control's event callbacks through the _DAutoVueXEvents interface and
    /// re-raises each one on the wrapper control. Every method does the same two steps: it packs
    /// the arguments into the matching event object, then calls the wrapper's raise method.
    /// </summary>
    public class AxAutoVueXEventMulticaster : AUTOVUEXLib._DAutoVueXEvents {
        /// <summary>
        /// Set once in the constructor and never checked for null. A null parent makes every
        /// callback throw NullReferenceException.
        /// </summary>
        private AxAutoVueX parent;
        
        public AxAutoVueXEventMulticaster(AxAutoVueX parent) {
            this.parent = parent;
        }
        
        public virtual void BasefileHyperlinkEvent(short nEventType, short nArg1, string szArg2) {
            _DAutoVueXEvents_BasefileHyperlinkEventEvent e = new _DAutoVueXEvents_BasefileHyperlinkEventEvent(nEventType, nArg1, szArg2);
            // The wrapper, not this multicaster, is passed as sender, so handlers see the control
            // they subscribed to.
            parent.RaiseOnBasefileHyperlinkEvent(parent, e);
        }
        
        public virtual void CrossProbeEvent(short nEventType) {
            _DAutoVueXEvents_CrossProbeEventEvent e = new _DAutoVueXEvents_CrossProbeEventEvent(nEventType);
            parent.RaiseOnCrossProbeEvent(parent, e);
        }
        
        /// <summary>
        /// The percent value is forwarded as received. Nothing here clamps it to a range.
        /// </summary>
        public virtual void OnFileLoadProgress(double percent) {
            _DAutoVueXEvents_OnFileLoadProgressEvent e = new _DAutoVueXEvents_OnFileLoadProgressEvent(percent);
            parent.RaiseOnOnFileLoadProgress(parent, e);
        }
        
        /// <summary>
        /// String arguments, including a null or empty file name, are passed through unchanged.
        /// </summary>
        public virtual void OnNewDocument(string szFileName) {
            _DAutoVueXEvents_OnNewDocumentEvent e = new _DAutoVueXEvents_OnNewDocumentEvent(szFileName);
            parent.RaiseOnOnNewDocument(parent, e);
        }
        
        public virtual void OnMouseMove(double xPos, double yPos) {
            _DAutoVueXEvents_OnMouseMoveEvent e = new _DAutoVueXEvents_OnMouseMoveEvent(xPos, yPos);
            parent.RaiseOnOnMouseMove(parent, e);
        }
        
        public virtual void OnMMButtonDblClk(double xPos, double yPos) {
            _DAutoVueXEvents_OnMMButtonDblClkEvent e = new _DAutoVueXEvents_OnMMButtonDblClkEvent(xPos, yPos);
            parent.RaiseOnOnMMButtonDblClk(parent, e);
        }
        
        public virtual void OnMMButtonUp(double xPos, double yPos) {
            _DAutoVueXEvents_OnMMButtonUpEvent e = new _DAutoVueXEvents_OnMMButtonUpEvent(xPos, yPos);
            parent.RaiseOnOnMMButtonUp(parent, e);
        }
        
        public virtual void OnMMButtonDown(double xPos, double yPos) {
            _DAutoVueXEvents_OnMMButtonDownEvent e = new _DAutoVueXEvents_OnMMButtonDownEvent(xPos, yPos);
            parent.RaiseOnOnMMButtonDown(parent, e);
        }
        
        public virtual void OnRMButtonDblClk(double xPos, double yPos) {
            _DAutoVueXEvents_OnRMButtonDblClkEvent e = new _DAutoVueXEvents_OnRMButtonDblClkEvent(xPos, yPos);
            parent.RaiseOnOnRMButtonDblClk(parent, e);
        }
        
        public virtual void OnRMButtonUp(double xPos, double yPos) {
            _DAutoVueXEvents_OnRMButtonUpEvent e = new _DAutoVueXEvents_OnRMButtonUpEvent(xPos, yPos);
            parent.RaiseOnOnRMButtonUp(parent, e);
        }
        
        public virtual void OnRMButtonDown(double xPos, double yPos) {
            _DAutoVueXEvents_OnRMButtonDownEvent e = new _DAutoVueXEvents_OnRMButtonDownEvent(xPos, yPos);
            parent.RaiseOnOnRMButtonDown(parent, e);
        }
        
        public virtual void OnLMButtonDblClk(double xPos, double yPos) {
            _DAutoVueXEvents_OnLMButtonDblClkEvent e = new _DAutoVueXEvents_OnLMButtonDblClkEvent(xPos, yPos);
            parent.RaiseOnOnLMButtonDblClk(parent, e);
        }
        
        public virtual void OnLMButtonUp(double xPos, double yPos) {
            _DAutoVueXEvents_OnLMButtonUpEvent e = new _DAutoVueXEvents_OnLMButtonUpEvent(xPos, yPos);
            parent.RaiseOnOnLMButtonUp(parent, e);
        }
        
        public virtual void OnLMButtonDown(double xPos, double yPos) {
            _DAutoVueXEvents_OnLMButtonDownEvent e = new _DAutoVueXEvents_OnLMButtonDownEvent(xPos, yPos);
            parent.RaiseOnOnLMButtonDown(parent, e);
        }
        
        public virtual void BookmarkFired(string szFileName) {
            _DAutoVueXEvents_BookmarkFiredEvent e = new _DAutoVueXEvents_BookmarkFiredEvent(szFileName);
            parent.RaiseOnBookmarkFired(parent, e);
        }
        
        public virtual void FlipChanged(short nNewFlip) {
            _DAutoVueXEvents_FlipChangedEvent e = new _DAutoVueXEvents_FlipChangedEvent(nNewFlip);
            parent.RaiseOnFlipChanged(parent, e);
        }
        
        public virtual void RotateChanged(short nNewRotate) {
            _DAutoVueXEvents_RotateChangedEvent e = new _DAutoVueXEvents_RotateChangedEvent(nNewRotate);
            parent.RaiseOnRotateChanged(parent, e);
        }
        
        public virtual void PageChanged(short nNewPage) {
            _DAutoVueXEvents_PageChangedEvent e = new _DAutoVueXEvents_PageChangedEvent(nNewPage);
            parent.RaiseOnPageChanged(parent, e);
        }
        
        /// <summary>
        /// The arguments must stay in the order min X, min Y, max X, max Y. Swapping them would
        /// silently give handlers a mirrored or inverted extent, since no check compares min with
        /// max.
        /// </summary>
        public virtual void ExtentsChanged(double extMinX, double extMinY, double extMaxX, double extMaxY) {
            _DAutoVueXEvents_ExtentsChangedEvent e = new _DAutoVueXEvents_ExtentsChangedEvent(extMinX, extMinY, extMaxX, extMaxY);
            parent.RaiseOnExtentsChanged(parent, e);
        }
        
        public virtual void HelpString(string szMsg) {
            _DAutoVueXEvents_HelpStringEvent e = new _DAutoVueXEvents_HelpStringEvent(szMsg);
            parent.RaiseOnHelpString(parent, e);
        }
        
        public virtual void StatusChanged(short nNewStatus) {
            _DAutoVueXEvents_StatusChangedEvent e = new _DAutoVueXEvents_StatusChangedEvent(nNewStatus);
            parent.RaiseOnStatusChanged(parent, e);
        }
        
        /// <summary>
        /// The old mode comes before the new mode, matching the event object's constructor order.
        /// </summary>
        public virtual void ModeChanged(short nOldMode, short nNewMode) {
            _DAutoVueXEvents_ModeChangedEvent e = new _DAutoVueXEvents_ModeChangedEvent(nOldMode, nNewMode);
            parent.RaiseOnModeChanged(parent, e);
        }
    }
}
