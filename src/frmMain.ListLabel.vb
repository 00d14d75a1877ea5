' Copies database values into a ListLabel instance, registering each column of a query or table as
' a typed entry named "Table.Column" in either the Variables or the Fields collection. Every
' method opens its own OleDbConnection, reads with an OleDbDataReader and maps the .NET column
' type to an LlFieldType by the same rule. The Print_ methods take a full SQL statement and add
' values from every row returned. The Create_ methods read only the first row of a whole table
' and, if the table is empty, still register every column with a fixed default value taken from
' its schema type. Errors are not raised to the caller; each is shown in a message box and the
' method returns.
Imports combit.ListLabel24
Imports System.Data.OleDb
Partial Public Class frmMain
    Inherits Form

#Region "********** Create ListLabel Tables **********"

    ''' <summary>
    ''' Runs SQLStrg and adds each column of each returned row to LL.Variables under the name
    ''' Tabelle &amp; "." &amp; column name. Tabelle only serves as a prefix here and need not match
    ''' the table named in the query. When the query returns several rows, the same names are added
    ''' once per row, in row order.
    ''' </summary>
    Private Sub Print_LL_Variables(ByVal LL As ListLabel, ByVal ConnectionStrg As String, ByVal Tabelle As String, ByVal SQLStrg As String)

        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand


        cnn.ConnectionString = ConnectionStrg
        cmd.Connection = cnn
        cmd.CommandText = SQLStrg


        ' The outer Try catches a failing Open, such as a bad connection string. The inner Try
        ' catches errors from running the query or reading, so the connection is still closed
        ' after those.
        Try
            cnn.Open()

            Try

                Dim reader As OleDbDataReader = cmd.ExecuteReader()
                Do While reader.Read
                    ' i runs from 0 to FieldCount - 1, so a result with no columns adds nothing
                    ' for that row.
                    For i = 0 To reader.FieldCount - 1
                        ' The short .NET type name picks the ListLabel type: an Int64 column gives
                        ' Numeric_Integer and a Decimal column gives Numeric, while types not
                        ' listed, such as Int16 or Single, fall to FromTable. Values are always
                        ' passed as strings, and a NULL column gives an empty string because
                        ' DBNull.ToString returns String.Empty.
                        Select Case reader.GetFieldType(i).Name
                            Case "Int32", "Int64"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric_Integer)
                            Case "String"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Text)
                            Case "Double", "Decimal"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric)
                            Case "DateTime"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Date)
                            Case "Boolean"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Boolean)
                            Case Else
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.FromTable)
                        End Select
                    Next
                Loop
                reader.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

            cnn.Close()

        Catch ex As Exception
            ' Reached when Open fails, so nothing has been added to LL; the message uses the same
            ' Information icon as the inner handler, and the caller gets no other sign of the
            ' failure.
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Print_LL_Variables, but fills LL.Fields instead of LL.Variables with the same
    ''' naming and type mapping.
    ''' </summary>
    Private Sub Print_LL_Fields(ByVal LL As ListLabel, ByVal ConnectionStrg As String, ByVal Tabelle As String, ByVal SQLStrg As String)

        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand


        cnn.ConnectionString = ConnectionStrg
        cmd.Connection = cnn
        cmd.CommandText = SQLStrg


        Try
            cnn.Open()

            Try

                Dim reader As OleDbDataReader = cmd.ExecuteReader()
                ' Each row adds a full set of entries named Tabelle.Column, so three rows of two
                ' columns make six Add calls.
                Do While reader.Read
                    For i = 0 To reader.FieldCount - 1
                        Select Case reader.GetFieldType(i).Name
                            Case "Int32", "Int64"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric_Integer)
                            Case "String"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Text)
                            Case "Double", "Decimal"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric)
                            Case "DateTime"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Date)
                            Case "Boolean"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Boolean)
                            Case Else
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.FromTable)
                        End Select
                    Next
                Loop
                reader.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

            cnn.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Registers every column of table Tabelle in LL.Fields. It uses the first row's values when
    ''' the table has rows and fixed default values otherwise, so the column names and types are
    ''' defined even for an empty table.
    ''' </summary>
    Private Sub Create_LL_Fields(ByVal LL As ListLabel, ByVal ConnectionStrg As String, ByVal Tabelle As String)

        ' Top 1 limits the read to at most one row, so the Do loop below adds each name once.
        ' Tabelle is put into the SQL text as written; for example "Orders" gives SELECT Top 1 *
        ' FROM Orders and fields such as Orders.Total.
        Dim SQLStrg As String = "SELECT Top 1 * FROM " & Tabelle
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand


        cnn.ConnectionString = ConnectionStrg
        cmd.Connection = cnn
        cmd.CommandText = SQLStrg


        Try
            cnn.Open()

            Try

                Dim reader As OleDbDataReader = cmd.ExecuteReader()
                ' HasRows only decides between real values and defaults; the column names and
                ' types come from the result schema either way.
                If reader.HasRows Then
                    Do While reader.Read
                        For i = 0 To reader.FieldCount - 1
                            Select Case reader.GetFieldType(i).Name
                                Case "Int32", "Int64"
                                    LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric_Integer)
                                Case "String"
                                    LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Text)
                                Case "Double", "Decimal"
                                    LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric)
                                Case "DateTime"
                                    LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Date)
                                Case "Boolean"
                                    LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Boolean)
                                Case Else
                                    LL.Fields.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.FromTable)
                            End Select
                        Next
                    Loop
                Else
                    ' With no rows, FieldCount, GetName and GetFieldType still describe the
                    ' columns. Each column is added with a default matching its type: "0" for
                    ' numbers, an empty string for text and unlisted types, the current date and
                    ' time for dates, and "N" for Boolean.
                    For i = 0 To reader.FieldCount - 1
                        Select Case reader.GetFieldType(i).Name
                            Case "Int32", "Int64"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), "0", LlFieldType.Numeric_Integer)
                            Case "String"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), "", LlFieldType.Text)
                            Case "Double", "Decimal"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), "0", LlFieldType.Numeric)
                            Case "DateTime"
                                ' Now is passed as a Date rather than a string, unlike the other
                                ' defaults, and holds the moment this method runs.
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), Now, LlFieldType.Date)
                            Case "Boolean"
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), "N", LlFieldType.Boolean)
                            Case Else
                                LL.Fields.Add(Tabelle & "." & reader.GetName(i), "", LlFieldType.FromTable)
                        End Select
                    Next
                End If

                reader.Close()

            Catch ex As Exception
                ' An error while reading, such as a table name that does not exist, is reported
                ' here and the method goes on to close the connection.
                MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

            cnn.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Same as Create_LL_Fields, but registers the columns in LL.Variables. With Top 1, each column
    ''' becomes a single variable holding the first row's value, or the default when the table is
    ''' empty.
    ''' </summary>
    Private Sub Create_LL_Variables(ByVal LL As ListLabel, ByVal ConnectionStrg As String, ByVal Tabelle As String)

        Dim SQLStrg As String = "SELECT Top 1 * FROM " & Tabelle
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand


        cnn.ConnectionString = ConnectionStrg
        cmd.Connection = cnn
        cmd.CommandText = SQLStrg


        Try
            cnn.Open()

            Try

                Dim reader As OleDbDataReader = cmd.ExecuteReader()
                If reader.HasRows Then
                    Do While reader.Read
                        For i = 0 To reader.FieldCount - 1
                            Select Case reader.GetFieldType(i).Name
                                Case "Int32", "Int64"
                                    LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric_Integer)
                                Case "String"
                                    LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Text)
                                Case "Double", "Decimal"
                                    LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Numeric)
                                Case "DateTime"
                                    LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Date)
                                Case "Boolean"
                                    LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.Boolean)
                                Case Else
                                    LL.Variables.Add(Tabelle & "." & reader.GetName(i), reader.Item(i).ToString, LlFieldType.FromTable)
                            End Select
                        Next
                    Loop
                Else
                    ' The defaults here match those in Create_LL_Fields, so both collections get
                    ' the same values and types for an empty table.
                    For i = 0 To reader.FieldCount - 1
                        Select Case reader.GetFieldType(i).Name
                            Case "Int32", "Int64"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), "0", LlFieldType.Numeric_Integer)
                            Case "String"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), "", LlFieldType.Text)
                            Case "Double", "Decimal"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), "0", LlFieldType.Numeric)
                            Case "DateTime"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), Now, LlFieldType.Date)
                            Case "Boolean"
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), "N", LlFieldType.Boolean)
                            Case Else
                                LL.Variables.Add(Tabelle & "." & reader.GetName(i), "", LlFieldType.FromTable)
                        End Select
                    Next
                End If

                reader.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

            ' Runs after the inner handler, whether or not reading succeeded.
            cnn.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

#End Region

End Class
