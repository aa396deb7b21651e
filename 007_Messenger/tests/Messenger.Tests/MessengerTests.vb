Imports Messenger

''' <summary>Login, the lists, the settings and the tray, each through the program's own forms, then the rules they rest on.</summary>
Public Class MessengerTests

    Public Sub New()
        FindProgram()
    End Sub

    <Fact>
    Public Sub StartLogsInStoredUserToHiddenMainWindow()
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  Assert.Equal("张三", gJoinName)
                  ' After a stored login the main window stays hidden and no login form is
                  ' visible; the user reaches the program through the tray icon.
                  Assert.False(main.Visible)
                  Assert.False(Application.OpenForms.OfType(Of frmMFirst)().Any(Function(f) f.Visible))
                  Assert.True(CType(Member(main, "NoIcon"), NotifyIcon).Visible)
                  ' The stored login is still the same user and password pair after start-up.
                  Assert.Equal("zhang|123", StoredLogin())
              End Sub)
    End Sub

    <Fact>
    Public Sub StartLogsInWithThePasswordStoredProtected()
        If Outside(Me) Then Return
        ' The password is stored as Base64 of UTF-8 bytes protected for the current user, so
        ' reaching the user's name shows that login accepts a password kept in that protected
        ' form.
        Reset("UPDATE tzMsetsystem SET F01='zhang',F02='" & Convert.ToBase64String(ProtectedData.Protect(Text.Encoding.UTF8.GetBytes("123"), Nothing, DataProtectionScope.CurrentUser)) & "'")
        Login(Sub(main As frmMain)
                  Assert.Equal("张三", gJoinName)
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitOnTheToolbarEndsTheProgram()
        If Outside(Me) Then Return
        Reset()
        ' The ticks run inside the program's own message loop started below, polling once a second
        ' until the main window exists.
        Dim t As New Timer With {.Interval = 1000}
        AddHandler t.Tick, Sub()
                               If gfrmMain Is Nothing Then Return
                               ' Stopping the timer first keeps a later tick from clicking the
                               ' exit item a second time.
                               t.Stop()
                               ' The test finishes only if this exit item ends the message loop,
                               ' so that the entry point call returns.
                               ClickItem(gfrmMain, "tb7")
                           End Sub
        t.Start()
        ' The program's message loop ends, so its entry point returns.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
    End Sub

    <Fact>
    Public Sub WrongPasswordIsCountedAndTheThirdEndsTheProgram()
        ' In this branch the test checks only that the recorded output holds the message for three
        ' wrong passwords, because the body below ends the program.
        If Outside(Me, finishes:=False) Then
            Assert.Contains("MSG 三次口令不正确", LastOutput)
            Return
        End If
        Reset("UPDATE tzMsetsystem SET F01='zhang',F02='bad'")
        Using d As New Dialogs
            Dim f As New frmMFirst
            f.Show()
            ' A failed stored login creates no main window and shows exactly one message.
            Assert.Null(gfrmMain)
            Assert.Equal({"此用户不存在或已停用或密码不对，请重试。"}, d.Messages)
            ' The automatic attempt made when the form is shown already counts as the first wrong
            ' password, and the form clears the password box for the next try.
            Assert.Equal(1, Member(f, "mintLogin"))
            Assert.True(f.Visible)
            Assert.Equal("", Ctl(Of TextBox)(f, "txtPassword").Text)
            Ctl(Of TextBox)(f, "txtPassword").Text = "bad"
            Ctl(Of Button)(f, "cmdOK").PerformClick()
            Assert.Equal(2, Member(f, "mintLogin"))
            Ctl(Of TextBox)(f, "txtPassword").Text = "bad"
            ' This third wrong password ends the program, so nothing is asserted after it.
            Ctl(Of Button)(f, "cmdOK").PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub EnterInTheUserNameDoesNotStartTheLogin()
        If Outside(Me) Then Return
        Reset("UPDATE tzMsetsystem SET F01='zhang',F02=''")
        Using d As New Dialogs
            For Each f As Form In New Form() {New frmMFirst, New frmMreload}
                f.Show()
                Dim user As TextBox = Ctl(Of TextBox)(f, "txtUser")
                user.Focus()
                ' Only messages that appear after this count would show that Enter started a
                ' login.
                Dim seen As Integer = d.Messages.Count
                ' A WM_KEYDOWN (&H100) for Enter is pre-processed by the user box on both login
                ' forms; an unchanged message count means no login with the empty stored password
                ' was tried.
                user.PreProcessMessage(Message.Create(user.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
                Assert.Equal(seen, d.Messages.Count)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableServerOpensNetworkSettingsWhichSaveThem()
        If Outside(Me) Then Return
        ' A blank server user and a wrong password make the start-up connection fail, which opens
        ' the network settings dialog.
        Reset("UPDATE tzMsetsystem SET F01='zhang',F02='123',F03='',F04='bad'")
        Dim act As Action(Of Form) =
            Sub(f As Form)
                Assert.IsType(Of frmServerSetup)(f)
                ' T1 starts empty because Load fills only T3 and T4, so OK stops at the
                ' incomplete-settings check before it connects.
                Ctl(Of Button)(f, "cmdOK").PerformClick()
                Ctl(Of TextBox)(f, "T1").Text = "msguser"
                Ctl(Of TextBox)(f, "T2").Text = "msgpass"
                ' btTest_Click connects and saves the four settings, and on success sets
                ' DialogResult to OK, which closes the dialog so the login can go on.
                Ctl(Of Button)(f, "btTest").PerformClick()
            End Sub
        Dim d As New Dialogs(act)
        Login(Sub(main As frmMain)
                  Assert.Equal({"无法连接服务器，可能网络配置不对，请重新配置。", "连接参数设置不全，无法连接。", "网络配置成功，您可以登录了。"}, d.Messages)
                  ' F05 and F06 keep the database and server that Load copied from the globals,
                  ' while F03 and F04 take the typed user and password.
                  Assert.Equal("msguser|msgpass|messenger|127.0.0.1", Local("SELECT F03 || '|' || F04 || '|' || F05 || '|' || F06 FROM tzMsetsystem"))
                  Assert.Equal("张三", gJoinName)
              End Sub)
    End Sub

    <Fact>
    Public Sub BottomBarListsMessagesNoticesAndDueDocumentsWithCaptions()
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  Dim g As FlexCell.Grid = Grid(main)
                  ' Row 0 is the header kept by gLoadGridSMSAtt, so three rows means two messages.
                  Assert.Equal(3, g.Rows)
                  ' The loader tags each header cell with the raw column caption and gives the ID
                  ' column a width of 0.
                  Assert.Equal("ID", g.Cell(0, 1).Tag)
                  Assert.Equal({"发送人", "主题"}, {g.Cell(0, 2).Text, g.Cell(0, 3).Text})
                  ' Captions come from F11 and this width from F20 of the tzMtablej rows whose F02
                  ' matches the column.
                  Assert.Equal(160, g.Column(3).Width)
                  Assert.Equal({"周会通知", "图纸审核"}, {g.Cell(1, 3).Text, g.Cell(2, 3).Text})
                  ClickItem(main, "b2")
                  Assert.Equal(2, g.Rows)
                  Assert.Equal({"标题", "放假通知"}, {g.Cell(0, 3).Text, g.Cell(1, 3).Text})
                  ClickItem(main, "b3")
                  Assert.Equal(2, g.Rows)
                  Assert.Equal({"文件编号", "W-001"}, {g.Cell(0, 3).Text, g.Cell(1, 3).Text})
              End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAMessageOrNoticeMarksItReadAndDocumentsStay()
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  Dim g As FlexCell.Grid = Grid(main)
                  Dim shown As New List(Of String)
                  Using New Dialogs(Sub(f As Form)
                                        shown.Add(Ctl(Of TextBox)(f, "T1").Text)
                                        Ctl(Of Button)(f, "cmdClose").PerformClick()
                                    End Sub)
                      DoubleClickRow(g, 1)
                      ' Opening the message sets its F07 from 1 to 2, and the reloaded list drops
                      ' it, leaving the header and one row.
                      Assert.Equal("2", Server("SELECT F07 FROM tzPshort WHERE F01='M001'"))
                      Assert.Equal(2, g.Rows)
                      ClickItem(main, "b2")
                      DoubleClickRow(g, 1)
                      Assert.Equal("张三", Server("SELECT F01 FROM tzPnewsz1"))
                      ' The reader is recorded in tzPnewsz1, and once the only notice is read the
                      ' loader shows its no-records placeholder row.
                      Assert.Equal("无任何记录", g.Cell(1, 1).Text)
                      ClickItem(main, "b3")
                      DoubleClickRow(g, 1)
                      ' Opening a document leaves it in the list.
                      Assert.Equal(2, g.Rows)
                  End Using
                  Assert.Equal({"周五下午三点开周会。", "元旦放假一天。", "请在期限内办理采购合同。"}, shown)
                  ' The message that was not opened keeps F07 at 1.
                  Assert.Equal("1", Server("SELECT F07 FROM tzPshort WHERE F01='M002'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub SettingsDialogSavesIntervalAndFlags()
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  Using New Dialogs(Sub(f As Form)
                                        Ctl(Of NumericUpDown)(f, "N1").Value = 5
                                        Ctl(Of CheckBox)(f, "Ch41").Checked = False
                                        Ctl(Of Button)(f, "cmdOK").PerformClick()
                                    End Sub)
                      ClickItem(main, "tb2")
                  End Using
                  Assert.Equal(5, gtimes)
                  ' N1 sets the interval kept in gtimes and F31; the cleared Ch41 is saved as 0 in
                  ' F32, while F33 stays 1.
                  Assert.Equal("5|0|1", Local("SELECT F31 || '|' || F32 || '|' || F33 FROM tzMsetsystem"))
              End Sub)
    End Sub

    <Fact>
    Public Sub SettingsDialogReopensWithTheSavedFlagsAndStaysOpenWhenTheFileCannotBeSaved()
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  Dim file As String = IO.Path.Combine(Bin, "data", "DBBasic.mdb")
                  Dim reopened As Boolean
                  Dim result As DialogResult
                  Using d As New Dialogs(Sub(f As Form)
                                             Dim box As CheckBox = Ctl(Of CheckBox)(f, "Ch41")
                                             ' On the first opening the flag is still set, so it
                                             ' is cleared and saved; on the second opening it is
                                             ' found cleared, which shows the dialog reloads the
                                             ' saved value.
                                             If box.Checked Then
                                                 box.Checked = False
                                                 Ctl(Of Button)(f, "cmdOK").PerformClick()
                                                 Return
                                             End If
                                             reopened = True
                                             ' With the settings file moved away the save fails,
                                             ' and a DialogResult still at None shows that the
                                             ' dialog stayed open.
                                             IO.File.Move(file, file & ".away")
                                             Ctl(Of Button)(f, "cmdOK").PerformClick()
                                             result = f.DialogResult
                                             IO.File.Move(file & ".away", file)
                                             ' The file is put back before cmdNO closes the dialog
                                             ' without saving.
                                             Ctl(Of Button)(f, "cmdNO").PerformClick()
                                         End Sub)
                      ClickItem(main, "tb2")
                      ' Clearing Ch41 sets gts1 to 0.
                      Assert.Equal(0, gts1)
                      ClickItem(main, "tb2")
                      Assert.True(reopened)
                      Assert.Equal(DialogResult.None, result)
                      ' Only the failed save raised a message; the successful first save was
                      ' silent.
                      Assert.Equal({"保存失败。"}, d.Messages)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ToolbarHidesTrayRestoresAboutShowsAndReloginSavesTheUser()
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  main.Visible = True
                  ClickItem(main, "tb5")
                  Assert.False(main.Visible)
                  CType(Member(main, "mnu1"), MenuItem).PerformClick()
                  Assert.True(main.Visible)
                  ' Writing a different user straight into the settings shows whether the relogin
                  ' form prefills its user box from the stored values.
                  UpdateData(gstrConnACESS, "UPDATE tzMsetsystem SET F01='x',F02='y'")
                  Dim seen As New List(Of String)
                  Using New Dialogs(Sub(f As Form)
                                        If TypeOf f Is frmMabout Then
                                            seen.Add(Ctl(Of Label)(f, "lblInfo").Text)
                                            f.Close()
                                        Else
                                            seen.Add(Ctl(Of TextBox)(f, "txtUser").Text)
                                            Ctl(Of TextBox)(f, "txtUser").Text = "zhang"
                                            Ctl(Of TextBox)(f, "txtPassword").Text = "123"
                                            Ctl(Of Button)(f, "cmdOK").PerformClick()
                                        End If
                                    End Sub)
                      ClickItem(main, "tb6")
                      CType(Member(main, "mnu4"), MenuItem).PerformClick()
                  End Using
                  ' The About text starts with the application name and version that
                  ' frmMabout_Load puts first.
                  Assert.StartsWith("天纵消息通知系统 V3.0.0", seen(0))
                  Assert.Contains("soft@vendor-a.example", seen(0))
                  ' The relogin form showed the user found in the settings, not the one currently
                  ' logged in.
                  Assert.Equal("x", seen(1))
                  ' A successful relogin replaces the shared main window.
                  Assert.NotSame(main, gfrmMain)
                  ' The old window takes input again once the dialog has ended.
                  Dim isEnabled As Reflection.MethodInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("IsEnabled", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
                  ' IsEnabled is internal to the Windows Forms assembly, so it is reached through
                  ' reflection.
                  Assert.True(CBool(isEnabled.Invoke(Nothing, New Object() {main.Handle})))
                  Assert.Equal("zhang|123", StoredLogin())
                  ' Relogin rewrites only the stored user and password; the server login in F03
                  ' and F04 is left as it was.
                  Assert.Equal("msguser|msgpass", Local("SELECT F03 || '|' || F04 FROM tzMsetsystem"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ModuleReadsAndWritesTheDatabase()
        If Outside(Me) Then Return
        Reset()
        Assert.Equal("张三", ReadDataOne(gstrConnSQL, "SELECT F02 FROM tzMuserinfo WHERE F01='zhang'"))
        ' No matching row gives Nothing.
        Assert.Null(ReadDataOne(gstrConnSQL, "SELECT F02 FROM tzMuserinfo WHERE F01='nobody'"))
        ' A NULL field also gives Nothing, through the IsDBNull check.
        Assert.Null(ReadDataOne(gstrConnSQL, "SELECT E01 FROM tzMuserinfo WHERE F01='zhang'"))
        Assert.Equal(2, ReadDataCount(gstrConnSQL, "SELECT ID FROM tzPshort"))
        Assert.True(UpdateData(gstrConnSQL, "UPDATE tzPshort SET F07='2'"))
        Assert.Equal(0, ReadDataCount(gstrConnSQL, "SELECT ID FROM tzPshort WHERE F07='1'"))
        ' A failing statement on an open connection is caught and returns False.
        Assert.False(UpdateData(gstrConnSQL, "UPDATE nosuchtable SET F07='2'"))
        ' A wrong password fails in con.Open, which is outside the Try, so the exception reaches
        ' the caller.
        Assert.ThrowsAny(Of Exception)(Function() UpdateData(gstrConnSQL.Replace("msgpass", "bad"), "UPDATE tzPshort SET F07='1'"))
        ' Any failure while filling makes GetDataFromDB return Nothing instead of throwing.
        Assert.Null(GetDataFromDB(gstrConnSQL, "SELECT nothing FROM nowhere"))
    End Sub

    <Fact>
    Public Sub QuotesInNamesAndPasswordsStayInsideTheSql()
        If Outside(Me) Then Return
        ' The stored user and password both contain single quotes, and the second insert makes a
        ' message addressed to that user's display name.
        Reset("UPDATE tzMsetsystem SET F01='o''neil',F02='it''s'")
        UpdateData(gstrConnSQL, "INSERT INTO tzMuserinfo (F01,F02,F03,F08) VALUES ('o''neil','O''Neil','it''s','0')")
        UpdateData(gstrConnSQL, "INSERT INTO tzPshort (F02,F03,F05,F06,F07,D1) VALUES ('Hi','O''Neil','Li','Text','1',NOW())")
        Login(Sub(main As frmMain)
                  ' Login finds the user even though the quote is inside the name.
                  Assert.Equal("O'Neil", gJoinName)
                  Assert.Equal("Hi", Grid(main).Cell(1, 3).Text)
                  ' The stored pair keeps its quotes unchanged.
                  Assert.Equal("o'neil|it's", StoredLogin())
              End Sub)
    End Sub

    <Fact>
    Public Sub DocumentsListShowsThoseDueWithinTheirDaysAndOverdue()
        If Outside(Me) Then Return
        Reset()
        ' Only edge (due in 3 of its 3 days) and late (5 days overdue) should be listed; far is
        ' one day beyond its window, off has F11 at 0, done is finished, and other belongs to
        ' someone else.
        UpdateData(gstrConnSQL, "INSERT INTO tzFilez3 (F01,F08,F10,F11,F12,F13) VALUES " &
            "('edge','张三','0',1,3,CURDATE() + INTERVAL 3 DAY),('late','张三','0',1,3,CURDATE() - INTERVAL 5 DAY)," &
            "('far','张三','0',1,3,CURDATE() + INTERVAL 4 DAY),('off','张三','0',0,3,CURDATE())," &
            "('done','张三','1-办结',1,3,CURDATE()),('other','李四','0',1,3,CURDATE())")
        Login(Sub(main As frmMain)
                  ClickItem(main, "b3")
                  Dim g As FlexCell.Grid = Grid(main)
                  Dim ids As New List(Of String)
                  For r As Integer = 1 To g.Rows - 1
                      ids.Add(g.Cell(r, 3).Text)
                  Next
                  ' Sorting makes the check independent of row order; W-001 is the document
                  ' already in the list after Reset.
                  ids.Sort()
                  Assert.Equal({"edge", "late", "W-001"}, ids)
              End Sub)
    End Sub

End Class
