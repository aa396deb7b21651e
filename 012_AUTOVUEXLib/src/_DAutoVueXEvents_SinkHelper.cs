/*
 * Receives the notifications defined by the _DAutoVueXEvents interface and hands each one on to a
 * handler delegate stored in a public field. Each of the 22 interface methods has its own delegate
 * field, and a method does nothing while its field is null. When a field is set, the method passes
 * its arguments to that delegate unchanged and in the same order. Code in this assembly creates
 * the sink through the internal constructor, which starts every delegate field at null and
 * m_dwCookie at zero. The ClassInterfaceType.None attribute on the class stops COM interop from
 * generating a class interface, so COM sees only the interfaces the class implements.
 */
namespace AUTOVUEXLib {
    
    
    /// <summary>
    ///_DAutoVueXEvents_SinkHelper用于管理“_DAutoVueXEvents”的接收
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DAutoVueXEvents_SinkHelper : _DAutoVueXEvents {
        
        /// <summary>
        /// Each m_…Delegate field belongs to the interface method with the matching name and is
        /// read only by that method. Because the fields are public delegates, assigning one
        /// replaces every handler already stored there, while combining with += adds a handler to
        /// those already attached.
        /// </summary>
        public _DAutoVueXEvents_BasefileHyperlinkEventEventHandler m_BasefileHyperlinkEventDelegate;

        public _DAutoVueXEvents_CrossProbeEventEventHandler m_CrossProbeEventDelegate;

        public _DAutoVueXEvents_OnFileLoadProgressEventHandler m_OnFileLoadProgressDelegate;

        public _DAutoVueXEvents_OnNewDocumentEventHandler m_OnNewDocumentDelegate;

        public _DAutoVueXEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;

        public _DAutoVueXEvents_OnMMButtonDblClkEventHandler m_OnMMButtonDblClkDelegate;

        public _DAutoVueXEvents_OnMMButtonUpEventHandler m_OnMMButtonUpDelegate;

        public _DAutoVueXEvents_OnMMButtonDownEventHandler m_OnMMButtonDownDelegate;

        public _DAutoVueXEvents_OnRMButtonDblClkEventHandler m_OnRMButtonDblClkDelegate;

        public _DAutoVueXEvents_OnRMButtonUpEventHandler m_OnRMButtonUpDelegate;

        public _DAutoVueXEvents_OnRMButtonDownEventHandler m_OnRMButtonDownDelegate;

        public _DAutoVueXEvents_OnLMButtonDblClkEventHandler m_OnLMButtonDblClkDelegate;

        public _DAutoVueXEvents_OnLMButtonUpEventHandler m_OnLMButtonUpDelegate;

        public _DAutoVueXEvents_OnLMButtonDownEventHandler m_OnLMButtonDownDelegate;

        public _DAutoVueXEvents_BookmarkFiredEventHandler m_BookmarkFiredDelegate;

        public _DAutoVueXEvents_FlipChangedEventHandler m_FlipChangedDelegate;

        public _DAutoVueXEvents_RotateChangedEventHandler m_RotateChangedDelegate;

        public _DAutoVueXEvents_PageChangedEventHandler m_PageChangedDelegate;

        public _DAutoVueXEvents_ExtentsChangedEventHandler m_ExtentsChangedDelegate;

        public _DAutoVueXEvents_HelpStringEventHandler m_HelpStringDelegate;

        public _DAutoVueXEvents_StatusChangedEventHandler m_StatusChangedDelegate;

        public _DAutoVueXEvents_ModeChangedEventHandler m_ModeChangedDelegate;

        /// <summary>
        /// Integer slot that the constructor sets to zero; no other member of this class reads or
        /// changes it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Every forwarding method below follows this pattern: test the field for null, then invoke
        /// it. If no handler is attached, the event is dropped without error. If a handler throws,
        /// the exception passes out of this method to whoever invoked the interface method.
        /// </summary>
        public void BasefileHyperlinkEvent(short nEventType, short nArg1, string szArg2) {
            if ((this.m_BasefileHyperlinkEventDelegate != null)) {
                // When the field holds a multicast delegate, its handlers run in the order they
                // were combined, each receiving the same three arguments.
                this.m_BasefileHyperlinkEventDelegate(nEventType, nArg1, szArg2);
            }
        }
        
        public void CrossProbeEvent(short nEventType) {
            if ((this.m_CrossProbeEventDelegate != null)) {
                this.m_CrossProbeEventDelegate(nEventType);
            }
        }
        
        /// <summary>
        /// The percent value is passed through as a double with no range check or rounding, so a
        /// handler sees exactly the number the caller supplied.
        /// </summary>
        public void OnFileLoadProgress(double percent) {
            if ((this.m_OnFileLoadProgressDelegate != null)) {
                this.m_OnFileLoadProgressDelegate(percent);
            }
        }
        
        public void OnNewDocument(string szFileName) {
            if ((this.m_OnNewDocumentDelegate != null)) {
                this.m_OnNewDocumentDelegate(szFileName);
            }
        }
        
        /// <summary>
        /// Each mouse method below (move, and down, up and double-click for the LM, MM and RM
        /// buttons) has its own field. Subscribing to one of them does not deliver the others, for
        /// example OnLMButtonUp alone gives no OnLMButtonDown calls.
        /// </summary>
        public void OnMouseMove(double xPos, double yPos) {
            if ((this.m_OnMouseMoveDelegate != null)) {
                this.m_OnMouseMoveDelegate(xPos, yPos);
            }
        }
        
        public void OnMMButtonDblClk(double xPos, double yPos) {
            if ((this.m_OnMMButtonDblClkDelegate != null)) {
                this.m_OnMMButtonDblClkDelegate(xPos, yPos);
            }
        }
        
        public void OnMMButtonUp(double xPos, double yPos) {
            if ((this.m_OnMMButtonUpDelegate != null)) {
                this.m_OnMMButtonUpDelegate(xPos, yPos);
            }
        }
        
        public void OnMMButtonDown(double xPos, double yPos) {
            if ((this.m_OnMMButtonDownDelegate != null)) {
                this.m_OnMMButtonDownDelegate(xPos, yPos);
            }
        }
        
        public void OnRMButtonDblClk(double xPos, double yPos) {
            if ((this.m_OnRMButtonDblClkDelegate != null)) {
                this.m_OnRMButtonDblClkDelegate(xPos, yPos);
            }
        }
        
        public void OnRMButtonUp(double xPos, double yPos) {
            if ((this.m_OnRMButtonUpDelegate != null)) {
                this.m_OnRMButtonUpDelegate(xPos, yPos);
            }
        }
        
        public void OnRMButtonDown(double xPos, double yPos) {
            if ((this.m_OnRMButtonDownDelegate != null)) {
                this.m_OnRMButtonDownDelegate(xPos, yPos);
            }
        }
        
        public void OnLMButtonDblClk(double xPos, double yPos) {
            if ((this.m_OnLMButtonDblClkDelegate != null)) {
                this.m_OnLMButtonDblClkDelegate(xPos, yPos);
            }
        }
        
        public void OnLMButtonUp(double xPos, double yPos) {
            if ((this.m_OnLMButtonUpDelegate != null)) {
                this.m_OnLMButtonUpDelegate(xPos, yPos);
            }
        }
        
        public void OnLMButtonDown(double xPos, double yPos) {
            if ((this.m_OnLMButtonDownDelegate != null)) {
                this.m_OnLMButtonDownDelegate(xPos, yPos);
            }
        }
        
        public void BookmarkFired(string szFileName) {
            if ((this.m_BookmarkFiredDelegate != null)) {
                this.m_BookmarkFiredDelegate(szFileName);
            }
        }
        
        /// <summary>
        /// The flip, rotate, page and status methods each forward one short value unchanged; the
        /// sink keeps no earlier value, so it does not filter out repeated values.
        /// </summary>
        public void FlipChanged(short nNewFlip) {
            if ((this.m_FlipChangedDelegate != null)) {
                this.m_FlipChangedDelegate(nNewFlip);
            }
        }
        
        public void RotateChanged(short nNewRotate) {
            if ((this.m_RotateChangedDelegate != null)) {
                this.m_RotateChangedDelegate(nNewRotate);
            }
        }
        
        public void PageChanged(short nNewPage) {
            if ((this.m_PageChangedDelegate != null)) {
                this.m_PageChangedDelegate(nNewPage);
            }
        }
        
        /// <summary>
        /// The four extent values go to the handler in the parameter order MinX, MinY, MaxX, MaxY.
        /// A handler declared with a different parameter order would silently swap coordinates.
        /// </summary>
        public void ExtentsChanged(double ExtMinX, double ExtMinY, double ExtMaxX, double ExtMaxY) {
            if ((this.m_ExtentsChangedDelegate != null)) {
                this.m_ExtentsChangedDelegate(ExtMinX, ExtMinY, ExtMaxX, ExtMaxY);
            }
        }
        
        public void HelpString(string szMsg) {
            if ((this.m_HelpStringDelegate != null)) {
                this.m_HelpStringDelegate(szMsg);
            }
        }
        
        public void StatusChanged(short nNewStatus) {
            if ((this.m_StatusChangedDelegate != null)) {
                this.m_StatusChangedDelegate(nNewStatus);
            }
        }
        
        /// <summary>
        /// Both the old and new mode are forwarded, so a handler can react to a transition without
        /// tracking the previous mode itself.
        /// </summary>
        public void ModeChanged(short nOldMode, short nNewMode) {
            if ((this.m_ModeChangedDelegate != null)) {
                this.m_ModeChangedDelegate(nOldMode, nNewMode);
            }
        }
        
        /// <summary>
        /// The internal access means only code in this assembly can construct the sink. The zero
        /// and null values set here are the same defaults the runtime already gives these fields,
        /// so a new sink forwards nothing until a delegate field is assigned.
        /// </summary>
        internal _DAutoVueXEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_BasefileHyperlinkEventDelegate = null;
            this.m_CrossProbeEventDelegate = null;
            this.m_OnFileLoadProgressDelegate = null;
            this.m_OnNewDocumentDelegate = null;
            this.m_OnMouseMoveDelegate = null;
            this.m_OnMMButtonDblClkDelegate = null;
            this.m_OnMMButtonUpDelegate = null;
            this.m_OnMMButtonDownDelegate = null;
            this.m_OnRMButtonDblClkDelegate = null;
            this.m_OnRMButtonUpDelegate = null;
            this.m_OnRMButtonDownDelegate = null;
            this.m_OnLMButtonDblClkDelegate = null;
            this.m_OnLMButtonUpDelegate = null;
            this.m_OnLMButtonDownDelegate = null;
            this.m_BookmarkFiredDelegate = null;
            this.m_FlipChangedDelegate = null;
            this.m_RotateChangedDelegate = null;
            this.m_PageChangedDelegate = null;
            this.m_ExtentsChangedDelegate = null;
            this.m_HelpStringDelegate = null;
            this.m_StatusChangedDelegate = null;
            this.m_ModeChangedDelegate = null;
        }
    }
}
