''' <summary>
''' The start window: a grid of the folders to back up (ID, source folder, target folder), saved
''' with gSaveEditGrid, and a back-up button that copies each source folder into its target.
''' </summary>
Public Class frmFback
    Inherits Form

    Private Const mTableName As String = "tzFback"
    Private Const mSQL As String = "SELECT ID,F01,F02 FROM tzFback ORDER BY ID"

    Friend WithEvents Grid1 As New FlexCell.Grid With {.Dock = DockStyle.Fill}
    Friend WithEvents cmdAdd As New Button With {.Text = "添加(&A)"}
    Friend WithEvents cmdSave As New Button With {.Text = "保存(&S)"}
    Friend WithEvents cmdBack As New Button With {.Text = "备份(&B)"}

    Public Sub New()
        Text = "FileBack"
        Size = New Size(640, 400)
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
        bar.Controls.AddRange(New Control() {cmdAdd, cmdSave, cmdBack})
        Controls.Add(Grid1)
        Controls.Add(bar)

        gstrConnSQL = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\data\FileBack.mdb"
        ' The header row's Tag holds each column's field name; column 1 is the ID.
        With Grid1
            .Cols = 4
            .Cell(0, 1).Tag = "ID"
            .Cell(0, 1).Text = "ID"
            .Column(1).Width = 40
            .Column(1).Locked = True
            .Cell(0, 2).Tag = "F01"
            .Cell(0, 2).Text = "源文件夹"
            .Column(2).Width = 270
            .Cell(0, 3).Tag = "F02"
            .Cell(0, 3).Text = "目标文件夹"
            .Column(3).Width = 270
        End With
    End Sub

    Private Sub frmFback_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        gLoadTGrid(Grid1, mSQL, gstrConnSQL)
    End Sub

    ''' <summary>A row the user changed is marked "E", so gSaveEditGrid saves it.</summary>
    Private Sub Grid1_CellChange(ByVal sender As Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles Grid1.CellChange
        Grid1.Cell(e.Row, 0).Tag = "E"
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Grid1.AddItem("", True)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        ' Reloading shows the IDs of the new rows, so a later edit updates them.
        gSaveEditGrid(Grid1, mTableName)
        gLoadTGrid(Grid1, mSQL, gstrConnSQL)
    End Sub

    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBack.Click
        For r As Integer = 1 To Grid1.Rows - 1
            If Grid1.Cell(r, 2).Text <> "" AndAlso Grid1.Cell(r, 3).Text <> "" Then gCopyFile(Grid1.Cell(r, 2).Text, Grid1.Cell(r, 3).Text)
        Next
    End Sub
End Class
