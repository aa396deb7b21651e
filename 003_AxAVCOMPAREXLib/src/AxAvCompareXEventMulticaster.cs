using AVCOMPAREXLib;
namespace AxAVCOMPAREXLib
{
    /// <summary>
    /// Each component event arrives as a call on this interface and is raised again on the hosting
    /// control.
    /// </summary>
    public class AxAvCompareXEventMulticaster : _DAvCompareXEvents
    {
        private AxAvCompareX parent;
        
        /// <summary>
        /// parent must not be null, since every callback calls through it.
        /// </summary>
        public AxAvCompareXEventMulticaster(AxAvCompareX parent)
        {
            this.parent = parent;
        }
        
        public virtual void FlipChanged(short nNewFlip)
        {
            _DAvCompareXEvents_FlipChangedEvent e = new _DAvCompareXEvents_FlipChangedEvent(nNewFlip);
            // The hosting control, not this object, is passed as sender, so handlers see the
            // control that raised the event.
            parent.RaiseOnFlipChanged(parent, e);
        }
        
        public virtual void RotateChanged(short nNewRotate)
        {
            _DAvCompareXEvents_RotateChangedEvent e = new _DAvCompareXEvents_RotateChangedEvent(nNewRotate);
            parent.RaiseOnRotateChanged(parent, e);
        }
        
        public virtual void PageChanged(short nNewPage)
        {
            _DAvCompareXEvents_PageChangedEvent e = new _DAvCompareXEvents_PageChangedEvent(nNewPage);
            parent.RaiseOnPageChanged(parent, e);
        }
        
        public virtual void ExtentsChanged(double extMinX, double extMinY, double extMaxX, double extMaxY)
        {
            // The minimum and maximum corners are passed on unchanged, in this order.
            _DAvCompareXEvents_ExtentsChangedEvent e = new _DAvCompareXEvents_ExtentsChangedEvent(extMinX, extMinY, extMaxX, extMaxY);
            parent.RaiseOnExtentsChanged(parent, e);
        }
        
        public virtual void HelpString(string szMsg)
        {
            _DAvCompareXEvents_HelpStringEvent e = new _DAvCompareXEvents_HelpStringEvent(szMsg);
            parent.RaiseOnHelpString(parent, e);
        }
        
        public virtual void StatusChanged(short nNewStatus)
        {
            _DAvCompareXEvents_StatusChangedEvent e = new _DAvCompareXEvents_StatusChangedEvent(nNewStatus);
            parent.RaiseOnStatusChanged(parent, e);
        }
    }
}
