Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileSystem
Imports System.Math
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.AxHost
Partial Public Class frmFKtrack
    Inherits System.Windows.Forms.Form
#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '窗体重写 dispose 以清理组件列表。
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

    '注意 : 以下过程是 Windows 窗体设计器所必需的
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents HelpP As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents L1 As System.Windows.Forms.Label
    Public WithEvents L4 As System.Windows.Forms.Label
    Public WithEvents L2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstData As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TID As System.Windows.Forms.TextBox
    Public WithEvents lblDBN As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T8 As System.Windows.Forms.ComboBox
    Friend WithEvents T12 As System.Windows.Forms.CheckBox
    Public WithEvents T9 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents T5 As System.Windows.Forms.TextBox
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T13 As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T3 As System.Windows.Forms.TextBox
    Friend WithEvents T4 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents T6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents T7 As System.Windows.Forms.NumericUpDown
    '注意 : 下面的过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFKtrack))
        Me.T1 = New System.Windows.Forms.TextBox
        Me.L4 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.HelpP = New System.Windows.Forms.HelpProvider
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.T3 = New System.Windows.Forms.TextBox
        Me.T5 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDBN = New System.Windows.Forms.Label
        Me.T8 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstData = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TID = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.T12 = New System.Windows.Forms.CheckBox
        Me.T9 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.T2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.T13 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.T4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.T6 = New System.Windows.Forms.NumericUpDown
        Me.T7 = New System.Windows.Forms.NumericUpDown
        CType(Me.T4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'T1
        '
        Me.T1.Location = New System.Drawing.Point(280, 56)
        Me.T1.MaxLength = 60
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(224, 21)
        Me.T1.TabIndex = 2
        Me.T1.Text = ""
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(168, 56)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(79, 17)
        Me.L4.TabIndex = 7
        Me.L4.Text = "任务主题(*):"
        Me.L4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(168, 32)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(79, 17)
        Me.L1.TabIndex = 0
        Me.L1.Text = "任务编号(*):"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(336, 344)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 24)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "保存(&S)"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAdd.Location = New System.Drawing.Point(160, 344)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(80, 24)
        Me.cmdAdd.TabIndex = 10
        Me.cmdAdd.Text = "添加(&A)"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(424, 344)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 24)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "关闭(&C)"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDelete.Location = New System.Drawing.Point(248, 344)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 24)
        Me.cmdDelete.TabIndex = 11
        Me.cmdDelete.Text = "删除(&D)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 320)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 8)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(168, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "文件类型:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T3
        '
        Me.T3.AcceptsReturn = True
        Me.T3.AutoSize = False
        Me.T3.BackColor = System.Drawing.SystemColors.Window
        Me.T3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T3.Location = New System.Drawing.Point(280, 80)
        Me.T3.MaxLength = 200
        Me.T3.Name = "T3"
        Me.T3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.T3.Size = New System.Drawing.Size(224, 20)
        Me.T3.TabIndex = 5
        Me.T3.Text = ""
        '
        'T5
        '
        Me.T5.AcceptsReturn = True
        Me.T5.AutoSize = False
        Me.T5.BackColor = System.Drawing.SystemColors.Window
        Me.T5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T5.Location = New System.Drawing.Point(280, 128)
        Me.T5.MaxLength = 200
        Me.T5.Name = "T5"
        Me.T5.ReadOnly = True
        Me.T5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.T5.Size = New System.Drawing.Size(224, 20)
        Me.T5.TabIndex = 6
        Me.T5.Text = ""
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.BackColor = System.Drawing.SystemColors.Control
        Me.L2.Cursor = System.Windows.Forms.Cursors.Default
        Me.L2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.L2.Location = New System.Drawing.Point(168, 128)
        Me.L2.Name = "L2"
        Me.L2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L2.Size = New System.Drawing.Size(85, 17)
        Me.L2.TabIndex = 33
        Me.L2.Text = "对应分类名称:"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(168, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(91, 17)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "本地文件夹(*):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDBN
        '
        Me.lblDBN.AutoSize = True
        Me.lblDBN.BackColor = System.Drawing.SystemColors.Control
        Me.lblDBN.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDBN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDBN.Location = New System.Drawing.Point(168, 104)
        Me.lblDBN.Name = "lblDBN"
        Me.lblDBN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDBN.Size = New System.Drawing.Size(103, 17)
        Me.lblDBN.TabIndex = 34
        Me.lblDBN.Text = "对应分类编号(*):"
        Me.lblDBN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T8
        '
        Me.T8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T8.Location = New System.Drawing.Point(280, 224)
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(224, 20)
        Me.T8.TabIndex = 7
        Me.T8.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(168, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(79, 17)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "更新周期(*):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'lstData
        '
        Me.lstData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstData.ItemHeight = 12
        Me.lstData.Location = New System.Drawing.Point(16, 8)
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(144, 304)
        Me.lstData.Sorted = True
        Me.lstData.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label4.Location = New System.Drawing.Point(168, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 6)
        Me.Label4.TabIndex = 41
        '
        'TID
        '
        Me.TID.Location = New System.Drawing.Point(280, 32)
        Me.TID.MaxLength = 60
        Me.TID.Name = "TID"
        Me.TID.Size = New System.Drawing.Size(224, 21)
        Me.TID.TabIndex = 1
        Me.TID.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(168, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(85, 17)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "文件大小范围:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T12
        '
        Me.T12.Checked = True
        Me.T12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.T12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.T12.Location = New System.Drawing.Point(280, 280)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(72, 24)
        Me.T12.TabIndex = 9
        Me.T12.Text = "启用"
        '
        'T9
        '
        Me.T9.AcceptsReturn = True
        Me.T9.AutoSize = False
        Me.T9.BackColor = System.Drawing.SystemColors.Window
        Me.T9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.T9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.T9.Location = New System.Drawing.Point(280, 248)
        Me.T9.MaxLength = 20
        Me.T9.Name = "T9"
        Me.T9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.T9.Size = New System.Drawing.Size(224, 20)
        Me.T9.TabIndex = 8
        Me.T9.Text = ""
        Me.T9.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(168, 248)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(79, 17)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "更新时机(*):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'T2
        '
        Me.T2.Location = New System.Drawing.Point(280, 152)
        Me.T2.MaxLength = 200
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(224, 21)
        Me.T2.TabIndex = 3
        Me.T2.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(472, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "(KB)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(344, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 23)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "(KB)  到"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T13
        '
        Me.T13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T13.Items.AddRange(New Object() {"0-保存到数据库", "1-保存到FTP站点", "2-保存到服务器文件夹"})
        Me.T13.Location = New System.Drawing.Point(280, 200)
        Me.T13.Name = "T13"
        Me.T13.Size = New System.Drawing.Size(224, 20)
        Me.T13.TabIndex = 53
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(168, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(79, 17)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "保存方式(*):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T4
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        EditorButton1.Appearance = Appearance1
        Me.T4.ButtonsRight.Add(EditorButton1)
        Me.T4.Location = New System.Drawing.Point(280, 104)
        Me.T4.MaxLength = 60
        Me.T4.Name = "T4"
        Me.T4.ReadOnly = True
        Me.T4.Size = New System.Drawing.Size(224, 21)
        Me.T4.TabIndex = 55
        Me.T4.Tag = "F04"
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(280, 176)
        Me.T6.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(64, 21)
        Me.T6.TabIndex = 56
        '
        'T7
        '
        Me.T7.Location = New System.Drawing.Point(400, 176)
        Me.T7.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(72, 21)
        Me.T7.TabIndex = 57
        '
        'frmFKtrack
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(522, 399)
        Me.Controls.Add(Me.T7)
        Me.Controls.Add(Me.T6)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.T13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.T9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T5)
        Me.Controls.Add(Me.L2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDBN)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.L4)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.T12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lstData)
        Me.Controls.Add(Me.T8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpP.SetHelpKeyword(Me, "F1")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFKtrack"
        Me.HelpP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文件自动更新任务"
        CType(Me.T4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
