' Stand-in for the FlexCell grid control, a third-party WinForms grid that can't be had here: a
' small working grid with only the members FileBack and Messenger call. Row 0 is the fixed header
' row and column 0 the fixed row-number column. It holds, shows, edits, sorts and print-previews
' its cells (the preview as page images). A cell is edited by typing (or F2/Enter) after clicking
' it, a check box cell by a click; a user's edit of a cell raises CellChange with its row and
' column (a change made in code raises nothing). A click on a header with a sort indicator sorts
' by that column; with AllowUserReorderColumn, dragging a header onto another moves the column
' there.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Namespace Global.FlexCell

    Public Class Grid
        Inherits ScrollableControl

        Public Enum AlignmentEnum
            flexAlignLeftVCenter
            flexAlignCenterVCenter
        End Enum

        Public Enum CellTypeEnum
            flexCellTypeDefault = 0
            flexCellTypeDropList = 1
            flexCellTypeCheckBox = 2
        End Enum

        Public Enum SortIndicatorEnum
            flexSortNone
            flexSortKeyUp
        End Enum

        Public Enum SortEnum
            flexSortCustomDown
        End Enum

        Public Class CellChangeEventArgs
            Inherits EventArgs
            Public ReadOnly Property Row As Integer
            Public ReadOnly Property Col As Integer

            Friend Sub New(ByVal row As Integer, ByVal col As Integer)
                Me.Row = row
                Me.Col = col
            End Sub
        End Class

        Public Event CellChange(ByVal sender As Object, ByVal e As CellChangeEventArgs)

        Friend Class CellData
            Public Text As String = ""
            Public Tag As String
            Public ImageKey As String
            Public Alignment As AlignmentEnum?
            Public WrapText As Boolean
        End Class

        Friend ReadOnly mRows As New List(Of CellData())
        Friend ReadOnly mCols As New List(Of Column)
        Private ReadOnly mEditor As New TextBox With {.Visible = False, .BorderStyle = BorderStyle.None}
        Private mRow, mCol, mEditRow, mEditCol As Integer
        Private mDragCol As Integer = -1
        Private mAutoRedraw As Boolean = True
        Private mDefaultFont As Font

        Public Property BackColorBkg As Color = SystemColors.AppWorkspace
        Public Property BackColorFixed As Color = SystemColors.Control
        Public Property BackColorFixedSel As Color = Color.LightSteelBlue
        Public Property CheckedImage As Image
        Public Property UncheckedImage As Image
        Public Property DisplayRowNumber As Boolean
        Public Property AllowUserReorderColumn As Boolean
        Public Property NullText As String = ""
        Public ReadOnly Property Images As New ImageCollection

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint _
                Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            AutoScroll = True
            Controls.Add(mEditor)
            AddHandler mEditor.KeyDown, AddressOf Editor_KeyDown
            AddHandler mEditor.LostFocus, Sub() EndEdit(True)
            Cols = 1
            Rows = 1
        End Sub

        Public Shadows Property DefaultFont As Font
            Get
                Return If(mDefaultFont, Font)
            End Get
            Set(ByVal value As Font)
                mDefaultFont = value
                Redraw()
            End Set
        End Property

        Public Property AutoRedraw As Boolean
            Get
                Return mAutoRedraw
            End Get
            Set(ByVal value As Boolean)
                mAutoRedraw = value
                Redraw()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols.Count
            End Get
            Set(ByVal value As Integer)
                EndEdit(False)
                While mCols.Count < value
                    mCols.Add(New Column(Me) With {.Width = If(mCols.Count = 0, 30, 80)})
                End While
                If mCols.Count > value Then mCols.RemoveRange(value, mCols.Count - value)
                For r As Integer = 0 To mRows.Count - 1
                    mRows(r) = NewRow(mRows(r))
                Next
                If mCol >= value Then mCol = 0
                Redraw()
            End Set
        End Property

        Public Property Rows As Integer
            Get
                Return mRows.Count
            End Get
            Set(ByVal value As Integer)
                EndEdit(False)
                While mRows.Count < value
                    mRows.Add(NewRow(New CellData() {}))
                End While
                If mRows.Count > value Then mRows.RemoveRange(value, mRows.Count - value)
                If mRow >= value Then mRow = 0
                Redraw()
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return Cell(mRow, mCol)
            End Get
        End Property

        Public Function Cell(ByVal row As Integer, ByVal col As Integer) As Cell
            Return New Cell(Me, row, mRows(row)(col))
        End Function

        Public Function Column(ByVal col As Integer) As Column
            Return mCols(col)
        End Function

        Public Function Range(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer) As Range
            Return New Range(Me, row1, col1, row2, col2)
        End Function

        ''' <summary>Adds a row at the end; the tab-separated parts of itemString fill it from column 1.</summary>
        Public Sub AddItem(ByVal itemString As String, ByVal redraw As Boolean)
            Dim row As CellData() = NewRow(New CellData() {})
            Dim parts As String() = itemString.Split(ControlChars.Tab)
            For i As Integer = 0 To Math.Min(parts.Length, mCols.Count - 1) - 1
                row(i + 1).Text = parts(i)
            Next
            mRows.Add(row)
            If redraw Then Me.Redraw()
        End Sub

        Public Overrides Sub Refresh()
            AutoScrollMinSize = New Size(ColLeft(mCols.Count), RowHeight * mRows.Count)
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Shows the cells page by page (A4 at 100 dpi, one-inch margins, the header row on each page).
        ''' Mono's PrintPreviewDialog needs an installed printer, so the pages are drawn as images.
        ''' </summary>
        Public Sub PrintPreview()
            EndEdit(True)
            Dim pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = SystemColors.AppWorkspace}
            Dim nextRow As Integer = 1
            Do
                Dim page As New Bitmap(827, 1169)
                Using g As Graphics = Graphics.FromImage(page)
                    g.Clear(Color.White)
                    Dim y As Integer = 100
                    DrawRow(g, 0, 100, y, False)
                    y += RowHeight
                    While nextRow < mRows.Count AndAlso y + RowHeight <= 1069
                        DrawRow(g, nextRow, 100, y, False)
                        y += RowHeight
                        nextRow += 1
                    End While
                End Using
                pages.Controls.Add(New PictureBox With {.Image = page, .SizeMode = PictureBoxSizeMode.AutoSize})
            Loop While nextRow < mRows.Count
            Using dlg As New Form With {.Text = "Print preview", .Size = New Size(900, 700), .StartPosition = FormStartPosition.CenterScreen}
                dlg.Controls.Add(pages)
                dlg.ShowDialog(Me)
                For Each pic As PictureBox In pages.Controls
                    pic.Image.Dispose()
                Next
            End Using
        End Sub

        Friend Sub Redraw()
            If Not mAutoRedraw Then Return
            AutoScrollMinSize = New Size(ColLeft(mCols.Count), RowHeight * mRows.Count)
            Invalidate()
        End Sub

        ''' <summary>Sorts the rows under the header by a column: numbers and dates by value, other text as text.</summary>
        Friend Sub SortRows(ByVal col As Integer, ByVal descending As Boolean)
            EndEdit(True)
            If mRows.Count < 3 Then Return
            Dim order As IComparer(Of String) = Comparer(Of String).Create(AddressOf CompareText)
            Dim body As List(Of CellData()) = mRows.GetRange(1, mRows.Count - 1)
            Dim sorted As List(Of CellData()) = If(descending, body.OrderByDescending(Function(r) r(col).Text, order),
                body.OrderBy(Function(r) r(col).Text, order)).ToList()
            mRows.RemoveRange(1, sorted.Count)
            mRows.AddRange(sorted)
            Redraw()
        End Sub

        Private Shared Function CompareText(ByVal a As String, ByVal b As String) As Integer
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
            If IsDate(a) AndAlso IsDate(b) Then Return CDate(a).CompareTo(CDate(b))
            Return String.Compare(a, b, StringComparison.CurrentCulture)
        End Function

        Private Function NewRow(ByVal old As CellData()) As CellData()
            Dim row(mCols.Count - 1) As CellData
            For c As Integer = 0 To row.Length - 1
                row(c) = If(c < old.Length, old(c), New CellData)
            Next
            Return row
        End Function

        Private ReadOnly Property RowHeight As Integer
            Get
                Return DefaultFont.Height + 6
            End Get
        End Property

        Private Function ColWidth(ByVal col As Integer) As Integer
            Return If(mCols(col).Visible, Math.Max(mCols(col).Width, 0), 0)
        End Function

        Private Function ColLeft(ByVal col As Integer) As Integer
            Dim x As Integer = 0
            For c As Integer = 0 To col - 1
                x += ColWidth(c)
            Next
            Return x
        End Function

        Private Function CellRect(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Dim y As Integer = If(row = 0, 0, row * RowHeight + AutoScrollPosition.Y)
            Return New Rectangle(ColLeft(col) + AutoScrollPosition.X, y, ColWidth(col), RowHeight)
        End Function

        Private Function HitTest(ByVal pt As Point, ByRef row As Integer, ByRef col As Integer) As Boolean
            row = If(pt.Y < RowHeight, 0, (pt.Y - AutoScrollPosition.Y) \ RowHeight)
            If row >= mRows.Count Then Return False
            For col = 0 To mCols.Count - 1
                Dim rc As Rectangle = CellRect(row, col)
                If rc.Width > 0 AndAlso pt.X >= rc.Left AndAlso pt.X < rc.Right Then Return True
            Next
            Return False
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColorBkg)
            Dim first As Integer = Math.Max(1, -AutoScrollPosition.Y \ RowHeight)
            For r As Integer = first To Math.Min(mRows.Count - 1, first + ClientSize.Height \ RowHeight + 1)
                DrawRow(e.Graphics, r, AutoScrollPosition.X, CellRect(r, 0).Top, True)
            Next
            ' The header row is drawn last, so it stays in view over the scrolled rows.
            DrawRow(e.Graphics, 0, AutoScrollPosition.X, 0, True)
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawRow(ByVal g As Graphics, ByVal row As Integer, ByVal x As Integer, ByVal y As Integer, ByVal showActive As Boolean)
            For c As Integer = 0 To mCols.Count - 1
                Dim w As Integer = ColWidth(c)
                If w = 0 Then Continue For
                Dim rc As New Rectangle(x, y, w, RowHeight)
                Dim d As CellData = mRows(row)(c)
                Dim col As Column = mCols(c)
                Dim back As Color = BackColor
                If row = 0 OrElse c = 0 Then
                    back = If(showActive AndAlso mRow > 0 AndAlso (row = mRow OrElse c = mCol), BackColorFixedSel, BackColorFixed)
                End If
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, rc)
                End Using
                g.DrawRectangle(Pens.Silver, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                Dim t As String = d.Text
                If row > 0 AndAlso c = 0 AndAlso DisplayRowNumber AndAlso t = "" Then t = CStr(row)
                If row > 0 AndAlso c > 0 AndAlso t = "" Then t = NullText
                Dim img As Image = Nothing
                If row > 0 AndAlso col.CellType = CellTypeEnum.flexCellTypeCheckBox Then
                    Dim isOn As Boolean = IsChecked(d.Text)
                    Dim box As New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13)
                    img = If(isOn, CheckedImage, UncheckedImage)
                    If img Is Nothing Then
                        ControlPaint.DrawCheckBox(g, box, If(isOn, ButtonState.Checked, ButtonState.Normal))
                    Else
                        g.DrawImage(img, box.X, box.Y)
                    End If
                    t = ""
                ElseIf d.ImageKey IsNot Nothing AndAlso Images.Items.TryGetValue(d.ImageKey, img) Then
                    g.DrawImage(img, rc.X + 2, rc.Y + (rc.Height - img.Height) \ 2)
                    rc = New Rectangle(rc.X + img.Width + 4, rc.Y, Math.Max(rc.Width - img.Width - 4, 0), rc.Height)
                End If
                Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or
                    If(d.WrapText, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine) Or
                    If(If(d.Alignment, col.Alignment) = AlignmentEnum.flexAlignCenterVCenter, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)
                TextRenderer.DrawText(g, t, DefaultFont, rc, ForeColor, flags)
                If row = 0 AndAlso col.UserSortIndicator = SortIndicatorEnum.flexSortKeyUp Then
                    Dim r As Integer = x + w - 6
                    g.FillPolygon(Brushes.Gray, New Point() {New Point(r - 8, y + RowHeight \ 2 + 2), New Point(r, y + RowHeight \ 2 + 2), New Point(r - 4, y + RowHeight \ 2 - 3)})
                End If
                If showActive AndAlso row = mRow AndAlso c = mCol AndAlso row > 0 AndAlso c > 0 Then
                    g.DrawRectangle(SystemPens.Highlight, x, y, w - 2, RowHeight - 2)
                End If
                x += w
            Next
        End Sub

        Private Shared Function IsChecked(ByVal text As String) As Boolean
            Return text <> "" AndAlso text <> "0" AndAlso Not String.Equals(text, "False", StringComparison.OrdinalIgnoreCase)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            EndEdit(True)
            Focus()
            Dim r, c As Integer
            If Not HitTest(e.Location, r, c) Then Return
            If r = 0 Then
                mDragCol = c
                Return
            End If
            mRow = r
            mCol = c
            If c > 0 AndAlso mCols(c).CellType = CellTypeEnum.flexCellTypeCheckBox AndAlso Not mCols(c).Locked Then
                SetEdited(r, c, If(IsChecked(mRows(r)(c).Text), "0", "1"))
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim r, c As Integer
            If mDragCol > 0 AndAlso HitTest(e.Location, r, c) AndAlso r = 0 AndAlso c > 0 Then
                If c <> mDragCol AndAlso AllowUserReorderColumn Then
                    MoveColumn(mDragCol, c)
                ElseIf c = mDragCol AndAlso mCols(c).UserSortIndicator <> SortIndicatorEnum.flexSortNone Then
                    SortRows(c, False)
                End If
            End If
            mDragCol = -1
        End Sub

        Private Sub MoveColumn(ByVal from As Integer, ByVal dest As Integer)
            Dim col As Column = mCols(from)
            mCols.RemoveAt(from)
            mCols.Insert(dest, col)
            For r As Integer = 0 To mRows.Count - 1
                Dim cells As New List(Of Grid.CellData)(mRows(r))
                Dim d As CellData = cells(from)
                cells.RemoveAt(from)
                cells.Insert(dest, d)
                mRows(r) = cells.ToArray()
            Next
            If mCol = from Then mCol = dest
            Redraw()
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not Char.IsControl(e.KeyChar) Then BeginEdit(e.KeyChar.ToString())
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F2 OrElse e.KeyCode = Keys.Enter Then BeginEdit(Nothing)
        End Sub

        Private Sub BeginEdit(ByVal initial As String)
            If mRow < 1 OrElse mCol < 1 OrElse mRow >= mRows.Count OrElse mCol >= mCols.Count Then Return
            If mCols(mCol).Locked OrElse mCols(mCol).CellType = CellTypeEnum.flexCellTypeCheckBox OrElse ColWidth(mCol) = 0 Then Return
            mEditRow = mRow
            mEditCol = mCol
            Dim rc As Rectangle = CellRect(mRow, mCol)
            rc.Inflate(-2, -3)
            mEditor.Bounds = rc
            mEditor.Font = DefaultFont
            mEditor.Text = If(initial, mRows(mRow)(mCol).Text)
            mEditor.Visible = True
            mEditor.Focus()
            mEditor.SelectionStart = mEditor.TextLength
        End Sub

        Private Sub EndEdit(ByVal commit As Boolean)
            If Not mEditor.Visible Then Return
            mEditor.Visible = False
            If commit AndAlso mEditRow < mRows.Count AndAlso mEditCol < mCols.Count AndAlso
                mEditor.Text <> mRows(mEditRow)(mEditCol).Text Then SetEdited(mEditRow, mEditCol, mEditor.Text)
        End Sub

        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then
                EndEdit(e.KeyCode = Keys.Enter)
                e.SuppressKeyPress = True
                Focus()
            End If
        End Sub

        Friend Sub SetEdited(ByVal row As Integer, ByVal col As Integer, ByVal text As String)
            mRows(row)(col).Text = text
            Invalidate()
            RaiseEvent CellChange(Me, New CellChangeEventArgs(row, col))
        End Sub

    End Class

    Public Class Cell
        Private ReadOnly mGrid As Grid
        Private ReadOnly mData As Grid.CellData
        Public ReadOnly Property Row As Integer

        Friend Sub New(ByVal grid As Grid, ByVal row As Integer, ByVal data As Grid.CellData)
            mGrid = grid
            Me.Row = row
            mData = data
        End Sub

        Public Property Text As String
            Get
                Return mData.Text
            End Get
            Set(ByVal value As String)
                mData.Text = If(value, "")
                mGrid.Redraw()
            End Set
        End Property

        Public Property Tag As String
            Get
                Return mData.Tag
            End Get
            Set(ByVal value As String)
                mData.Tag = value
            End Set
        End Property

        Public Sub SetImage(ByVal key As String)
            mData.ImageKey = key
            mGrid.Redraw()
        End Sub
    End Class

    Public Class Column
        Private ReadOnly mGrid As Grid
        Public Property Width As Integer = 80
        Public Property Alignment As Grid.AlignmentEnum
        Public Property CellType As Grid.CellTypeEnum
        Public Property Visible As Boolean = True
        Public Property UserSortIndicator As Grid.SortIndicatorEnum
        Public Property Locked As Boolean
        ''' <summary>
        ''' Only stored: the cell editor accepts any text, whatever the mask, whereas FlexCell
        ''' limits input by the column's mask.
        ''' </summary>
        Public Property Mask As Integer

        Friend Sub New(ByVal grid As Grid)
            mGrid = grid
        End Sub

        ''' <summary>
        ''' The order argument is ignored here, so the rows under the header are always sorted
        ''' descending by this column's text, with numbers and dates compared by value.
        ''' </summary>
        Public Sub Sort(ByVal order As Grid.SortEnum)
            mGrid.SortRows(mGrid.mCols.IndexOf(Me), True)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly mCells As New List(Of Grid.CellData)

        Friend Sub New(ByVal grid As Grid, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            For r As Integer = row1 To Math.Min(row2, grid.mRows.Count - 1)
                For c As Integer = col1 To Math.Min(col2, grid.mCols.Count - 1)
                    mCells.Add(grid.mRows(r)(c))
                Next
            Next
        End Sub

        Public WriteOnly Property Alignment As Grid.AlignmentEnum
            Set(ByVal value As Grid.AlignmentEnum)
                For Each d As Grid.CellData In mCells
                    d.Alignment = value
                Next
            End Set
        End Property

        Public WriteOnly Property WrapText As Boolean
            Set(ByVal value As Boolean)
                For Each d As Grid.CellData In mCells
                    d.WrapText = value
                Next
            End Set
        End Property
    End Class

    Public Class ImageCollection
        Friend ReadOnly Items As New Dictionary(Of String, Image)(StringComparer.OrdinalIgnoreCase)

        Public Sub Add(ByVal fileName As String, ByVal key As String)
            ' Read through System.IO, so a path written with backslashes works as the file API does.
            Items(key) = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(fileName)))
        End Sub
    End Class

End Namespace
