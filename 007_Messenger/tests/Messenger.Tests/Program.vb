Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Mono.Data.Sqlite
Imports Messenger

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs again in a process of its own started from this exe, so the program's forms
''' find data\DBBasic.mdb beside it (Application.StartupPath) as they do beside Messenger.exe.
''' The test then works on the server database and the local file that Reset fills.
''' </summary>
Public Module Program
    Public Const All As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    Public ReadOnly Bin As String = IO.Path.GetDirectoryName(New Uri(GetType(Program).Assembly.CodeBase).LocalPath)
    Public LastOutput As String

    ''' <summary>The test runner finds Messenger.exe, which its own probing misses.</summary>
    Public Sub FindProgram()
        Static done As Boolean
        If done Then Return
        done = True
        AddHandler AppDomain.CurrentDomain.AssemblyResolve,
            Function(s As Object, e As ResolveEventArgs)
                Dim file As String = IO.Path.Combine(Bin, New AssemblyName(e.Name).Name & ".exe")
                Return If(IO.File.Exists(file), Assembly.LoadFrom(file), Nothing)
            End Function
    End Sub

    <STAThread()>
    Public Sub Main(ByVal args() As String)
        Dim name() As String = args(0).Split("."c)
        Dim t As Type = GetType(Program).Assembly.GetType("Messenger.Tests." & name(0))
        Try
            t.GetMethod(name(1)).Invoke(Activator.CreateInstance(t), Nothing)
            Console.WriteLine("DONE")
            Environment.Exit(0)
        Catch ex As TargetInvocationException
            Console.WriteLine(ex.InnerException.ToString())
            Environment.Exit(1)
        End Try
    End Sub

    ''' <summary>True in the test runner: the test has run in its own process and passed there.</summary>
    Public Function Outside(ByVal test As Object, Optional ByVal finishes As Boolean = True, <CallerMemberName()> Optional ByVal name As String = "") As Boolean
        If Environment.GetEnvironmentVariable("MESSENGER_TEST") = "1" Then Return False
        Dim cwd As String = IO.Path.Combine(IO.Path.GetTempPath(), "messenger-tests")
        IO.Directory.CreateDirectory(cwd)
        Dim si As New ProcessStartInfo("mono", "--debug """ & IO.Path.Combine(Bin, "Messenger.Tests.exe") & """ " & test.GetType().Name & "." & name)
        si.UseShellExecute = False
        si.RedirectStandardOutput = True
        si.RedirectStandardError = True
        si.WorkingDirectory = cwd
        si.EnvironmentVariables("MESSENGER_TEST") = "1"
        Using p As Process = Process.Start(si)
            p.BeginErrorReadLine()
            Dim out As Threading.Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(60000) Then p.Kill()
            p.WaitForExit()
            LastOutput = out.Result
            Assert.True(LastOutput.Contains("DONE") = finishes, LastOutput)
        End Using
        Return True
    End Function

    ''' <summary>The example content on the server, and a local file with the stored user zhang.</summary>
    Public Sub Reset(Optional ByVal localSql As String = "UPDATE tzMsetsystem SET F01='zhang',F02='123'")
        Dim file As String = IO.Path.Combine(Bin, "data", "DBBasic.mdb")
        IO.File.Delete(file)
        Using con As New SqliteConnection("Data Source=" & file)
            con.Open()
            Using cmd As SqliteCommand = con.CreateCommand()
                cmd.CommandText = IO.File.ReadAllText(IO.Path.Combine(Bin, "data", "local.sql")) & ";" & localSql
                cmd.ExecuteNonQuery()
            End Using
        End Using
        gstrConnACESS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file
        gstrConnSQL = "Provider=SQLOLEDB;data source=127.0.0.1;initial catalog=messenger;user id=msguser;password=msgpass"
        For Each t As String In New String() {"tzMuserinfo", "tzMsystem", "tzMtablej", "tzPshort", "tzPnews", "tzPnewsz1", "tzFilez3",
                                               "tzFile", "tzFileBin", "tzFolder", "tzFolderz1", "tzMftp", "tzFidsetup"}
            UpdateData(gstrConnSQL, "DELETE FROM " & t)
        Next
        UpdateData(gstrConnSQL, IO.File.ReadAllText(IO.Path.Combine(Bin, "data", "example.sql")))
    End Sub

    ''' <summary>
    ''' Starts the program as Messenger.exe does; once it has logged in and runs, the test goes
    ''' on in the program's message loop, and the process ends there. It waits a second: the login
    ''' form's end leaves a quit message that the loop takes once it is idle, and would otherwise end
    ''' the test's first dialog.
    ''' </summary>
    Public Sub Login(ByVal test As Action(Of frmMain))
        Dim t As New Timer With {.Interval = 1000}
        AddHandler t.Tick, Sub()
                               If gfrmMain Is Nothing Then Return
                               t.Stop()
                               Try
                                   test(gfrmMain)
                                   Console.WriteLine("DONE")
                               Catch ex As Exception
                                   Console.WriteLine(ex.ToString())
                               End Try
                               ' A plain exit would wait on finalizers that need the display this
                               ' loop holds.
                               Console.Out.Flush()
                               Process.GetCurrentProcess().Kill()
                           End Sub
        t.Start()
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
    End Sub

    Public Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function Member(ByVal o As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, All)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, All).GetValue(o)
    End Function

    Public Function Local(ByVal sql As String) As String
        Return ReadDataOne(gstrConnACESS, sql) & ""
    End Function

    ''' <summary>The stored user and password, F02 unprotected for this user as the program keeps it.</summary>
    Public Function StoredLogin() As String
        Dim pass() As Byte = ProtectedData.Unprotect(Convert.FromBase64String(Local("SELECT F02 FROM tzMsetsystem")), Nothing, DataProtectionScope.CurrentUser)
        Return Local("SELECT F01 FROM tzMsetsystem") & "|" & Text.Encoding.UTF8.GetString(pass)
    End Function

    Public Function Server(ByVal sql As String) As String
        Return ReadDataOne(gstrConnSQL, sql) & ""
    End Function

    Public Function Grid(ByVal f As frmMain) As FlexCell.Grid
        Return Ctl(Of FlexCell.Grid)(f, "Grid1")
    End Function

    ''' <summary>Clicks a toolbar or bottom-bar button of the main window.</summary>
    Public Sub ClickItem(ByVal f As frmMain, ByVal name As String)
        CType(Member(f, "DotNetBarManager1"), DevComponents.DotNetBar.DotNetBarManager).GetItem(name).PerformClick()
    End Sub

    ''' <summary>Double-clicks a row of the grid as a user would.</summary>
    Public Sub DoubleClickRow(ByVal g As FlexCell.Grid, ByVal row As Integer)
        Dim y As Integer = row * (g.DefaultFont.Height + 6) + 3
        g.GetType().GetMethod("OnMouseDown", All).Invoke(g, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, y, 0)})
        g.GetType().GetMethod("OnDoubleClick", All).Invoke(g, New Object() {EventArgs.Empty})
    End Sub
End Module

''' <summary>
''' While alive, answers the dialogs the program opens: a message box is written to the output
''' and closed (Yes to a question); another dialog is handed to the action, queued so that it
''' may open dialogs of its own.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private WithEvents mTimer As New Timer With {.Interval = 100}
    Private ReadOnly mAct As Action(Of Form)
    Private ReadOnly mSeen As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(Optional ByVal act As Action(Of Form) = Nothing)
        mAct = act
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not mSeen.Add(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", All).GetValue(f)))
                Console.WriteLine("MSG " & Messages.Last())
                f.DialogResult = If(CType(Member(f, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.YesNo, DialogResult.Yes, DialogResult.OK)
            ElseIf mAct IsNot Nothing Then
                f.BeginInvoke(mAct, f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
