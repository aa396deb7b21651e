/*
 * Receives the control's event callbacks through the _DAvCompareXEvents interface and forwards
 * each one to the owning AxAvCompareX wrapper. Each callback packs its arguments into the matching
 * event object and calls the parent's Raise method with the parent as sender, so handlers see the
 * wrapper rather than this forwarder.
 */
using AVCOMPAREXLib;
namespace AxAVCOMPAREXLib
{
    public class AxAvCompareXEventMulticaster : _DAvCompareXEvents
    {
        /// <summary>
        /// Set once by the constructor and dereferenced by every callback, so a null parent makes
        /// each callback throw NullReferenceException.
        /// </summary>
        private AxAvCompareX parent;
        
        public AxAvCompareXEventMulticaster(AxAvCompareX parent)
        {
            this.parent = parent;
        }
        
        public virtual void FlipChanged(short nNewFlip)
        {
            parent.RaiseOnFlipChanged(parent, new _DAvCompareXEvents_FlipChangedEvent(nNewFlip));
        }
        
        public virtual void RotateChanged(short nNewRotate)
        {
            parent.RaiseOnRotateChanged(parent, new _DAvCompareXEvents_RotateChangedEvent(nNewRotate));
        }
        
        public virtual void PageChanged(short nNewPage)
        {
            parent.RaiseOnPageChanged(parent, new _DAvCompareXEvents_PageChangedEvent(nNewPage));
        }
        
        /// <summary>
        /// The four bounds are handed on unchanged, in min X, min Y, max X, max Y order.
        /// </summary>
        public virtual void ExtentsChanged(double extMinX, double extMinY, double extMaxX, double extMaxY)
        {
            parent.RaiseOnExtentsChanged(parent, new _DAvCompareXEvents_ExtentsChangedEvent(extMinX, extMinY, extMaxX, extMaxY));
        }
        
        public virtual void HelpString(string szMsg)
        {
            parent.RaiseOnHelpString(parent, new _DAvCompareXEvents_HelpStringEvent(szMsg));
        }
        
        public virtual void StatusChanged(short nNewStatus)
        {
            parent.RaiseOnStatusChanged(parent, new _DAvCompareXEvents_StatusChangedEvent(nNewStatus));
        }
    }
}
