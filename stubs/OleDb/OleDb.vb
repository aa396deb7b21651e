' Stand-in for System.Data.OleDb, which Mono does not implement. These classes are compiled into
' each VB program from source, so the programs' own lines stay as they are. Only the members the
' programs call. The work is handed on by the connection string's Provider:
'   Microsoft.Jet.OLEDB.4.0  -> an SQLite file at Data Source (Mono.Data.Sqlite); like Jet, a
'                               missing file is an error.
'   SQLOLEDB                 -> a MariaDB server (MySqlConnector) in its MSSQL mode, where as in
'                               T-SQL a backslash in a literal is plain text:
'                               data source = host, initial catalog = database.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports MySqlConnector

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Each command is rebuilt on every run as a command of the inner SQLite or MariaDB connection
    ''' that Open chose. Its OleDbParameters are copied in order, and null values are sent as
    ''' DBNull. Readers and adapters then work on those engine commands, so a connection must be
    ''' opened before commands run, except through Fill.
    ''' </summary>
    Public Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Property Provider As String
            Get
                Return Value("Provider")
            End Get
            Set(ByVal value As String)
                Me("Provider") = value
            End Set
        End Property

        ''' <summary>The key's value, or "" when the key is missing.</summary>
        Friend Function Value(ByVal key As String) As String
            Dim v As Object = Nothing
            If TryGetValue(key, v) Then Return CStr(v)
            Return ""
        End Function
    End Class

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Inner As DbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim b As New OleDbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Select Case b.Provider.ToUpperInvariant()
                Case "MICROSOFT.JET.OLEDB.4.0"
                    ' Backslashes in the Jet Data Source path are turned into slashes, so that
                    ' Windows-style paths still reach the SQLite file.
                    Inner = New SqliteConnection("Data Source=" & b.Value("Data Source").Replace("\", "/") & ";FailIfMissing=True")
                    Inner.Open()
                Case "SQLOLEDB"
                    Dim m As New MySqlConnectionStringBuilder With {.Server = b.Value("data source"), _
                        .Database = b.Value("initial catalog"), .UserID = b.Value("user id"), .Password = b.Value("password"), .NoBackslashEscapes = True}
                    Inner = New MySqlConnection(m.ConnectionString)
                    Inner.Open()
                    Using c As DbCommand = Inner.CreateCommand()
                        c.CommandText = "SET sql_mode='MSSQL,NO_BACKSLASH_ESCAPES'"
                        c.ExecuteNonQuery()
                    End Using
                Case Else
                    Throw New InvalidOperationException("Provider not supported: " & b.Provider)
            End Select
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        ''' <summary>T-SQL that MariaDB lacks: DATEDIFF(D, a, b) is MariaDB's DATEDIFF(b, a).</summary>
        Friend Function Translate(ByVal sql As String) As String
            If Not TypeOf Inner Is MySqlConnection Then Return sql
            Const arg As String = "((?:[^(),]|\([^()]*\))+?)"
            Return Regex.Replace(sql, "DATEDIFF\s*\(\s*D\s*,\s*" & arg & "\s*,\s*" & arg & "\s*\)", "DATEDIFF($2, $1)", RegexOptions.IgnoreCase)
        End Function
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>The engine's command, with the "?" values in order.</summary>
        Friend Function Build() As DbCommand
            If Connection Is Nothing OrElse Connection.Inner Is Nothing Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Dim c As DbCommand = Connection.Inner.CreateCommand()
            ' Unlike real OLE DB, the SQL text is rewritten before it runs. On the MariaDB
            ' connection, DATEDIFF(D, a, b) becomes DATEDIFF(b, a), and each argument may hold one
            ' level of parentheses. Other SQL passes unchanged.
            c.CommandText = Connection.Translate(CommandText)
            c.CommandType = CommandType
            For Each p As OleDbParameter In Parameters
                Dim q As DbParameter = c.CreateParameter()
                q.Value = If(p.Value, DBNull.Value)
                c.Parameters.Add(q)
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As DbCommand = Build()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly mInner As DbDataReader

        Friend Sub New(ByVal inner As DbDataReader)
            mInner = inner
        End Sub

        Public Function Read() As Boolean
            Return mInner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return mInner(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mInner(name)
            End Get
        End Property

        Public Sub Close()
            mInner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>Like OLE DB, opens a closed connection for the fill and closes it again.</summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim conn As OleDbConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = conn.Inner Is Nothing
            If wasClosed Then conn.Open()
            Try
                Using c As DbCommand = SelectCommand.Build()
                    Dim a As DbDataAdapter
                    If TypeOf c Is SqliteCommand Then
                        a = New SqliteDataAdapter(CType(c, SqliteCommand))
                    Else
                        a = New MySqlDataAdapter(CType(c, MySqlCommand))
                    End If
                    Return a.Fill(dataSet)
                End Using
            Finally
                If wasClosed Then conn.Close()
            End Try
        End Function
    End Class

End Namespace
