/*
 * Gives the event provider the nine events of IDAttachManageEvents_Event as explicit
 * implementations. Each accessor holds no state of its own; the add_ and remove_ methods do the
 * locking, the sink creation and the Advise or Unadvise calls.
 */
namespace AttachManageLIB
{
    // The events of IDAttachManageEvents_Event, each handed to its add_ and remove_ method.
    internal sealed partial class IDAttachManageEvents_EventProvider
    {
        /// <summary>
        /// Being explicit, these events are reached only through an IDAttachManageEvents_Event
        /// reference; code holding the provider class calls add_ and remove_ directly.
        /// </summary>
        event IDAttachManageEvents_BeforeFileOpenedEventHandler IDAttachManageEvents_Event.BeforeFileOpened { add { add_BeforeFileOpened(value); } remove { remove_BeforeFileOpened(value); } }
        event IDAttachManageEvents_OnCustomMenuCommandEventHandler IDAttachManageEvents_Event.OnCustomMenuCommand { add { add_OnCustomMenuCommand(value); } remove { remove_OnCustomMenuCommand(value); } }
        event IDAttachManageEvents_OnFileSelectededEventHandler IDAttachManageEvents_Event.OnFileSelecteded { add { add_OnFileSelecteded(value); } remove { remove_OnFileSelecteded(value); } }
        event IDAttachManageEvents_BeforeFileAddedEventHandler IDAttachManageEvents_Event.BeforeFileAdded { add { add_BeforeFileAdded(value); } remove { remove_BeforeFileAdded(value); } }
        event IDAttachManageEvents_BeforeFileCommandEventHandler IDAttachManageEvents_Event.BeforeFileCommand { add { add_BeforeFileCommand(value); } remove { remove_BeforeFileCommand(value); } }
        event IDAttachManageEvents_OnLocalFileAddedEventHandler IDAttachManageEvents_Event.OnLocalFileAdded { add { add_OnLocalFileAdded(value); } remove { remove_OnLocalFileAdded(value); } }
        event IDAttachManageEvents_OnSelectChangeEventHandler IDAttachManageEvents_Event.OnSelectChange { add { add_OnSelectChange(value); } remove { remove_OnSelectChange(value); } }
        event IDAttachManageEvents_OnStatusChangeEventHandler IDAttachManageEvents_Event.OnStatusChange { add { add_OnStatusChange(value); } remove { remove_OnStatusChange(value); } }
        /// <summary>
        /// Subscribing the same handler twice creates two sinks, so it must be removed twice before
        /// it stops being called; removing a handler that was never added changes nothing.
        /// </summary>
        event IDAttachManageEvents_AfterSaveToURLEventHandler IDAttachManageEvents_Event.AfterSaveToURL { add { add_AfterSaveToURL(value); } remove { remove_AfterSaveToURL(value); } }
    }
}
