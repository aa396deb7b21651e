using System;
using OfficeControlLIB;

/// <summary>
/// The office control has no AxHost wrapper: its coclass is created directly, and the opened
/// document is reported from its OnDocumentOpened event.
/// </summary>
static class OfficeControlExample
{
    public static void Run()
    {
        OfficeControl office = new OfficeControl();
        office.OnDocumentOpened += (file, document) => Console.WriteLine("Opened " + file);
        office.CreateNew("Word.Document");
    }
}
