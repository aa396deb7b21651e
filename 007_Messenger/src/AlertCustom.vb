''' <summary>
''' The reminder balloon. The caller sets the shared texts before it creates the balloon.
''' </summary>
Public Class AlertCustom
    Inherits DevComponents.DotNetBar.Balloon

    ''' <summary>
    ''' These shared values are read only in the constructor, so a balloon keeps the texts that were
    ''' set when it was created, and later changes affect only new balloons.
    ''' </summary>
    Public Shared mShort As String
    Public Shared mWork As String
    ''' <summary>
    ''' When False, the link that brings back the main window stays hidden.
    ''' </summary>
    Public Shared isShowLnk As Boolean

    Friend WithEvents lblShort As System.Windows.Forms.Label
    Friend WithEvents lblWork As System.Windows.Forms.Label
    Friend WithEvents lnkShow As System.Windows.Forms.LinkLabel

    Public Sub New()
        MyBase.New()
        Me.lblShort = New System.Windows.Forms.Label
        Me.lblWork = New System.Windows.Forms.Label
        Me.lnkShow = New System.Windows.Forms.LinkLabel
        Me.lblShort.Location = New System.Drawing.Point(12, 12)
        Me.lblShort.Size = New System.Drawing.Size(236, 60)
        Me.lblShort.Text = mShort
        Me.lblWork.Location = New System.Drawing.Point(12, 74)
        Me.lblWork.Size = New System.Drawing.Size(236, 30)
        Me.lblWork.Text = mWork
        Me.lnkShow.Location = New System.Drawing.Point(12, 108)
        Me.lnkShow.Size = New System.Drawing.Size(236, 18)
        Me.lnkShow.Text = "打开消息窗口"
        Me.lnkShow.Visible = isShowLnk
        Me.BackColor = System.Drawing.Color.LightYellow
        ' The link ends at y 126 (108 + 18), which leaves 8 pixels below it inside the 134-pixel
        ' height.
        Me.ClientSize = New System.Drawing.Size(260, 134)
        Me.Controls.Add(Me.lblShort)
        Me.Controls.Add(Me.lblWork)
        Me.Controls.Add(Me.lnkShow)
    End Sub

    ''' <summary>
    ''' This shows and activates the shared main window and then closes the balloon, so gfrmMain
    ''' must be set before the link is clicked.
    ''' </summary>
    Private Sub lnkShow_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkShow.LinkClicked
        gfrmMain.Visible = True
        gfrmMain.Activate()
        Me.Close()
    End Sub
End Class
