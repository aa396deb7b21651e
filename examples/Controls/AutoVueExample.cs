using System.Windows.Forms;
using AxAUTOVUEXLib;

// A form hosting the viewer control; the title names each document the viewer opens.
static class AutoVueExample
{
    public static void Run()
    {
        var form = new Form { Text = "AutoVue example", Width = 800, Height = 600 };
        var viewer = new AxAutoVueX { Dock = DockStyle.Fill };
        viewer.OnNewDocument += (sender, e) => form.Text = "AutoVue example - " + e.szFileName;
        form.Controls.Add(viewer);
        Application.Run(form);
    }
}
