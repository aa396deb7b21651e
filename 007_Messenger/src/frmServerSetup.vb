' Collects SQL Server login, password, database and server name, tests them by reading
' tzMuserinfo, and on success writes them to tzMsetsystem over gstrConnACESS. Load fills every
' caption from mMsg and seeds the database and server boxes from globals. The OK and Test handlers
' both copy the text boxes into shared globals, rebuild gstrConnSQL through BuildConnectionString,
' and set DialogResult.OK once the save succeeds; Cancel sets DialogResult.Cancel.
Partial Public Class frmServerSetup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Thirteen UI strings, indexes 0 to 12; the click handlers show entries 8 to 10, so Load must
    ''' have filled them first.
    ''' </summary>
    Dim mMsg(12) As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmServerSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing assignment below is skipped and the rest of the setup still runs.
        On Error Resume Next
        '加载窗体时被执行
        mMsg(0) = "网络配置"
        mMsg(1) = "配置说明"
        mMsg(2) = "数据库为您安装数据库时填写的名称；服务器请填写安装数据库的电脑名称或IP地址。"
        mMsg(3) = "用户名(&U):"
        mMsg(4) = "密  码(&P):"
        mMsg(5) = "数据库(&D):"
        mMsg(6) = "服务器(&S):"
        mMsg(7) = "测试连接"
        mMsg(8) = "连接参数设置不全，无法连接。"
        mMsg(9) = "网络配置成功，您可以登录了。"
        mMsg(10) = "连接失败，请检查参数设置。"
        mMsg(11) = "确定(&O)"
        mMsg(12) = "取消(&C)"


        '窗体控件和菜单初始化
        '窗体
        Me.Text = mMsg(0)
        '帮助说明
        Lh1.Text = mMsg(1)
        Lh2.Text = mMsg(2)
        'Label
        L1.Text = mMsg(3)
        L2.Text = mMsg(4)
        L3.Text = mMsg(5)
        L4.Text = mMsg(6)
        '填写默认的数据库名称和服务器名称
        T3.Text = gDatabase
        T4.Text = gServerName
        btTest.Text = mMsg(7)
        cmdOK.Text = mMsg(11)
        cmdClose.Text = mMsg(12)
        '支持回车和ESC热键
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdClose
    End Sub

    ''' <summary>
    ''' Reads the globals rather than the text boxes, so callers must copy the boxes into the
    ''' globals before calling it.
    ''' </summary>
    Private Function BuildConnectionString() As String
        Dim builder As New System.Data.OleDb.OleDbConnectionStringBuilder
        builder.Provider = "SQLOLEDB"
        builder("data source") = gServerName
        builder("initial catalog") = gDatabase
        builder("user id") = gLoginName
        builder("password") = gLoginPass
        Return builder.ConnectionString
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        '关闭窗体
        With Me
            .DialogResult = DialogResult.Cancel
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ds As DataSet
        Dim tRow As DataRow
        Dim SQL As String
        Dim Ex As Exception

        ' The password box T2 is not checked, so an empty password is accepted.
        If T1.Text.Length = 0 Or T3.Text.Length = 0 Or T4.Text.Length = 0 Then
            '判断连接参数是否完整
            ShowMsgEIN(mMsg(8))
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ds = New DataSet
        '连接测试
        Try
            ' The globals are overwritten before the connection is tried, so after a failed test
            ' they still hold the new values.
            gLoginName = T1.Text
            gLoginPass = T2.Text
            gDatabase = T3.Text
            gServerName = T4.Text
            '测试数据连接
            gstrConnSQL = BuildConnectionString()

            SQL = "SELECT * FROM tzMuserinfo"
            ds = GetDataFromDB(gstrConnSQL, SQL)
            ' Saving happens only when tzMuserinfo returns at least one row; with zero rows no
            ' message appears and the form still closes with OK.
            If ds.Tables(0).Rows.Count > 0 Then
                ' Doubling single quotes keeps each value inside its SQL literal; the update has
                ' no WHERE, so every row of tzMsetsystem receives the values.
                SQL = "update tzMsetsystem set F03='" & Replace(gLoginName, "'", "''") & "',F04='" & Replace(gLoginPass, "'", "''") & "',F05='" & Replace(gDatabase, "'", "''") & "',F06='" & Replace(gServerName, "'", "''") & "'"
                If UpdateData(gstrConnACESS, SQL) Then
                    gLoginName = T1.Text
                    gLoginPass = T2.Text
                    ShowMsgEIN(mMsg(9))
                Else
                    ShowMsgEIN(mMsg(10))
                    Exit Sub
                End If
            End If

        Catch Ex
            ' Any exception, such as an unreachable server or a missing table, shows the failure
            ' message and leaves the form open.
            ShowMsgEIN(mMsg(10))
            Exit Sub
        End Try

        '关闭窗体
        With Me
            .DialogResult = DialogResult.OK
        End With

    End Sub

    Private Sub btTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTest.Click
        Dim ds As DataSet
        Dim tRow As DataRow
        Dim SQL As String
        Dim Ex As Exception


        '连接测试
        Try
            gLoginName = T1.Text
            gLoginPass = T2.Text
            gDatabase = T3.Text
            gServerName = T4.Text
            '测试数据连接
            gstrConnSQL = BuildConnectionString()

            ds = New DataSet
            SQL = "SELECT * FROM tzMuserinfo"
            ds = GetDataFromDB(gstrConnSQL, SQL)
            ' Unlike OK, zero rows here leaves the form open with no message, and the form closes
            ' only after a successful save.
            If ds.Tables(0).Rows.Count > 0 Then
                SQL = "update tzMsetsystem set F03='" & Replace(gLoginName, "'", "''") & "',F04='" & Replace(gLoginPass, "'", "''") & "',F05='" & Replace(gDatabase, "'", "''") & "',F06='" & Replace(gServerName, "'", "''") & "'"
                If Not UpdateData(gstrConnACESS, SQL) Then
                    ShowMsgEIN(mMsg(10))
                    Exit Sub
                End If
                gLoginName = T1.Text
                gLoginPass = T2.Text
                ShowMsgEIN(mMsg(9))

                With Me
                    .DialogResult = DialogResult.OK
                End With
            End If

        Catch Ex
            ShowMsgEIN(mMsg(10))
            Exit Sub
        End Try

    End Sub
End Class
