/*
 * Bridges an event interface to managed delegates: each interface method reads one public delegate
 * field and, when it is set, calls it with the same arguments unchanged. Code outside the class
 * assigns the fields, and the internal constructor means only this assembly can create instances.
 * A field left null turns its event into a no-op, with no error and no default reply.
 */
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    // Receives the control's events and forwards them to the registered delegates.
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IDAttachManageEvents_SinkHelper : IDAttachManageEvents
    {
        /// <summary>
        /// There is one field per interface method, and a field may hold a combined (multicast)
        /// delegate, in which case every handler in its invocation list runs in order for a single
        /// event.
        /// </summary>
        public IDAttachManageEvents_BeforeFileOpenedEventHandler m_BeforeFileOpenedDelegate;
        public IDAttachManageEvents_OnCustomMenuCommandEventHandler m_OnCustomMenuCommandDelegate;
        public IDAttachManageEvents_OnFileSelectededEventHandler m_OnFileSelectededDelegate;
        public IDAttachManageEvents_BeforeFileAddedEventHandler m_BeforeFileAddedDelegate;
        public IDAttachManageEvents_BeforeFileCommandEventHandler m_BeforeFileCommandDelegate;
        public IDAttachManageEvents_OnLocalFileAddedEventHandler m_OnLocalFileAddedDelegate;
        public IDAttachManageEvents_OnSelectChangeEventHandler m_OnSelectChangeDelegate;
        public IDAttachManageEvents_OnStatusChangeEventHandler m_OnStatusChangeDelegate;
        public IDAttachManageEvents_AfterSaveToURLEventHandler m_AfterSaveToURLDelegate;

        /// <summary>
        /// Starts at 0, and no member of this class reads or changes it, so any other value comes
        /// only from code that assigns this public field.
        /// </summary>
        public int m_dwCookie = 0;

        /// <summary>
        /// Null is already the default for these fields, so these assignments only make the empty
        /// start state explicit: every event is ignored until a delegate is assigned.
        /// </summary>
        internal IDAttachManageEvents_SinkHelper()
        {
            m_BeforeFileOpenedDelegate = null;
            m_OnCustomMenuCommandDelegate = null;
            m_OnFileSelectededDelegate = null;
            m_BeforeFileAddedDelegate = null;
            m_BeforeFileCommandDelegate = null;
            m_OnLocalFileAddedDelegate = null;
            m_OnSelectChangeDelegate = null;
            m_OnStatusChangeDelegate = null;
            m_AfterSaveToURLDelegate = null;
        }

        #region IDAttachManageEvents Implementation

        /// <summary>
        /// The null check keeps an event without a subscriber from throwing a
        /// NullReferenceException, and the same pattern guards every method below.
        /// </summary>
        public void BeforeFileOpened(calnonoCommandId commandId, object file)
        {
            if (m_BeforeFileOpenedDelegate != null)
                m_BeforeFileOpenedDelegate(commandId, file);
        }

        public void OnCustomMenuCommand(int menuPosition, string menuCaption, int menuId)
        {
            if (m_OnCustomMenuCommandDelegate != null)
                m_OnCustomMenuCommandDelegate(menuPosition, menuCaption, menuId);
        }

        public void OnFileSelecteded(object file)
        {
            if (m_OnFileSelectededDelegate != null)
                m_OnFileSelectededDelegate(file);
        }

        /// <summary>
        /// Arguments pass through untouched: fileSize 2048 and isServerFile false reach the
        /// delegate as 2048 and false, with no check on the path or name.
        /// </summary>
        public void BeforeFileAdded(bool isServerFile, string filePathOrURL, string fileName, int fileSize)
        {
            if (m_BeforeFileAddedDelegate != null)
                m_BeforeFileAddedDelegate(isServerFile, filePathOrURL, fileName, fileSize);
        }

        public void BeforeFileCommand(calnonoCommandId commandId, bool isServerFile, string filePathOrURL, object file)
        {
            if (m_BeforeFileCommandDelegate != null)
                m_BeforeFileCommandDelegate(commandId, isServerFile, filePathOrURL, file);
        }

        public void OnLocalFileAdded(string filePath, string attachName, object file)
        {
            if (m_OnLocalFileAddedDelegate != null)
                m_OnLocalFileAddedDelegate(filePath, attachName, file);
        }

        /// <summary>
        /// selectCount arrives as object and is forwarded without conversion, so the handler must
        /// cast it to whatever type the caller supplied.
        /// </summary>
        public void OnSelectChange(object selectCount)
        {
            if (m_OnSelectChangeDelegate != null)
                m_OnSelectChangeDelegate(selectCount);
        }

        public void OnStatusChange(string status, object statusCode)
        {
            if (m_OnStatusChangeDelegate != null)
                m_OnStatusChangeDelegate(status, statusCode);
        }

        /// <summary>
        /// An exception thrown by the handler is not caught here and propagates back to the caller
        /// of AfterSaveToURL.
        /// </summary>
        public void AfterSaveToURL(string response, object errorCode)
        {
            if (m_AfterSaveToURLDelegate != null)
                m_AfterSaveToURLDelegate(response, errorCode);
        }

        #endregion
    }
}
