/*
 * Declares the 33 events a client can subscribe to with += on an IDOfficeCtlEvents_Event
 * reference. ComVisible(false) keeps the interface from being exported to COM, and FHidden hides
 * it in type library views. Each event's delegate type fixes its parameter list and how its
 * arguments are marshalled.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The events of IDOfficeCtlEvents as .NET events; the runtime serves them on a COM object
    /// through IDOfficeCtlEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(IDOfficeCtlEvents), typeof(IDOfficeCtlEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IDOfficeCtlEvents_Event
    {
        /// <summary>
        /// OnFileCommand and every event below are implemented one by one as explicit accessors in
        /// IDOfficeCtlEvents_EventProvider.
        /// </summary>
        event IDOfficeCtlEvents_OnFileCommandEventHandler OnFileCommand;
        event IDOfficeCtlEvents_OnDocumentOpenedEventHandler OnDocumentOpened;
        event IDOfficeCtlEvents_OnDocumentClosedEventHandler OnDocumentClosed;
        event IDOfficeCtlEvents_AfterPreviewClosedEventHandler AfterPreviewClosed;
        event IDOfficeCtlEvents_OnStatusChangeEventHandler OnStatusChange;
        event IDOfficeCtlEvents_OnWebGetFinishedEventHandler OnWebGetFinished;
        event IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler OnWebExecuteFinished;
        event IDOfficeCtlEvents_OnCustomMenuCmdEventHandler OnCustomMenuCmd;
        event IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler OnCustomFileMenuCmd;
        event IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler AfterHandSignOrDraw;
        event IDOfficeCtlEvents_AfterCheckSignEventHandler AfterCheckSign;
        event IDOfficeCtlEvents_OnSignSelectEventHandler OnSignSelect;
        event IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler OnSheetSelectionChange;
        event IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler OnSheetBeforeDoubleClick;
        event IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler OnSheetBeforeRightClick;
        event IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler OnWordWPSSelChange;
        event IDOfficeCtlEvents_OnSheetChangeEventHandler OnSheetChange;
        event IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler OnCustomMenuCmd2;
        event IDOfficeCtlEvents_AfterOpenFromURLEventHandler AfterOpenFromURL;
        /// <summary>
        /// BeforeOriginalMenuCommand and BeforeAddSign take ref bool IsCancel, so whatever a
        /// handler assigns is copied back to the caller when the handler returns.
        /// </summary>
        event IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler BeforeOriginalMenuCommand;
        event IDOfficeCtlEvents_BeforeAddSignEventHandler BeforeAddSign;
        event IDOfficeCtlEvents_OnDocActivatedEventHandler OnDocActivated;
        event IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler OnPrintPrnFromURLEvent;
        event IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler OnWordBeforeRightClick;
        event IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler OnPPTBeforeRightClick;
        /// <summary>
        /// BeforeDocUploaded receives ControlFileData as an object built from a VARIANT, so its
        /// runtime type depends on what the control sends.
        /// </summary>
        event IDOfficeCtlEvents_BeforeDocUploadedEventHandler BeforeDocUploaded;
        event IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler OnBeforeDoSecSign;
        event IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler OnBeforeDoSecSignFromEkey;
        /// <summary>
        /// AfterPublishAsPDFToURL gets RetData as a string and ErrorCode as an object that also
        /// comes from a VARIANT.
        /// </summary>
        event IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler AfterPublishAsPDFToURL;
        event IDOfficeCtlEvents_OnPPTSlideShowBeginEventHandler OnPPTSlideShowBegin;
        event IDOfficeCtlEvents_OnPPTSlideShowEndEventHandler OnPPTSlideShowEnd;
        event IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler OnPPTSlideShowNextSlide;
        /// <summary>
        /// Because the provider implements this interface, adding an event here also needs a
        /// matching explicit accessor in IDOfficeCtlEvents_EventProvider.
        /// </summary>
        event IDOfficeCtlEvents_OnSecSignSetInfoEventHandler OnSecSignSetInfo;
    }
}
