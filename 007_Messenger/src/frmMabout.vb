''' <summary>
''' An About dialog that, on load, builds its title and a multi-line info label from the module's
''' application and contact globals, and closes with its single OK button.
''' </summary>
Public Class frmMabout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Location = New System.Drawing.Point(16, 16)
        Me.lblInfo.Size = New System.Drawing.Size(330, 150)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Location = New System.Drawing.Point(266, 176)
        Me.cmdOK.Size = New System.Drawing.Size(80, 23)
        Me.cmdOK.Text = "确定(&O)"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ClientSize = New System.Drawing.Size(362, 212)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub

    Private Sub frmMabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "关于" & gstrAppName
        lblInfo.Text = gstrAppName & " " & gstrAppVer & vbCrLf & gstrAppCopyRight & vbCrLf & gstrAppCompanyName & vbCrLf & vbCrLf & _
            "电话：" & gBelroLiaTel & vbCrLf & "传真：" & gBelroLiaFax & vbCrLf & "邮件：" & gBelroLiaMail & vbCrLf & "网址：" & gBelroLiaUrl
        ' Enter and Esc both press OK.
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdOK
    End Sub
End Class
