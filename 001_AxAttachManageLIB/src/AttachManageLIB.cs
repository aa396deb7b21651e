/*
 * Defines the argument holders and matching handler delegates for the events of an
 * attachment-management control. Each class bundles the values of one event into public fields,
 * and each delegate takes a sender plus one of those holders. Whatever raises an event builds a
 * holder with its constructor and passes it to the subscribers of the matching delegate, which
 * read the fields directly. The classes share no state, and each constructor copies its arguments
 * into fields unchecked, so nulls and empty strings pass through unchanged.
 */
namespace AxAttachManageLIB
{

    /// <summary>
    /// The fields are public and writable. If one instance is passed through a multicast delegate,
    /// a change made by one handler is seen by every handler called after it.
    /// </summary>
    public class IDAttachManageEvents_BeforeFileOpenedEvent
    {
        /// <summary>
        /// The type comes from the AttachManageLIB namespace, not this one. BeforeFileCommand uses
        /// the same type for its command field.
        /// </summary>
        public AttachManageLIB.calnonoCommandId cmdType;
        /// <summary>
        /// Held as object, so a handler must test or cast it before use.
        /// </summary>
        public object attachFile;

        public IDAttachManageEvents_BeforeFileOpenedEvent(AttachManageLIB.calnonoCommandId cmdType, object attachFile)
        {
            this.cmdType = cmdType;
            this.attachFile = attachFile;
        }
    }

    public class IDAttachManageEvents_OnCustomMenuCommandEvent
    {
        public int menuIndex;
        public string menuCaption;
        /// <summary>
        /// Kept separately from menuIndex; the constructor stores the two values without relating
        /// them.
        /// </summary>
        public int myMenuID;

        public IDAttachManageEvents_OnCustomMenuCommandEvent(int menuIndex, string menuCaption, int myMenuID)
        {
            this.menuIndex = menuIndex;
            this.menuCaption = menuCaption;
            this.myMenuID = myMenuID;
        }
    }

    public class IDAttachManageEvents_OnFileSelectededEvent
    {
        public object attachFile;

        public IDAttachManageEvents_OnFileSelectededEvent(object attachFile)
        {
            this.attachFile = attachFile;
        }
    }

    public class IDAttachManageEvents_BeforeFileAddedEvent
    {
        public bool isServerFile;
        public string filePathOrURL;
        public string fileName;
        /// <summary>
        /// Stored as a 32-bit int, so the size it can carry is capped at int.MaxValue.
        /// </summary>
        public int fileSize;

        public IDAttachManageEvents_BeforeFileAddedEvent(bool isServerFile, string filePathOrURL, string fileName, int fileSize)
        {
            this.isServerFile = isServerFile;
            this.filePathOrURL = filePathOrURL;
            this.fileName = fileName;
            this.fileSize = fileSize;
        }
    }

    public class IDAttachManageEvents_BeforeFileCommandEvent
    {
        public AttachManageLIB.calnonoCommandId cmdType;
        public bool isServerFile;
        public string filePathOrURL;
        public object attachFile;

        /// <summary>
        /// OptionalAttribute lets callers leave out only attachFile; cmdType, isServerFile and
        /// filePathOrURL must always be supplied.
        /// </summary>
        public IDAttachManageEvents_BeforeFileCommandEvent(AttachManageLIB.calnonoCommandId cmdType, bool isServerFile, string filePathOrURL, [System.Runtime.InteropServices.Optional] object attachFile)
        {
            this.cmdType = cmdType;
            this.isServerFile = isServerFile;
            this.filePathOrURL = filePathOrURL;
            this.attachFile = attachFile;
        }
    }

    public class IDAttachManageEvents_OnLocalFileAddedEvent
    {
        public string filePath;
        public string attachName;
        public object attachFile;

        /// <summary>
        /// As with BeforeFileCommand, only attachFile may be omitted; filePath and attachName are
        /// required.
        /// </summary>
        public IDAttachManageEvents_OnLocalFileAddedEvent(string filePath, string attachName, [System.Runtime.InteropServices.Optional] object attachFile)
        {
            this.filePath = filePath;
            this.attachName = attachName;
            this.attachFile = attachFile;
        }   
    }

    public class IDAttachManageEvents_OnSelectChangeEvent
    {
        /// <summary>
        /// A count held as object rather than int, so a handler must unbox or convert it.
        /// </summary>
        public object selectCount;

        public IDAttachManageEvents_OnSelectChangeEvent(object selectCount)
        {
            this.selectCount = selectCount;
        }
    }

    public class IDAttachManageEvents_OnStatusChangeEvent
    {
        public string statusText;
        /// <summary>
        /// Paired with statusText but typed as object, so a handler must inspect it before
        /// comparing it with a number.
        /// </summary>
        public object statusCode;

        public IDAttachManageEvents_OnStatusChangeEvent(string statusText, object statusCode)
        {
            this.statusText = statusText;
            this.statusCode = statusCode;
        }
    }

    public class IDAttachManageEvents_AfterSaveToURLEvent
    {
        public string retData;
        /// <summary>
        /// Typed as object like statusCode above; retData carries the text result separately.
        /// </summary>
        public object errorCode;

        public IDAttachManageEvents_AfterSaveToURLEvent(string retData, object errorCode)
        {
            this.retData = retData;
            this.errorCode = errorCode;
        }
    }

    /// <summary>
    /// Every delegate here has the same sender-then-holder shape, with one delegate for each holder
    /// class, matched by event name.
    /// </summary>
    public delegate void IDAttachManageEvents_AfterSaveToURLEventHandler(object sender, IDAttachManageEvents_AfterSaveToURLEvent e);

    public delegate void IDAttachManageEvents_BeforeFileAddedEventHandler(object sender, IDAttachManageEvents_BeforeFileAddedEvent e);

    public delegate void IDAttachManageEvents_BeforeFileCommandEventHandler(object sender, IDAttachManageEvents_BeforeFileCommandEvent e);

    public delegate void IDAttachManageEvents_BeforeFileOpenedEventHandler(object sender, IDAttachManageEvents_BeforeFileOpenedEvent e);

    public delegate void IDAttachManageEvents_OnCustomMenuCommandEventHandler(object sender, IDAttachManageEvents_OnCustomMenuCommandEvent e);

    public delegate void IDAttachManageEvents_OnFileSelectededEventHandler(object sender, IDAttachManageEvents_OnFileSelectededEvent e);

    public delegate void IDAttachManageEvents_OnLocalFileAddedEventHandler(object sender, IDAttachManageEvents_OnLocalFileAddedEvent e);

    public delegate void IDAttachManageEvents_OnSelectChangeEventHandler(object sender, IDAttachManageEvents_OnSelectChangeEvent e);

    /// <summary>
    /// Last of the nine delegates; together they cover all nine holder classes above, one each.
    /// </summary>
    public delegate void IDAttachManageEvents_OnStatusChangeEventHandler(object sender, IDAttachManageEvents_OnStatusChangeEvent e);
}
