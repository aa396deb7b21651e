using System;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;

// Starts one control example by name: Controls.exe AttachManage|AutoVue|AvCompare|OfficeControl|Modi
static class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        // An error in a window's message handling ends the program with that error, instead of leaving the window open.
        Application.ThreadException += (sender, e) => ExceptionDispatchInfo.Capture(e.Exception).Throw();
        switch (args.Length > 0 ? args[0] : "")
        {
            case "AttachManage": AttachManageExample.Run(); break;
            case "AutoVue": AutoVueExample.Run(); break;
            case "AvCompare": AvCompareExample.Run(); break;
            case "OfficeControl": OfficeControlExample.Run(); break;
            case "Modi": ModiExample.Run(); break;
            default:
                Console.Error.WriteLine("usage: Controls.exe AttachManage|AutoVue|AvCompare|OfficeControl|Modi");
                Environment.ExitCode = 2;
                break;
        }
    }
}
