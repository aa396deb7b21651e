<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdNO As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Ch41 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch42 As System.Windows.Forms.CheckBox

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSetup))
        Me.cmdNO = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblSplit = New System.Windows.Forms.Label
        Me.N1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Ch41 = New System.Windows.Forms.CheckBox
        Me.Ch42 = New System.Windows.Forms.CheckBox
        CType(Me.N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdNO
        '
        Me.cmdNO.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNO.Location = New System.Drawing.Point(280, 144)
        Me.cmdNO.Name = "cmdNO"
        Me.cmdNO.Size = New System.Drawing.Size(80, 23)
        Me.cmdNO.TabIndex = 8
        Me.cmdNO.Text = "取消(&C)"
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(192, 144)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "确定(&O)"
        '
        'lblSplit
        '
        Me.lblSplit.BackColor = System.Drawing.SystemColors.Control
        Me.lblSplit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSplit.Location = New System.Drawing.Point(0, 128)
        Me.lblSplit.Name = "lblSplit"
        Me.lblSplit.Size = New System.Drawing.Size(400, 2)
        Me.lblSplit.TabIndex = 78
        '
        'N1
        '
        Me.N1.Location = New System.Drawing.Point(144, 32)
        Me.N1.Name = "N1"
        Me.N1.Size = New System.Drawing.Size(72, 21)
        Me.N1.TabIndex = 1
        Me.N1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "扫描时间间隔（分）"
        '
        'Ch41
        '
        Me.Ch41.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Ch41.Location = New System.Drawing.Point(40, 88)
        Me.Ch41.Name = "Ch41"
        Me.Ch41.Size = New System.Drawing.Size(168, 24)
        Me.Ch41.TabIndex = 4
        Me.Ch41.Text = "文件承办任务提醒"
        '
        'Ch42
        '
        Me.Ch42.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Ch42.Location = New System.Drawing.Point(40, 64)
        Me.Ch42.Name = "Ch42"
        Me.Ch42.Size = New System.Drawing.Size(168, 24)
        Me.Ch42.TabIndex = 6
        Me.Ch42.Text = "收到新公告提醒"
        '
        'frmSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(378, 199)
        Me.Controls.Add(Me.Ch42)
        Me.Controls.Add(Me.Ch41)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.N1)
        Me.Controls.Add(Me.cmdNO)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblSplit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "配置提醒参数"
        CType(Me.N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
