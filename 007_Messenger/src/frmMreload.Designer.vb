<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMreload
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents GHead As System.Windows.Forms.GroupBox
    Friend WithEvents imgHead As System.Windows.Forms.Label
    Friend WithEvents Lh1 As System.Windows.Forms.Label
    Friend WithEvents Tabb1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents Tabb2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents cmdNO As System.Windows.Forms.Button
    Friend WithEvents Lh2 As System.Windows.Forms.Label
    Friend WithEvents cmdSet As System.Windows.Forms.Button

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器进行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMreload))
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.GHead = New System.Windows.Forms.GroupBox
        Me.Lh1 = New System.Windows.Forms.Label
        Me.Lh2 = New System.Windows.Forms.Label
        Me.imgHead = New System.Windows.Forms.Label
        Me.lblSplit = New System.Windows.Forms.Label
        Me.cmdNO = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdSet = New System.Windows.Forms.Button
        Me.GHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(96, 104)
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(256, 21)
        Me.txtPassword.TabIndex = 1
        Me.txtPassword.Text = ""
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(96, 80)
        Me.txtUser.MaxLength = 20
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(256, 21)
        Me.txtUser.TabIndex = 0
        Me.txtUser.Text = "sa"
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.BackColor = System.Drawing.Color.Transparent
        Me.L2.Location = New System.Drawing.Point(24, 104)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(66, 17)
        Me.L2.TabIndex = 36
        Me.L2.Text = "密  码(&P):"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.BackColor = System.Drawing.Color.Transparent
        Me.L1.Location = New System.Drawing.Point(24, 80)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(66, 17)
        Me.L1.TabIndex = 35
        Me.L1.Text = "用户名(&U):"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GHead
        '
        Me.GHead.BackColor = System.Drawing.Color.White
        Me.GHead.Controls.Add(Me.Lh1)
        Me.GHead.Controls.Add(Me.Lh2)
        Me.GHead.Controls.Add(Me.imgHead)
        Me.GHead.Location = New System.Drawing.Point(-8, -10)
        Me.GHead.Name = "GHead"
        Me.GHead.Size = New System.Drawing.Size(416, 74)
        Me.GHead.TabIndex = 43
        Me.GHead.TabStop = False
        '
        'Lh1
        '
        Me.Lh1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lh1.Location = New System.Drawing.Point(168, 32)
        Me.Lh1.Name = "Lh1"
        Me.Lh1.Size = New System.Drawing.Size(192, 14)
        Me.Lh1.TabIndex = 4
        Me.Lh1.Text = "欢迎登录天纵消息通知系统"
        Me.Lh1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lh2
        '
        Me.Lh2.BackColor = System.Drawing.Color.Transparent
        Me.Lh2.Font = New System.Drawing.Font("Verdana", 8.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lh2.Location = New System.Drawing.Point(120, 56)
        Me.Lh2.Name = "Lh2"
        Me.Lh2.Size = New System.Drawing.Size(248, 16)
        Me.Lh2.TabIndex = 5
        Me.Lh2.Text = "BelroLia (C) 2006 All Rights Reserved"
        Me.Lh2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgHead
        '
        Me.imgHead.Image = CType(resources.GetObject("imgHead.Image"), System.Drawing.Image)
        Me.imgHead.Location = New System.Drawing.Point(8, 8)
        Me.imgHead.Name = "imgHead"
        Me.imgHead.Size = New System.Drawing.Size(392, 60)
        Me.imgHead.TabIndex = 3
        '
        'lblSplit
        '
        Me.lblSplit.BackColor = System.Drawing.SystemColors.Control
        Me.lblSplit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSplit.Location = New System.Drawing.Point(0, 144)
        Me.lblSplit.Name = "lblSplit"
        Me.lblSplit.Size = New System.Drawing.Size(390, 2)
        Me.lblSplit.TabIndex = 75
        '
        'cmdNO
        '
        Me.cmdNO.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNO.Location = New System.Drawing.Point(176, 160)
        Me.cmdNO.Name = "cmdNO"
        Me.cmdNO.Size = New System.Drawing.Size(80, 23)
        Me.cmdNO.TabIndex = 4
        Me.cmdNO.Text = "取消(&C)"
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(88, 160)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 23)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "确定(&O)"
        '
        'cmdSet
        '
        Me.cmdSet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSet.Location = New System.Drawing.Point(264, 160)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(80, 23)
        Me.cmdSet.TabIndex = 5
        Me.cmdSet.Text = "配置(&S)"
        '
        'frmMreload
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(370, 231)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSet)
        Me.Controls.Add(Me.cmdNO)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GHead)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.L2)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.lblSplit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMreload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "登录"
        Me.GHead.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
