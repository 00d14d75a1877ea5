' Stand-in for System.Data.OleDb where there is no OLE DB (Mono), compiled only off Windows.
' A SQL Server connection (PROVIDER=SQLOLEDB) opens the SQLite file "<DATABASE>.sqlite" in the
' program's folder through Mono.Data.Sqlite; server, port and log-in are read but not checked.
' The SQL Server dialect that the program's SQL uses is rewritten for SQLite, and nothing more.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""
        Friend Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public Sub Open()
            Dim Teile As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim Provider As Object = "", Datenbank As Object = ""
            Teile.TryGetValue("Provider", Provider)
            Teile.TryGetValue("Database", Datenbank)
            ' Any provider other than SQLOLEDB throws here. The real OleDbConnection instead loads
            ' whichever installed OLE DB provider the string names.
            If Not String.Equals(Provider, "SQLOLEDB", StringComparison.OrdinalIgnoreCase) Then Throw New InvalidOperationException("The provider " & Provider & " is not served here.")
            Dim Datei As String = IO.Path.Combine(Windows.Forms.Application.StartupPath, Datenbank & ".sqlite")
            If Datenbank = "" OrElse Not IO.File.Exists(Datei) Then Throw New InvalidOperationException("Cannot open database """ & Datenbank & """.")
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Datei)
            Sqlite.Open()
        End Sub

        Public Function GetSchema(ByVal Name As String) As DataTable
            ' Before Open, Sqlite is Nothing and this throws a NullReferenceException. The real
            ' class throws an InvalidOperationException for a closed connection.
            Return Sqlite.GetSchema(Name)
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String = ""
        Public Property CommandTimeout As Integer = 30

        Public Sub New()
        End Sub

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub

        Private Function SqliteCommand() As Mono.Data.Sqlite.SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim Befehl As Mono.Data.Sqlite.SqliteCommand = Connection.Sqlite.CreateCommand()
            Befehl.CommandText = ToSqlite(CommandText)
            Befehl.CommandTimeout = CommandTimeout
            Return Befehl
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(SqliteCommand().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Befehl As Mono.Data.Sqlite.SqliteCommand = SqliteCommand()
                Return Befehl.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' SELECT TOP n ... becomes ... LIMIT n, sys.tables the user tables of sqlite_master,
        ''' GETDATE() the local time and CONVERT(datetime, 'dd.mm.yyyy', 104) that date.
        ''' </summary>
        Friend Shared Function ToSqlite(ByVal Sql As String) As String
            Const Ohne = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline
            Sql = Text.RegularExpressions.Regex.Replace(Sql, "\bsys\.tables\b", "(SELECT name AS Name FROM sqlite_master WHERE type = 'table' AND substr(name, 1, 7) <> 'sqlite_')", Ohne)
            Sql = Text.RegularExpressions.Regex.Replace(Sql, "\bGETDATE\s*\(\s*\)", "datetime('now', 'localtime')", Ohne)
            Sql = Text.RegularExpressions.Regex.Replace(Sql, "\bCONVERT\s*\(\s*datetime\s*,\s*'([^']*)'\s*,\s*104\s*\)",
                Function(Treffer) "'" & Date.Parse(Treffer.Groups(1).Value, New Globalization.CultureInfo("de-DE")).ToString("yyyy-MM-dd HH:mm:ss") & "'", Ohne)
            Dim Top = Text.RegularExpressions.Regex.Match(Sql, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*?)[\s;]*$", Ohne)
            If Top.Success Then Sql = "SELECT " & Top.Groups(2).Value & " LIMIT " & Top.Groups(1).Value
            Return Sql
        End Function

    End Class

    ''' <summary>
    ''' Unlike the real OleDbDataReader, this class is not IDisposable, so it cannot be used in a
    ''' Using block and must be released through Close.
    ''' </summary>
    Public Class OleDbDataReader

        Private ReadOnly Sqlite As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal Sqlite As Mono.Data.Sqlite.SqliteDataReader)
            Me.Sqlite = Sqlite
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Sqlite.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Sqlite.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
            Get
                Return Sqlite(Index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Sqlite(Name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Sqlite.Read()
        End Function

        Public Function GetName(ByVal Index As Integer) As String
            Return Sqlite.GetName(Index)
        End Function

        Public Function GetFieldType(ByVal Index As Integer) As Type
            Return Sqlite.GetFieldType(Index)
        End Function

        Public Sub Close()
            Sqlite.Close()
        End Sub

    End Class

End Namespace
