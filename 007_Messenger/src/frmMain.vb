' Shows the signed-in user's (gJoinName) messages, notices or documents in Grid1, switching
' between them when a bottom-bar item sets mMsgType and calls refreshData. A timer counts mtimes
' down from gtimes. Each time it reaches zero the form reloads the grid and shows a pending-count
' balloon through ShowShortBox. It then runs dataUp, unless misStart marks a pass as already
' running. dataUp scans the folders listed in filetrack and sends each file to WriteFile when
' tzFile has no row with its caption, or to UpdateFile otherwise; insertFile and AutoGetFileID
' build the new tzFile record and its number. Most handlers use On Error Resume Next, so a failing
' statement is skipped and the handler carries on.
Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar
Public Class frmMain

	Public Sub New()
		MyBase.New()

		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()

	End Sub

    Private mintFID As Long
    ''' <summary>
    ''' Ticks left before the next refresh; it starts at gtimes and is reset to gtimes whenever it
    ''' reaches zero.
    ''' </summary>
    Private mtimes As Integer
    Private mMsgType As Integer '0.消息;1.公告;2.公文
    ''' <summary>
    ''' refreshData sets these for the current category and passes mTableName to the grid loaders;
    ''' mTableNamez is only assigned in the message case.
    ''' </summary>
    Private mTableName, mTableNamez As String
    ''' <summary>
    ''' Field list of the message query, handed to gLoadGridSMSAtt along with the table name.
    ''' </summary>
    Private mstrFields As String
    ''' <summary>
    ''' True while dataUp is working; timer1_Tick checks it so a new upload pass never starts on top
    ''' of a running one.
    ''' </summary>
    Private misStart As Boolean

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        '显示图标按钮及初始化
        CreateToolbar()
        ' Keys registered here are what grid cells ask for by name; LoadFGrid uses "sms3" to mark
        ' rows dated today.
        With Grid1
            .Images.Add(gstrAppPath & "\images\sms3.gif", "sms3")
            .Images.Add(gstrAppPath & "\images\sms4.gif", "sms4")
            .Images.Add(gstrAppPath & "\images\sms15.gif", "sms5")
            .Images.Add(gstrAppPath & "\images\sms5.gif", "sms6")
            .Images.Add(gstrAppPath & "\images\sms12.gif", "sms7")
            .Images.Add(gstrAppPath & "\images\sms9.gif", "sms8")
            .Images.Add(gstrAppPath & "\images\sms6.gif", "sms9")
            .Images.Add(gstrAppPath & "\images\sms7.gif", "sms10")
            .Images.Add(gstrAppPath & "\images\Att.gif", "att")

        End With

        ' Runs against the gstrConnACESS connection, the same one dataUp reads filetrack from, not
        ' the gstrConnSQL connection used for the lists.
        UpdateData(gstrConnACESS, "update tzMsetsystem set S03=0")
        ' Category 0 is selected first, so the first refresh lists messages.
        mMsgType = 0

        '显示表格内容
        Call refreshData()

        ' Cleared so the first countdown to zero is allowed to run dataUp.
        misStart = False

        ' The countdown starts fresh, so the first timed refresh comes gtimes ticks after load.
        mtimes = gtimes
        timer1.Enabled = True
        timer1.Start()

        '弹出短消息
		Call ShowShortBox()

		Cursor.Current = Cursors.Default
	End Sub

	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		On Error Resume Next
		' Closing is never cancelled, and ExitThread then ends the message loop on this thread.
		e.Cancel = False

		Application.ExitThread()
	End Sub

    ''' <summary>
    ''' Sender is Object, so sender.mergeorder is resolved late-bound (Option Strict Off); each case
    ''' number matches the MergeOrder set on a menu item, not the order of the Handles list.
    ''' </summary>
    Private Sub mnuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1.Click, mnu2.Click, mnuAutoFolder.Click, mnuAbout.Click, mnu4.Click, mnuExit.Click
        On Error Resume Next
        '菜单单击事件

        Select Case sender.mergeorder
            Case 0
                '主画面恢复
                Me.Visible = True
            Case 1
                Dim frmS As New frmSetup
                Call frmS.ShowDialog()
                frmS.Dispose()
            Case 2
                Dim frm As New frmMreload
                Call frm.ShowDialog()
                frm.Visible = True
                frm.Dispose()
            Case 4
                Dim frm4 As New frmMabout
                Call frm4.ShowDialog()
                frm4.Dispose()
            Case 5
                Dim frm5 As New frmFKtrack
                Call frm5.ShowDialog()
                frm5.Dispose()
            Case 3
                '系统退出

                Application.Exit()
        End Select
	End Sub

	''' <summary>
	''' Routes the tray double-click through the same click path as the mnu1 menu item.
	''' </summary>
	Private Sub NoIcon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoIcon.DoubleClick
		mnu1.PerformClick()
	End Sub

	''' <summary>
	''' Opens the clicked row's body text in frmGwrite, then marks the item as read so that
	''' refreshData drops it from the list.
	''' </summary>
	Private Sub Grid1_DoubleClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Grid1.DoubleClick
		On Error Resume Next
		Dim strsql As String
		Dim lFid As Long
		Dim intRow As Long
		Dim srStr As String
		Dim frmV As frmGwrite
		Dim fmf As frmGwrite
		Dim frr As frmGwrite

		'取消表格初始时选中队中
		intRow = Grid1.ActiveCell.Row

		' Row 0 is the header row, so double-clicking a header does nothing.
		If intRow = 0 Then Exit Sub
		' For an empty list LoadFGrid writes placeholder text into cell (1,1). That text is not
		' numeric, so the check below stops there even when this blank test passes.
		If Grid1.Cell(intRow, 1).Text = "" Then Exit Sub

		'给出此行的变量值
		If IsNumeric(Grid1.Cell(intRow, 1).Text) And Grid1.Cell(0, 1).Tag = "ID" Then
			'变量值
			lFid = CLng(Grid1.Cell(intRow, 1).Text)
			Select Case mMsgType
				Case 0
					'消息
					srStr = ReadDataOne(gstrConnSQL, "select F06 from tzPshort where ID='" & CStr(lFid) & "'")
					frmV = New frmGwrite
					frmV.T1.Text = srStr
					frmV.ShowDialog()
					frmV.Dispose()

					' refreshData lists only messages with F07='1', so setting F07 to '2' removes
					' this row on the refresh that follows.
					UpdateData(gstrConnSQL, "UPDATE tzPshort SET F07='2' WHERE ID='" & CStr(lFid) & "'")
					refreshData()
				Case 1
					'公告栏
					srStr = ReadDataOne(gstrConnSQL, "select F03 from tzPnews where ID='" & CStr(lFid) & "'")
					fmf = New frmGwrite
					fmf.T1.Text = srStr
					fmf.ShowDialog()
					fmf.Dispose()

					' A notice counts as read once tzPnewsz1 has a row for it and this user; the
					' count check keeps a second double-click from inserting a duplicate.
					strsql = "SELECT ID FROM tzPnewsz1 WHERE FID='" & CStr(lFid) & "' AND F01='" & SqlText(gJoinName) & "'"
					If ReadDataCount(gstrConnSQL, strsql) = 0 Then
						' The refresh only runs after a new read row is inserted, and the notice
						' query then excludes this ID.
						strsql = "INSERT INTO tzPnewsz1 (FID,F01,LEuser,LEtime) VALUES ('" & CStr(lFid) & "','" & SqlText(gJoinName) & "','" & SqlText(gJoinName) & "','" & Now & "')"
						Call UpdateData(gstrConnSQL, strsql)

						Call refreshData()
					End If
				' Nothing is changed for documents, so the row stays listed after viewing.
				Case 2
					'公文
					srStr = ReadDataOne(gstrConnSQL, "select F06 from tzFilez3 where ID='" & CStr(lFid) & "'")
					frr = New frmGwrite
					frr.T1.Text = srStr
					frr.ShowDialog()
					frr.Dispose()
			End Select

		End If
	End Sub
	'刷新主榜单
	Private Sub refreshData()
		' Picks the table and query from mMsgType; any other value falls through every case and
		' leaves the grid as it is.
		On Error Resume Next

		Dim strsql As String

		Select Case mMsgType
			Case 0
				'消息
				mTableName = "tzPshort"

				mTableNamez = "tzPshortz1"
				mstrFields = "ID,F05,F02,F04,D1,F01,FJB,F08"

				' Lists messages whose recipient F03 is the current user and whose F07 is still
				' '1'; Grid1_DoubleClick sets F07 to '2' once a message has been viewed.
				strsql = "SELECT " & mstrFields & " FROM " & mTableName & " WHERE F03='" & SqlText(gJoinName) & "' AND F07='1'"

				Call gLoadGridSMSAtt(Grid1, strsql, mTableName, "FJB", "F04", "F08", 8)
			Case 1
				'公告栏
				mTableName = "tzPnews"

				' Shows notices with F07=0 that this user has no tzPnewsz1 row for, newest D1
				' first.
				strsql = "SELECT ID,LEUSER,F01,F02,D1 FROM " & mTableName & " WHERE F07=0 AND ID NOT IN (select FID from tzPnewsz1 where F01='" & SqlText(gJoinName) & "')  ORDER BY D1 DESC"
				Call LoadFGrid(Grid1, strsql, mTableName, mTableName)
			Case 2
				'公文
				mTableName = "tzFilez3"

				' Same filter as the document count in ShowShortBox, so the alert count and the
				' list agree. The DATEDIFF term keeps rows whose F13 is at most F12 days from
				' today, e.g. F13 five days ahead with F12=7 passes, since 5<=7.
				strsql = "SELECT ID,LEUSER,F01,F02,F03,F04,F05,F07,F13 FROM " & mTableName & " WHERE F11=1 AND LEFT(F10,1)='0' AND DATEDIFF(D,GETDATE(),F13)<=F12 AND F08='" & SqlText(gJoinName) & "'"
				Call LoadFGrid(Grid1, strsql, mTableName, mTableName)
		End Select
	End Sub
	'加载表格
	Private Sub LoadFGrid(ByRef Fgrid As FlexCell.Grid, ByRef msqlstr As String, ByRef Tname As String, ByRef Pname As String)
        On Error Resume Next
        Dim strT As String
        Dim ds As New DataSet
        Dim dr As DataRow

        Dim lCount As Long, i As Integer
        Dim intClos As Integer
        Dim strField As String

        Dim m_DataReader As OleDb.OleDbDataReader
        Dim m_Connection As OleDb.OleDbConnection
        Dim m_Command As OleDb.OleDbCommand
        Dim strTtype As String

        '保留原有的数据
        Cursor.Current = Cursors.WaitCursor

        ds = GetDataFromDB(gstrConnSQL, msqlstr)


        lCount = ds.Tables(0).Rows.Count

        intClos = ds.Tables(0).Columns.Count

        ' With no rows the grid shrinks to 2x2 with a placeholder in cell (1,1) and returns before
        ' any header setup.
        If lCount = 0 Then
			With Fgrid
				.AutoRedraw = False
				.Cols = 2
				.Rows = 2
				.Column(1).Width = 300
				.Cell(1, 1).Text = "无任何记录"
				.Cell(0, 1).Text = ""

				.AutoRedraw = True
				.Refresh()
			End With

			MsgBar(Nothing, False)
			Exit Sub
		End If

		With Fgrid
			.AutoRedraw = False
			' Keeps only the header row, so the rows that AddItem appends below start at row 1.
			.Rows = 1
			.DisplayRowNumber = True
			.AllowUserReorderColumn = True
			.BackColorFixed = System.Drawing.Color.FromArgb(90, 158, 214)
			.BackColorFixedSel = System.Drawing.Color.FromArgb(110, 180, 230)
			' sms3 is registered again here because the fill loop sets it on rows dated today.
			.Images.Add(gstrAppPath & "\images\sms3.gif", "sms3")

			.NullText = ""
			' One extra column for the fixed column 0, e.g. the five-field notice query gives six
			' grid columns.
			.Cols = intClos + 1

			.Column(1).Alignment = FlexCell.Grid.AlignmentEnum.flexAlignLeftVCenter
			For i = 2 To .Cols - 1
				.Column(i).CellType = FlexCell.Grid.CellTypeEnum.flexCellTypeDefault
				.Column(i).Alignment = FlexCell.Grid.AlignmentEnum.flexAlignCenterVCenter
			Next
			.Column(0).Visible = False
			For i = 1 To .Cols - 1
				.Column(i).UserSortIndicator = FlexCell.Grid.SortIndicatorEnum.flexSortNone
			Next
			' Fixed index 4: in both the notice and the document query it holds F02, the fourth
			' selected field.
			.Column(4).UserSortIndicator = FlexCell.Grid.SortIndicatorEnum.flexSortKeyUp

			For i = 0 To intClos - 1
				strField = ds.Tables(0).Columns(i).Caption
				' The raw field name kept in the tag is what Grid1_DoubleClick compares with "ID".
				.Cell(0, i + 1).Tag = strField

				If strField = "ID" Then
					' The ID column is zero width but keeps its value, so the double-click can
					' still read the record key from it.
					.Column(i + 1).Width = 0
					.Column(i + 1).Locked = True
				Else
					' LEUSER is the second field in both queries, so it lands in grid column 2,
					' which the fill loop later overwrites with the today image or blank text.
					If UCase(strField) = "LEUSER" Then
						.Column(i + 1).Width = 26
						.Column(i + 1).Locked = True
						.Cell(0, i + 1).Text = "!"
					ElseIf UCase(strField) = "LETIME" Then
						.Column(i + 1).Width = 0
					Else
						' Header text, width and cell type come from the tzMtablej row for this
						' table and field: F11 is the caption, a first F16 character of 6 gives a
						' drop list and 7 a check box, and F20 is the width. With no matching row
						' the raw field name becomes the header.
						strT = "SELECT F11,F16,F20 FROM tzMtablej WHERE F01='" & SqlText(Tname) & "' AND F02='" & SqlText(strField) & "'"

						If GetDataFromDB(gstrConnSQL, strT).Tables(0).Rows.Count > 0 Then
							dr = GetDataFromDB(gstrConnSQL, strT).Tables(0).Rows(0)
							.Cell(0, i + 1).Text = dr("F11") & ""

							strTtype = Microsoft.VisualBasic.Left(dr("F16"), 1)
							If strTtype = "6" Then
								.Column(i + 1).CellType = FlexCell.Grid.CellTypeEnum.flexCellTypeDropList
							ElseIf strTtype = "7" Then
								.Column(i + 1).CellType = FlexCell.Grid.CellTypeEnum.flexCellTypeCheckBox
							End If
							.Column(i + 1).Width = dr("F20")
						Else
							.Cell(0, i + 1).Text = strField
						End If
					End If
				End If
				Cursor.Current = Cursors.WaitCursor
			Next
		End With

		m_Connection = New OleDb.OleDbConnection()

		m_Connection.ConnectionString = gstrConnSQL
		m_Command = New OleDb.OleDbCommand(msqlstr, m_Connection)
		'打开循环
		m_Connection.Open()

        m_DataReader = m_Command.ExecuteReader()

        Do While m_DataReader.Read()
			' AddItem appends one row, so Rows - 1 is the index of the row being filled.
			Fgrid.AddItem("", False)
            For i = 0 To intClos - 1
                Fgrid.Cell(Fgrid.Rows - 1, i + 1).Text = m_DataReader(i)
            Next

            ' Only notices (D1) and documents (F13) get the today marker; messages are loaded by
            ' gLoadGridSMSAtt and never reach this loop.
            Select Case mMsgType
                Case 1
                    If m_DataReader("D1") = Today.Date Then

                        Fgrid.Cell(Fgrid.Rows - 1, 2).SetImage("sms3")
                    Else
                        Fgrid.Cell(Fgrid.Rows - 1, 2).Text = ""
                    End If
                Case 2
                    If m_DataReader("F13") = Today.Date Then

                        Fgrid.Cell(Fgrid.Rows - 1, 2).SetImage("sms3")
                    Else
                        Fgrid.Cell(Fgrid.Rows - 1, 2).Text = ""
                    End If
            End Select


			Cursor.Current = Cursors.WaitCursor
		Loop
		'循环结束
		m_Connection.Close()

		' Columns 1 and 2 are left-aligned after filling, overriding the centre alignment set on
		' column 2 above.
		Fgrid.Range(1, 1, Fgrid.Rows - 1, 2).Alignment = FlexCell.Grid.AlignmentEnum.flexAlignLeftVCenter
		Fgrid.AutoRedraw = True
		Fgrid.Refresh()

		MsgBar(Nothing, False)
	End Sub
	'创建按钮背景
	Private Sub CreateToolbar()
		' Layout is held while the bars are built and released at the end. Every bar item reaches
		' ItemClick through the manager's ItemClick event and is told apart there by its Name.
		DotNetBarManager1.SuspendLayout = True
		DotNetBarManager1.MenuDropShadow = eMenuDropShadow.Show

		AddHandler DotNetBarManager1.ItemClick, AddressOf ItemClick

		Dim standard As New DevComponents.DotNetBar.Bar("Standard")
		standard.Name = "barStandard"
		standard.Stretch = True
		standard.EqualButtonSize = True
		standard.DisplayMoreItemsOnMenu = True
		' The Bitmap(Type, String) constructor loads the image as an embedded resource scoped to
		' this form's type, so background.png and the button images must be compiled into the
		' assembly.
		standard.BackgroundImage = New Bitmap([GetType](), "background.png")
		standard.BackgroundImagePosition = eBackgroundImagePosition.Tile

		SetToolbarColorScheme(standard.ColorScheme)

		DotNetBarManager1.Bars.Add(standard)
		standard.DockLine = 1
		standard.DockSide = eDockSide.Top

        ' The names tb1 to tb7 are the keys that ItemClick switches on.
        standard.Items.Add(CreateToolbarButton("tb1", "打印", "fileprint.png", "fileprint.png"))
        standard.Items.Add(CreateToolbarButton("tb2", "参数设置", "configure.png", "configure.png"))
        standard.Items.Add(CreateToolbarButton("tb3", "排序", "down.png", "down.png"))
        standard.Items.Add(CreateToolbarButton("tb4", "刷新数据", "reload.png", "reload.png"))
		standard.Items.Add(CreateToolbarButton("tb5", "隐藏此窗口", "window_nofullscreen.png", "window_nofullscreen.png"))
		standard.Items.Add(CreateToolbarButton("tb6", "关于", "messagebox_info.png", "messagebox_info.png"))
		standard.Items.Add(CreateToolbarButton("tb7", "退出系统", "run.png", "run.png"))

		Dim mainBar As DevComponents.DotNetBar.Bar

		mainBar = New DevComponents.DotNetBar.Bar("BottomBar")
		mainBar.Name = "barBottom"
		mainBar.Stretch = True
		mainBar.EqualButtonSize = True
		mainBar.DisplayMoreItemsOnMenu = True
		mainBar.BackgroundImage = New Bitmap([GetType](), "background.png")
		mainBar.BackgroundImagePosition = eBackgroundImagePosition.Tile

		SetToolbarColorScheme(mainBar.ColorScheme)

		DotNetBarManager1.Bars.Add(mainBar)
		mainBar.DockSide = eDockSide.Bottom

        ' b1 to b3 are also looked up by name in setDotBEndable, which ShowShortBox calls to
        ' enable or disable the notice and document buttons. The BottomButtonClick handler
        ' attached here has an empty body, while ItemClick has the cases for these names.
        Dim button1 As New ButtonItem("b1", "短消息")
        button1.BeginGroup = True
        button1.HotTrackingStyle = eHotTrackingStyle.Image
        button1.Cursor = Cursors.Hand
        AddHandler button1.Click, AddressOf BottomButtonClick
        mainBar.Items.Add(button1)

        Dim button2 As New ButtonItem("b2", "公告栏")
        button2.BeginGroup = True
        button2.HotTrackingStyle = eHotTrackingStyle.Image
        button2.Cursor = Cursors.Hand
        AddHandler button2.Click, AddressOf BottomButtonClick
        mainBar.Items.Add(button2)

        Dim button3 As New ButtonItem("b3", "文件办理")
        button3.BeginGroup = True
        button3.HotTrackingStyle = eHotTrackingStyle.Image
        button3.Cursor = Cursors.Hand
        AddHandler button3.Click, AddressOf BottomButtonClick
        mainBar.Items.Add(button3)

        DotNetBarManager1.SuspendLayout = False

    End Sub
    '设置按钮颜色类型
    Private Sub SetToolbarColorScheme(ByVal scheme As ColorScheme)
        scheme.ItemText = Color.White
        scheme.ItemHotText = Color.FromArgb(247, 222, 156)
        scheme.ItemPressedText = Color.FromArgb(247, 222, 156)
        scheme.ItemHotBackground = Color.FromArgb(80, 80, 80)
        scheme.ItemHotBorder = Color.FromArgb(80, 80, 80)
        scheme.ItemPressedBackground = Color.FromArgb(91, 91, 91)
        scheme.ItemPressedBorder = Color.FromArgb(91, 91, 91)
        scheme.ItemExpandedText = Color.FromArgb(247, 222, 156)
        scheme.ItemExpandedBackground = Color.FromArgb(91, 91, 91)
        scheme.ItemExpandedShadow = Color.Empty

        scheme.MenuBackground = Color.FromArgb(91, 91, 91)
        scheme.MenuBarBackground = Color.FromArgb(91, 91, 91)
        scheme.MenuBorder = Color.Black
        scheme.MenuSide = Color.FromArgb(91, 91, 91)
    End Sub
    Private Sub SetMenuColorScheme(ByVal scheme As ColorScheme)
        scheme.BarBackground = Color.FromArgb(91, 91, 91)
        scheme.MenuBackground = Color.FromArgb(91, 91, 91)
        scheme.MenuBarBackground = Color.FromArgb(91, 91, 91)
        scheme.MenuBorder = Color.Black
        scheme.MenuSide = Color.FromArgb(91, 91, 91)

        scheme.ItemBackground = Color.FromArgb(91, 91, 91)
        scheme.ItemText = Color.White
        scheme.ItemHotBackground = Color.FromArgb(80, 80, 80)
        scheme.ItemHotBorder = Color.FromArgb(80, 80, 80)
        scheme.ItemHotText = Color.FromArgb(247, 222, 156)
        scheme.ItemPressedText = Color.FromArgb(247, 222, 156)
        scheme.ItemPressedBackground = Color.FromArgb(91, 91, 91)
        scheme.ItemPressedBorder = Color.FromArgb(91, 91, 91)
        scheme.ItemExpandedText = Color.FromArgb(247, 222, 156)
        scheme.ItemExpandedBackground = Color.FromArgb(91, 91, 91)
        scheme.ItemExpandedShadow = Color.Empty
    End Sub
    ''' <summary>
    ''' Hover and pressed states share a single image, and name is the key that ItemClick and
    ''' setDotBEndable use to find the button.
    ''' </summary>
    Private Function CreateToolbarButton(ByVal name As String, ByVal text As String, ByVal imageName As String, ByVal hotImageName As String) As ButtonItem
        Dim button As New ButtonItem(name, text)
        button.Image = New Bitmap([GetType](), imageName)
        button.HoverImage = New Bitmap([GetType](), hotImageName)
        button.PressedImage = button.HoverImage
        button.HotTrackingStyle = eHotTrackingStyle.Image
        button.ButtonStyle = eButtonStyle.ImageAndText
        button.ImagePosition = eImagePosition.Top
        button.Cursor = Cursors.Hand
        Return button
    End Function
    Private Sub setDotBEndable(ByVal strN As String, ByVal bVal As Boolean)
        ' This has no error handling of its own. If no item has that name, item is Nothing and the
        ' next line throws into the caller; ShowShortBox's On Error Resume Next then skips that
        ' call.
        Dim item As DevComponents.DotNetBar.BaseItem = DotNetBarManager1.GetItem(strN)
        item.Enabled = bVal
    End Sub
    Private Sub BottomButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ' 处理事件.
    Private Sub ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next

        Dim item As BaseItem = CType(sender, BaseItem)

        Select Case item.Name
            Case "b1"
                mMsgType = 0
                refreshData()
            Case "b2"
                mMsgType = 1
                refreshData()
            Case "b3"
                mMsgType = 2
                refreshData()
            Case "tb1"
                Grid1.PrintPreview()
            Case "tb2"
                Dim frms As New frmSetup
                frms.ShowDialog()
                frms.Dispose()
            Case "tb3"
                ' tb3 sorts column 5 for messages and column 3 for notices; in the notice grid
                ' column 3 is F01. For documents no case applies and nothing is sorted.
                Select Case mMsgType
                    Case 0
                        Grid1.Column(5).Sort(FlexCell.Grid.SortEnum.flexSortCustomDown)
                    Case 1
                        Grid1.Column(3).Sort(FlexCell.Grid.SortEnum.flexSortCustomDown)
                End Select
            Case "tb4"
                refreshData()
            Case "tb5"
                '隐藏窗体
                Me.Visible = False
            Case "tb6"
                Dim frms As New frmMabout
                frms.ShowDialog()
                frms.Dispose()
            Case "tb7"
                Application.Exit()
        End Select
	End Sub
	Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
		' With gtimes = 3 the work below runs on every third tick. With gtimes at 0 the first
		' decrement gives -1, so the equality test does not hold on later ticks.
		mtimes = mtimes - 1
		If mtimes = 0 Then
			mtimes = gtimes
			refreshData()
			ShowShortBox()
			' dataUp disables this timer while it runs, so no ticks are counted during an upload
			' pass.
			If misStart = False Then
				dataUp()
			End If
		End If
	End Sub
	'显示弹出画面
	Public Sub ShowLoadAlert(ByVal frm As System.Windows.Forms.Form, ByVal strs As String, ByVal strw As String, ByVal isShowLnk As Boolean)
        On Error Resume Next
        ' The alert text and link flag are set on AlertCustom's shared members before the instance
        ' is created, so they are already in place when the balloon is built.
        AlertCustom.mShort = strs
        AlertCustom.mWork = strw
        AlertCustom.isShowLnk = isShowLnk

        Dim alert As DevComponents.DotNetBar.Balloon = New AlertCustom

        Dim area As Rectangle = Screen.GetWorkingArea(frm)
        ' Puts the balloon in the bottom-right corner of the working area of the screen that holds
        ' frm.
        alert.Location = New Point(area.Right - alert.Width, area.Bottom - alert.Height)

        alert.AutoClose = True

        alert.AutoCloseTimeOut = 10
        alert.AlertAnimation = eAlertAnimation.BottomToTop
        alert.AlertAnimationDuration = 300
        alert.Show(False)
    End Sub
    '显示短消息及公告栏
    Private Sub ShowShortBox()
        On Error Resume Next
        Dim strsql As String
        Dim strS As String
        Dim intSum As Integer

        '短消息
        strsql = "select ID from tzPshort Where F03='" & SqlText(gJoinName) & "' AND F07='1'"
        intSum = ReadDataCount(gstrConnSQL, strsql)
        If intSum > 0 Then

            strS = "◆有" & CStr(intSum) & "条短消息等待您阅读。"
        End If

        '短消息，公告栏，文件办理
        setDotBEndable("b1", True)

        ' gts1 controls both whether documents are counted and whether b3 is enabled.
        If gts1 <> 0 Then
            '文件办理
            strsql = "select ID from tzFilez3 where F11=1 AND LEFT(F10,1)='0' AND DATEDIFF(D,GETDATE(),F13)<=F12 AND F08='" & SqlText(gJoinName) & "'"
            intSum = ReadDataCount(gstrConnSQL, strsql)
            If intSum > 0 Then
                If Len(strS) = 0 Then
                    strS = "◆有" & CStr(intSum) & "份文件待您办理。"

                Else
                    strS = strS & vbCrLf & "◆有" & CStr(intSum) & "份文件待您办理。"
                End If
            End If
            setDotBEndable("b3", True)
        Else
            setDotBEndable("b3", False)
        End If

        ' gts2 does the same for notices and b2; this count uses the same filter as the notice
        ' list, without its ORDER BY.
        If gts2 <> 0 Then

            '公告栏
            strsql = "select ID from tzPnews where F07=0 AND ID NOT IN (select FID from tzPnewsz1 where F01='" & SqlText(gJoinName) & "')"
            intSum = ReadDataCount(gstrConnSQL, strsql)

            If intSum > 0 Then
                If Len(strS) = 0 Then
                    strS = "◆有" & CStr(intSum) & "条公告消息待您阅读。"

                Else
                    strS = strS & vbCrLf & "◆有" & CStr(intSum) & "条公告消息待您阅读。"

                End If
            End If
            setDotBEndable("b2", True)
        Else
            setDotBEndable("b2", False)
        End If

        ' The sound, grid refresh and balloon happen only when at least one category has something
        ' pending.
        If Len(strS) > 0 Then
            Dim strFWav As String = gstrAppPath & "\Source\sms.wav"

            If System.IO.File.Exists(strFWav) Then
                PlaySoundFile(strFWav)
            End If
            refreshData()

            Call ShowLoadAlert(Me, strS, "", True)
        End If

    End Sub
    '获取短消息数量
    Private Function GetShortSum() As Integer
        On Error Resume Next
        Dim strsql As String
        Dim intSum As Integer
        '短消息
        strsql = "select ID from tzPshort Where F03='" & SqlText(gJoinName) & "' AND F07='1'"
        intSum = ReadDataCount(gstrConnSQL, strsql)

        Return intSum
    End Function
    '上传此行关联路径下的文档
    Private Sub dataUp()
		On Error Resume Next
		Dim ds As New DataSet
		Dim strsql As String
		Dim dr As DataRow

		timer1.Enabled = False
		misStart = True

		Dim strFLi, strFLPath, strFLType, strFileType As String
		Dim FMaxSize, FMinSize As Integer

		' The watch list comes from the gstrConnACESS connection, while the file records are
		' checked and written through gstrConnSQL.
		strsql = "select * from filetrack where F12=1"
		ds = GetDataFromDB(gstrConnACESS, strsql)

		If ds.Tables(0).Rows.Count > 0 Then
			For Each dr In ds.Tables(0).Rows
				strFileType = dr("F02").ToString
				strFLPath = dr("F03").ToString
				strFLi = dr("F04").ToString
				FMinSize = dr("F06")
				FMaxSize = dr("F07")
				' F02 is the accepted-type list, F03 the folder scanned, F04 the folder key passed
				' to tzFolder lookups, and F13 the storage type.
				strFLType = dr("F13").ToString ''1:ftp;0:access数据库;2:文档服务器

				If Microsoft.VisualBasic.Len(strFLType) = 0 Then

					' A row with no storage type is handled as type "0".
					strFLType = "0"
				End If
				If System.IO.Directory.Exists(strFLPath) Then
					' GetFileSystemEntries returns directories as well as files; directories are
					' skipped below, so subfolders are never scanned.
					Dim files() As String = System.IO.Directory.GetFileSystemEntries(strFLPath)

					Dim fileName As String

					For Each fileName In files
						If System.IO.Directory.Exists(fileName) Then Continue For
						'检查文件是否存在
						Dim strFilz, strFilz2 As String

						strFilz = GetFileCaptionFromPath(fileName)

						' Whether a file is new is decided only by matching its caption against
						' tzFile.F02. For a known file, the F13 value of that row is passed on to
						' UpdateFile.
						If ReadDataCount(gstrConnSQL, "select ID from tzFile where F02='" & SqlText(strFilz) & "'") = 0 Then
							''随意写入文件
							WriteFile(fileName, strFLi, Microsoft.VisualBasic.Left(strFLType, 1), strFileType)
						Else
							strFilz2 = ReadDataOne(gstrConnSQL, "select F13 from tzFile where F02='" & SqlText(strFilz) & "'")

							'存入数据库
							UpdateFile(fileName, strFilz2, strFLi, Microsoft.VisualBasic.Left(strFLType, 1), strFileType)

						End If
					Next
				End If
			Next
		End If

		timer1.Enabled = True
		misStart = False

	End Sub
	''' <summary>
	''' Returns True when the file is filtered out or the type is unknown, and False when a storage
	''' step fails. In the cases that return False, and when the filter or type "2" with no share
	''' path returns True, the file stays in the watched folder for the next pass.
	''' </summary>
	Private Function WriteFile(ByVal fileName As String, ByVal strFLi As String, ByVal strSaveType As String, ByVal strFileType As String) As Boolean
		Dim myFileOpen As System.IO.FileStream
		Try
			Dim strFileN As String
			Dim strFileFK As String
			Dim strFType As String
			Dim strFV As String

			strFileN = GetFileNameFromPath(fileName)
			strFileFK = GetFileCaptionFromPath(fileName)
			strFType = GetFileExcFromPath(fileName)

			' An empty list or "*" accepts every file. Otherwise InStr does a substring test of
			' the extension against the list, and a file that fails it returns True untouched.
			If strFileType <> "*" And Microsoft.VisualBasic.Len(strFileType) > 0 Then

				If InStr(strFileType, strFType) = 0 Then
					Return True
				End If
			End If

			If strSaveType = "0" Then
				'access数据文件
				If System.IO.File.Exists(fileName) Then
					Dim bytIN() As Byte
					Dim Flen As Long

					'写入到FILE表
					myFileOpen = New System.IO.FileStream(fileName, System.IO.FileMode.Open)
					Flen = myFileOpen.Length()
					' The buffer is sized to the file length, and the whole file is passed to
					' UpdateFileByFType in one array.
					ReDim bytIN(Flen - 1)
					myFileOpen.Read(bytIN, 0, Flen)
					'写入数据库，更新提醒表
					strFV = gGetFileID()
					' The local file is deleted only after the database write and the record insert report
					' success. On failure it stays and is picked up on the next pass.
					If UpdateFileByFType(bytIN, "tzFile", strFLi, "F13", strFV, strFType, 1) AndAlso insertFile(strFLi, strFileFK, strFV, gFileTypeFromFG(strFType)) Then

						' The stream is closed before File.Delete so that the open handle does not
						' block the delete.
						myFileOpen.Close()
						'删除文件
						System.IO.File.Delete(fileName)

						Return True
					Else
						myFileOpen.Close()
					End If

				End If
			ElseIf strSaveType = "2" Then
				' The target folder is F17 of the tzFolder row for strFLi. Slashes are turned into
				' backslashes and one trailing backslash is trimmed, e.g. "//srv/docs/" becomes
				' "\\srv\docs" before "\" and the file name are appended.
				Dim strShare As String = ""
				strShare = ReadDataOne(gstrConnSQL, "select F17 from tzFolder where FID='" & SqlText(strFLi) & "'") & ""

				If Microsoft.VisualBasic.Len(strShare) > 0 Then
					strShare = strShare.Replace("/", "\")

					If Microsoft.VisualBasic.Right(strShare, 1) = "\" Then
						strShare = Microsoft.VisualBasic.Left(strShare, Len(strShare) - 1)
					End If

					Dim strFN As String = strShare & "\" & strFileN
					' File.Move fails when the target exists, so a same-named file at the
					' destination is deleted first.
					If System.IO.File.Exists(strFN) Then
						System.IO.File.Delete(strFN)
					End If
					System.IO.File.Move(fileName, strFN)

					'计入数据库
					If insertFile(strFLi, strFileFK, strFN, gFileTypeFromFG(strFType)) = False Then
						' Without its record the file goes back to the watched folder for the next pass.
						System.IO.File.Move(strFN, fileName)
						Return False
					End If

				End If

				Return True
			ElseIf strSaveType = "1" Then
				'远程上传

				Dim strPwd, strIP, strPort, strUser As String
				Dim dsF As New DataSet
				Dim drf As DataRow
				Dim strsql, strFtpID, strFolder As String

				'写入FTP服务器
				strFtpID = ReadDataOne(gstrConnSQL, "select F22 from tzFolder where FID='" & SqlText(strFLi) & "'")
				strFolder = ReadDataOne(gstrConnSQL, "select F15 from tzFolder where FID='" & SqlText(strFLi) & "'")
				dsF = New DataSet

				strsql = "select * from tzMftp where FID='" & SqlText(strFtpID) & "'"
				dsF = GetDataFromDB(gstrConnSQL, strsql)
				If dsF.Tables(0).Rows.Count > 0 Then
					drf = dsF.Tables(0).Rows(0)
					strIP = drf("F01") & ""
					strPort = drf("F02") & ""
					strUser = drf("F03") & ""
					strPwd = drf("F04") & ""
				End If
				' Remote path is "/folder/name", or "/name" when no folder is set.
				Dim strPFile As String
				If Microsoft.VisualBasic.Len(strFolder) > 0 Then
					strPFile = "/" & strFolder & "/" & strFileN
				Else
					strPFile = "/" & strFileN
				End If

				'上传
				If gUpFile(strIP, CType(strPort, Integer), strUser, strPwd, fileName, strPFile) = False Then
					Return False
				End If

				Dim strFNAME As String
				If Microsoft.VisualBasic.Len(strFolder) = 0 Then
					strFNAME = "ftp://" & strIP
				Else
					strFNAME = "ftp://" & strIP & "/" & strFolder
				End If
				strFNAME = strFNAME & "/" & strFileN

				'计入数据库
				If insertFile(strFLi, strFileFK, strFNAME, gFileTypeFromFG(strFType)) = False Then
					Return False
				End If

				' The local file is deleted only after both the upload and the record insert have
				' succeeded.
				System.IO.File.Delete(fileName)

				Return True
			Else
				' Unknown storage types return True and leave the file in place.
				Return True
			End If

		Catch ex As Exception
			' myFileOpen is declared outside Try so this handler can close a stream opened before
			' the failure.
			If myFileOpen IsNot Nothing Then myFileOpen.Close()
			Return False
		End Try
	End Function
    ''' <summary>
    ''' Handles files that already have a tzFile row; strFV is that row's F13 value. No new record
    ''' is inserted. Type 0 calls UpdateFileByFType with a last argument of 0 instead of 1, type 2
    ''' moves the file over any existing copy, and type 1 deletes the same-named remote file before
    ''' uploading.
    ''' </summary>
    Private Function UpdateFile(ByVal fileName As String, ByVal strFV As String, ByVal strFLi As String, ByVal strSaveType As String, ByVal strFileType As String) As Boolean
        '更新数据
        Dim myFileOpen As System.IO.FileStream
        Try
            Dim strFileN As String
            Dim strFileFK As String
            Dim strFType As String

            strFileN = GetFileNameFromPath(fileName)
            strFileFK = GetFileCaptionFromPath(fileName)
            strFType = GetFileExcFromPath(fileName)

            ' The extension filter works exactly as in WriteFile, and filtered files return True
            ' and stay in place.
            If strFileType <> "*" And Microsoft.VisualBasic.Len(strFileType) > 0 Then

                If InStr(strFileType, strFType) = 0 Then
                    Return True
                End If
            End If

            If strSaveType = "0" Then
                'access数据文件

                If System.IO.File.Exists(fileName) Then
                    Dim bytIN() As Byte
                    Dim Flen As Long

                    '写入到FILE表
                    myFileOpen = New System.IO.FileStream(fileName, System.IO.FileMode.Open)
                    Flen = myFileOpen.Length()
                    ReDim bytIN(Flen - 1)
                    myFileOpen.Read(bytIN, 0, Flen)
                    '更新数据库
                    If UpdateFileByFType(bytIN, "tzFile", strFLi, "F13", strFV, strFType, 0) Then
                        myFileOpen.Close()
                        '删除文件
                        System.IO.File.Delete(fileName)

                        Return True
                    Else
                        myFileOpen.Close()
                    End If

                End If
            ElseIf strSaveType = "2" Then
                Dim strShare As String = ""
                strShare = ReadDataOne(gstrConnSQL, "select F17 from tzFolder where FID='" & SqlText(strFLi) & "'") & ""

                If Microsoft.VisualBasic.Len(strShare) > 0 Then
                    strShare = strShare.Replace("/", "\")

                    If Microsoft.VisualBasic.Right(strShare, 1) = "\" Then
                        strShare = Microsoft.VisualBasic.Left(strShare, Len(strShare) - 1)
                    End If

                    Dim strFN As String = strShare & "\" & strFileN
                    If System.IO.File.Exists(strFN) Then
                        System.IO.File.Delete(strFN)
                    End If
                    ' Unlike WriteFile, no record is written here and the result of the move is
                    ' not checked before returning True.
                    System.IO.File.Move(fileName, strFN)
                End If

                Return True
            ElseIf strSaveType = "1" Then
                '远程上传

                Dim strPwd, strIP, strPort, strUser As String
                Dim dsF As New DataSet
                Dim drf As DataRow
                Dim strsql, strFtpID, strFolder As String

                '写入FTP服务器
                strFtpID = ReadDataOne(gstrConnSQL, "select F22 from tzFolder where FID='" & SqlText(strFLi) & "'")
                strFolder = ReadDataOne(gstrConnSQL, "select F15 from tzFolder where FID='" & SqlText(strFLi) & "'")
                dsF = New DataSet

                strsql = "select * from tzMftp where FID='" & SqlText(strFtpID) & "'"
                dsF = GetDataFromDB(gstrConnSQL, strsql)
                If dsF.Tables(0).Rows.Count > 0 Then
                    drf = dsF.Tables(0).Rows(0)
                    strIP = drf("F01") & ""
                    strPort = drf("F02") & ""
                    strUser = drf("F03") & ""
                    strPwd = drf("F04") & ""
                End If

                Dim strPFile As String
                If Microsoft.VisualBasic.Len(strFolder) > 0 Then
                    strPFile = "/" & strFolder & "/" & strFileN
                Else
                    strPFile = "/" & strFileN
                End If

                '删除同名的文件
                Call gDelFTPFile(strIP, CType(strPort, Integer), strUser, strPwd, strPFile)
                '上传
                If gUpFile(strIP, CType(strPort, Integer), strUser, strPwd, fileName, strPFile) = False Then
                    Return False
                End If


                ' Deleted locally as soon as the upload succeeds, since the existing record is
                ' kept.
                System.IO.File.Delete(fileName)

                Return True
            Else
                Return True
            End If

        Catch ex As Exception
            If myFileOpen IsNot Nothing Then myFileOpen.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds one tzFile row from the tzFolder settings for strFileL and returns UpdateData's
    ''' result. When no folder row exists, the folder-derived values stay empty and the owner falls
    ''' back to the current user.
    ''' </summary>
    Private Function insertFile(ByVal strFileL As String, ByVal strFileName As String, ByVal strFileV As String, ByVal strType As String) As Boolean
        On Error Resume Next
        Dim ds As New DataSet
        Dim strFid, strsql, strYz As String
        Dim drs As DataRow
        Dim FPath, FYX, FYXS, strFWeight, strFLevel, strMyDept, strMyZz, strMyID As String

        strsql = "select * from tzFolder where FID='" & SqlText(strFileL) & "'"
        ds = GetDataFromDB(gstrConnSQL, strsql)

        If ds.Tables(0).Rows.Count > 0 Then
            drs = ds.Tables(0).Rows(0)
            ' The record number comes from AutoGetFileID, using the folder's F16 rule text.
            strFid = AutoGetFileID(drs("F16") & "", strFileL)
            FPath = drs("F14") & ""
            FYX = drs("F12") & ""
            strFWeight = drs("F13") & ""
            FYXS = drs("F03") & ""
            strFLevel = drs("F04") & ""

            strMyZz = drs("F05") & ""
            If Microsoft.VisualBasic.Len(strMyZz) > 0 Then
                ' When the folder names a person in F05, that person's department is read from
                ' tzMuserinfo; otherwise gUserDept is used below.
                strMyDept = ReadDataOne(gstrConnSQL, "select F05 from tzMuserinfo where F02='" & SqlText(strMyZz) & "'")
            End If
        End If

        Dim strNewID As String = ReadDataOne(gstrConnSQL, "select F07 from tzMtablej where F01='tzFile' and F02='F05'") & ""

        strMyID = ""
        ' gintCreateToSend picks the status text written to F22: 0 gives the pending label, any
        ' other value the sent label.
        If gintCreateToSend = 0 Then
            strYz = "0-待审文件"
        Else
            strYz = "3-已发文件"
        End If

        If Microsoft.VisualBasic.Len(strMyZz) = 0 Then
            strMyZz = gJoinName
        End If

        If Microsoft.VisualBasic.Len(strMyDept) = 0 Then
            strMyDept = gUserDept
        End If

        ' strMyID and strYz are inserted without SqlText because they are set in this method to
        ' literals that contain no single quote.
        strsql = "INSERT INTO tzFile (F01,F02,F03,F04,F05,F06,F07,F09,F10,F11,F12,F13,F14,F16,F18,F22,F30,F31,D1,LEuser,LEtime) VALUES ('" & SqlText(strFid) & "','" & SqlText(strFileName) & "','" & SqlText(strFileName) & "','" & SqlText(strFileL) & "','" & SqlText(strNewID) & "','" & SqlText(FPath) & "','" & SqlText(FYX) & "','" & SqlText(gUserDept) & "','" & SqlText(gJoinName) & "','" & SqlText(FYXS) & "','" & SqlText(strFLevel) & "','" & SqlText(strFileV) & "','" & SqlText(strFWeight) & "','" & SqlText(strType) & "','" & strMyID & "','" & strYz & "','" & SqlText(strMyZz) & "','" & SqlText(strMyDept) & "','" & Today.Date & "','" & SqlText(gJoinName) & "','" & Now & "')"
        Return UpdateData(gstrConnSQL, strsql)

    End Function
    '根据规则自动生成文件唯一编号
    Private Function AutoGetFileID(ByVal strGZ As String, ByVal strFL As String) As String
        On Error Resume Next

        If Microsoft.VisualBasic.Len(strFL) = 0 Then Exit Function

        Dim strY As String
        strY = ""

        If Microsoft.VisualBasic.Len(strGZ) > 0 Then
            '按规则生成
            strY = gCreConFromSting(strGZ)
            Dim intT, iLen, i As Integer
            Dim strfT As String

            intT = InStr(strY, "$GETID(")
            If intT > 0 Then
                '获取长度
                iLen = CInt(Microsoft.VisualBasic.Mid(strY, intT + 7, 1))
                '获取此文件夹下的最大ID
                strfT = ReadDataOne(gstrConnSQL, "select F01,ID from tzFile where F04='" & SqlText(strFL) & "' order by ID DESC")
                If Microsoft.VisualBasic.Len(strfT) = 0 Then
                    strfT = "1"
                Else
                    ' The counter is taken from the last number at the position where the
                    ' placeholder sits in the new text. For example, with the rule "AB$GETID(3)"
                    ' (intT 3, iLen 3) and a last number of "AB007", Mid gives "007", this becomes
                    ' 8, and the result is "AB008". A missing or too-short last number restarts at
                    ' 1.
                    If Microsoft.VisualBasic.Len(strfT) > intT Then
                        strfT = Microsoft.VisualBasic.Mid(strfT, intT, iLen)
                        If IsNumeric(strfT) Then
                            strfT = CStr(CInt(strfT) + 1)
                        Else
                            strfT = "1"
                        End If
                    Else
                        strfT = "1"
                    End If
                End If

                ' Left-pads with zeros to iLen, e.g. "1" becomes "001". A counter already longer,
                ' such as 1000 at width 3, gets no padding and widens the number.
                intT = iLen - Microsoft.VisualBasic.Len(strfT)
                For i = 1 To intT
                    strfT = "0" & strfT
                Next

                ' Only the exact text "$GETID(" & width & ")" is replaced.
                strY = Microsoft.VisualBasic.Replace(strY, "$GETID(" & iLen & ")", strfT)

            End If
        Else
            '自然数列
            '获取设置列表
            Dim ds As New DataSet
            Dim dr As DataRow
            Dim strsql As String
            Dim iKsQ, iKsZ, iC, i As Integer
            Dim strT, strA, strTY, strFS As String

            strsql = "select * from tzFidsetup where FID='" & SqlText(strFL) & "'"
            ds = GetDataFromDB(gstrConnSQL, strsql)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Each row adds one segment to strY in the order the rows are returned. F01 and
                ' F02 are the start and end positions, and F03 is the segment type.
                For Each dr In ds.Tables(0).Rows
                    iKsQ = dr("F01")
                    iKsZ = dr("F02")

                    strTY = dr("F03") & ""
                    strT = dr("F04") & ""
                    strFS = dr("F05") & ""

                    ' Segment width, e.g. F01=5 and F02=8 give 4 characters.
                    iC = iKsZ - iKsQ + 1
                    If Microsoft.VisualBasic.Len(strTY) = 0 Then

                        strTY = "0"
                    End If
                    Select Case Microsoft.VisualBasic.Left(strTY, 1)
                        Case "0"
                            '默认自增长
                            strA = gCreConFromSting(strT)
                            ' Type 0 text from gCreConFromSting is cut to the width or
                            ' right-padded with the F05 fill text. An empty fill adds nothing, so
                            ' the segment stays short.
                            If Microsoft.VisualBasic.Len(strA) > iC Then
                                strA = Microsoft.VisualBasic.Left(strA, iC)
                            ElseIf Microsoft.VisualBasic.Len(strA) < iC Then
                                For i = 1 To iC - Microsoft.VisualBasic.Len(strA)
                                    strA = strA & strFS
                                Next
                            End If

                        Case "1"
                            '自增1
                            If Microsoft.VisualBasic.Len(strT) < iC Then
                                For i = 1 To iC - Microsoft.VisualBasic.Len(strT)
                                    strT = "0" & strT
                                Next
                            End If
                            strA = ReadDataOne(gstrConnSQL, "select F01 from tzFile where F01<>'' order by ID DESC")
                            If Microsoft.VisualBasic.Len(strA) = 0 Then
                                strA = strT
                            ElseIf Microsoft.VisualBasic.Len(strA) >= iKsZ Then
                                strA = Microsoft.VisualBasic.Mid(strA, iKsQ, iC)
                                If IsNumeric(strA) Then
                                    strA = CStr(CInt(strA) + 1)
                                    For i = 1 To iC - Microsoft.VisualBasic.Len(strA)
                                        strA = "0" & strA
                                    Next
                                Else
                                    strA = strT
                                End If
                            Else
                                strA = strT
                            End If
                        ' Same as type 1, but the previous number is taken only from files in this
                        ' folder (F04).
                        Case "2"
                            '此文件夹自增1
                            If Microsoft.VisualBasic.Len(strT) < iC Then
                                For i = 1 To iC - Microsoft.VisualBasic.Len(strT)
                                    strT = "0" & strT
                                Next
                            End If
                            strA = ReadDataOne(gstrConnSQL, "select F01 from tzFile where F04='" & SqlText(strFL) & "' order by ID DESC")
                            If Microsoft.VisualBasic.Len(strA) = 0 Then
                                strA = strT
                            ElseIf Microsoft.VisualBasic.Len(strA) >= iKsZ Then
                                strA = Microsoft.VisualBasic.Mid(strA, iKsQ, iC)
                                If IsNumeric(strA) Then
                                    strA = CStr(CInt(strA) + 1)
                                    For i = 1 To iC - Microsoft.VisualBasic.Len(strA)
                                        strA = "0" & strA
                                    Next
                                Else
                                    strA = strT
                                End If
                            Else
                                strA = strT
                            End If

                        ' Uses the F04 text as it stands, cut or padded to the width like type 0
                        ' but without gCreConFromSting.
                        Case "3"
                            '原文件名称
                            strA = strT
                            If Microsoft.VisualBasic.Len(strA) > iC Then
                                strA = Microsoft.VisualBasic.Left(strA, iC)
                            ElseIf Microsoft.VisualBasic.Len(strA) < iC Then
                                For i = 1 To iC - Microsoft.VisualBasic.Len(strA)
                                    strA = strA & strFS
                                Next
                            End If

                    End Select


                    strY = strY & strA
                Next
            End If
        End If

        Return strY
    End Function
    '转义SQL字符串中的单引号
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

End Class
