/*
 * Delegate hidden from COM that matches the argument-free OnPPTSlideShowNextSlide event, DispId
 * 0x20 = 32.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler();
}
