''' <summary>
''' Lets the user edit a count and two on/off options kept in shared globals. On load, the form
''' shows those globals. On OK, it writes them to the settings table. Only after a successful save
''' are the flags copied back. Cancel closes without saving.
''' </summary>
Public Class frmSetup

#Region " Windows 窗体设计器生成的代码 "

    '该调用是 Windows 窗体设计器所必需的。
    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

#End Region

    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        N1.Value = gtimes

        Dim tmpObj As DataRow
        tmpObj = GetDataFromDB(gstrConnACESS, "SELECT * FROM tzMsetsystem").Tables(0).Rows(0)
        With tmpObj
            Ch41.Checked = IIf(gts1 = 0, False, True)
            Ch42.Checked = IIf(gts2 = 0, False, True)
        End With
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdNO
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next
        Dim strsql As String
        gtimes = N1.Value
        ' Values below 1 are raised to 1, so 0 is saved as 1.
        If gtimes < 1 Then
            gtimes = 1
        End If
        ' CInt(True) is -1, so Math.Abs stores 1 for checked and 0 for unchecked. With no WHERE
        ' clause, every row is updated.
        strsql = "UPDATE tzMsetsystem SET F31='" & gtimes & "'," & _
            "F32='" & Math.Abs(CInt(Ch41.Checked)) & "'," & _
            "F33='" & Math.Abs(CInt(Ch42.Checked)) & "'"
        ' A file that cannot be opened also lands in this block, as On Error Resume Next goes on
        ' inside it; the dialog then stays open.
        If Not UpdateData(gstrConnACESS, strsql) Then
            ShowMsgEIn("保存失败。")
            Exit Sub
        End If
        ' Only after a successful save do gts1 and gts2 change, whereas gtimes is already set
        ' above.
        gts1 = Math.Abs(CInt(Ch41.Checked))
        gts2 = Math.Abs(CInt(Ch42.Checked))
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdNO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNO.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
