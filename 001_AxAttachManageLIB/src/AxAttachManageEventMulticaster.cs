namespace AxAttachManageLIB {
  
  
    /// <summary>
    ///IDAttachManageEvents Event Multicaster
    ///</summary>
    public class AxAttachManageEventMulticaster : AttachManageLIB.IDAttachManageEvents {

        private AxAttachManage parent;

        /// <summary>
        /// parent must not be null, because every event method dereferences it to raise the .NET
        /// event.
        /// </summary>
        public AxAttachManageEventMulticaster(AxAttachManage parent) {
            this.parent = parent;
        }

        public virtual void BeforeFileOpened(AttachManageLIB.calnonoCommandId cmdType, object attachFile) {
            IDAttachManageEvents_BeforeFileOpenedEvent e = new IDAttachManageEvents_BeforeFileOpenedEvent(cmdType, attachFile);
            // Raising with parent as sender makes application handlers see the wrapper control,
            // never this multicaster.
            this.parent.RaiseOnBeforeFileOpened(parent, e);
        }

        public virtual void OnCustomMenuCommand(int menuIndex, string menuCaption, int myMenuID) {
            IDAttachManageEvents_OnCustomMenuCommandEvent e = new IDAttachManageEvents_OnCustomMenuCommandEvent(menuIndex, menuCaption, myMenuID);
            this.parent.RaiseOnOnCustomMenuCommand(parent, e);
        }

        public virtual void OnFileSelecteded(object attachFile) {
            IDAttachManageEvents_OnFileSelectededEvent e = new IDAttachManageEvents_OnFileSelectededEvent(attachFile);
            this.parent.RaiseOnOnFileSelecteded(parent, e);
        }

        public virtual void BeforeFileAdded(bool isServerFile, string filePathOrURL, string fileName, int fileSize) {
            IDAttachManageEvents_BeforeFileAddedEvent e = new IDAttachManageEvents_BeforeFileAddedEvent(isServerFile, filePathOrURL, fileName, fileSize);
            this.parent.RaiseOnBeforeFileAdded(parent, e);
        }

        /// <summary>
        /// attachFile is optional in this COM event signature, so it may arrive absent rather than
        /// as a file object, and handlers must allow for that.
        /// </summary>
        public virtual void BeforeFileCommand(AttachManageLIB.calnonoCommandId cmdType, bool isServerFile, string filePathOrURL, [System.Runtime.InteropServices.Optional()] object attachFile) {
            IDAttachManageEvents_BeforeFileCommandEvent e = new IDAttachManageEvents_BeforeFileCommandEvent(cmdType, isServerFile, filePathOrURL, attachFile);
            this.parent.RaiseOnBeforeFileCommand(parent, e);
        }

        /// <summary>
        /// The same optional attachFile rule as in BeforeFileCommand applies here.
        /// </summary>
        public virtual void OnLocalFileAdded(string filePath, string attachName, [System.Runtime.InteropServices.Optional()] object attachFile) {
            IDAttachManageEvents_OnLocalFileAddedEvent e = new IDAttachManageEvents_OnLocalFileAddedEvent(filePath, attachName, attachFile);
            this.parent.RaiseOnOnLocalFileAdded(parent, e);
        }

        /// <summary>
        /// selectCount arrives as an untyped object and is forwarded unconverted, so handlers must
        /// check its type.
        /// </summary>
        public virtual void OnSelectChange(object selectCount) {
            IDAttachManageEvents_OnSelectChangeEvent e = new IDAttachManageEvents_OnSelectChangeEvent(selectCount);
            this.parent.RaiseOnOnSelectChange(parent, e);
        }

        public virtual void OnStatusChange(string statusText, object statusCode) {
            IDAttachManageEvents_OnStatusChangeEvent e = new IDAttachManageEvents_OnStatusChangeEvent(statusText, statusCode);
            this.parent.RaiseOnOnStatusChange(parent, e);
        }

        /// <summary>
        /// errorCode is forwarded as an untyped object, like statusCode.
        /// </summary>
        public virtual void AfterSaveToURL(string retData, object errorCode) {
            IDAttachManageEvents_AfterSaveToURLEvent e = new IDAttachManageEvents_AfterSaveToURLEvent(retData, errorCode);
            this.parent.RaiseOnAfterSaveToURL(parent, e);
        }
    }
}
