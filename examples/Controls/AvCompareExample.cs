using System.Windows.Forms;
using AxAVCOMPAREXLib;

/// <summary>
/// A form hosting the drawing-compare control; its status changes show in the title bar.
/// </summary>
static class AvCompareExample
{
    public static void Run()
    {
        var form = new Form { Text = "AvCompare" };
        var compare = new AxAvCompareX { Dock = DockStyle.Fill };
        compare.StatusChanged += (sender, e) => form.Text = "AvCompare: status " + e.nNewStatus;
        // The form has its window first, so the control is created by Controls.Add, not inside Application.Run.
        form.Show();
        form.Controls.Add(compare);
        Application.Run(form);
    }
}
