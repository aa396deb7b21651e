' Supports a grid-based data editor: it starts the main form, runs OLE DB queries and commands,
' fills a FlexCell grid from a query, writes edited grid rows back to a table, and copies a folder
' tree. Both grid routines read field names from the Tag of each header cell in row 0.
' gSaveEditGrid also reads an edit flag from the Tag of column 0 and a record ID from the text of
' column 1. It builds INSERT or UPDATE statements with ? placeholders and passes the values in
' order to ExecuteWithValues. Saving uses the shared gstrConnSQL, while loading takes its
' connection string as an argument.
Imports System.IO
Imports System.Data.OleDb
Imports FlexCell

Module mMain
    ''' <summary>
    ''' Connection string used by gSaveEditGrid for every write. It is not assigned in this module,
    ''' so callers must set it before saving.
    ''' </summary>
    Public gstrConnSQL As String

    <STAThread()> _
    Public Sub Main()
        ' Runs the message loop with frmFback as the main form. The STAThread attribute gives
        ' Windows Forms the single-threaded apartment it needs.
        Application.Run(New frmFback)
    End Sub

    ''' <summary>
    ''' The adapter opens and closes the connection itself during Fill. Any exception is caught and
    ''' makes the function return Nothing.
    ''' </summary>
    Public Function GetDataFromDB(ByVal strConnect As String, ByVal sqlstr As String) As DataSet
        Try
            Dim objConn As OleDbConnection = New OleDbConnection
            objConn.ConnectionString = strConnect
            Dim dr As OleDbDataReader

            Dim da As OleDbDataAdapter = New OleDbDataAdapter(sqlstr, objConn)
            Dim objDs As DataSet = New DataSet
            objDs.Clear()
            da.Fill(objDs)
            objConn.Close()
            If Not objDs Is Nothing Then Return objDs

        Catch
            GetDataFromDB = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The connection is opened before the Try, so a failure to open propagates to the caller
    ''' instead of producing False. Only a failure while executing returns False.
    ''' </summary>
    Public Function UpdateData(ByVal strConnect As String, _
     ByVal sqlstr As String) As Boolean
        Dim con As New System.Data.OleDb.OleDbConnection(strConnect)
        Dim cmd As New OleDbCommand
        cmd.Connection = con
        con.Open()
        Try
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlstr
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' OLE DB matches unnamed parameters to ? placeholders by position. The ArrayList order must
    ''' therefore match the order of the ? marks in sqlstr, one value each.
    ''' </summary>
    Private Function ExecuteWithValues(ByVal strConnect As String, _
     ByVal sqlstr As String, ByVal values As System.Collections.ArrayList) As Boolean
        Dim con As New System.Data.OleDb.OleDbConnection(strConnect)
        Dim cmd As New OleDbCommand
        Dim v As Object
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        cmd.CommandText = sqlstr
        For Each v In values
            Dim p As New OleDbParameter
            p.Value = v
            cmd.Parameters.Add(p)
        Next
        con.Open()
        Try
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Recreates strPathFrom as a same-named subfolder of strPathTo and copies its contents
    ''' recursively. For example, "D:\a\docs" into "E:\bak" gives "E:\bak\docs".
    ''' </summary>
    Public Sub gCopyFile(ByVal strPathFrom As String, ByVal strPathTo As String)
        ' With Resume Next, a file that fails to copy is skipped and the loop carries on with the
        ' rest.
        On Error Resume Next
        Dim mFileTo As String
        Dim ipos As Integer
        Dim FolderName As String
        Dim FilesName() As String
        Dim FileFrom As String
        Dim fCount As Long
        Dim SubFolderName As String

        Cursor.Current = Cursors.WaitCursor

        ipos = strPathFrom.LastIndexOfAny(New Char() {"\"c, "/"c})
        If ipos = 0 Then Exit Sub
        If Not Directory.Exists(strPathFrom) Then Exit Sub
        ' Takes the text after the last separator. For "D:\a\docs" (length 9, separator at index
        ' 4), this is Right(…, 9-4-1=4) = "docs".
        FolderName = Right(strPathFrom, Len(strPathFrom) - ipos - 1)
        mFileTo = strPathTo & "\" & FolderName

        If Not Directory.Exists(mFileTo) Then Directory.CreateDirectory(mFileTo)
        FilesName = Directory.GetFileSystemEntries(strPathFrom)
        fCount = FilesName.Length
        For Each FileFrom In FilesName
            If Not Directory.Exists(FileFrom) Then
                Dim fn As String = System.IO.Path.GetFileName(FileFrom)
                fn = mFileTo & "\" & fn
                ' Any target file that already exists is deleted first, so the copy always
                ' replaces it.
                If File.Exists(fn) Then File.Delete(fn)
                FileCopy(FileFrom, fn)
            Else
                ipos = FileFrom.LastIndexOf("\")
                SubFolderName = Right(FileFrom, Len(FileFrom) - ipos - 1)
                ' Passes mFileTo as the destination, so each subfolder is nested under the copy of
                ' its parent rather than placed beside it.
                gCopyFile(FileFrom, mFileTo)
            End If
        Next
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's data rows from sqlstr. The query runs twice: once through GetDataFromDB
    ''' to learn the row count, then through a data reader that fills the cells.
    ''' </summary>
    Public Sub gLoadTGrid(ByRef Fgrid As FlexCell.Grid, ByRef sqlstr As String, _
    ByVal strConnSQL As String)
        On Error Resume Next
        Dim objDs As DataSet = New DataSet
        Cursor.Current = Cursors.WaitCursor
        Dim mrow, mcol As Integer
        Dim mfield As String
        Dim rowcount As Long
        With Fgrid
            .AutoRedraw = False
            ' Setting Rows to 1 removes all data rows and keeps only the header row 0, whose tags
            ' supply the field names.
            .Rows = 1
            .DisplayRowNumber = True
            .NullText = ""
            objDs = GetDataFromDB(strConnSQL, sqlstr)
            If objDs Is Nothing Then MsgBox("读取数据失败：" & strConnSQL, MsgBoxStyle.Exclamation, "提示")
            rowcount = objDs.Tables(0).Rows.Count
            If objDs.Tables(0).Rows.Count > 0 Then
                Dim objConn As OleDbConnection = New OleDbConnection
                objConn.ConnectionString = strConnSQL
                Dim objComm As OleDbCommand = New OleDbCommand(sqlstr, objConn)
                objConn.Open()
                Dim drReader As OleDbDataReader = objComm.ExecuteReader
                If rowcount > 0 Then
                    While drReader.Read
                        .AddItem("", False)
                        ' Column 0 is skipped because it displays the row number. Every other
                        ' column is filled from the field named in its header Tag.
                        For mcol = 1 To .Cols - 1
                            mfield = Fgrid.Cell(0, mcol).Tag
                            .Cell(.Rows - 1, mcol).Text = CStr(drReader(mfield))
                        Next
                        Cursor.Current = Cursors.WaitCursor
                    End While
                End If
                objConn.Close()
            End If
            .Range(1, 1, .Rows - 1, .Cols - 1).WrapText = True
            .AutoRedraw = True
            .Refresh()
        End With
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Treats each row whose column-0 Tag is "E" as edited. An empty ID in column 1 makes the row
    ''' an INSERT; otherwise it becomes an UPDATE of that ID. Values come from column 2 onward.
    ''' </summary>
    Public Function gSaveEditGrid(ByRef Grid1 As FlexCell.Grid, _
     ByVal mTableName As String) As Boolean
        Try
            Dim sSQL, sSQLF, sField As String
            Dim mRows, mCol, mID As Long
            Dim objValue, mValue As Object
            Dim LetDate As DateTime
            Dim mValueStr As String
            Dim mValues As System.Collections.ArrayList
            Cursor.Current = Cursors.WaitCursor

            With Grid1
                For mRows = 1 To .Rows - 1
                    '新加的行，要做insert
                    If .Cell(mRows, 1).Text = "" And _
                    .Cell(mRows, 0).Tag = "E" Then
                        '存在数据
                        mValueStr = ""
                        ' The texts of all value columns are concatenated, so a new row is
                        ' inserted only when at least one of them is non-empty.
                        For mCol = 2 To Grid1.Cols - 1
                            mValueStr = mValueStr & .Cell(mRows, mCol).Text
                        Next
                        If Len(mValueStr) > 0 Then
                            sSQLF = ""
                            sField = ""
                            mValues = New System.Collections.ArrayList
                            For mCol = 2 To .Cols - 1
                                '组记录字段名字符串
                                sField = sField & _
                                .Cell(0, mCol).Tag & ","
                                ' For Mask 6 or check-box columns, an empty cell is set to 0 in
                                ' the grid itself before it is sent.
                                If .Column(mCol).Mask = 6 Or _
                                 .Column(mCol).CellType = FlexCell.Grid.CellTypeEnum.flexCellTypeCheckBox Then
                                    If .Cell(mRows, mCol).Text = "" Then
                                        .Cell(mRows, mCol).Text = 0
                                    End If
                                    objValue = Grid1.Cell(mRows, mCol).Text
                                Else
                                    objValue = Grid1.Cell(mRows, mCol).Text
                                End If
                                '组记录字段值字符串
                                sSQLF = sSQLF & "?,"
                                mValues.Add(objValue)
                            Next
                            ' LEtime is added as the last field. Its value is the current time
                            ' written as a quoted literal rather than a parameter, so the number
                            ' of ? marks stays Cols-2.
                            sField = sField & "LEtime"
                            LetDate = Now
                            sSQLF = "INSERT INTO " & mTableName & " (" & sField & _
                             ") VALUES (" & sSQLF & "'" & LetDate & "')"
                            ' On success the "E" flag is cleared and the insert time is stored in
                            ' the Tag of column 1. The ID cell itself is left unchanged.
                            If ExecuteWithValues(gstrConnSQL, sSQLF, mValues) Then
                                .Cell(mRows, 0).Tag = ""
                                .Cell(mRows, 1).Tag = LetDate
                            End If
                        End If
                    Else
                        If .Cell(mRows, 0).Tag = "E" Then
                            sSQL = "UPDATE " & mTableName & " SET "
                            ' The ID text is converted to Long. Non-numeric text throws, which the
                            ' outer Catch turns into a False result.
                            mID = .Cell(mRows, 1).Text
                            mValues = New System.Collections.ArrayList

                            For mCol = 2 To .Cols - 1
                                objValue = .Cell(0, mCol).Tag
                                If .Column(mCol).Mask = 6 Or _
                                .Column(mCol).CellType = FlexCell.Grid.CellTypeEnum.flexCellTypeCheckBox Then
                                    If .Cell(mRows, mCol).Text = "" Then
                                        .Cell(mRows, mCol).Text = 0
                                    End If
                                    mValue = .Cell(mRows, mCol).Text
                                Else
                                    mValue = .Cell(mRows, mCol).Text
                                End If
                                ' With header tags Name and Qty and an ID of 5, this builds
                                ' "UPDATE T SET Name=?,Qty=?,LEtime='…' WHERE ID=5".
                                sSQL = sSQL & objValue & "=?,"
                                mValues.Add(mValue)
                            Next
                            Dim sMark As String = .Cell(mRows, 1).Tag & ""
                            sSQL = sSQL & "LEtime='" & Now & "' WHERE ID=" & mID
                            If ExecuteWithValues(gstrConnSQL, sSQL, mValues) Then
                                .Cell(mRows, 0).Tag = ""
                            End If

                        End If
                    End If
                Next
            End With
            ' True is returned even if some rows failed to execute. Those rows keep their "E"
            ' flag, so a later save tries them again.
            gSaveEditGrid = True
        Catch ex As Exception
            gSaveEditGrid = False
        End Try
    End Function

End Module
