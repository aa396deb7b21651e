Imports System.IO
Imports Xunit

''' <summary>
''' FileBack's jobs through frmFback and mMain, each on a database made from the shipped schema in a
''' folder of its own. Run under a display (xvfb-run) with MONO_IOMAP=all, as the program is.
''' </summary>
Public Class FileBackTests
    Implements IDisposable

    Private ReadOnly mDir As String = Path.Combine(Path.GetTempPath(), "FileBackTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mConn As String

    Public Sub New()
        Directory.CreateDirectory(mDir)
        ' An empty file is an empty SQLite database, which the schema script then fills.
        File.WriteAllBytes(Path.Combine(mDir, "FileBack.mdb"), New Byte() {})
        mConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(mDir, "FileBack.mdb")
        UpdateData(mConn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FileBack.sql")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(mDir, True)
    End Sub

    ''' <summary>The start window, on this test's database instead of the one beside the program.</summary>
    Private Function OpenForm() As frmFback
        Dim f As New frmFback
        gstrConnSQL = mConn
        f.Show()
        Return f
    End Function

    Private Function Table() As DataTable
        Return GetDataFromDB(mConn, "SELECT ID, F01, F02, LEtime FROM tzFback ORDER BY ID").Tables(0)
    End Function

    <Fact>
    Public Sub LoadsTheFoldersIntoTheGrid()
        UpdateData(mConn, "INSERT INTO tzFback (F01, F02) VALUES ('\data\docs', '\backup')")
        Using f As frmFback = OpenForm()
            Assert.Equal(2, f.Grid1.Rows)
            Assert.Equal("1", f.Grid1.Cell(1, 1).Text)
            Assert.Equal("\data\docs", f.Grid1.Cell(1, 2).Text)
            Assert.Equal("\backup", f.Grid1.Cell(1, 3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavesANewRowAndAnEditedRow()
        UpdateData(mConn, "INSERT INTO tzFback (F01, F02) VALUES ('\old', '\backup')")
        Using f As frmFback = OpenForm()
            With f.Grid1
                ' As the user's typing into a cell ends; the form marks the row for saving.
                .SetEdited(1, 2, "\edited")
                f.cmdAdd.PerformClick()
                .SetEdited(2, 2, "\new")
                .SetEdited(2, 3, "\backup2")
                Assert.Equal("E", .Cell(2, 0).Tag)
                f.cmdSave.PerformClick()
                Assert.Equal("2", .Cell(2, 1).Text)
            End With
        End Using
        Dim t As DataTable = Table()
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("\edited", t.Rows(0)("F01"))
        Assert.Equal("\new", t.Rows(1)("F01"))
        Assert.Equal("\backup2", t.Rows(1)("F02"))
        Assert.False(IsDBNull(t.Rows(0)("LEtime")) OrElse IsDBNull(t.Rows(1)("LEtime")))
    End Sub

    <Fact>
    Public Sub LeavesAnEmptyNewRowUnsavedAndMarked()
        Using f As frmFback = OpenForm()
            f.cmdAdd.PerformClick()
            f.Grid1.SetEdited(1, 2, "x")
            f.Grid1.SetEdited(1, 2, "")
            Assert.True(gSaveEditGrid(f.Grid1, "tzFback"))
            Assert.Equal("E", f.Grid1.Cell(1, 0).Tag)
        End Using
        Assert.Equal(0, Table().Rows.Count)
    End Sub

    <Fact>
    Public Sub BacksUpAFolderWithItsSubfolderOverTheOldCopyAndSkipsARowWithoutATarget()
        Dim src As String = Path.Combine(mDir, "docs")
        Dim lone As String = Path.Combine(mDir, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lone)
        Dim dst As String = Path.Combine(mDir, "backup")
        Directory.CreateDirectory(Path.Combine(src, "sub"))
        File.WriteAllText(Path.Combine(src, "a.txt"), "new")
        File.WriteAllText(Path.Combine(src, "sub", "b.txt"), "deep")
        Directory.CreateDirectory(Path.Combine(dst, "docs"))
        File.WriteAllText(Path.Combine(dst, "docs", "a.txt"), "old")
        Using f As frmFback = OpenForm()
            f.cmdAdd.PerformClick()
            f.Grid1.Cell(1, 2).Text = src
            f.Grid1.Cell(1, 3).Text = dst
            f.cmdAdd.PerformClick()
            f.Grid1.Cell(2, 2).Text = lone
            f.cmdBack.PerformClick()
        End Using
        ' An empty target would have put the copy at the root of the file system.
        Assert.False(Directory.Exists(Path.Combine(Path.GetPathRoot(mDir), Path.GetFileName(lone))))
        Assert.Equal("new", File.ReadAllText(Path.Combine(dst, "docs", "a.txt")))
        Assert.Equal("deep", File.ReadAllText(Path.Combine(dst, "docs", "sub", "b.txt")))
    End Sub

    <Fact>
    Public Sub BadSqlGivesNothingAndFalse()
        Assert.Null(GetDataFromDB(mConn, "SELECT F09 FROM tzNothing"))
        Assert.False(UpdateData(mConn, "UPDATE tzNothing SET F01 = 1"))
    End Sub
End Class
