Option Strict Off
Option Explicit On
Partial Class frmGtreedata
#Region "Windows 窗体设计器生成的代码 "
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGtreedata))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
        Me.tvwMnu = New System.Windows.Forms.TreeView
        Me.GHead = New System.Windows.Forms.GroupBox
        Me.imgHead = New System.Windows.Forms.Label
        Me.Lh2 = New System.Windows.Forms.Label
        Me.Lh1 = New System.Windows.Forms.Label
        Me.Cbo1 = New System.Windows.Forms.ComboBox
        Me.GHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 352)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 8)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(184, 368)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 22)
        Me.cmdOK.TabIndex = 30
        Me.cmdOK.Text = "确定(&O)"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(272, 368)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 22)
        Me.cmdClose.TabIndex = 31
        Me.cmdClose.Text = "关闭(&C)"
        '
        'imgTree
        '
        Me.imgTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgTree.ImageStream = CType(resources.GetObject("imgTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'tvwMnu
        '
        Me.tvwMnu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwMnu.BackColor = System.Drawing.Color.White
        Me.tvwMnu.HotTracking = True
        Me.tvwMnu.ImageList = Me.imgTree
        Me.tvwMnu.Location = New System.Drawing.Point(8, 96)
        Me.tvwMnu.Name = "tvwMnu"
        Me.tvwMnu.SelectedImageIndex = 1
        Me.tvwMnu.Size = New System.Drawing.Size(352, 252)
        Me.tvwMnu.TabIndex = 33
        '
        'GHead
        '
        Me.GHead.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GHead.Controls.Add(Me.imgHead)
        Me.GHead.Controls.Add(Me.Lh2)
        Me.GHead.Controls.Add(Me.Lh1)
        Me.GHead.Location = New System.Drawing.Point(0, -8)
        Me.GHead.Name = "GHead"
        Me.GHead.Size = New System.Drawing.Size(521, 72)
        Me.GHead.TabIndex = 34
        Me.GHead.TabStop = False
        '
        'imgHead
        '
        Me.imgHead.Image = CType(resources.GetObject("imgHead.Image"), System.Drawing.Image)
        Me.imgHead.Location = New System.Drawing.Point(312, 16)
        Me.imgHead.Name = "imgHead"
        Me.imgHead.Size = New System.Drawing.Size(48, 40)
        Me.imgHead.TabIndex = 3
        '
        'Lh2
        '
        Me.Lh2.AutoSize = True
        Me.Lh2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lh2.Location = New System.Drawing.Point(24, 40)
        Me.Lh2.Name = "Lh2"
        Me.Lh2.Size = New System.Drawing.Size(153, 17)
        Me.Lh2.TabIndex = 2
        Me.Lh2.Text = "从树图上选择想要的节点。"
        '
        'Lh1
        '
        Me.Lh1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lh1.Location = New System.Drawing.Point(16, 24)
        Me.Lh1.Name = "Lh1"
        Me.Lh1.Size = New System.Drawing.Size(96, 14)
        Me.Lh1.TabIndex = 1
        Me.Lh1.Text = "选择说明"
        '
        'Cbo1
        '
        Me.Cbo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cbo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo1.Location = New System.Drawing.Point(8, 72)
        Me.Cbo1.Name = "Cbo1"
        Me.Cbo1.Size = New System.Drawing.Size(352, 20)
        Me.Cbo1.Sorted = True
        Me.Cbo1.TabIndex = 35
        '
        'frmGtreedata
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(370, 415)
        Me.Controls.Add(Me.Cbo1)
        Me.Controls.Add(Me.GHead)
        Me.Controls.Add(Me.tvwMnu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGtreedata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Node"
        Me.TopMost = True
        Me.GHead.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents imgTree As System.Windows.Forms.ImageList
    Public WithEvents tvwMnu As System.Windows.Forms.TreeView
    Friend WithEvents GHead As System.Windows.Forms.GroupBox
    Friend WithEvents imgHead As System.Windows.Forms.Label
    Friend WithEvents Lh2 As System.Windows.Forms.Label
    Friend WithEvents Lh1 As System.Windows.Forms.Label
    Friend WithEvents Cbo1 As System.Windows.Forms.ComboBox
#End Region

End Class
