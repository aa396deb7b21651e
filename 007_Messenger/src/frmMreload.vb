Option Explicit On 

Imports Microsoft.VisualBasic.DateAndTime


''' <summary>
''' Login form that loads saved connection settings from a local Access file, checks the typed user
''' name and password against the server's tzMuserinfo table, and on success stores the user's
''' details in globals and opens the main form.
''' </summary>
Public Class frmMreload
    Inherits System.Windows.Forms.Form

    Private mIsMePassword As Int32
    Private mIsOpenShort As Int32
    ''' <summary>
    ''' Failed-login counter: set to 0 on load, incremented on each rejected attempt, and the third
    ''' rejection ends the application.
    ''' </summary>
    Private mintLogin As Integer

    ''' <summary>
    ''' Copies the first row of tzMsetsystem into globals: F03/F04 are the server login, F05 the
    ''' database and F06 the server. On Error Resume Next lets the form still open if the file,
    ''' table or row is missing.
    ''' </summary>
    Private Sub frmMreload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Lh1.Text = "欢迎登录" & gstrAppName
        Lh2.Text = gstrAppCopyRight

        ' Kept in a global because startRun writes the last user back through the same connection.
        gstrConnACESS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\data\DBBasic.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Dim ds As DataSet
        Dim dr As DataRow
        ds = GetDataFromDB(gstrConnACESS, "SELECT * FROM tzMsetsystem")
        dr = ds.Tables(0).Rows(0)
        gJoinUser = dr("F01") & ""
        gUserPass = dr("F02") & ""
        gLoginName = dr("F03") & ""
        gLoginPass = dr("F04") & ""
        gDatabase = dr("F05") & ""
        gServerName = dr("F06") & ""

        ' Only the user name is prefilled, so the password field starts empty.
        txtUser.Text = gJoinUser
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdNO
        mintLogin = 0

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab. Together with AcceptButton, this means Enter in the password box
    ''' submits the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                System.Windows.Forms.SendKeys.Send("{TAB}")
                ' Enter in the user name only moves on to the password; elsewhere it also presses OK.
                Return txtUser.Focused
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Validates the input, hides the form and queries the server. A connection failure can loop
    ''' back after the setup dialog. Success saves the login locally and opens frmMain.
    ''' </summary>
    Private Sub startRun()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        gJoinUser = txtUser.Text
        gUserPass = txtPassword.Text

        ' These are substring tests, so a name such as "ORTON" is rejected because it contains
        ' "OR".
        If (InStr(gJoinUser, "=") > 0 Or InStr(gJoinUser, ">") > 0 Or InStr(txtUser.Text, "<") > 0 Or InStr(txtUser.Text, "AND") > 0 Or InStr(txtUser.Text, "OR") > 0) Then
            MsgBox("您输入的用户名中存在非法字符。", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If (InStr(gUserPass, "=") > 0 Or InStr(gUserPass, ">") > 0 Or InStr(gUserPass, "<") > 0 Or InStr(gUserPass, "AND") > 0 Or InStr(gUserPass, "OR") > 0) Then
            MsgBox("您输入的密码中存在非法字符。", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' Every path that returns to the login screen sets Visible back to True.
        Me.Visible = False

        Dim strSql As String
        Dim ds As DataSet
        Dim dr As DataRow

        Do
            ' Rebuilt on each pass so a retry uses the server globals as they stand after
            ' frmServerSetup closes.
            gstrConnSQL = "Provider=SQLOLEDB;data source=" & gServerName & ";initial catalog=" & gDatabase & ";user id=" & gLoginName & ";password=" & gLoginPass

            ' SA is matched case-insensitively and skips the F08='0' condition that other users
            ' must meet.
            If UCase(gJoinUser) = "SA" Then
                strSql = "SELECT * FROM tzMuserinfo WHERE F01='" & Replace(gJoinUser, "'", "''") & "' AND F03='" & Replace(gUserPass, "'", "''") & "'"
            Else
                strSql = "SELECT * FROM tzMuserinfo WHERE F08='0' AND F01='" & Replace(gJoinUser, "'", "''") & "' AND F03='" & Replace(gUserPass, "'", "''") & "'"
            End If
            ds = New DataSet
            Try
                ds = GetDataFromDB(gstrConnSQL, strSql)
                ' No matching row means a wrong name or password or a disabled user. On the third
                ' miss, End stops the whole process.
                If ds.Tables(0).Rows.Count = 0 Then
                    ShowMsgEIN("此用户不存在或已停用或密码不对，请重试。")
                    mintLogin = mintLogin + 1
                    If mintLogin >= 3 Then
                        ShowMsgEIN("三次口令不正确，不能再给您尝试的机会了！")
                        End
                    End If

                    txtPassword.Text = ""
                    Me.Visible = True
                    Exit Sub
                End If
                dr = ds.Tables(0).Rows(0)
                gJoinName = dr("F02") & ""
                gUserJob = dr("F04") & ""
                gUserDept = dr("F05") & ""
                gUserJiao = dr("F06") & ""
                gMyEmail = dr("F10") & ""
                gMyPOP = dr("E01") & ""
                gMySMTP = dr("E02") & ""
                gMySmtpPass = dr("E03") & ""
                gMySmtpCheck = CInt(dr("E04"))
            Catch
                ShowMsgEIN("无法连接服务器，可能网络配置不对，请重新配置。")
                Dim myfrm2 As New frmServerSetup
                myfrm2.ShowDialog()
                If myfrm2.DialogResult = Windows.Forms.DialogResult.OK Then
                    myfrm2.Dispose()
                    Continue Do
                Else
                    myfrm2.Dispose()
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    Me.Visible = True
                    Exit Sub
                End If
            End Try
            ' A successful read leaves the loop, which repeats only through Continue Do.
            Exit Do
        Loop

        ' The update has no WHERE clause, so it applies to every settings row. The password is
        ' protected with DPAPI under the current Windows user and stored as Base64.
        strSql = "update tzMsetsystem set F01='" & Replace(gJoinUser, "'", "''") & "',F02='" & Convert.ToBase64String(ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(gUserPass), Nothing, DataProtectionScope.CurrentUser)) & "'"
        UpdateData(gstrConnACESS, strSql)

        ' The main form is created and shown but kept hidden. gfrmMain is assigned before this
        ' form closes.
        gfrmMain = New frmMain
        gfrmMain.Show()
        gfrmMain.Visible = False
        Me.Close()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        startRun()
    End Sub

    Private Sub cmdNO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNO.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the same setup dialog without retrying. startRun rebuilds the connection on the next
    ''' OK.
    ''' </summary>
    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        Dim myfrm2 As New frmServerSetup
        myfrm2.ShowDialog()
        myfrm2.Dispose()
    End Sub

End Class
