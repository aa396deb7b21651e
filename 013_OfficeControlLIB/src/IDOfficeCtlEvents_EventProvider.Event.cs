/*
 * Implements all 33 events of IDOfficeCtlEvents_Event as explicit interface accessors. Each one
 * only forwards the caller's delegate to the add_ or remove_ method of the same name. Because the
 * implementations are explicit, they can be reached only through an IDOfficeCtlEvents_Event
 * reference, never through the provider type itself. The accessors store nothing, so which
 * handlers are attached and how they are connected to the control is decided entirely by the add_
 * and remove_ methods.
 */
namespace OfficeControlLIB
{
	/// <summary>
	/// The events of IDOfficeCtlEvents_Event, each handed to the provider's add_/remove_ method.
	/// </summary>
	internal sealed partial class IDOfficeCtlEvents_EventProvider
	{
		/// <summary>
		/// A += on OnFileCommand runs this add accessor, which calls add_OnFileCommand with the
		/// same delegate; a -= calls remove_OnFileCommand with the delegate being removed.
		/// </summary>
		event IDOfficeCtlEvents_OnFileCommandEventHandler IDOfficeCtlEvents_Event.OnFileCommand { add { add_OnFileCommand(value); } remove { remove_OnFileCommand(value); } }
		event IDOfficeCtlEvents_OnDocumentOpenedEventHandler IDOfficeCtlEvents_Event.OnDocumentOpened { add { add_OnDocumentOpened(value); } remove { remove_OnDocumentOpened(value); } }
		event IDOfficeCtlEvents_OnDocumentClosedEventHandler IDOfficeCtlEvents_Event.OnDocumentClosed { add { add_OnDocumentClosed(value); } remove { remove_OnDocumentClosed(value); } }
		event IDOfficeCtlEvents_AfterPreviewClosedEventHandler IDOfficeCtlEvents_Event.AfterPreviewClosed { add { add_AfterPreviewClosed(value); } remove { remove_AfterPreviewClosed(value); } }
		/// <summary>
		/// OnStatusChange uses the same forwarding: whatever delegate the caller passes, null
		/// included, reaches add_OnStatusChange or remove_OnStatusChange unchanged.
		/// </summary>
		event IDOfficeCtlEvents_OnStatusChangeEventHandler IDOfficeCtlEvents_Event.OnStatusChange { add { add_OnStatusChange(value); } remove { remove_OnStatusChange(value); } }
		event IDOfficeCtlEvents_OnWebGetFinishedEventHandler IDOfficeCtlEvents_Event.OnWebGetFinished { add { add_OnWebGetFinished(value); } remove { remove_OnWebGetFinished(value); } }
		event IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler IDOfficeCtlEvents_Event.OnWebExecuteFinished { add { add_OnWebExecuteFinished(value); } remove { remove_OnWebExecuteFinished(value); } }
		event IDOfficeCtlEvents_OnCustomMenuCmdEventHandler IDOfficeCtlEvents_Event.OnCustomMenuCmd { add { add_OnCustomMenuCmd(value); } remove { remove_OnCustomMenuCmd(value); } }
		event IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler IDOfficeCtlEvents_Event.OnCustomFileMenuCmd { add { add_OnCustomFileMenuCmd(value); } remove { remove_OnCustomFileMenuCmd(value); } }
		event IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler IDOfficeCtlEvents_Event.AfterHandSignOrDraw { add { add_AfterHandSignOrDraw(value); } remove { remove_AfterHandSignOrDraw(value); } }
		/// <summary>
		/// AfterCheckSign and the signing events around it repeat the event name in both the add_
		/// and the remove_ call. Renaming an event means changing the interface, the accessor name
		/// and both calls.
		/// </summary>
		event IDOfficeCtlEvents_AfterCheckSignEventHandler IDOfficeCtlEvents_Event.AfterCheckSign { add { add_AfterCheckSign(value); } remove { remove_AfterCheckSign(value); } }
		event IDOfficeCtlEvents_OnSignSelectEventHandler IDOfficeCtlEvents_Event.OnSignSelect { add { add_OnSignSelect(value); } remove { remove_OnSignSelect(value); } }
		event IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler IDOfficeCtlEvents_Event.OnSheetSelectionChange { add { add_OnSheetSelectionChange(value); } remove { remove_OnSheetSelectionChange(value); } }
		event IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler IDOfficeCtlEvents_Event.OnSheetBeforeDoubleClick { add { add_OnSheetBeforeDoubleClick(value); } remove { remove_OnSheetBeforeDoubleClick(value); } }
		event IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler IDOfficeCtlEvents_Event.OnSheetBeforeRightClick { add { add_OnSheetBeforeRightClick(value); } remove { remove_OnSheetBeforeRightClick(value); } }
		event IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler IDOfficeCtlEvents_Event.OnWordWPSSelChange { add { add_OnWordWPSSelChange(value); } remove { remove_OnWordWPSSelChange(value); } }
		event IDOfficeCtlEvents_OnSheetChangeEventHandler IDOfficeCtlEvents_Event.OnSheetChange { add { add_OnSheetChange(value); } remove { remove_OnSheetChange(value); } }
		/// <summary>
		/// OnCustomMenuCmd2 is separate from OnCustomMenuCmd, with its own delegate type and its
		/// own add_ and remove_ methods, so subscribing to one does not subscribe to the other.
		/// </summary>
		event IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler IDOfficeCtlEvents_Event.OnCustomMenuCmd2 { add { add_OnCustomMenuCmd2(value); } remove { remove_OnCustomMenuCmd2(value); } }
		event IDOfficeCtlEvents_AfterOpenFromURLEventHandler IDOfficeCtlEvents_Event.AfterOpenFromURL { add { add_AfterOpenFromURL(value); } remove { remove_AfterOpenFromURL(value); } }
		/// <summary>
		/// The BeforeOriginalMenuCommand and BeforeAddSign delegates have a ref bool IsCancel.
		/// Forwarding the delegate here leaves that intact, so the caller that invokes the delegate
		/// sees whatever value the handler writes.
		/// </summary>
		event IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler IDOfficeCtlEvents_Event.BeforeOriginalMenuCommand { add { add_BeforeOriginalMenuCommand(value); } remove { remove_BeforeOriginalMenuCommand(value); } }
		event IDOfficeCtlEvents_BeforeAddSignEventHandler IDOfficeCtlEvents_Event.BeforeAddSign { add { add_BeforeAddSign(value); } remove { remove_BeforeAddSign(value); } }
		event IDOfficeCtlEvents_OnDocActivatedEventHandler IDOfficeCtlEvents_Event.OnDocActivated { add { add_OnDocActivated(value); } remove { remove_OnDocActivated(value); } }
		event IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler IDOfficeCtlEvents_Event.OnPrintPrnFromURLEvent { add { add_OnPrintPrnFromURLEvent(value); } remove { remove_OnPrintPrnFromURLEvent(value); } }
		event IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler IDOfficeCtlEvents_Event.OnWordBeforeRightClick { add { add_OnWordBeforeRightClick(value); } remove { remove_OnWordBeforeRightClick(value); } }
		event IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler IDOfficeCtlEvents_Event.OnPPTBeforeRightClick { add { add_OnPPTBeforeRightClick(value); } remove { remove_OnPPTBeforeRightClick(value); } }
		/// <summary>
		/// Only the BeforeDocUploaded delegate is forwarded; its ControlFileData argument is never
		/// touched at this layer.
		/// </summary>
		event IDOfficeCtlEvents_BeforeDocUploadedEventHandler IDOfficeCtlEvents_Event.BeforeDocUploaded { add { add_BeforeDocUploaded(value); } remove { remove_BeforeDocUploaded(value); } }
		event IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler IDOfficeCtlEvents_Event.OnBeforeDoSecSign { add { add_OnBeforeDoSecSign(value); } remove { remove_OnBeforeDoSecSign(value); } }
		event IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler IDOfficeCtlEvents_Event.OnBeforeDoSecSignFromEkey { add { add_OnBeforeDoSecSignFromEkey(value); } remove { remove_OnBeforeDoSecSignFromEkey(value); } }
		/// <summary>
		/// AfterPublishAsPDFToURL forwards its delegate the same way; the handler receives RetData
		/// and ErrorCode only when the event is raised.
		/// </summary>
		event IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler IDOfficeCtlEvents_Event.AfterPublishAsPDFToURL { add { add_AfterPublishAsPDFToURL(value); } remove { remove_AfterPublishAsPDFToURL(value); } }
		event IDOfficeCtlEvents_OnPPTSlideShowBeginEventHandler IDOfficeCtlEvents_Event.OnPPTSlideShowBegin { add { add_OnPPTSlideShowBegin(value); } remove { remove_OnPPTSlideShowBegin(value); } }
		event IDOfficeCtlEvents_OnPPTSlideShowEndEventHandler IDOfficeCtlEvents_Event.OnPPTSlideShowEnd { add { add_OnPPTSlideShowEnd(value); } remove { remove_OnPPTSlideShowEnd(value); } }
		event IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler IDOfficeCtlEvents_Event.OnPPTSlideShowNextSlide { add { add_OnPPTSlideShowNextSlide(value); } remove { remove_OnPPTSlideShowNextSlide(value); } }
		/// <summary>
		/// The accessors must match the 33 events of IDOfficeCtlEvents_Event one to one: a missing
		/// accessor, or one for an event the interface lacks, stops the class from compiling.
		/// </summary>
		event IDOfficeCtlEvents_OnSecSignSetInfoEventHandler IDOfficeCtlEvents_Event.OnSecSignSetInfo { add { add_OnSecSignSetInfo(value); } remove { remove_OnSecSignSetInfo(value); } }
	}
}
