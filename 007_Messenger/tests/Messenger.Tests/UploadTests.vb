Imports System.IO
Imports System.Threading
Imports Messenger

''' <summary>
''' The reminder and the folder upload that frmMain's timer runs, the folder tasks
''' of the tray menu with their category tree, the numbering rules. The example folders C01
''' (database), C02 (share folder /tmp/messenger-share) and C03 (the FTP server of .ci/start-ftp).
''' </summary>
Public Class UploadTests
    ''' <summary>
    ''' Folder where task K2 copies its files; ResetWithTasks deletes and recreates it, so each test
    ''' starts with it empty.
    ''' </summary>
    Private Const Share As String = "/tmp/messenger-share"
    ''' <summary>
    ''' Folder where the FTP server stores uploads; it is never cleared, so tests give their FTP
    ''' files a Guid name to avoid meeting files from earlier runs.
    ''' </summary>
    Private Const FtpHome As String = "/var/lib/ftp-test/home"
    ''' <summary>
    ''' Holds the db, share and ftp subfolders that tasks K1, K2 and K3 watch.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "messenger-upload")

    Public Sub New()
        ' Runs before any test body, so the types from Messenger.exe resolve when the runner
        ' builds this class.
        FindProgram()
    End Sub

    ''' <summary>The local file with zhang stored and one enabled task per storage mode.</summary>
    Private Sub ResetWithTasks()
        ' Deleting both folders first keeps files left by an earlier run from being uploaded or
        ' compared.
        For Each d As String In New String() {Work, Share}
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        Directory.CreateDirectory(Share)
        For Each d As String In New String() {"db", "share", "ftp"}
            Directory.CreateDirectory(Path.Combine(Work, d))
        Next
        ' K1 takes only "dwg" files from Work/db into folder C01, K2 takes "*" from Work/share
        ' into C02, and K3 has an empty filter on Work/ftp for C03; F12=1 enables each task.
        Reset("UPDATE tzMsetsystem SET F01='zhang',F02='123';INSERT INTO filetrack (FID,F02,F03,F04,F12,F13) VALUES " &
              "('K1','dwg','" & Work & "/db','C01',1,'0-保存到数据库'),('K2','*','" & Work & "/share','C02',1,'2-保存到服务器文件夹')," &
              "('K3','','" & Work & "/ftp','C03',1,'1-保存到FTP站点')")
    End Sub

    ''' <summary>
    ''' The name may hold a subfolder such as "db/x.txt"; the full path is returned so a test can
    ''' later check whether the file was moved away.
    ''' </summary>
    Private Function Put(ByVal name As String, ByVal text As String) As String
        File.WriteAllText(Path.Combine(Work, name), text)
        Return Path.Combine(Work, name)
    End Function

    ''' <summary>The timer's tick at the end of the interval.</summary>
    Private Sub Tick(ByVal main As frmMain)
        ' Sets the private counter to 1, then calls the private handler by reflection with a
        ' Nothing sender.
        GetType(frmMain).GetField("mtimes", All).SetValue(main, 1)
        GetType(frmMain).GetMethod("timer1_Tick", All).Invoke(main, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>The FTP library's evaluation notice blocks the upload: click its OK as a user would.</summary>
    Private Sub DismissFtpNotice()
        ' Polls every 200 ms until it clicks OK once, then returns. It runs off the UI thread
        ' because Tick blocks that thread while the upload runs. Invoke runs the click on the
        ' thread that owns the notice. An InvalidOperationException from reading OpenForms while
        ' it changes is caught, and the loop retries.
        Dim watcher As New Thread(Sub()
                                      Do
                                          Thread.Sleep(200)
                                          Try
                                              Dim notice As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "FTP Class Library" AndAlso f.Visible)
                                              Dim ok As Button = notice?.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                                              If ok IsNot Nothing Then
                                                  notice.Invoke(New MethodInvoker(AddressOf ok.PerformClick))
                                                  Return
                                              End If
                                          Catch ex As InvalidOperationException
                                          End Try
                                      Loop
                                  End Sub)
        ' As a background thread it cannot keep the process alive if the notice never appears.
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    <Fact>
    Public Sub ReminderCountsWhatWaitsAndItsFlagsTurnOffDocumentsAndNotices()
        ' In the runner this returns True once the child process has passed; in the child it
        ' returns False, so the body runs there.
        If Outside(Me) Then Return
        Reset()
        Login(Sub(main As frmMain)
                  ' Reads OpenForms again on each call, so balloons shown later are counted too.
                  Dim balloons As Func(Of List(Of AlertCustom)) = Function() Application.OpenForms.OfType(Of AlertCustom).ToList()
                  ' The example data gives exactly one balloon after login: 2 short messages, 1
                  ' document and 1 notice.
                  Dim alert As AlertCustom = balloons().Single()
                  Assert.Equal("◆有2条短消息等待您阅读。" & vbCrLf & "◆有1份文件待您办理。" & vbCrLf & "◆有1条公告消息待您阅读。", Member(alert, "lblShort").Text)
                  Assert.True(alert.AutoClose)
                  ' With both flags at 0, and M001 marked read below, the next balloon shows only
                  ' the one remaining short message.
                  gts1 = 0
                  gts2 = 0
                  UpdateData(gstrConnSQL, "UPDATE tzPshort SET F07='2' WHERE F01='M001'")
                  Tick(main)
                  Assert.Equal("◆有1条短消息等待您阅读。", Member(balloons().Last(), "lblShort").Text)
                  Dim bar As DevComponents.DotNetBar.DotNetBarManager = Member(main, "DotNetBarManager1")
                  ' After the tick only b1 on the toolbar stays enabled.
                  Assert.Equal({True, False, False}, {bar.GetItem("b1").Enabled, bar.GetItem("b2").Enabled, bar.GetItem("b3").Enabled})
                  UpdateData(gstrConnSQL, "UPDATE tzPshort SET F07='2'")
                  Tick(main)
                  ' Once no short message waits, the tick shows no new balloon, so the count stays
                  ' at 2.
                  Assert.Equal(2, balloons().Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub TimerStoresMovesAndUploadsTheFilesOfEachTask()
        If Outside(Me) Then Return
        ResetWithTasks()
        ' The bytes 0 to 255 make the FDATA check a byte-exact round trip.
        Dim bytes(255) As Byte
        For i As Integer = 0 To 255
            bytes(i) = CByte(i)
        Next
        File.WriteAllBytes(Path.Combine(Work, "db/plan.dwg"), bytes)
        ' Its extension does not match K1's "dwg", so it must stay in place.
        Dim other As String = Put("db/readme.txt", "not a drawing")
        Dim contract As String = Put("share/buy.doc", "contract")
        Dim photo As String = "photo-" & Guid.NewGuid().ToString("N") & ".jpg"
        Dim local As String = Put("ftp/" & photo, "photo")
        Login(Sub(main As frmMain)
                  ' The watcher is started before Tick, because Tick holds the UI thread until the
                  ' upload ends.
                  DismissFtpNotice()
                  Tick(main)
                  ' The C01 record gets the first ID TZ-001, the name without its extension, the
                  ' extension itself, and 张三 in F30.
                  Assert.Equal("TZ-001|plan|dwg|张三", Server("SELECT CONCAT(F01,'|',F02,'|',F16,'|',F30) FROM tzFile WHERE F04='C01'"))
                  Assert.Equal(bytes, ReadDataOne(gstrConnSQL, "SELECT FDATA FROM tzFileBin b JOIN tzFile f ON f.F13=b.F13 WHERE f.F04='C01'"))
                  Assert.False(File.Exists(Path.Combine(Work, "db/plan.dwg")))
                  Assert.True(File.Exists(other))
                  Assert.Equal("contract", File.ReadAllText(Share & "/buy.doc"))
                  ' F13 holds the share path with backslashes.
                  Assert.Equal("HT0001|\tmp\messenger-share\buy.doc", Server("SELECT CONCAT(F01,'|',F13) FROM tzFile WHERE F04='C02'"))
                  Assert.False(File.Exists(contract))
                  Assert.Equal("photo", File.ReadAllText(FtpHome & "/" & photo))
                  ' For FTP, F13 holds the ftp URL of the uploaded file.
                  Assert.Equal("ftp://127.0.0.1/" & photo, Server("SELECT F13 FROM tzFile WHERE F04='C03'"))
                  Assert.False(File.Exists(local))
              End Sub)
    End Sub

    <Fact>
    Public Sub FilesStayInTheirFolderWhenTheirRecordCannotBeInserted()
        If Outside(Me) Then Return
        ResetWithTasks()
        Dim files() As String = {Put("db/plan.dwg", "plan"), Put("share/buy.doc", "contract"), Put("ftp/photo-" & Guid.NewGuid().ToString("N") & ".jpg", "photo")}
        ' The database refuses every new file record.
        UpdateData(gstrConnSQL, "CREATE TRIGGER tzFileFull BEFORE INSERT ON tzFile FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT='full'")
        Login(Sub(main As frmMain)
                  DismissFtpNotice()
                  ' Finally drops the trigger even if Tick throws; Reset only deletes rows, so a
                  ' trigger left behind would block inserts in later tests.
                  Try
                      Tick(main)
                  Finally
                      UpdateData(gstrConnSQL, "DROP TRIGGER tzFileFull")
                  End Try
                  ' No record is written, every source file is still there, and no copy is left in
                  ' the share folder.
                  Assert.Equal("0", Server("SELECT COUNT(*) FROM tzFile"))
                  Assert.DoesNotContain(False, files.Select(AddressOf File.Exists))
                  Assert.False(File.Exists(Share & "/buy.doc"))
              End Sub)
    End Sub

    <Fact>
    Public Sub AFileAlreadyRecordedIsReplacedWithoutANewRecord()
        If Outside(Me) Then Return
        ResetWithTasks()
        Dim photo As String = "photo-" & Guid.NewGuid().ToString("N") & ".jpg"
        ' One record per folder already matches each new file: TZ-007 in C01 is linked to
        ' tzFileBin by F13 K1, HT0001 matches buy in C02, and P1 matches the photo's name in C03.
        UpdateData(gstrConnSQL, "INSERT INTO tzFile (F01,F02,F04,F13) VALUES ('TZ-007','plan','C01','K1'),('HT0001','buy','C02','')," &
                   "('P1','" & Path.GetFileNameWithoutExtension(photo) & "','C03','')")
        UpdateData(gstrConnSQL, "INSERT INTO tzFileBin (FID,F13,FTYPE,FDATA) VALUES ('C01','K1','dwg','old')")
        File.WriteAllText(Share & "/buy.doc", "old")
        File.WriteAllText(FtpHome & "/" & photo, "old")
        Dim files() As String = {Put("db/plan.dwg", "new plan"), Put("share/buy.doc", "new contract"), Put("ftp/" & photo, "new photo")}
        Login(Sub(main As frmMain)
                  DismissFtpNotice()
                  Tick(main)
                  ' The count stays at 3, so each upload replaced its old content without adding a
                  ' record.
                  Assert.Equal("3", Server("SELECT COUNT(*) FROM tzFile"))
                  Assert.Equal("new plan", Text.Encoding.UTF8.GetString(ReadDataOne(gstrConnSQL, "SELECT FDATA FROM tzFileBin WHERE F13='K1'")))
                  Assert.Equal("new contract", File.ReadAllText(Share & "/buy.doc"))
                  Assert.Equal("new photo", File.ReadAllText(FtpHome & "/" & photo))
                  Assert.DoesNotContain(True, files.Select(AddressOf File.Exists))
              End Sub)
    End Sub

    <Fact>
    Public Sub NewFileIDsFollowTheFolderRuleOrItsSegments()
        If Outside(Me) Then Return
        Reset()
        ' The form is built without logging in, only so its private AutoGetFileID can be called by
        ' reflection.
        Dim main As New frmMain
        Dim id As Func(Of String, String, String) = Function(rule, folder) GetType(frmMain).GetMethod("AutoGetFileID", All).Invoke(main, New Object() {rule, folder})
        Dim month As String = Format(Today, "yyyyMM")
        ' With no files in C01, $GETID(3) gives a three-digit counter starting at 001.
        Assert.Equal("TZ-001", id("TZ-$GETID(3)", "C01"))
        UpdateData(gstrConnSQL, "INSERT INTO tzFile (F01,F04) VALUES ('TZ-041','C01'),('D" & month & "-09','C09')")
        ' The highest ID in C01 is TZ-041, so the next is TZ-042.
        Assert.Equal("TZ-042", id("TZ-$GETID(3)", "C01"))
        ' $YYYY$MM becomes the current year and month, and the two-digit counter follows D…-09 in
        ' C09, giving 10.
        Assert.Equal("D" & month & "-10", id("D$YYYY$MM-$GETID(2)", "C09"))
        ' Segments: text padded with "_", a date cut to two places, a counter over all files, one within the folder.
        UpdateData(gstrConnSQL, "INSERT INTO tzFidsetup (FID,F01,F02,F03,F04,F05) VALUES ('S1',1,3,'3','AB','_'),('S1',4,5,'0','$YYYY','')," &
                   "('S1',6,9,'1','1',''),('S1',10,12,'2','1','')")
        ' "AB" padded with "_" gives "AB_", the year cut to two places gives "20", the counter
        ' over all files gives "0001", and the counter in the folder gives "001".
        Assert.Equal("AB_200001001", id("", "S1"))
        UpdateData(gstrConnSQL, "INSERT INTO tzFile (F01,F04) VALUES ('AB_209990007','S1'),('xxxxx0041yyy','S2')")
        ' The counter over all files follows 0041 in S2's xxxxx0041yyy, and the folder counter
        ' follows 007 in S1's AB_209990007.
        Assert.Equal("AB_200042008", id("", "S1"))
    End Sub

    <Fact>
    Public Sub FolderTasksAreAddedEditedRefusedWhenDuplicateAndDeleted()
        If Outside(Me) Then Return
        Reset()
        ' Answers to the three openings of the tree dialog: the root, which is refused as a
        ' document item, then 图纸 twice.
        Dim pick As New Queue(Of String)({"技术资料", "图纸", "图纸"})
        Dim act As Action(Of Form) =
            Sub(f As Form)
                If TypeOf f Is frmGtreedata Then
                    Dim tree As TreeView = Ctl(Of TreeView)(f, "tvwMnu")
                    tree.SelectedNode = tree.Nodes(0)
                    If pick.Dequeue() = "图纸" Then tree.SelectedNode = tree.Nodes(0).Nodes(0)
                    Ctl(Of Button)(f, "cmdOK").PerformClick()
                    Return
                End If
                ' T4 holds one button, which opens the category tree.
                Dim category As Button = Ctl(Of Control)(f, "T4").Controls.OfType(Of Button).Single()
                Ctl(Of TextBox)(f, "T1").Text = "drawings"
                ' Saving with only T1 filled gives the "有空出未填项。" message.
                Ctl(Of Button)(f, "cmdSave").PerformClick()
                Ctl(Of TextBox)(f, "TID").Text = "K1"
                Ctl(Of TextBox)(f, "T3").Text = Work
                ' The first click picks the root and is refused; the second picks 图纸.
                category.PerformClick()
                category.PerformClick()
                Assert.Equal("图纸", Ctl(Of TextBox)(f, "T5").Text)
                Ctl(Of Button)(f, "cmdSave").PerformClick()
                Assert.Equal("K1|drawings|C01|1", Local("SELECT FID || '|' || F01 || '|' || F04 || '|' || F12 FROM filetrack"))
                ' A new task with the same number K1 is refused, and the table keeps its one row.
                Ctl(Of Button)(f, "cmdAdd").PerformClick()
                Ctl(Of TextBox)(f, "TID").Text = "K1"
                Ctl(Of TextBox)(f, "T3").Text = Work
                category.PerformClick()
                Ctl(Of Button)(f, "cmdSave").PerformClick()
                Assert.Equal("1", Local("SELECT COUNT(*) FROM filetrack"))
                ' Selecting the list row loads the saved task into the fields, so the save below
                ' updates it.
                Ctl(Of ListBox)(f, "lstData").SelectedIndex = 0
                Ctl(Of TextBox)(f, "T1").Text = "plans"
                Ctl(Of Button)(f, "cmdSave").PerformClick()
                Assert.Equal("plans", Local("SELECT F01 FROM filetrack"))
                ' Dialogs answers Yes to the delete question.
                Ctl(Of Button)(f, "cmdDelete").PerformClick()
                Assert.Equal("0", Local("SELECT COUNT(*) FROM filetrack"))
                ' Closing gives the last message, about discarding changes, which Dialogs also
                ' answers with Yes.
                f.Close()
            End Sub
        Login(Sub(main As frmMain)
                  ' Dialogs lives for the whole test. It queues the action with BeginInvoke, so
                  ' the task form can open the tree dialog from inside it.
                  Dim d As New Dialogs(act)
                  CType(Member(main, "mnuAutoFolder"), MenuItem).PerformClick()
                  Assert.Equal({"有空出未填项。", "这是一个文档项目，不可往此添加文件。", "保存成功。", "任务编号不能重复。", "保存成功。", "确定要删除当前记录吗？", "数据已修改，是否放弃修改？"}, d.Messages)
              End Sub)
    End Sub

    <Fact>
    Public Sub TaskNumberZeroIsRefusedWhenItExists()
        If Outside(Me) Then Return
        ' An existing task numbered "0" checks that zero counts as a real number when duplicates
        ' are checked, and is not taken as empty.
        Reset("UPDATE tzMsetsystem SET F01='zhang',F02='123';INSERT INTO filetrack (FID,F03,F04,F12) VALUES ('0','" & Work & "','C01',1)")
        Using d As New Dialogs
            Dim f As New frmFKtrack
            f.Show()
            Ctl(Of Button)(f, "cmdAdd").PerformClick()
            Ctl(Of TextBox)(f, "TID").Text = "0"
            Ctl(Of TextBox)(f, "T3").Text = Work
            ' The folder ID is typed straight into T4 instead of being picked from the tree.
            Ctl(Of Control)(f, "T4").Text = "C01"
            Ctl(Of Button)(f, "cmdSave").PerformClick()
            Assert.Equal({"任务编号不能重复。"}, d.Messages)
        End Using
        Assert.Equal("1", Local("SELECT COUNT(*) FROM filetrack"))
    End Sub

    <Fact>
    Public Sub TreeDialogShowsTheRolesFoldersAndReturnsTheChosenFID()
        If Outside(Me) Then Return
        Reset()
        ' C04 is not among the role R1 folders that mstrWhere allows, so it must not appear in the
        ' tree.
        UpdateData(gstrConnSQL, "INSERT INTO tzFolder (FID,F01,F02) VALUES ('C04','秘密','P01')")
        ' These shared fields are read by the form, so they are set before it is built.
        frmGtreedata.mstrTable = "tzFolder"
        frmGtreedata.mstrWhere = "FID IN (SELECT F01 FROM tzFolderz1 WHERE F08=1 AND F02='R1')"
        Dim f As New frmGtreedata
        f.Show()
        Dim tree As TreeView = Ctl(Of TreeView)(f, "tvwMnu")
        Assert.Equal({"技术资料"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' The child nodes are checked only after the root has been selected.
        tree.SelectedNode = tree.Nodes(0)
        Assert.Equal({"图纸", "合同", "照片"}, tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        tree.SelectedNode = tree.Nodes(0).Nodes(1)
        Ctl(Of Button)(f, "cmdOK").PerformClick()
        ' 合同 is folder C02, whose FID the dialog leaves in gFindSQL.
        Assert.Equal("C02", gFindSQL)
    End Sub

    <Fact>
    Public Sub ExportWritesTheShownTextToTheChosenFile()
        If Outside(Me) Then Return
        Dim target As String = Path.Combine(Path.GetTempPath(), "messenger-export.txt")
        ' The export goes to a fixed temp path, so it is deleted first; otherwise a leftover file
        ' could pass the check.
        File.Delete(target)
        Dim f As New frmGwrite
        f.Show()
        Ctl(Of TextBox)(f, "T1").Text = "周五下午三点开周会。"
        ' It starts as Nothing because the lambda calls itself to walk nested controls.
        Dim inside As Func(Of Control, IEnumerable(Of Control)) = Nothing
        inside = Function(c) c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(inside(x)))
        ' Answers the save dialog by typing the target into its editable combo box and clicking
        ' Save.
        Using New Dialogs(Sub(dialog As Form)
                              inside(dialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = target
                              inside(dialog).OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                          End Sub)
            Ctl(Of Button)(f, "btOUT").PerformClick()
        End Using
        Assert.Equal("周五下午三点开周会。", File.ReadAllText(target))
    End Sub

End Class
