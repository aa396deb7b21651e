/*
 * Forwards each callback of the AttachManageLIB IDAttachManageEvents interface to the
 * AxAttachManage control it was built for. Each method packs its arguments into a matching
 * IDAttachManageEvents_*Event object and calls the parent's corresponding Raise method, passing
 * the parent as sender. The only shared state is that parent reference, which is set once in the
 * constructor and used by every callback.
 */
namespace AxAttachManageLIB {
  
  
    /// <summary>
    ///IDAttachManageEvents Event Multicaster
    ///</summary>
    public class AxAttachManageEventMulticaster : AttachManageLIB.IDAttachManageEvents {

        /// <summary>
        /// Every forwarded event goes to this control's Raise methods. The control is also used as
        /// the sender, so handlers see the control rather than this forwarder.
        /// </summary>
        private AxAttachManage parent;

        /// <summary>
        /// The parent is stored without a check. A null parent makes the first callback throw
        /// NullReferenceException.
        /// </summary>
        public AxAttachManageEventMulticaster(AxAttachManage parent) {
            this.parent = parent;
        }

        public virtual void BeforeFileOpened(AttachManageLIB.calnonoCommandId cmdType, object attachFile) {
            this.parent.RaiseOnBeforeFileOpened(parent, new IDAttachManageEvents_BeforeFileOpenedEvent(cmdType, attachFile));
        }

        public virtual void OnCustomMenuCommand(int menuIndex, string menuCaption, int myMenuID) {
            this.parent.RaiseOnOnCustomMenuCommand(parent, new IDAttachManageEvents_OnCustomMenuCommandEvent(menuIndex, menuCaption, myMenuID));
        }

        public virtual void OnFileSelecteded(object attachFile) {
            this.parent.RaiseOnOnFileSelecteded(parent, new IDAttachManageEvents_OnFileSelectededEvent(attachFile));
        }

        public virtual void BeforeFileAdded(bool isServerFile, string filePathOrURL, string fileName, int fileSize) {
            this.parent.RaiseOnBeforeFileAdded(parent, new IDAttachManageEvents_BeforeFileAddedEvent(isServerFile, filePathOrURL, fileName, fileSize));
        }

        /// <summary>
        /// attachFile is marked optional, so the event source may omit it. Whatever arrives is
        /// placed in the event object as received.
        /// </summary>
        public virtual void BeforeFileCommand(AttachManageLIB.calnonoCommandId cmdType, bool isServerFile, string filePathOrURL, [System.Runtime.InteropServices.Optional()] object attachFile) {
            this.parent.RaiseOnBeforeFileCommand(parent, new IDAttachManageEvents_BeforeFileCommandEvent(cmdType, isServerFile, filePathOrURL, attachFile));
        }

        public virtual void OnLocalFileAdded(string filePath, string attachName, [System.Runtime.InteropServices.Optional()] object attachFile) {
            this.parent.RaiseOnOnLocalFileAdded(parent, new IDAttachManageEvents_OnLocalFileAddedEvent(filePath, attachName, attachFile));
        }

        public virtual void OnSelectChange(object selectCount) {
            this.parent.RaiseOnOnSelectChange(parent, new IDAttachManageEvents_OnSelectChangeEvent(selectCount));
        }

        public virtual void OnStatusChange(string statusText, object statusCode) {
            this.parent.RaiseOnOnStatusChange(parent, new IDAttachManageEvents_OnStatusChangeEvent(statusText, statusCode));
        }

        /// <summary>
        /// retData and errorCode are passed on unchanged. Nothing here interprets or checks the
        /// error code.
        /// </summary>
        public virtual void AfterSaveToURL(string retData, object errorCode) {
            this.parent.RaiseOnAfterSaveToURL(parent, new IDAttachManageEvents_AfterSaveToURLEvent(retData, errorCode));
        }
    }
}
