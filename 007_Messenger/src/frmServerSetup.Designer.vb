Partial Class frmServerSetup
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmServerSetup))
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.T1 = New System.Windows.Forms.TextBox
		Me.L1 = New System.Windows.Forms.Label
		Me.T2 = New System.Windows.Forms.TextBox
		Me.L2 = New System.Windows.Forms.Label
		Me.T3 = New System.Windows.Forms.TextBox
		Me.L3 = New System.Windows.Forms.Label
		Me.GHead = New System.Windows.Forms.GroupBox
		Me.Lh2 = New System.Windows.Forms.Label
		Me.Lh1 = New System.Windows.Forms.Label
		Me.imgHead = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.L4 = New System.Windows.Forms.Label
		Me.T4 = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.btTest = New System.Windows.Forms.Button
		Me.GHead.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdClose.Location = New System.Drawing.Point(296, 232)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(80, 24)
		Me.cmdClose.TabIndex = 6
		Me.cmdClose.Text = "取消(&C)"
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdOK.Location = New System.Drawing.Point(208, 232)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(80, 24)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "确定(&O)"
		'
		'T1
		'
		Me.T1.AcceptsReturn = True
		Me.T1.AutoSize = False
		Me.T1.BackColor = System.Drawing.SystemColors.Window
		Me.T1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.T1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.T1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.T1.Location = New System.Drawing.Point(136, 80)
		Me.T1.MaxLength = 20
		Me.T1.Name = "T1"
		Me.T1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.T1.Size = New System.Drawing.Size(240, 20)
		Me.T1.TabIndex = 0
		Me.T1.Text = ""
		'
		'L1
		'
		Me.L1.AutoSize = True
		Me.L1.BackColor = System.Drawing.SystemColors.Control
		Me.L1.Cursor = System.Windows.Forms.Cursors.Default
		Me.L1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.L1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.L1.Location = New System.Drawing.Point(72, 80)
		Me.L1.Name = "L1"
		Me.L1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.L1.Size = New System.Drawing.Size(66, 17)
		Me.L1.TabIndex = 11
		Me.L1.Text = "用户名(&U):"
		Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'T2
		'
		Me.T2.AcceptsReturn = True
		Me.T2.AutoSize = False
		Me.T2.BackColor = System.Drawing.SystemColors.Window
		Me.T2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.T2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.T2.Location = New System.Drawing.Point(136, 104)
		Me.T2.MaxLength = 20
		Me.T2.Name = "T2"
		Me.T2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.T2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.T2.Size = New System.Drawing.Size(240, 20)
		Me.T2.TabIndex = 1
		Me.T2.Text = ""
		'
		'L2
		'
		Me.L2.AutoSize = True
		Me.L2.BackColor = System.Drawing.SystemColors.Control
		Me.L2.Cursor = System.Windows.Forms.Cursors.Default
		Me.L2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.L2.Location = New System.Drawing.Point(72, 104)
		Me.L2.Name = "L2"
		Me.L2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.L2.Size = New System.Drawing.Size(66, 17)
		Me.L2.TabIndex = 13
		Me.L2.Text = "密  码(&P):"
		Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'T3
		'
		Me.T3.AcceptsReturn = True
		Me.T3.AutoSize = False
		Me.T3.BackColor = System.Drawing.SystemColors.Window
		Me.T3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.T3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.T3.Location = New System.Drawing.Point(136, 128)
		Me.T3.MaxLength = 100
		Me.T3.Name = "T3"
		Me.T3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.T3.Size = New System.Drawing.Size(240, 20)
		Me.T3.TabIndex = 2
		Me.T3.Text = ""
		'
		'L3
		'
		Me.L3.AutoSize = True
		Me.L3.BackColor = System.Drawing.SystemColors.Control
		Me.L3.Cursor = System.Windows.Forms.Cursors.Default
		Me.L3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.L3.Location = New System.Drawing.Point(72, 128)
		Me.L3.Name = "L3"
		Me.L3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.L3.Size = New System.Drawing.Size(66, 17)
		Me.L3.TabIndex = 15
		Me.L3.Text = "数据库(&D):"
		Me.L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GHead
		'
		Me.GHead.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.GHead.Controls.Add(Me.Lh2)
		Me.GHead.Controls.Add(Me.Lh1)
		Me.GHead.Controls.Add(Me.imgHead)
		Me.GHead.Location = New System.Drawing.Point(-8, -8)
		Me.GHead.Name = "GHead"
		Me.GHead.Size = New System.Drawing.Size(432, 66)
		Me.GHead.TabIndex = 22
		Me.GHead.TabStop = False
		'
		'Lh2
		'
		Me.Lh2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Lh2.Location = New System.Drawing.Point(32, 32)
		Me.Lh2.Name = "Lh2"
		Me.Lh2.Size = New System.Drawing.Size(320, 32)
		Me.Lh2.TabIndex = 2
		Me.Lh2.Text = "数据库为您安装数据库时填写的名称；服务器请填写安装数据库的电脑名称或IP地址。"
		'
		'Lh1
		'
		Me.Lh1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Lh1.Location = New System.Drawing.Point(24, 16)
		Me.Lh1.Name = "Lh1"
		Me.Lh1.Size = New System.Drawing.Size(96, 14)
		Me.Lh1.TabIndex = 1
		Me.Lh1.Text = "配置说明"
		'
		'imgHead
		'
		Me.imgHead.Image = CType(resources.GetObject("imgHead.Image"), System.Drawing.Image)
		Me.imgHead.Location = New System.Drawing.Point(352, 16)
		Me.imgHead.Name = "imgHead"
		Me.imgHead.Size = New System.Drawing.Size(48, 40)
		Me.imgHead.TabIndex = 3
		'
		'Label1
		'
		Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
		Me.Label1.Location = New System.Drawing.Point(16, 88)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(48, 40)
		Me.Label1.TabIndex = 23
		'
		'GroupBox1
		'
		Me.GroupBox1.Location = New System.Drawing.Point(8, 208)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(384, 8)
		Me.GroupBox1.TabIndex = 24
		Me.GroupBox1.TabStop = False
		'
		'L4
		'
		Me.L4.AutoSize = True
		Me.L4.BackColor = System.Drawing.SystemColors.Control
		Me.L4.Cursor = System.Windows.Forms.Cursors.Default
		Me.L4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.L4.Location = New System.Drawing.Point(72, 152)
		Me.L4.Name = "L4"
		Me.L4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.L4.Size = New System.Drawing.Size(66, 17)
		Me.L4.TabIndex = 27
		Me.L4.Text = "服务器(&S):"
		Me.L4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'T4
		'
		Me.T4.Location = New System.Drawing.Point(136, 152)
		Me.T4.MaxLength = 100
		Me.T4.Name = "T4"
		Me.T4.Size = New System.Drawing.Size(240, 21)
		Me.T4.TabIndex = 3
		Me.T4.Text = ""
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(72, 152)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(42, 17)
		Me.Label3.TabIndex = 27
		Me.Label3.Text = "数据库"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'btTest
		'
		Me.btTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btTest.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btTest.Location = New System.Drawing.Point(32, 232)
		Me.btTest.Name = "btTest"
		Me.btTest.Size = New System.Drawing.Size(88, 24)
		Me.btTest.TabIndex = 4
		Me.btTest.Text = "测试连接"
		'
		'frmServerSetup
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.ClientSize = New System.Drawing.Size(402, 287)
		Me.Controls.Add(Me.btTest)
		Me.Controls.Add(Me.T4)
		Me.Controls.Add(Me.L4)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.GHead)
		Me.Controls.Add(Me.T3)
		Me.Controls.Add(Me.T2)
		Me.Controls.Add(Me.T1)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.L2)
		Me.Controls.Add(Me.L1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.L3)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmServerSetup"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "网络配置"
		Me.GHead.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer

	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents L1 As System.Windows.Forms.Label
	Public WithEvents L2 As System.Windows.Forms.Label
	Public WithEvents T1 As System.Windows.Forms.TextBox
	Public WithEvents T2 As System.Windows.Forms.TextBox
	Public WithEvents T3 As System.Windows.Forms.TextBox
	Public WithEvents L3 As System.Windows.Forms.Label
	Friend WithEvents GHead As System.Windows.Forms.GroupBox
	Friend WithEvents imgHead As System.Windows.Forms.Label
	Friend WithEvents Lh2 As System.Windows.Forms.Label
	Friend WithEvents Lh1 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents T4 As System.Windows.Forms.TextBox
	Public WithEvents L4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents btTest As System.Windows.Forms.Button
#End Region 

End Class
