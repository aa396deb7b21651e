namespace OfficeControlLIB
{
    using System.Security.Permissions;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// With ClassInterfaceType.None the runtime builds no class interface. COM callers see this
    /// object only through IDOfficeCtlEvents, and its methods are reached through that interface's
    /// layout.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class IDOfficeCtlEvents_SinkHelper : IDOfficeCtlEvents
    {
        
        /// <summary>
        /// There is one public field per event, each holding a single delegate value. A delegate
        /// combined with Delegate.Combine calls its targets in order. With ref parameters each
        /// target sees the Cancel value left by the one before, so the last target to write it
        /// decides.
        /// </summary>
        public OfficeControlLIB.IDOfficeCtlEvents_OnSecSignSetInfoEventHandler m_OnSecSignSetInfoDelegate;
        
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
        /// Starts at 0 and is never changed inside this class. Any other value comes from outside
        /// through this public field.
        /// </summary>
        public int m_dwCookie = 0;
        
        public void OnSecSignSetInfo(string CertID, int Pos, object Image)
        {
            if ((m_OnSecSignSetInfoDelegate != null))
            {
                m_OnSecSignSetInfoDelegate(CertID, Pos, Image);
                return;
            }
        }
        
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
        
        public void AfterPublishAsPDFToURL(string FileName, object HttpResponse)
        {
            if ((m_AfterPublishAsPDFToURLDelegate != null))
            {
                m_AfterPublishAsPDFToURLDelegate(FileName, HttpResponse);
                return;
            }
        }
        
        /// <summary>
        /// Cancel is passed by ref so that a value set by the handler reaches the component when
        /// this method returns. With no handler, Cancel goes back exactly as the component sent it,
        /// so the component's own default decides whether the action goes ahead. Every method here
        /// that takes ref bool Cancel behaves the same way.
        /// </summary>
        public void OnBeforeDoSecSignFromEkey(string ssl, string certID, string certInfo, string certSn, string pluginInfo, ref bool Cancel)
        {
            if ((m_OnBeforeDoSecSignFromEkeyDelegate != null))
            {
                m_OnBeforeDoSecSignFromEkeyDelegate(ssl, certID, certInfo, certSn, pluginInfo, ref Cancel);
                return;
            }
        }
        
        public void OnBeforeDoSecSign(string Cert, string CertID, string Image, string Signature, ref bool Cancel)
        {
            if ((m_OnBeforeDoSecSignDelegate != null))
            {
                m_OnBeforeDoSecSignDelegate(Cert, CertID, Image, Signature, ref Cancel);
                return;
            }
        }
        
        /// <summary>
        /// There is no Cancel parameter here, so a handler cannot stop the upload through this
        /// call. It only receives HttpPostData.
        /// </summary>
        public void BeforeDocUploaded(object HttpPostData)
        {
            if ((m_BeforeDocUploadedDelegate != null))
            {
                m_BeforeDocUploadedDelegate(HttpPostData);
                return;
            }
        }
        
        public void OnPPTBeforeRightClick(object slideSel, ref bool Cancel)
        {
            if ((m_OnPPTBeforeRightClickDelegate != null))
            {
                m_OnPPTBeforeRightClickDelegate(slideSel, ref Cancel);
                return;
            }
        }
        
        public void OnWordBeforeRightClick(object selection, ref bool Cancel)
        {
            if ((m_OnWordBeforeRightClickDelegate != null))
            {
                m_OnWordBeforeRightClickDelegate(selection, ref Cancel);
                return;
            }
        }
        
        public void OnPrintPrnFromURLEvent(int action, string fileName, string prnDll, string prnFlag)
        {
            if ((m_OnPrintPrnFromURLEventDelegate != null))
            {
                m_OnPrintPrnFromURLEventDelegate(action, fileName, prnDll, prnFlag);
                return;
            }
        }
        
        public void OnDocActivated(bool IsActivated)
        {
            if ((m_OnDocActivatedDelegate != null))
            {
                m_OnDocActivatedDelegate(IsActivated);
                return;
            }
        }
        
        public void BeforeAddSign(string OldFileName, string NewFileName, ref bool Cancel)
        {
            if ((m_BeforeAddSignDelegate != null))
            {
                m_BeforeAddSignDelegate(OldFileName, NewFileName, ref Cancel);
                return;
            }
        }
        
        public void BeforeOriginalMenuCommand(string MenuCaption, ref bool Cancel)
        {
            if ((m_BeforeOriginalMenuCommandDelegate != null))
            {
                m_BeforeOriginalMenuCommandDelegate(MenuCaption, ref Cancel);
                return;
            }
        }
        
        public void AfterOpenFromURL(object HttpResponse, object extraInfo)
        {
            if ((m_AfterOpenFromURLDelegate != null))
            {
                m_AfterOpenFromURLDelegate(HttpResponse, extraInfo);
                return;
            }
        }
        
        /// <summary>
        /// hWndActiveDoc arrives as a 32-bit int and is handed on without conversion to IntPtr.
        /// </summary>
        public void OnCustomMenuCmd2(int cmdID, int flags, int hWndActiveDoc, string caption, int actionResult)
        {
            if ((m_OnCustomMenuCmd2Delegate != null))
            {
                m_OnCustomMenuCmd2Delegate(cmdID, flags, hWndActiveDoc, caption, actionResult);
                return;
            }
        }
        
        public void OnSheetChange(string shtName, int oldRow, int oldCol)
        {
            if ((m_OnSheetChangeDelegate != null))
            {
                m_OnSheetChangeDelegate(shtName, oldRow, oldCol);
                return;
            }
        }
        
        public void OnWordWPSSelChange(object selection)
        {
            if ((m_OnWordWPSSelChangeDelegate != null))
            {
                m_OnWordWPSSelChangeDelegate(selection);
                return;
            }
        }
        
        public void OnSheetBeforeRightClick(string shtName, int Row, int Col, ref bool Cancel)
        {
            if ((m_OnSheetBeforeRightClickDelegate != null))
            {
                m_OnSheetBeforeRightClickDelegate(shtName, Row, Col, ref Cancel);
                return;
            }
        }
        
        public void OnSheetBeforeDoubleClick(string shtName, int Row, int Col, ref bool Cancel)
        {
            if ((m_OnSheetBeforeDoubleClickDelegate != null))
            {
                m_OnSheetBeforeDoubleClickDelegate(shtName, Row, Col, ref Cancel);
                return;
            }
        }
        
        public void OnSheetSelectionChange(string shtName, int newRow, int newCol)
        {
            if ((m_OnSheetSelectionChangeDelegate != null))
            {
                m_OnSheetSelectionChangeDelegate(shtName, newRow, newCol);
                return;
            }
        }
        
        public void OnSignSelect(bool selected, string pszCertID)
        {
            if ((m_OnSignSelectDelegate != null))
            {
                m_OnSignSelectDelegate(selected, pszCertID);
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
        
        public void AfterHandSignOrDraw(int dwKind, bool bHandSign)
        {
            if ((m_AfterHandSignOrDrawDelegate != null))
            {
                m_AfterHandSignOrDrawDelegate(dwKind, bHandSign);
                return;
            }
        }
        
        public void OnCustomFileMenuCmd(int cmdID, string caption, int actionResult)
        {
            if ((m_OnCustomFileMenuCmdDelegate != null))
            {
                m_OnCustomFileMenuCmdDelegate(cmdID, caption, actionResult);
                return;
            }
        }
        
        public void OnCustomMenuCmd(int cmdID, string caption, int actionResult)
        {
            if ((m_OnCustomMenuCmdDelegate != null))
            {
                m_OnCustomMenuCmdDelegate(cmdID, caption, actionResult);
                return;
            }
        }
        
        public void OnWebExecuteFinished(string bstrEvtData)
        {
            if ((m_OnWebExecuteFinishedDelegate != null))
            {
                m_OnWebExecuteFinishedDelegate(bstrEvtData);
                return;
            }
        }
        
        public void OnWebGetFinished(string bstrEvtData)
        {
            if ((m_OnWebGetFinishedDelegate != null))
            {
                m_OnWebGetFinishedDelegate(bstrEvtData);
                return;
            }
        }
        
        public void OnStatusChange(string bstrEventType, object Data)
        {
            if ((m_OnStatusChangeDelegate != null))
            {
                m_OnStatusChangeDelegate(bstrEventType, Data);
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
        
        public void OnDocumentClosed()
        {
            if ((m_OnDocumentClosedDelegate != null))
            {
                m_OnDocumentClosedDelegate();
                return;
            }
        }
        
        public void OnDocumentOpened(string url, object extraInfo)
        {
            if ((m_OnDocumentOpenedDelegate != null))
            {
                m_OnDocumentOpenedDelegate(url, extraInfo);
                return;
            }
        }
        
        /// <summary>
        /// Lets a handler veto the file command given by cmd. Leaving Cancel untouched keeps the
        /// value the component sent.
        /// </summary>
        public void OnFileCommand(OfficeControlLIB.calnonoFileCommandType cmd, ref bool Cancel)
        {
            if ((m_OnFileCommandDelegate != null))
            {
                m_OnFileCommandDelegate(cmd, ref Cancel);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink.
        /// </summary>
        internal IDOfficeCtlEvents_SinkHelper()
        {
            // These assignments repeat the values every field already has when an object is
            // created. A new sink therefore forwards nothing until a field is set.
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
