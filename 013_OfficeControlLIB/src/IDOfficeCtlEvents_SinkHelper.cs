/*
 * Receives event calls through the IDOfficeCtlEvents interface and passes each one to a delegate
 * stored in a matching public field. Every event method reads its own field, does nothing when
 * that field is null, and otherwise invokes it with the arguments exactly as received. For ref
 * IsCancel parameters, whatever a handler writes goes back to the caller. Code holding the helper
 * attaches handlers by assigning or combining delegates into these fields. The internal
 * constructor starts every field at null and m_dwCookie at 0. No method reads state written by
 * another, so the event methods can be called in any order.
 */
namespace OfficeControlLIB
{
    using System.Security.Permissions;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM clients
    /// reach this object only through the interfaces it implements, here IDOfficeCtlEvents. Sealed
    /// prevents subclasses from adding members to it.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class IDOfficeCtlEvents_SinkHelper : IDOfficeCtlEvents
    {
        
        /// <summary>
        /// There is one public field per event, each holding a single delegate value. A delegate
        /// combined with Delegate.Combine calls its targets in order. With ref parameters each
        /// target sees the IsCancel value left by the one before, so the last target to write it
        /// decides.
        /// </summary>
        public OfficeControlLIB.IDOfficeCtlEvents_OnSecSignSetInfoEventHandler m_OnSecSignSetInfoDelegate;
        
        /// <summary>
        /// Like every handler field here, this one is public. Code holding the helper can replace
        /// it with =, which drops any earlier handlers, or add to it with +=. Removing the only
        /// target with Delegate.Remove gives null, which the event method's null check treats as
        /// having no handler.
        /// </summary>
        public OfficeControlLIB.IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler m_OnPPTSlideShowNextSlideDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnPPTSlideShowEndEventHandler m_OnPPTSlideShowEndDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnPPTSlideShowBeginEventHandler m_OnPPTSlideShowBeginDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler m_AfterPublishAsPDFToURLDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler m_OnBeforeDoSecSignFromEkeyDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler m_OnBeforeDoSecSignDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_BeforeDocUploadedEventHandler m_BeforeDocUploadedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler m_OnPPTBeforeRightClickDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler m_OnWordBeforeRightClickDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler m_OnPrintPrnFromURLEventDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnDocActivatedEventHandler m_OnDocActivatedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_BeforeAddSignEventHandler m_BeforeAddSignDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler m_BeforeOriginalMenuCommandDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_AfterOpenFromURLEventHandler m_AfterOpenFromURLDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler m_OnCustomMenuCmd2Delegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnSheetChangeEventHandler m_OnSheetChangeDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler m_OnWordWPSSelChangeDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler m_OnSheetBeforeRightClickDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler m_OnSheetBeforeDoubleClickDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler m_OnSheetSelectionChangeDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnSignSelectEventHandler m_OnSignSelectDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_AfterCheckSignEventHandler m_AfterCheckSignDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler m_AfterHandSignOrDrawDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler m_OnCustomFileMenuCmdDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnCustomMenuCmdEventHandler m_OnCustomMenuCmdDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler m_OnWebExecuteFinishedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnWebGetFinishedEventHandler m_OnWebGetFinishedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnStatusChangeEventHandler m_OnStatusChangeDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_AfterPreviewClosedEventHandler m_AfterPreviewClosedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnDocumentClosedEventHandler m_OnDocumentClosedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnDocumentOpenedEventHandler m_OnDocumentOpenedDelegate;
        
        public OfficeControlLIB.IDOfficeCtlEvents_OnFileCommandEventHandler m_OnFileCommandDelegate;
        
        /// <summary>
        /// Within this class, only the constructor writes m_dwCookie, setting it to 0, and no
        /// method here reads it. Any other value it holds is put there by code outside the class.
        /// </summary>
        public int m_dwCookie = 0;
        
        /// <summary>
        /// username, signType and SecSignObject are passed on unchanged. When several targets are
        /// combined, each one receives the same SecSignObject reference, so a change one target
        /// makes to that object is visible to the targets after it.
        /// </summary>
        public void OnSecSignSetInfo(string username, int signType, object SecSignObject)
        {
            // This null check is what turns an event with no handler into a no-op. Invoking a null
            // delegate would throw NullReferenceException back to whatever called the method.
            if ((m_OnSecSignSetInfoDelegate != null))
            {
                // An exception thrown by a handler is not caught here. It ends the call at once,
                // so later targets in a combined delegate do not run and the exception reaches the
                // caller.
                m_OnSecSignSetInfoDelegate(username, signType, SecSignObject);
                return;
            }
        }
        
        /// <summary>
        /// This event carries no arguments, so the call only signals that it happened. A handler
        /// gets no slide data from it.
        /// </summary>
        public void OnPPTSlideShowNextSlide()
        {
            if ((m_OnPPTSlideShowNextSlideDelegate != null))
            {
                m_OnPPTSlideShowNextSlideDelegate();
                return;
            }
        }
        
        public void OnPPTSlideShowEnd()
        {
            if ((m_OnPPTSlideShowEndDelegate != null))
            {
                m_OnPPTSlideShowEndDelegate();
                return;
            }
        }
        
        public void OnPPTSlideShowBegin()
        {
            if ((m_OnPPTSlideShowBeginDelegate != null))
            {
                m_OnPPTSlideShowBeginDelegate();
                return;
            }
        }
        
        /// <summary>
        /// ErrorCode arrives typed as object, so its runtime type is whatever the caller put in it,
        /// and a handler has to check or cast it before use. RetData is forwarded as given, null
        /// included.
        /// </summary>
        public void AfterPublishAsPDFToURL(string RetData, object ErrorCode)
        {
            if ((m_AfterPublishAsPDFToURLDelegate != null))
            {
                m_AfterPublishAsPDFToURLDelegate(RetData, ErrorCode);
                return;
            }
        }
        
        /// <summary>
        /// IsCancel is passed by ref so that a value set by the handler reaches the component when
        /// this method returns. With no handler, IsCancel goes back exactly as the component sent it,
        /// so the component's own default decides whether the action goes ahead. Every method here
        /// that takes ref bool IsCancel behaves the same way.
        /// </summary>
        public void OnBeforeDoSecSignFromEkey(string username, string SignName, string SignUser, string SignSN, string EkeySN, ref bool IsCancel)
        {
            // Worked example with two combined targets: the component sends IsCancel as false, the
            // first target sets it to true, and the second leaves it alone, so true is what the
            // component reads back.
            if ((m_OnBeforeDoSecSignFromEkeyDelegate != null))
            {
                m_OnBeforeDoSecSignFromEkeyDelegate(username, SignName, SignUser, SignSN, EkeySN, ref IsCancel);
                return;
            }
        }
        
        /// <summary>
        /// This follows the same path as OnBeforeDoSecSignFromEkey, without EkeySN. Because each
        /// event has its own field, a handler attached to one of the two never runs for the other.
        /// </summary>
        public void OnBeforeDoSecSign(string username, string SignName, string SignUser, string SignSN, ref bool IsCancel)
        {
            if ((m_OnBeforeDoSecSignDelegate != null))
            {
                m_OnBeforeDoSecSignDelegate(username, SignName, SignUser, SignSN, ref IsCancel);
                return;
            }
        }
        
        /// <summary>
        /// There is no IsCancel parameter here, so a handler cannot stop the upload through this
        /// call. It only receives ControlFileData.
        /// </summary>
        public void BeforeDocUploaded(object ControlFileData)
        {
            // The handler receives the same ControlFileData reference this method was given.
            // Anything the handler does to that object happens on the caller's object, not on a
            // copy.
            if ((m_BeforeDocUploadedDelegate != null))
            {
                m_BeforeDocUploadedDelegate(ControlFileData);
                return;
            }
        }
        
        /// <summary>
        /// IsCancel stays shared by reference with the caller for the whole call, so the last value
        /// any target writes is the one the caller sees once this method returns.
        /// </summary>
        public void OnPPTBeforeRightClick(object Selection, ref bool IsCancel)
        {
            if ((m_OnPPTBeforeRightClickDelegate != null))
            {
                m_OnPPTBeforeRightClickDelegate(Selection, ref IsCancel);
                return;
            }
        }
        
        public void OnWordBeforeRightClick(object Selection, ref bool IsCancel)
        {
            if ((m_OnWordBeforeRightClickDelegate != null))
            {
                m_OnWordBeforeRightClickDelegate(Selection, ref IsCancel);
                return;
            }
        }
        
        /// <summary>
        /// StatusCode is an int here, but it is an object in AfterOpenFromURL and OnStatusChange,
        /// and handlers for those events must unbox or convert it themselves.
        /// </summary>
        public void OnPrintPrnFromURLEvent(int StatusCode, string URL, string DocName, string MoreInfo)
        {
            if ((m_OnPrintPrnFromURLEventDelegate != null))
            {
                m_OnPrintPrnFromURLEventDelegate(StatusCode, URL, DocName, MoreInfo);
                return;
            }
        }
        
        /// <summary>
        /// IsActivated is passed by value, so any change a handler makes to it stays inside the
        /// handler and never reaches the caller.
        /// </summary>
        public void OnDocActivated(bool IsActivated)
        {
            if ((m_OnDocActivatedDelegate != null))
            {
                m_OnDocActivatedDelegate(IsActivated);
                return;
            }
        }
        
        public void BeforeAddSign(string SignName, string SignUser, ref bool IsCancel)
        {
            if ((m_BeforeAddSignDelegate != null))
            {
                m_BeforeAddSignDelegate(SignName, SignUser, ref IsCancel);
                return;
            }
        }
        
        /// <summary>
        /// menuTitle reaches the handler exactly as received. No matching or lookup happens here,
        /// so deciding which menu commands to cancel is left entirely to the handler.
        /// </summary>
        public void BeforeOriginalMenuCommand(string menuTitle, ref bool IsCancel)
        {
            if ((m_BeforeOriginalMenuCommandDelegate != null))
            {
                m_BeforeOriginalMenuCommandDelegate(menuTitle, ref IsCancel);
                return;
            }
        }
        
        public void AfterOpenFromURL(object Document, object StatusCode)
        {
            if ((m_AfterOpenFromURLDelegate != null))
            {
                m_AfterOpenFromURLDelegate(Document, StatusCode);
                return;
            }
        }
        
        /// <summary>
        /// The three position values and myMenuID go through with no range check. Negative or
        /// out-of-range numbers sent by the caller reach the handler unchanged.
        /// </summary>
        public void OnCustomMenuCmd2(int menuPos, int subMenuPos, int subsubMenuPos, string menuCaption, int myMenuID)
        {
            if ((m_OnCustomMenuCmd2Delegate != null))
            {
                m_OnCustomMenuCmd2Delegate(menuPos, subMenuPos, subsubMenuPos, menuCaption, myMenuID);
                return;
            }
        }
        
        /// <summary>
        /// SheetName, row and col are forwarded as given. Nothing here checks that row and col are
        /// positive or lie inside the sheet.
        /// </summary>
        public void OnSheetChange(string SheetName, int row, int col)
        {
            if ((m_OnSheetChangeDelegate != null))
            {
                m_OnSheetChangeDelegate(SheetName, row, col);
                return;
            }
        }
        
        public void OnWordWPSSelChange(object Selection)
        {
            if ((m_OnWordWPSSelChangeDelegate != null))
            {
                m_OnWordWPSSelChangeDelegate(Selection);
                return;
            }
        }
        
        /// <summary>
        /// The right-click and double-click sheet events use separate fields and separate IsCancel
        /// values, so cancelling one never cancels the other.
        /// </summary>
        public void OnSheetBeforeRightClick(string SheetName, int row, int col, ref bool IsCancel)
        {
            if ((m_OnSheetBeforeRightClickDelegate != null))
            {
                m_OnSheetBeforeRightClickDelegate(SheetName, row, col, ref IsCancel);
                return;
            }
        }
        
        public void OnSheetBeforeDoubleClick(string SheetName, int row, int col, ref bool IsCancel)
        {
            if ((m_OnSheetBeforeDoubleClickDelegate != null))
            {
                m_OnSheetBeforeDoubleClickDelegate(SheetName, row, col, ref IsCancel);
                return;
            }
        }
        
        public void OnSheetSelectionChange(string SheetName, int row, int col)
        {
            if ((m_OnSheetSelectionChangeDelegate != null))
            {
                m_OnSheetSelectionChangeDelegate(SheetName, row, col);
                return;
            }
        }
        
        /// <summary>
        /// IsValidSign and SignInfo are passed by value, so this event only reports a selection to
        /// the handler and gives it no way to send a value back.
        /// </summary>
        public void OnSignSelect(bool IsValidSign, string SignInfo)
        {
            if ((m_OnSignSelectDelegate != null))
            {
                m_OnSignSelectDelegate(IsValidSign, SignInfo);
                return;
            }
        }
        
        public void AfterCheckSign()
        {
            if ((m_AfterCheckSignDelegate != null))
            {
                m_AfterCheckSignDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Unlike the ref IsCancel of the Before events, IsCanceled here is a by-value input. The
        /// handler learns the outcome but cannot change it, and DrawOrSign is passed on without any
        /// check of its value.
        /// </summary>
        public void AfterHandSignOrDraw(int DrawOrSign, bool IsCanceled)
        {
            if ((m_AfterHandSignOrDrawDelegate != null))
            {
                m_AfterHandSignOrDrawDelegate(DrawOrSign, IsCanceled);
                return;
            }
        }
        
        /// <summary>
        /// The file-menu and general custom-menu events share a signature but have separate fields,
        /// so a handler must be attached to each one it should receive.
        /// </summary>
        public void OnCustomFileMenuCmd(int menuIndex, string menuCaption, int myMenuID)
        {
            if ((m_OnCustomFileMenuCmdDelegate != null))
            {
                m_OnCustomFileMenuCmdDelegate(menuIndex, menuCaption, myMenuID);
                return;
            }
        }
        
        public void OnCustomMenuCmd(int menuIndex, string menuCaption, int myMenuID)
        {
            if ((m_OnCustomMenuCmdDelegate != null))
            {
                m_OnCustomMenuCmdDelegate(menuIndex, menuCaption, myMenuID);
                return;
            }
        }
        
        /// <summary>
        /// RetData is forwarded unchanged, so a handler must deal with a null or empty string
        /// itself.
        /// </summary>
        public void OnWebExecuteFinished(string RetData)
        {
            if ((m_OnWebExecuteFinishedDelegate != null))
            {
                m_OnWebExecuteFinishedDelegate(RetData);
                return;
            }
        }
        
        public void OnWebGetFinished(string RetData)
        {
            if ((m_OnWebGetFinishedDelegate != null))
            {
                m_OnWebGetFinishedDelegate(RetData);
                return;
            }
        }
        
        /// <summary>
        /// StatusText and StatusCode are handed on as a pair, and StatusCode keeps whatever runtime
        /// type the caller gave it.
        /// </summary>
        public void OnStatusChange(string StatusText, object StatusCode)
        {
            if ((m_OnStatusChangeDelegate != null))
            {
                m_OnStatusChangeDelegate(StatusText, StatusCode);
                return;
            }
        }
        
        public void AfterPreviewClosed()
        {
            if ((m_AfterPreviewClosedDelegate != null))
            {
                m_AfterPreviewClosedDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Like the other no-argument events, this only signals that the document closed and gives
        /// the handler no document reference.
        /// </summary>
        public void OnDocumentClosed()
        {
            if ((m_OnDocumentClosedDelegate != null))
            {
                m_OnDocumentClosedDelegate();
                return;
            }
        }
        
        /// <summary>
        /// File and Document reach the handler together, with Document typed as object. A handler
        /// has to cast it before using any members.
        /// </summary>
        public void OnDocumentOpened(string File, object Document)
        {
            if ((m_OnDocumentOpenedDelegate != null))
            {
                m_OnDocumentOpenedDelegate(File, Document);
                return;
            }
        }
        
        /// <summary>
        /// Lets a handler veto the file command given by Item. Leaving IsCancel untouched keeps the
        /// value the component sent.
        /// </summary>
        public void OnFileCommand(OfficeControlLIB.calnonoFileCommandType Item, ref bool IsCancel)
        {
            // Item is an enum, and nothing here checks that its value matches a named member. A C#
            // enum can hold any value of its underlying type, so a handler should allow for values
            // it does not recognize.
            if ((m_OnFileCommandDelegate != null))
            {
                m_OnFileCommandDelegate(Item, ref IsCancel);
                return;
            }
        }
        
        /// <summary>
        /// Because the constructor is internal, only code in this assembly can create a helper. A
        /// new helper has all 33 handler fields null, so every event method does nothing until a
        /// delegate is assigned.
        /// </summary>
        internal IDOfficeCtlEvents_SinkHelper()
        {
            // Every new helper starts with m_dwCookie at 0, whatever value a previous helper held.
            m_dwCookie = 0;
            m_OnSecSignSetInfoDelegate = null;
            m_OnPPTSlideShowNextSlideDelegate = null;
            m_OnPPTSlideShowEndDelegate = null;
            m_OnPPTSlideShowBeginDelegate = null;
            m_AfterPublishAsPDFToURLDelegate = null;
            m_OnBeforeDoSecSignFromEkeyDelegate = null;
            m_OnBeforeDoSecSignDelegate = null;
            m_BeforeDocUploadedDelegate = null;
            m_OnPPTBeforeRightClickDelegate = null;
            m_OnWordBeforeRightClickDelegate = null;
            m_OnPrintPrnFromURLEventDelegate = null;
            m_OnDocActivatedDelegate = null;
            m_BeforeAddSignDelegate = null;
            m_BeforeOriginalMenuCommandDelegate = null;
            m_AfterOpenFromURLDelegate = null;
            m_OnCustomMenuCmd2Delegate = null;
            m_OnSheetChangeDelegate = null;
            m_OnWordWPSSelChangeDelegate = null;
            m_OnSheetBeforeRightClickDelegate = null;
            m_OnSheetBeforeDoubleClickDelegate = null;
            m_OnSheetSelectionChangeDelegate = null;
            m_OnSignSelectDelegate = null;
            m_AfterCheckSignDelegate = null;
            m_AfterHandSignOrDrawDelegate = null;
            m_OnCustomFileMenuCmdDelegate = null;
            m_OnCustomMenuCmdDelegate = null;
            m_OnWebExecuteFinishedDelegate = null;
            m_OnWebGetFinishedDelegate = null;
            m_OnStatusChangeDelegate = null;
            m_AfterPreviewClosedDelegate = null;
            m_OnDocumentClosedDelegate = null;
            m_OnDocumentOpenedDelegate = null;
            m_OnFileCommandDelegate = null;
        }
    }
}
