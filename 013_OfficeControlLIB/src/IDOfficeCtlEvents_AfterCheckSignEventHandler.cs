/*
 * Delegate hidden from COM that matches the argument-free AfterCheckSign event, DispId 11.
 */
namespace OfficeControlLIB
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void IDOfficeCtlEvents_AfterCheckSignEventHandler();
}
