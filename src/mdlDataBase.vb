Imports System.Data.OleDb
Imports System.Data.Odbc
Imports combit.ListLabel24.DataProviders
Imports PowerAppPrinter.mdlMain

''' <summary>
''' Shared helpers for the report printer's data access: builders that assemble SQL statements and
''' OLE DB, ODBC, Access, SQL Server and Oracle connection strings as plain text, probes that open a
''' connection or run a statement to see whether it succeeds, and fillers that load table, view or
''' column names into a ComboBox with a "Bitte wählen" placeholder at index 0.
''' </summary>
Module mdlDatabase

    Public DataBaseSetting_In_Ordnung As Boolean

    'Ermitteln von SQL Lock and Cursor Konstanten 
    Public Const adOpenDynamic = 2
    Public Const adOpenForwardOnly = 0
    Public Const adOpenKeyset = 1
    Public Const adOpenStatic = 3
    Public Const adLockBatchOptimistic = 4
    Public Const adLockOptimistic = 3
    Public Const adLockPessimistic = 2
    Public Const adLockReadOnly = 1

    ' DataTypeEnum Values
    Public Const adEmpty As Short = 0
    Public Const adSmallInt As Short = 2
    Public Const adInteger As Short = 3
    Public Const adSingle As Short = 4
    Public Const adDouble As Short = 5
    Public Const adCurrency As Short = 6
    Public Const adDate As Short = 7
    Public Const adBSTR As Short = 8
    Public Const adIDispatch As Short = 9
    Public Const adError As Short = 10
    Public Const adBoolean As Short = 11
    Public Const adVariant As Short = 12
    Public Const adIUnknown As Short = 13
    Public Const adDecimal As Short = 14
    Public Const adTinyInt As Short = 16
    Public Const adUnsignedTinyInt As Short = 17
    Public Const adUnsignedSmallInt As Short = 18
    Public Const adUnsignedInt As Short = 19
    Public Const adBigInt As Short = 20
    Public Const adUnsignedBigInt As Short = 21
    Public Const adFileTime As Short = 64
    Public Const adGUID As Short = 72
    Public Const adBinary As Short = 128
    Public Const adChar As Short = 129
    Public Const adWChar As Short = 130
    Public Const adNumeric As Short = 131
    Public Const adUserDefined As Short = 132
    Public Const adDBDate As Short = 133
    Public Const adDBTime As Short = 134
    Public Const adDBTimeStamp As Short = 135
    Public Const adChapter As Short = 136
    Public Const adPropVariant As Short = 138
    Public Const adVarNumeric As Short = 139
    Public Const adVarChar As Short = 200
    Public Const adLongVarChar As Short = 201
    Public Const adVarWChar As Short = 202
    Public Const adLongVarWChar As Short = 203
    Public Const adVarBinary As Short = 204
    Public Const adLongVarBinary As Short = 205
    Public Const adArray As Short = &H2000

    ' ParameterDirectionEnum values
    Public Const adParamUnknown As Short = 0
    Public Const adParamInput As Short = 1
    Public Const adParamInputOutput As Short = 3
    Public Const adParamOutput As Short = 2
    Public Const adParamReturnValue As Short = 4

    ' CommandTypeEnum Values
    Public Const adCmdUnspecified As Short = -1
    Public Const adCmdText As Short = 1
    Public Const adCmdTable As Short = 2
    Public Const adCmdStoredProc As Short = 4
    Public Const adCmdUnknown As Short = 8
    Public Const adCmdFile As Short = 256
    Public Const adCmdTableDirect As Short = 512

    ' ExecuteOptionEnum Values
    Public Const adAsyncExecute As Short = &H10
    Public Const adAsyncFetch As Short = &H20
    Public Const adAsyncFetchNonBlocking As Short = &H40
    Public Const adExecuteNoRecords As Short = &H80
    Public Const adExecuteStream As Short = 1024

    ' PersistFormatEnum Values
    Public Const adPersistADTG As Short = 0
    Public Const adPersistXML As Short = 1
    ''' <summary>
    ''' adPersistADO carries the same value 1 as adPersistXML, so both names select the same persist
    ''' format.
    ''' </summary>
    Public Const adPersistADO As Short = 1
    Public Const adPersistProviderSpecific As Short = 2

    ' ConnectModeEnum Values
    Public Const adModeUnknown As Short = 0
    Public Const adModeRead As Short = 1
    Public Const adModeWrite As Short = 2
    Public Const adModeReadWrite As Short = 3
    Public Const adModeShareDenyRead As Short = 4
    Public Const adModeShareDenyWrite As Short = 8
    ''' <summary>
    ''' &amp;HC = 12, which is adModeShareDenyRead (4) Or adModeShareDenyWrite (8).
    ''' </summary>
    Public Const adModeShareExclusive As Short = &HC
    Public Const adModeShareDenyNone As Short = &H10

    ''' <summary>
    ''' Builds an UPDATE that sets one column on every row whose ID column is in IDFieldValue.
    ''' IDFieldValue goes into IN (...) verbatim, so the caller must pass an already formatted list
    ''' such as "3,7,9" (text keys need their own quotes). A FieldTyp other than money, double,
    ''' varchar, nvarchar, int or datetime leaves the SET part empty, and only the WHERE clause is
    ''' returned.
    ''' </summary>
    Public Function Create_UpdateSQL_String(FieldTyp As String, MasterTabelle As String, IDFieldMaster As String, IDFieldValue As String, UpdateField As String, UpDateValue As String) As String

        Dim SQL As String = ""
        ' An empty value means "clear the field": numeric types get 0, while text and datetime
        ' columns get NULL.
        If UpDateValue = "" Then
            Select Case FieldTyp
                Case "money", "double"
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = 0"
                Case "varchar", "nvarchar"
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = NULL"
                Case "int"
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = 0"
                Case "datetime"
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = NULL"
            End Select
        Else
            Select Case FieldTyp
                Case "money", "double"
                    ' The comma is swapped for a dot because Val only reads a dot as the decimal
                    ' separator, and Str also writes a dot, with a leading space for positive
                    ' numbers: "12,50" gives " 12.5". Val stops at the first character it cannot
                    ' read, so "1.234,5" gives 1.234.
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = " & Str(Val(Replace(UpDateValue, ",", ".")))
                Case "varchar", "nvarchar"
                    ' SQLExpr doubles each apostrophe, so O'Neil is written as 'O''Neil'.
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = '" & SQLExpr(UpDateValue) & "'"
                Case "int"
                    ' CLng rounds to the nearest whole number, and exact halves go to the even
                    ' neighbour: "12.7" gives 13 and "12.5" gives 12.
                    SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = " & CLng(Val(UpDateValue))
                Case "datetime"
                    ' A value that IsDate rejects is not stored as given; the column is set to the
                    ' server's current time instead.
                    If IsDate(UpDateValue) Then
                        SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = " & DaoDat(UpDateValue)
                    Else
                        SQL = "UPDATE [" & MasterTabelle & "] SET [" & UpdateField & "] = GETDATE()"
                    End If
            End Select
        End If
        ' The WHERE clause is appended in every case, so the update never runs without an ID
        ' filter.
        SQL = SQL & " WHERE ([" & IDFieldMaster & "] IN (" & IDFieldValue & "));"

        Return SQL

    End Function

    ''' <summary>
    ''' Returns "" when no table is given, and the whole table when the field or the value is
    ''' missing. FieldValue is placed into IN (...) unchanged, as in Create_UpdateSQL_String.
    ''' </summary>
    Public Function Create_Select_String(Tabelle As String, Field As String, FieldValue As String) As String

        Dim strSQL As String
        If Tabelle = "" Then Return ""
        If FieldValue = "" Or Field = "" Then
            strSQL = "SELECT * FROM [" & Tabelle & "]"
        Else
            strSQL = "SELECT * FROM [" & Tabelle & "] WHERE ([" & Field & "] IN (" & FieldValue & "))"
        End If
        Return strSQL

    End Function

    ''' <summary>
    ''' Selects all columns of the master table, plus those of the slave table through a LEFT JOIN
    ''' on the two connect fields when a slave table is named. The filter always targets SearchField
    ''' on the master table. FieldTyp only decides how the search value is formatted; an unknown
    ''' type gives a query with no WHERE at all.
    ''' </summary>
    Public Function Create_SelectSQL_String(FieldTyp As String, MasterTabelle As String, SlaveTabelle As String, _
                               ConnectFieldMaster As String, ConnectFieldSlave As String, SearchField As String, _
                               SearchValue As String) As String

        Dim SQL As String = ""

        If SlaveTabelle = "" Then

            SQL = "SELECT * FROM [" & MasterTabelle & "]"

        Else
            SQL = "SELECT [" & MasterTabelle & "].*, [" & SlaveTabelle & "].*"
            SQL = SQL & " FROM [" & MasterTabelle & "] LEFT JOIN [" & SlaveTabelle & "] ON [" & _
                  MasterTabelle & "].[" & ConnectFieldMaster & "] = [" & SlaveTabelle & "].[" & ConnectFieldSlave & "]"

        End If

        ' An empty search value does not mean "no filter"; it matches rows where the field IS
        ' NULL.
        If SearchValue = "" Then
            SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IS NULL)"
        Else
            Select Case FieldTyp
                Case "money", "double"
                    ' Unlike the update builder, there is no comma-to-dot swap here, so
                    ' Val("12,5") reads 12. The Double is turned into text by &, not by Str.
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN (" & Val(SearchValue) & "))"
                Case "varchar", "nvarchar"
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN ('" & SQLExpr(SearchValue) & "'))"
                Case "int"
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN (" & CLng(Val(SearchValue)) & "))"
                Case "datetime"
                    ' DaoDat falls back to GETDATE() for an unparseable date, so such a search
                    ' compares against the current server time.
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN (" & DaoDat(SearchValue) & "))"
            End Select
        End If

        Return SQL

    End Function

    ''' <summary>
    ''' Same join and WHERE rules as Create_SelectSQL_String, but it returns only the distinct
    ''' values of the master's ConnectFieldMaster column. The result is the set of master keys that
    ''' match the search.
    ''' </summary>
    Public Function Create_DistinctSQL_String(FieldTyp As String, MasterTabelle As String, SlaveTabelle As String, _
                               ConnectFieldMaster As String, ConnectFieldSlave As String, SearchField As String, _
                               SearchValue As String) As String

        Dim SQL As String = ""

        If SlaveTabelle = "" Then
            SQL = "SELECT Distinct [" & MasterTabelle & "].[" & ConnectFieldMaster & "] FROM [" & MasterTabelle & "]"
        Else
            SQL = "SELECT Distinct [" & MasterTabelle & "].[" & ConnectFieldMaster & "]"
            SQL = SQL & " FROM [" & MasterTabelle & "] LEFT JOIN [" & SlaveTabelle & "] ON [" & _
                  MasterTabelle & "].[" & ConnectFieldMaster & "] = [" & SlaveTabelle & "].[" & ConnectFieldSlave & "]"
        End If

        If SearchValue = "" Then
            SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IS NULL)"
        Else
            Select Case FieldTyp
                Case "money", "double"
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN (" & Val(SearchValue) & "))"
                Case "varchar", "nvarchar"
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN ('" & SQLExpr(SearchValue) & "'))"
                Case "int"
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN (" & CLng(Val(SearchValue)) & "))"
                Case "datetime"
                    SQL = SQL & " WHERE ([" & MasterTabelle & "].[" & SearchField & "] IN (" & DaoDat(SearchValue) & "))"
            End Select
        End If

        Return SQL

    End Function

    ''' <summary>
    ''' Opens an OLE DB connection and registers a single SELECT command with a List &amp; Label
    ''' DbCommandSetDataProvider under the table's name. "[{0}]" tells the provider how to quote
    ''' identifiers, and "?" is the OLE DB parameter marker. The connection stays open and belongs
    ''' to the command inside the provider. Open has no Try, so a connection failure propagates to
    ''' the caller.
    ''' </summary>
    Public Function CreateDbCommandSetDataProvider(Tabelle As String, myField As String, MyValue As String, myConnectionString As String) As DbCommandSetDataProvider

        Dim SQLString As String = ""
        Dim provider As New DbCommandSetDataProvider()


        Dim Con1 As New OleDbConnection(myConnectionString)
        Con1.Open()

        ' Unlike the other builders, Tabelle is not bracketed here. Without a field and value,
        ' only the first row (TOP 1) is loaded.
        If myField <> "" And MyValue <> "" Then
            SQLString = "SELECT * FROM " & Tabelle & " where ([" & myField & "] IN (" & MyValue & "))"
        Else
            SQLString = "SELECT Top 1 * FROM " & Tabelle & ""
        End If
        Dim Com1 As New OleDbCommand(SQLString, Con1)

        provider.AddCommand(Com1, Tabelle, "[{0}]", "?")

        Return provider

    End Function

    ''' <summary>
    ''' Succeeds only if the ODBC connection can be opened; any exception during Open or Close
    ''' yields False without a message.
    ''' </summary>
    Public Function TestConnectionODBC(DSNStrg As String) As Boolean

        Dim dbODBCConnection As New OdbcConnection(DSNStrg)
        Try
            dbODBCConnection.Open()
            dbODBCConnection.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Example: ("Sales", "sa", "") gives "DSN=Sales;UID=sa;". Empty user or password parts are
    ''' left out, so the DSN's stored settings apply.
    ''' </summary>
    Public Function CreateConnectionODBC(DSNStrg As String, User As String, Passwort As String) As String

        Dim ConString As String = ""
        If DSNStrg = "" Then Return ""

        ConString = "DSN=" & DSNStrg & ";"
        If User <> "" Then
            ConString = ConString & "UID=" & User & ";"
        End If
        If Passwort <> "" Then
            ConString = ConString & "PWD=" & Passwort & ";"
        End If

        Return ConString

    End Function

    ''' <summary>
    ''' Targets the Jet 4.0 OLE DB provider. Example: ("C:\db.mdb", "") gives
    ''' "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\db.mdb;Persist Security Info=False;".
    ''' </summary>
    Public Function CreateConnectionAccess(Path As String, Passwort As String) As String

        Dim ConString As String = ""
        If Path = "" Then Return ""

        ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & ";"
        If Passwort <> "" Then
            ConString = ConString & "Jet OLEDB:Database Password=" & Passwort & ";"
        Else
            ConString = ConString & "Persist Security Info=False;"
        End If

        Return ConString

    End Function

    ''' <summary>
    ''' Uses the SQLOLEDB provider. Both branches append a port as "server,port" (for example
    ''' "srv,1433"), which is SQL Server's notation. When Direkt is False, Windows authentication
    ''' (SSPI) is used and Username and Passwort are ignored; when it is True, UID and PWD are
    ''' written even if they are empty.
    ''' </summary>
    Public Function CreateConnectionSQL(Server As String, Database As String, Port As String, Username As String, Passwort As String, Direkt As Boolean) As String

        Dim ConString As String = ""
        Dim MyServerString As String = ""

        If Server = "" Or Database = "" Then Return ""

        If Direkt = False Then
            MyServerString = Server
            If Port <> "" Then MyServerString = MyServerString & "," & Port
            ConString = "PROVIDER=SQLOLEDB;SERVER=" & MyServerString & ";DATABASE=" & Database & ";INTEGRATED SECURITY=SSPI"
        Else
            MyServerString = Server
            If Port <> "" Then MyServerString = MyServerString & "," & Port
            ConString = "PROVIDER=SQLOLEDB;Server=" & MyServerString & ";Database=" & Database & ";UID=" & Username & ";PWD=" & Passwort & ";"
        End If

        Return ConString

    End Function

    Public Function CreateConnectionOracle(Server As String, Database As String, Username As String, Passwort As String) As String

        Dim ConString As String = ""

        ConString = "Provider=OraOLEDB.Oracle;dbq=" & Server & ":1521/XE;Database=" & Database & ";"
        ConString = ConString & "User Id=" & Username & ";Password=" & Passwort & ";"

        ' The string that is returned names Database as the Oracle Data Source. OLEDB.NET=True
        ' asks the OraOLEDB provider for .NET-compatible behaviour.
        ConString = "Provider=OraOLEDB.Oracle;Data Source=" & Database & ";User Id=" & Username & ";"
        ConString = ConString & "Password=" & Passwort & ";OLEDB.NET=True;"

        Return ConString

    End Function

    ''' <summary>
    ''' Fills the ComboBox with the column names of Tabelle, read from the reader's metadata, so no
    ''' row values are used. Returns True only when the reader was opened. On failure the box holds
    ''' just the placeholder and a message box shows the error.
    ''' </summary>
    Public Function List_Felder(cmb As ComboBox, ConnectionStrg As String, Tabelle As String) As Boolean

        Dim MyFeldString As String = ""
        Dim dbConnection As New OleDbConnection()
        Dim dBCommand As New OleDbCommand()

        List_Felder = False
        cmb.Items.Clear()
        cmb.Items.Add("Bitte wählen")

        'Initialisiert die Connection und den Command
        dbConnection.ConnectionString = ConnectionStrg
        dBCommand.Connection = dbConnection

        MyFeldString = "SELECT Top 1 * FROM " & Tabelle
        dBCommand.CommandText = MyFeldString

        ' The inner Try lets the connection be closed after a query error; the outer Try catches a
        ' failed Open.
        Try
            dbConnection.Open()

            Try
                Dim drow As OleDbDataReader = dBCommand.ExecuteReader
                For i As Integer = 0 To drow.FieldCount - 1
                    cmb.Items.Add(drow.GetName(i))
                Next
                drow.Close()
                ' Index 0 is the placeholder, so on success the box starts on "Bitte wählen"
                ' rather than on a real column.
                cmb.SelectedIndex = 0
                List_Felder = True

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            dbConnection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' ODBC form of List_Felder. When TUserName is given, the table is qualified as owner.table.
    ''' The query has no TOP, but only FieldCount and GetName are used and no row is read.
    ''' </summary>
    Public Function List_FelderODBC(cmb As ComboBox, ConnectionStrg As String, Tabelle As String, TUserName As String) As Boolean

        Dim MyFeldString As String = ""
        Dim dbConnection As New OdbcConnection()
        Dim dBCommand As New OdbcCommand()

        List_FelderODBC = False
        cmb.Items.Clear()
        cmb.Items.Add("Bitte wählen")

        'Initialisiert die Connection und den Command
        dbConnection.ConnectionString = ConnectionStrg
        dBCommand.Connection = dbConnection
        If TUserName <> "" Then
            MyFeldString = "SELECT * FROM " & TUserName & "." & Tabelle
        Else
            MyFeldString = "SELECT * FROM " & Tabelle
        End If

        dBCommand.CommandText = MyFeldString

        Try
            dbConnection.Open()

            Try
                Dim drow As OdbcDataReader = dBCommand.ExecuteReader
                For i As Integer = 0 To drow.FieldCount - 1
                    cmb.Items.Add(drow.GetName(i))
                Next
                drow.Close()
                cmb.SelectedIndex = 0
                List_FelderODBC = True

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            dbConnection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Lists the user tables of an OLE DB source. Schema rows are kept only when TABLE_TYPE is
    ''' exactly "TABLE", so views and system tables are left out. The placeholder counts as one
    ''' item, so the result is True only when at least one table was added.
    ''' </summary>
    Public Function List_AccessTables(cmb As ComboBox, ConnectionStrg As String) As Boolean

        Dim dbAccessConnector As New OleDbConnection()

        cmb.Items.Clear()
        cmb.Items.Add("Bitte wählen")

        'Initialisiert die Connection und den Command
        dbAccessConnector.ConnectionString = ConnectionStrg
        List_AccessTables = False

        Try
            dbAccessConnector.Open()
            Dim schemaTable As DataTable = dbAccessConnector.GetSchema("Tables")

            For Each row As DataRow In schemaTable.Rows
                If row("TABLE_TYPE") = "TABLE" Then
                    cmb.Items.Add(row("TABLE_NAME").ToString)
                End If
            Next
            If cmb.Items.Count > 1 Then List_AccessTables = True
            dbAccessConnector.Close()

        Catch ex As Exception
            dbAccessConnector.Close()
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as List_AccessTables, but over the ODBC "Views" schema collection, keeping rows
    ''' whose TABLE_TYPE is "VIEW".
    ''' </summary>
    Public Function List_ViewsODBC(cmb As ComboBox, ConnectionStrg As String) As Boolean

        Dim dbOdbcConnection As New OdbcConnection()

        cmb.Items.Clear()
        cmb.Items.Add("Bitte wählen")

        dbOdbcConnection.ConnectionString = ConnectionStrg
        List_ViewsODBC = False

        Try
            dbOdbcConnection.Open()
            Dim schemaTable As DataTable = dbOdbcConnection.GetSchema("Views")
            For Each row As DataRow In schemaTable.Rows
                If row("TABLE_TYPE") = "VIEW" Then
                    cmb.Items.Add(row("TABLE_NAME").ToString)
                End If
            Next
            If cmb.Items.Count > 1 Then List_ViewsODBC = True
            dbOdbcConnection.Close()

        Catch ex As Exception
            dbOdbcConnection.Close()
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' ODBC counterpart of List_AccessTables: reads the "Tables" schema collection and keeps only
    ''' TABLE_TYPE "TABLE".
    ''' </summary>
    Public Function List_TablesODBC(cmb As ComboBox, ConnectionStrg As String) As Boolean

        Dim dbOdbcConnection As New OdbcConnection()

        cmb.Items.Clear()
        cmb.Items.Add("Bitte wählen")

        dbOdbcConnection.ConnectionString = ConnectionStrg
        List_TablesODBC = False

        Try
            dbOdbcConnection.Open()
            Dim schemaTable As DataTable = dbOdbcConnection.GetSchema("Tables")
            For Each row As DataRow In schemaTable.Rows
                If row("TABLE_TYPE") = "TABLE" Then
                    cmb.Items.Add(row("TABLE_NAME").ToString)
                End If
            Next
            If cmb.Items.Count > 1 Then List_TablesODBC = True
            dbOdbcConnection.Close()

        Catch ex As Exception
            dbOdbcConnection.Close()
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Despite its name, it lists table names: it reads Name from SQL Server's sys.tables catalog
    ''' view, sorted alphabetically, over an OLE DB connection. Returns True only when at least one
    ''' name was added after the placeholder.
    ''' </summary>
    Public Function List_Schemas(cmb As ComboBox, ConnectionStrg As String) As Boolean

        Dim dbSqlConnection As New OleDbConnection()
        Dim dBCommand As New OleDbCommand()

        cmb.Items.Clear()
        cmb.Items.Add("Bitte wählen")

        dbSqlConnection.ConnectionString = ConnectionStrg
        dBCommand.Connection = dbSqlConnection
        dBCommand.CommandText = "SELECT Name FROM sys.tables ORDER BY Name"
        List_Schemas = False

        Try
            dbSqlConnection.Open()
            Dim sqlReader As OleDbDataReader = dBCommand.ExecuteReader()
            If sqlReader.HasRows Then
                While sqlReader.Read()
                    cmb.Items.Add(sqlReader("Name"))
                End While
            End If
            sqlReader.Close()
            If cmb.Items.Count > 1 Then List_Schemas = True
            dbSqlConnection.Close()

        Catch ex As Exception
            dbSqlConnection.Close()
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Turns a date string into a T-SQL expression. Style 104 makes SQL Server read the text as
    ''' dd.mm.yyyy. IsDate checks the string against the current culture, and the original text is
    ''' embedded unchanged. A string that is not a date becomes GETDATE(), the server's current
    ''' time.
    ''' </summary>
    Public Function DaoDat(Datum As String) As String
        If IsDate(Datum) Then
            DaoDat = "CONVERT(datetime,'" & Datum & "', 104)"
        Else
            DaoDat = "GETDATE()"
        End If
    End Function

    ''' <summary>
    ''' Runs a data-changing statement on its own connection and returns True when no exception
    ''' occurred, even if no row was affected. The 2-second command timeout makes slow statements
    ''' fail, and any failure is shown in a MsgBox.
    ''' </summary>
    Public Function DatenSatzUpdate(SQLStrg As String, ConnectionStrg As String) As Boolean
        DatenSatzUpdate = False
        Dim sqlCon As New OleDbConnection(ConnectionStrg)
        Try


            sqlCon.Open()
            Dim sqlCommand As New OleDbCommand(SQLStrg, sqlCon)
            sqlCommand.CommandTimeout = 2
            sqlCommand.ExecuteNonQuery()
            sqlCommand.Dispose()
            sqlCon.Close()
            DatenSatzUpdate = True
        Catch ex As Exception
            sqlCon.Close()
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Works on the caller's command, so the connection, its state and any transaction belong to
    ''' the caller. CommandText is overwritten, and any exception is swallowed and reported only as
    ''' False.
    ''' </summary>
    Public Function ExecuteQuery(SQLStrg As String, cmdto As OleDbCommand) As Boolean
        Try
            cmdto.CommandText = SQLStrg
            cmdto.ExecuteNonQuery()
            ExecuteQuery = True
        Catch ex As Exception
            ExecuteQuery = False
        End Try
    End Function

    ''' <summary>
    ''' Checks a statement by really executing it through ExecuteReader and discarding the reader,
    ''' so a data-changing statement takes effect. An empty connection string or statement gives
    ''' False without trying.
    ''' </summary>
    Public Function TesteSQLString(SQLStrg As String, ConnectionStrg As String) As Boolean

        Dim dbConnector As New OleDbConnection()
        Dim dBCommand As New OleDbCommand()

        If ConnectionStrg = "" Or SQLStrg = "" Then
            TesteSQLString = False
        Else
            dbConnector = New OleDbConnection(ConnectionStrg)
            Try
                dbConnector.Open()
                Try
                    dBCommand.CommandText = SQLStrg
                    dBCommand.Connection = dbConnector
                    Dim drow As OleDbDataReader = dBCommand.ExecuteReader
                    drow.Close()
                    TesteSQLString = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Throw
                End Try
                dbConnector.Close()
                TesteSQLString = True
            Catch ex As Exception
                TesteSQLString = False
            End Try
            ' A second Close is harmless, because closing an already closed OleDbConnection does
            ' nothing.
            dbConnector.Close()
        End If

    End Function

    ''' <summary>
    ''' Returns False for an empty string without creating a connection; otherwise the result is
    ''' whether Open succeeds.
    ''' </summary>
    Public Function TestConnection(ConnectionStrg As String) As Boolean

        Dim dbConnection As OleDbConnection

        If ConnectionStrg = "" Then Return False
        dbConnection = New OleDbConnection(ConnectionStrg)

        Try
            dbConnection.Open()
            dbConnection.Close()
            TestConnection = True
        Catch ex As Exception
            TestConnection = False
        End Try
        dbConnection.Close()

    End Function

    ''' <summary>
    ''' Walks the string with 1-based InStr. After each apostrophe found at position i, a second one
    ''' is inserted after it, and the next search starts at i + 2, past both. Trace "a'b": the first
    ''' search finds 2 and gives "a''b"; the search from 4 finds nothing, so the loop ends. An empty
    ''' string returns at once.
    ''' </summary>
    Public Function SQLExpr(ByVal sExpr As String) As String  'Hochkommas verdoppeln
        Dim i As Integer
        ' Starting at -1 makes the first search begin at position 1.
        i = -1
        Do
            i = InStr(i + 2, sExpr, "'")
            If i > 0 Then
                sExpr = Left(sExpr, i) & "'" & Mid(sExpr, i + 1)
            End If
        Loop Until i = 0
        SQLExpr = sExpr
    End Function

    ''' <summary>
    ''' Uses the caller's connection, which must already be open; it is neither opened nor closed
    ''' here. Any error is returned as False, so a failing query looks the same as one with no rows.
    ''' </summary>
    Public Function dbRowExist(ByVal SQL As String, Con As OleDbConnection) As Boolean

        dbRowExist = False
        Dim dBCommand As New OleDbCommand
        dBCommand.Connection = Con

        dBCommand.CommandText = SQL

        Try
            Dim drow As OleDbDataReader = dBCommand.ExecuteReader
            If drow.HasRows Then
                dbRowExist = True
            End If
            drow.Close()
        Catch ex As Exception
            dbRowExist = False
        End Try

    End Function

    ''' <summary>
    ''' Treats the column as present when "SELECT TOP 1 [field]" runs. A connection failure or a
    ''' missing table also yields False. The field name is bracketed, but TableName is used as
    ''' given.
    ''' </summary>
    Public Function dbFieldExists(FieldName As String, TableName As String, ConnectionStrg As String) As Boolean

        Dim dbConnection As New OleDbConnection(ConnectionStrg)
        Dim dBCommand As New OleDbCommand
        dBCommand.Connection = dbConnection

        dBCommand.CommandText = "SELECT TOP 1 [" & FieldName & "] FROM " & TableName
        Try
            dbConnection.Open()
            Dim drow As OleDbDataReader = dBCommand.ExecuteReader
            drow.Close()
            dbConnection.Close()
            dbFieldExists = True
        Catch ex As Exception
            dbConnection.Close()
            dbFieldExists = False
        End Try

    End Function

    ''' <summary>
    ''' Like dbFieldExists, but probes the whole table with its name bracketed. The result is True
    ''' whenever the query runs, even on an empty table.
    ''' </summary>
    Public Function dbTableExists(TableName As String, ConnectionStrg As String) As Boolean

        Dim dbConnection As New OleDbConnection(ConnectionStrg)
        Dim dBCommand As New OleDbCommand
        dBCommand.Connection = dbConnection

        dBCommand.CommandText = "SELECT TOP 1 * FROM [" & TableName & "]"
        Try
            dbConnection.Open()
            Dim drow As OleDbDataReader = dBCommand.ExecuteReader
            drow.Close()
            dbConnection.Close()
            dbTableExists = True
        Catch ex As Exception
            dbConnection.Close()
            dbTableExists = False
        End Try

    End Function

End Module
