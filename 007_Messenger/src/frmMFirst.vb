''' <summary>
''' Login window for the messenger. On load it sets the branding globals, reads the saved login and
''' server settings from a local Access database, and at once tries to sign in with them, staying
''' hidden unless that fails. startRun is the sign-in path, reached from Load and from OK: it checks
''' the typed name and password, builds the mail folder tree, queries the user table on the SQL
''' Server and fills the user globals from the matched row. On success it stores the credentials
''' back into the local database and opens the main form while hiding itself. Failed attempts are
''' counted in mintLogin, and a lost connection leads to the server setup dialog and a retry.
''' </summary>
Public Class frmMFirst


    Private mIsMePassword As Integer

    Private mIsOpenShort As Integer
    ''' <summary>
    ''' Count of failed sign-ins. Load seeds it from the saved S03 value, and startRun ends the
    ''' program once it reaches 3.
    ''' </summary>
    Private mintLogin As Integer

    '****************************************************************
    'Event Oem initialize
    '****************************************************************
    Private Sub frmMFirst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failing step is skipped and the next line runs, so a missing or unreadable setting
        ' leaves the earlier value of its global in place.
        On Error Resume Next

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The form stays hidden while the saved login is tried; startRun shows it only when the
        ' user must act.
        Me.Visible = False
        gisConnWeb = False
        mintLogin = 0
        gintOEMid = 0

        Dim strWelcome As String
        Dim MyRowGet As DataRow
        Dim strSQL As String

        ' Picks the welcome text and the About globals (name, version, contact details) by
        ' gintOEMid; since it was set to 0 just above, the first case is the one that runs.
        Select Case gintOEMid
            Case 0
                strWelcome = "欢迎登录天纵消息通知系统"
                gstrAppCopyRight = "BelroLia (C) 2009 All Rights Reserved"
                gBelroLiaTel = "(86)000-1000001"
                gBelroLiaFax = "(86)000-1000002"
                gBelroLiaMail = "soft@vendor-a.example"
                gBelroLiaUrl = "http://www.vendor-a.example"
                gstrAppName = "天纵消息通知系统"
                gstrAppVer = "V3.0.0"
                gstrAppCompanyName = "天纵国际软件"
            Case 1
                strWelcome = "欢迎登录消息通知系统"
                gstrAppCopyRight = "Picture Document Archives System"
                gBelroLiaTel = "(86)000-1000001"
                gBelroLiaFax = "(86)000-1000002"
                gBelroLiaMail = "soft@vendor-a.example"
                gBelroLiaUrl = "http://www.vendor-a.example"
                gstrAppName = "消息通知系统"
                gstrAppVer = "V3.0.0"
                gstrAppCompanyName = "天纵国际软件"
            Case 2
                strWelcome = "欢迎登录维通消息通知系统"
                gstrAppCopyRight = "ElvoVan 2009 PDM System"
                gBelroLiaTel = "(86)000-2000001"
                gBelroLiaFax = "(86)000-2000002"
                gBelroLiaMail = "info@vendor-b.example"
                gBelroLiaUrl = "http://www.vendor-b.example"
                gstrAppName = "维通消息通知系统"
                gstrAppVer = "V3.0.0"
                gstrAppCompanyName = "维通国际软件"
            Case 3
                strWelcome = "欢迎登录安信达消息通知系统"
                gstrAppCopyRight = "BrinoRex 2009 PDM System"
                gBelroLiaTel = "(86)000-3000001"
                gBelroLiaFax = "(86)000-3000002"
                gBelroLiaMail = "as@vendor-c.example"
                gBelroLiaUrl = "http://www.vendor-c.example"
                gstrAppName = "安信达消息通知系统"
                gstrAppVer = "V3.0.0"
                gstrAppCompanyName = "安信达国际软件"
        End Select

        Lh1.Text = strWelcome
        Lh2.Text = gstrAppCopyRight

        ' Local Jet database in the data folder beside the executable; it is read here and written
        ' back by startRun after a successful sign-in.
        gstrConnACESS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\data\DBBasic.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

        ' Only the first row of tzMsetsystem is used: F01 and F02 are the last user and password,
        ' F03 to F06 are the SQL Server login, database and server, S03 is the failure count, and
        ' F31 to F33 go to gtimes, gts1 and gts2.
        MyRowGet = GetDataFromDB(gstrConnACESS, "SELECT * FROM tzMsetsystem").Tables(0).Rows(0)

        gJoinUser = MyRowGet("F01") & ""
        gUserPass = MyRowGet("F02") & ""
        ' F02 holds the password protected for this Windows user; a plain one from an older file fails
        ' here and is kept as it is.
        gUserPass = System.Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(gUserPass), Nothing, DataProtectionScope.CurrentUser))
        gLoginName = MyRowGet("F03") & ""
        gLoginPass = MyRowGet("F04") & ""
        gDatabase = MyRowGet("F05") & ""
        gServerName = MyRowGet("F06") & ""
        mintLogin = MyRowGet("S03")
        gtimes = MyRowGet("F31")
        gts1 = MyRowGet("F32")
        gts2 = MyRowGet("F33")

        ' gtimes is kept at 1 or more, so a stored 0 or negative value becomes 1.
        If gtimes < 1 Then
            gtimes = 1
        End If
        ' startRun reads the name and password from these boxes, not from the globals, so they
        ' must be filled before the call.
        txtUser.Text = gJoinUser
        txtPassword.Text = gUserPass
        ' With valid saved credentials the main form opens straight away and this window never
        ' appears.
        Call startRun()

        ' Enter and Esc map to OK and Cancel; ProcessCmdKey decides when Enter reaches OK.
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdNO

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    '****************************************************************
    'End
    '****************************************************************

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter becomes a Tab so focus moves to the next control; every other key gets the normal
        ' form handling.
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            ' Enter in the user name only moves on to the password; elsewhere it also presses OK.
            Return txtUser.Focused
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    '****************************************************************
    'Exit Oem process
    '****************************************************************
    Private Sub frmMFirst_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        ' Ends the message loop of this thread, so closing the login window, by Cancel or the
        ' title bar, shuts the program down.
        Application.ExitThread()
        e.Cancel = False
    End Sub


    Private Sub startRun()
        Dim strSQL As String

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        gJoinUser = txtUser.Text
        gUserPass = txtPassword.Text

        ' A value is rejected if it contains =, <, > or the capital words AND or OR anywhere, so a
        ' name like NORA is refused too. These checks run before any folder or database work.
        If InStr(gJoinUser, "=") > 0 Or InStr(gJoinUser, ">") > 0 Or InStr(txtUser.Text, "<") > 0 Or InStr(txtUser.Text, "AND") > 0 Or InStr(txtUser.Text, "OR") > 0 Then
            MsgBox("您输入的用户名中存在非法字符。", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        If InStr(gUserPass, "=") > 0 Or InStr(gUserPass, ">") > 0 Or InStr(gUserPass, "<") > 0 Or InStr(gUserPass, "AND") > 0 Or InStr(gUserPass, "OR") > 0 Then
            MsgBox("您输入的密码中存在非法字符。", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' Mail files live under gMyFileFolder; an empty value falls back to a fixed folder on
        ' drive C.
        If Len(gMyFileFolder) = 0 Then
            gMyFileFolder = "C:\BelroLiaFiles"
        End If

        If System.IO.Directory.Exists(gMyFileFolder) = False Then
            System.IO.Directory.CreateDirectory(gMyFileFolder)
        End If

        Dim strPath As String

        ' Each mailbox subfolder is created only if missing, so repeated sign-ins leave existing
        ' folders and their files alone.
        strPath = gMyFileFolder & "\MailBoxes"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

        strPath = gMyFileFolder & "\MailBoxes\Favorite"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

        strPath = gMyFileFolder & "\MailBoxes\InBox"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

        strPath = gMyFileFolder & "\MailBoxes\OutBox"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

        strPath = gMyFileFolder & "\MailBoxes\ReadedBox"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If


        strPath = gMyFileFolder & "\MailBoxes\RecBox"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

        strPath = gMyFileFolder & "\MailBoxes\SendBox"
        If Not System.IO.Directory.Exists(strPath) Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

' Retry point: after the server setup dialog returns OK, the connection string is rebuilt from the
' current globals and the query runs again.
Top:

        gstrConnSQL = "Provider=SQLOLEDB;data source=" & gServerName & ";initial catalog=" & gDatabase & ";user id=" & _
        gLoginName & ";password=" & gLoginPass


        ' SA signs in whatever its F08 holds, while other users need F08 = '0'. Single quotes are
        ' doubled so the typed values stay inside the SQL literals.
        If UCase(gJoinUser) = "SA" Then
            strSQL = "SELECT * FROM tzMuserinfo WHERE F01='" & Replace(gJoinUser, "'", "''") & "' AND F03='" & Replace(gUserPass, "'", "''") & "'"
        Else
            strSQL = "SELECT * FROM tzMuserinfo WHERE F08='0' AND F01='" & Replace(gJoinUser, "'", "''") & "' AND F03='" & Replace(gUserPass, "'", "''") & "'"
        End If

        Dim MyDataGet As New DataSet
        Dim MyRowGet As DataRow
        Try
            MyDataGet = GetDataFromDB(gstrConnSQL, strSQL)

            ' No matching row means a wrong name, a wrong password or a blocked user.
            If MyDataGet.Tables(0).Rows.Count = 0 Then ' No record Return
                ShowMsgEIN("此用户不存在或已停用或密码不对，请重试。")


                ' Example: with S03 = 0, the first two misses blank the password and show the
                ' form; the third makes the count 3 and ends the program.
                mintLogin = mintLogin + 1
                If mintLogin >= 3 Then
                    ShowMsgEIN("三次口令不正确，不能再给您尝试的机会了！")
                    End
                End If
                txtPassword.Text = ""
                Me.Visible = True
                Exit Sub
            End If

            ' Here Read Data  After Select Ok
            MyRowGet = MyDataGet.Tables(0).Rows(0)

            ' The matched row fills the user globals: display name, job, department, further user
            ' fields and the POP and SMTP mail settings.
            gJoinName = MyRowGet("F02") & ""
            gUserJob = MyRowGet("F04") & ""
            gUserDept = MyRowGet("F05") & ""
            gUserJiao = MyRowGet("F06") & ""
            gMyEmail = MyRowGet("F10") & ""
            gMyPOP = MyRowGet("E01") & ""
            gMySMTP = MyRowGet("E02") & ""
            gMySmtpPass = MyRowGet("E03") & ""
            gMySmtpCheck = MyRowGet("E04")
            ' The company name and the F38 setting come from the shared tzMsystem table, not from
            ' the user row.
            gComplyName = ReadDataOne(gstrConnSQL, "select F30 from tzMsystem") & ""
            gintCreateToSend = ReadDataOne(gstrConnSQL, "select F38 from tzMsystem")
        Catch
            ' Any failure in the query or in reading the row lands here.
            If gisConnWeb = True Then
                Dim mystr As String
                ' With no failures counted, S03 is set to 1 in the local database and
                ' StartMsgPro.exe is launched before this program ends; with failures counted it
                ' just ends.
                If mintLogin = 0 Then
                    UpdateData(gstrConnACESS, "update tzMsetsystem set S03=1")
                    Process.Start(gstrAppPath + "\StartMsgPro.exe")
                    End
                Else
                    End
                End If
            Else
                ' Otherwise the user can correct the server settings: OK retries from Top, and
                ' Cancel shows this form so the user can try again or close.
                ShowMsgEIN("无法连接服务器，可能网络配置不对，请重新配置。")
                Dim frmSet As New frmServerSetup
                frmSet.ShowDialog()
                If frmSet.DialogResult = Windows.Forms.DialogResult.OK Then
                    frmSet.Dispose()
                    GoTo Top
                Else
                    frmSet.Dispose()
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Me.Visible = True
                    Exit Sub
                End If
            End If

        End Try

        ' The password is stored protected for the current Windows user and Base64-encoded, which
        ' is the form Load reverses on the next start.
        strSQL = "update tzMsetsystem set F01='" & Replace(gJoinUser, "'", "''") & "',F02='" & Convert.ToBase64String(ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(gUserPass), Nothing, DataProtectionScope.CurrentUser)) & "'"
        UpdateData(gstrConnACESS, strSQL)


        ' The main form is created and shown, then hidden straight away.
        gfrmMain = New frmMain
        gfrmMain.Show()
        gfrmMain.Visible = False
        Me.Visible = False
        ' Hide is queued rather than called, so it runs after the current event finishes. When
        ' startRun was called from Load, the form's own showing would otherwise follow and make it
        ' visible again.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' OK re-runs the whole sign-in with the edited name and password.
        startRun()
    End Sub


    Private Sub cmdNO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNO.Click
        ' Closing raises frmMFirst_Closing, which ends the program.
        Me.Close()
    End Sub


    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        On Error Resume Next
        ' Opens the server setup dialog on demand; unlike the failure path in startRun, no sign-in
        ' attempt follows it.
        Dim frmSet As New frmServerSetup
        frmSet.ShowDialog()
        frmSet.Dispose()
    End Sub

End Class
