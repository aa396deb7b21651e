using System.Windows.Forms;
using AxAttachManageLIB;

// A form hosting the attachment control; the status line names each file added from disk.
static class AttachManageExample
{
    public static void Run()
    {
        var form = new Form { Text = "AttachManage example", Width = 640, Height = 420 };
        var status = new Label { Dock = DockStyle.Bottom, Text = "Add a file with the control's toolbar." };
        var attachments = new AxAttachManage { Dock = DockStyle.Fill };
        attachments.OnLocalFileAdded += (sender, e) => status.Text = "Added " + e.attachName + " from " + e.filePath;
        form.Controls.Add(attachments);
        form.Controls.Add(status);
        Application.Run(form);
    }
}
