using System.Windows.Forms;
using AxMODI;

/// <summary>
/// A form hosting the document viewer; the page shown goes into the title bar when it changes.
/// </summary>
static class ModiExample
{
    public static void Run()
    {
        var form = new Form { Text = "MODI" };
        var viewer = new AxMiDocView { Dock = DockStyle.Fill };
        viewer.PageChanged += (sender, e) => form.Text = "MODI: page " + viewer.PageNum;
        // The form has its window first, so the control is created by Controls.Add, not inside Application.Run.
        form.Show();
        form.Controls.Add(viewer);
        Application.Run(form);
    }
}
