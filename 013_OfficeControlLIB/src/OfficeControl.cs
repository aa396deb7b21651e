namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass's default interface: `new OfficeControl()` creates OfficeControlClass, and its
    /// events come from IDOfficeCtlEvents_Event.
    /// </summary>
    [ComImport, Guid("C9BC4DFE-4248-4A3C-8A49-63A7D317F404"), CoClass(typeof(OfficeControlClass))]
    public interface OfficeControl : IOfficeControl, IDOfficeCtlEvents_Event
    {
    }
}
