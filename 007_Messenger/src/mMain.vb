' Shared state and helpers for the messenger program. Public fields hold the application info, the
' connection strings and the logged-in user's settings, which the forms read and set. The OLE DB
' helpers run queries against the server (gstrConnSQL) or the local file. Most readers go through
' GetDataFromDB, which gives a DataSet or Nothing on any error, while UpdateData runs one
' statement and reports success as a Boolean. Grid, list, combo and tree fillers turn results into
' controls, and further helpers split paths, build file IDs, store file bytes, move files over FTP
' and show message boxes.
Imports System.IO
Imports System.Data.OleDb

Public Module mMain
    '程序信息
    Public gstrAppPath As String = Application.StartupPath
    Public gstrAppName, gstrAppCopyRight, gstrAppVer, gstrAppCompanyName As String
    Public gBelroLiaTel, gBelroLiaFax, gBelroLiaMail, gBelroLiaUrl As String
    Public gintOEMid As Integer

    '连接：服务器数据库与本地设置文件
    Public gstrConnSQL As String
    Public gstrConnACESS As String
    Public gisConnWeb As Boolean
    Public gLoginName, gLoginPass, gDatabase, gServerName As String

    '登录用户
    Public gJoinUser, gUserPass, gJoinName, gUserDept, gUserJiao, gUserJob As String
    Public gMyEmail, gMyPOP, gMySMTP, gMySmtpPass As String
    Public gMySmtpCheck As Integer
    Public gComplyName As String
    Public gintCreateToSend As Integer
    Public gMyFileFolder As String

    '提醒参数：间隔分钟，公文与公告开关
    Public gtimes, gts1, gts2 As Integer

    '对话框返回值
    Public gFindSQL As String
    ''' <summary>
    ''' The tests' Login waits until this is set before it drives the program.
    ''' </summary>
    Public gfrmMain As frmMain

    Public Const MSG14 As String = "数据已修改，是否放弃修改？"
    Public Const MSG15 As String = "确定要删除当前记录吗？"
    Public Const MSG16 As String = "没有选中任何记录。"
    Public Const MSG22 As String = "保存成功。"

    Public Function GetDataFromDB(ByVal strConnect As String, ByVal sqlstr As String) As DataSet
        Try
            Dim objConn As OleDbConnection = New OleDbConnection
            objConn.ConnectionString = strConnect
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(sqlstr, objConn)
            Dim objDs As DataSet = New DataSet
            ' Fill opens the closed connection itself and closes it again. Any failure, such as a
            ' bad connection string or bad SQL, lands in the Catch and gives Nothing;
            ' BadSqlGivesNothingAndFalse checks this.
            da.Fill(objDs)
            objConn.Close()
            Return objDs
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The first field of the first row; Nothing when there is no row or the field is empty.
    ''' </summary>
    Public Function ReadDataOne(ByVal strConnect As String, ByVal sqlstr As String) As Object
        Dim ds As DataSet = GetDataFromDB(strConnect, sqlstr)
        ' No row and a DBNull field both give Nothing, so callers cannot tell them apart. The
        ' tests' Local and Server turn either into an empty string.
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Dim v As Object = ds.Tables(0).Rows(0)(0)
        If IsDBNull(v) Then Return Nothing
        Return v
    End Function

    ''' <summary>
    ''' OLE DB parameters are positional: values in the order of the "?" marks in sqlstr.
    ''' </summary>
    Private Function GetDataWithValues(ByVal strConnect As String, ByVal sqlstr As String, ByVal ParamArray values() As Object) As DataTable
        ' There is no Catch here, unlike GetDataFromDB, so a failing query throws to the caller.
        Dim da As New OleDbDataAdapter(sqlstr, New OleDbConnection(strConnect))
        AddValues(da.SelectCommand, values)
        Dim ds As New DataSet
        da.Fill(ds)
        Return ds.Tables(0)
    End Function

    Private Sub AddValues(ByVal cmd As OleDbCommand, ByVal values As IEnumerable(Of Object))
        For Each v As Object In values
            ' Each value becomes an unnamed parameter whose OLE DB type is inferred from the
            ' value. A Byte() therefore goes as binary, which UpdateFileByFType relies on.
            Dim p As New OleDbParameter
            p.Value = v
            cmd.Parameters.Add(p)
        Next
    End Sub

    Public Function ReadDataCount(ByVal strConnect As String, ByVal sqlstr As String) As Integer
        ' Counts the rows by fetching all of them.
        Return GetDataFromDB(strConnect, sqlstr).Tables(0).Rows.Count
    End Function

    Public Function UpdateData(ByVal strConnect As String, ByVal sqlstr As String) As Boolean
        Dim con As New OleDbConnection(strConnect)
        Dim cmd As New OleDbCommand
        cmd.Connection = con
        con.Open()
        Try
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlstr
            ' The affected-row count is discarded. True means only that the statement ran without
            ' an exception, not that any row changed.
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            con.Close()
        End Try
    End Function

    '列表框：第一列
    Public Sub ReadDataFromDB(ByVal strConnect As String, ByVal sqlstr As String, ByVal lst As ListBox)
        FillFirstColumn(strConnect, sqlstr, lst.Items)
    End Sub

    '下拉框：第一列
    Public Sub ReadDataFromDBC(ByVal strConnect As String, ByVal sqlstr As String, ByVal cbo As ComboBox)
        FillFirstColumn(strConnect, sqlstr, cbo.Items)
    End Sub

    Private Sub FillFirstColumn(ByVal strConnect As String, ByVal sqlstr As String, ByVal items As IList)
        items.Clear()
        For Each dr As DataRow In GetDataFromDB(strConnect, sqlstr).Tables(0).Rows
            ' & "" turns DBNull into an empty string, so each row still adds one item and item
            ' indexes match row indexes.
            items.Add(dr(0) & "")
        Next
    End Sub

    ''' <summary>
    ''' Fills nodes with the rows of strTable whose parent field is strParent, the text from
    ''' strText and the key in Tag; strWhere, when given, is added as raw SQL.
    ''' </summary>
    Public Sub gGetTree1(ByVal nodes As TreeNodeCollection, ByVal strText As String, ByVal strKey As String, ByVal strParentField As String, ByVal strTable As String, ByVal strParent As String, ByVal strWhere As String)
        ' Only strParent is passed as a parameter, the single ?; the names are spliced in as text.
        ' For example, ("F02","ID","F03","tzFolder","0","") gives SELECT [F02],[ID] FROM
        ' [tzFolder] WHERE [F03]=?.
        Dim sqlstr As String = "SELECT [" & strText & "],[" & strKey & "] FROM [" & strTable & "] WHERE [" & strParentField & "]=?"
        ' The parentheses keep an OR inside strWhere from escaping the parent filter.
        If Len(strWhere) > 0 Then sqlstr = sqlstr & " AND (" & strWhere & ")"
        Dim dt As DataTable = GetDataWithValues(gstrConnSQL, sqlstr, strParent)
        nodes.Clear()
        For Each dr As DataRow In dt.Rows
            ' Add returns the new node, so the key lands in its Tag. Only one level is filled; a
            ' deeper level takes another call on a node's Nodes, with its Tag as strParent.
            nodes.Add(dr(0) & "").Tag = dr(1) & ""
        Next
    End Sub

    ''' <summary>
    ''' Messenger has no status bar: the text is dropped and the flag sets the wait cursor.
    ''' </summary>
    Public Sub MsgBar(ByVal strMsg As String, ByVal isWait As Boolean)
        Cursor.Current = IIf(isWait, Cursors.WaitCursor, Cursors.Default)
    End Sub

    Public Sub ShowMsgEIn(ByVal strMsg As String)
        MsgBox(strMsg, MsgBoxStyle.Exclamation, "提示")
    End Sub

    Public Sub ShowMsgIn(ByVal strMsg As String)
        MsgBox(strMsg, MsgBoxStyle.Information, "提示")
    End Sub

    Public Function ShowMsgQ(ByVal strMsg As String) As Boolean
        Return MsgBox(strMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes
    End Function

    '导出文本
    Public Sub gOUTtext(ByVal txt As TextBox)
        Dim dlg As New SaveFileDialog
        dlg.Filter = "文本文件 (*.txt)|*.txt|所有文件 (*.*)|*.*"
        If dlg.ShowDialog() = DialogResult.OK Then
            ' The file is written only on OK, and WriteAllText overwrites an existing file.
            File.WriteAllText(dlg.FileName, txt.Text)
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Lists the messages of sqlstr in the grid: the ID in column 1 (Cell(0,1).Tag = "ID"), the
    ''' captions and widths from tzMtablej, an "att" image where strAtt is set, and in the columns
    ''' strIcon1 and strIcon2 a value 0 to intIcons-1 shown as the image sms3, sms4, ...
    ''' </summary>
    Public Sub gLoadGridSMSAtt(ByVal Fgrid As FlexCell.Grid, ByVal sqlstr As String, ByVal strTable As String, ByVal strAtt As String, ByVal strIcon1 As String, ByVal strIcon2 As String, ByVal intIcons As Integer)
        Dim dt As DataTable = GetDataFromDB(gstrConnSQL, sqlstr).Tables(0)
        Dim i, r As Integer
        ' Repainting stays off during the bulk changes and is turned back on before each exit.
        Fgrid.AutoRedraw = False
        ' With no rows the sub returns early with a 2×2 grid: cell (1,1) holds a placeholder and
        ' header (0,1) is blank.
        If dt.Rows.Count = 0 Then
            Fgrid.Cols = 2
            Fgrid.Rows = 2
            Fgrid.Column(1).Width = 300
            Fgrid.Cell(1, 1).Text = "无任何记录"
            Fgrid.Cell(0, 1).Text = ""
            Fgrid.AutoRedraw = True
            Fgrid.Refresh()
            Exit Sub
        End If
        Fgrid.Rows = 1
        ' Column 0 is the hidden row-number column, so field i goes to column i+1. SELECT
        ' ID,F01,F02 gives 4 columns, with ID in column 1.
        Fgrid.Cols = dt.Columns.Count + 1
        Fgrid.DisplayRowNumber = True
        Fgrid.NullText = ""
        Fgrid.Column(0).Visible = False
        ' F02 is matched case-insensitively to the field name, and the first match supplies the
        ' caption (F11) and the width (F20).
        Dim dtj As DataTable = GetDataWithValues(gstrConnSQL, "SELECT F02,F11,F20 FROM tzMtablej WHERE F01=?", strTable)
        For i = 0 To dt.Columns.Count - 1
            Dim strF As String = dt.Columns(i).Caption
            Fgrid.Cell(0, i + 1).Tag = strF
            Fgrid.Cell(0, i + 1).Text = strF
            Fgrid.Column(i + 1).Alignment = FlexCell.Grid.AlignmentEnum.flexAlignLeftVCenter
            If strF = "ID" Then
                ' Width 0 hides the ID while its cells keep the value.
                Fgrid.Column(i + 1).Width = 0
            Else
                For Each drj As DataRow In dtj.Rows
                    If String.Compare(drj("F02") & "", strF, True) <> 0 Then Continue For
                    Fgrid.Cell(0, i + 1).Text = drj("F11") & ""
                    ' A null F20 leaves the grid's default width.
                    If Not IsDBNull(drj("F20")) Then Fgrid.Column(i + 1).Width = drj("F20")
                    Exit For
                Next
            End If
        Next
        For Each dr As DataRow In dt.Rows
            ' Appends a blank row without redrawing; r is its index.
            Fgrid.AddItem("", False)
            r = Fgrid.Rows - 1
            For i = 0 To dt.Columns.Count - 1
                Dim strF As String = dt.Columns(i).Caption
                Dim v As String = dr(i) & ""
                If strF = strAtt Then
                    ' Any value except empty or "0" shows the image instead of text. "2" shows the
                    ' image, while "0" leaves the cell blank.
                    If Len(v) > 0 And v <> "0" Then Fgrid.Cell(r, i + 1).SetImage("att")
                ElseIf (strF = strIcon1 OrElse strF = strIcon2) AndAlso IsNumeric(v) AndAlso (CInt(v) >= 0 And CInt(v) < intIcons) Then
                    ' With intIcons 3, a value of "1" shows "sms4". A value of "3" or "x" falls
                    ' through to the Else and shows as text.
                    Fgrid.Cell(r, i + 1).SetImage("sms" & CStr(CInt(v) + 3))
                Else
                    Fgrid.Cell(r, i + 1).Text = v
                End If
            Next
        Next
        Fgrid.AutoRedraw = True
        Fgrid.Refresh()
    End Sub

    '文件名（含扩展名）
    Public Function GetFileNameFromPath(ByVal strPath As String) As String
        ' InStrRev gives 0 when there is no separator, so Mid starts at 1 and returns the whole
        ' path. "C:\a/b.txt" gives max(3,5)+1 = 6, so the result is "b.txt".
        Return Mid(strPath, Math.Max(InStrRev(strPath, "\"), InStrRev(strPath, "/")) + 1)
    End Function

    '文件名（不含扩展名）
    Public Function GetFileCaptionFromPath(ByVal strPath As String) As String
        Dim strN As String = GetFileNameFromPath(strPath)
        If InStrRev(strN, ".") = 0 Then Return strN
        ' "x.tar.gz" gives "x.tar", and ".cfg" gives an empty caption.
        Return Left(strN, InStrRev(strN, ".") - 1)
    End Function

    '扩展名（不含点）
    Public Function GetFileExcFromPath(ByVal strPath As String) As String
        Dim strN As String = GetFileNameFromPath(strPath)
        If InStrRev(strN, ".") = 0 Then Return ""
        ' Only the file name is searched, so a dot in a folder name is ignored. "a.TXT" gives
        ' "TXT".
        Return Mid(strN, InStrRev(strN, ".") + 1)
    End Function

    ''' <summary>
    ''' The type recorded with a stored file (tzFile F16): its extension in lower case.
    ''' </summary>
    Public Function gFileTypeFromFG(ByVal strExt As String) As String
        Return LCase(strExt)
    End Function

    ''' <summary>
    ''' Expands the date marks of a numbering rule: $YYYY, $MM, $DD. They keep their width, so
    ''' AutoGetFileID finds the counter of a "$GETID(n)" mark, which is left as it is, at the same
    ''' place in every ID of the folder.
    ''' </summary>
    Public Function gCreConFromSting(ByVal strRule As String) As String
        ' strRule & "" turns a Nothing rule into an empty string.
        Return Replace(Replace(Replace(strRule & "", "$YYYY", Format(Today, "yyyy")), "$MM", Format(Today, "MM")), "$DD", Format(Today, "dd"))
    End Function

    '文件存储的唯一键
    Public Function gGetFileID() As String
        ' Fourteen digits of local time followed by eight upper-case hex characters from a fresh
        ' GUID, 22 characters in all. The GUID part makes a clash between IDs made in the same
        ' second unlikely.
        Return Format(Now, "yyyyMMddHHmmss") & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>
    ''' Stores a file's bytes in the server table strTable & "Bin" under the key strKey (the
    ''' column strKeyField): intMode 1 adds the row, 0 replaces the bytes of the existing one.
    ''' </summary>
    Public Function UpdateFileByFType(ByVal bytFile() As Byte, ByVal strTable As String, ByVal strFID As String, ByVal strKeyField As String, ByVal strKey As String, ByVal strFType As String, ByVal intMode As Integer) As Boolean
        Dim con As New OleDbConnection(gstrConnSQL)
        Dim cmd As New OleDbCommand
        cmd.Connection = con
        Dim values As New List(Of Object)
        If intMode = 1 Then
            ' Parameters are positional. The INSERT takes FID, FTYPE, FDATA and the key, in the
            ' order of its column list.
            cmd.CommandText = "INSERT INTO [" & strTable & "Bin] (FID,FTYPE,FDATA,[" & strKeyField & "]) VALUES (?,?,?,?)"
            values.Add(strFID)
        Else
            ' The UPDATE takes FTYPE and FDATA for SET, then the key for WHERE. The AddRange below
            ' supplies this shared tail in both modes.
            cmd.CommandText = "UPDATE [" & strTable & "Bin] SET FTYPE=?,FDATA=? WHERE [" & strKeyField & "]=?"
        End If
        values.AddRange(New Object() {strFType, bytFile, strKey})
        AddValues(cmd, values)
        Try
            con.Open()
            ' True only when a row changed. Mode 0 with no existing row for strKey therefore gives
            ' False rather than adding one.
            Return cmd.ExecuteNonQuery() > 0
        Catch
            Return False
        Finally
            con.Close()
        End Try
    End Function

    'FTP 上传
    Public Function gUpFile(ByVal strHost As String, ByVal intPort As Integer, ByVal strUser As String, ByVal strPwd As String, ByVal strLocal As String, ByVal strRemote As String) As Boolean
        Dim ftp As New ComponentSpace.Ftp.FtpClient
        Try
            ftp.Connect(strHost, intPort, strUser, strPwd)
            ' Binary mode sends the bytes unchanged.
            ftp.RemoteFile.TransferMode = ComponentSpace.Ftp.TransferMode.Binary
            ftp.RemoteFile.Upload(strLocal, strRemote)
            ftp.Disconnect()
            Return True
        Catch
            Return False
        Finally
            ' The client is disposed even when a failed step skips Disconnect. Any failure in
            ' connecting or uploading gives False.
            ftp.Dispose()
        End Try
    End Function

    'FTP 删除（文件不存在时不报错）
    Public Sub gDelFTPFile(ByVal strHost As String, ByVal intPort As Integer, ByVal strUser As String, ByVal strPwd As String, ByVal strRemote As String)
        Dim ftp As New ComponentSpace.Ftp.FtpClient
        Try
            ftp.Connect(strHost, intPort, strUser, strPwd)
            ' Exists is checked first, and any error is swallowed, so the caller never hears of a
            ' failure.
            If ftp.RemoteFile.Exists(strRemote) Then ftp.RemoteFile.Delete(strRemote)
            ftp.Disconnect()
        Catch
        Finally
            ftp.Dispose()
        End Try
    End Sub

    Public Sub PlaySoundFile(ByVal strFile As String)
        Try
            Dim sp As New System.Media.SoundPlayer(strFile)
            ' Play returns while the sound goes on. A missing or unreadable file throws here and
            ' is ignored.
            sp.Play()
        Catch
        End Try
    End Sub

End Module
