' Stand-in for List & Label 24 (combit.ListLabel24), a report designer and print engine that no
' package registry serves. It keeps what the program hands it and renders nothing: a design
' saves the layout file with the names it was handed, a print appends the names and values to
' a text file beside the layout (the layout's name with .txt), which takes the printer's place.
Namespace Global.combit.ListLabel24

    Public Enum LlFieldType
        Text = 1
        Numeric = 2
        Numeric_Integer = 3
        [Date] = 4
        [Boolean] = 5
        FromTable = 6
    End Enum

    Public Enum LlProject
        Label = 1
        List = 2
    End Enum

    Public Enum DataBindingMode
        None = 0
        Variables = 1
        Fields = 2
        VariablesAndFields = 3
    End Enum

    Public Enum LlUnits
        Millimeter_1_10 = 0
        Inch_1_100 = 1
        Millimeter_1_100 = 2
        Inch_1_1000 = 3
        SysDefault = 4
        Millimeter_1_1000 = 5
    End Enum

    ''' <summary>
    ''' Variables or fields: each Add keeps name and value in the order handed in.
    ''' </summary>
    Public Class DataCollection

        Friend ReadOnly Namen As New List(Of String)
        Friend ReadOnly Werte As New List(Of String)

        Public Sub Add(ByVal Name As String, ByVal Value As String, ByVal FieldType As LlFieldType)
            Namen.Add(Name)
            Werte.Add(Value)
        End Sub

        Public Sub Clear()
            Namen.Clear()
            Werte.Clear()
        End Sub

        ''' <summary>
        ''' One line a name, as "Art=Name" for a design or "Name=Value" for a print.
        ''' </summary>
        Friend Function Zeilen(ByVal Art As String, ByVal MitWerten As Boolean) As IEnumerable(Of String)
            Return Namen.Select(Function(Name, i) If(MitWerten, Name & "=" & Werte(i), Art & "=" & Name))
        End Function

    End Class

    Public Class ListLabel
        Inherits System.ComponentModel.Component

        Public Property AutoPrinterSettingsStream As System.IO.Stream
        Public Property AutoProjectStream As System.IO.Stream
        Public Property CompressStorage As Boolean
        Public Property DataBindingMode As DataBindingMode
        Public Property DrilldownAvailable As Boolean
        Public Property EMFResolution As Integer
        Public Property FileRepository As Object
        Public Property GenericMaximumRecordCount As Integer
        Public Property LicensingInfo As String
        Public Property LockNextChar As Char
        Public Property MaxRTFVersion As UShort
        Public Property NoParameterCheck As Boolean
        Public Property PhantomSpace As Char
        Public Property PreviewControl As Object
        Public Property Unit As LlUnits
        Public Property UseHardwareCopiesForLabels As Boolean
        Public Property UseTableSchemaForDesignMode As Boolean

        Public ReadOnly Property Variables As New DataCollection
        Public ReadOnly Property Fields As New DataCollection
        Public Property DataSource As Object

        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
            Container.Add(Me)
        End Sub

        ''' <summary>
        ''' Saves the layout ProjectFile with the names it offers: variables, fields and the columns of
        ''' the DataSource's commands.
        ''' </summary>
        Public Sub Design(ByVal ProjectType As LlProject, ByVal ProjectFile As String)
            Dim Layout As New List(Of String) From {"[" & ProjectType.ToString() & "]"}
            Layout.AddRange(Variables.Zeilen("Variable", False))
            Layout.AddRange(Fields.Zeilen("Field", False))
            If TypeOf DataSource Is DataProviders.DbCommandSetDataProvider Then Layout.AddRange(CType(DataSource, DataProviders.DbCommandSetDataProvider).Spalten())
            System.IO.File.WriteAllLines(ProjectFile, Layout)
        End Sub

        ''' <summary>
        ''' Prints with the layout ProjectFile, which must exist: appends the variables and fields with
        ''' their values to the layout's .txt file.
        ''' </summary>
        Public Sub Print(ByVal ProjectType As LlProject, ByVal ProjectFile As String)
            If Not System.IO.File.Exists(ProjectFile) Then Throw New System.IO.FileNotFoundException("The project file " & ProjectFile & " was not found.", ProjectFile)
            Dim Seite As New List(Of String) From {"[" & ProjectType.ToString() & " " & System.IO.Path.GetFileName(ProjectFile) & "]"}
            Seite.AddRange(Variables.Zeilen("Variable", True))
            Seite.AddRange(Fields.Zeilen("Field", True))
            System.IO.File.AppendAllLines(System.IO.Path.ChangeExtension(ProjectFile, ".txt"), Seite)
        End Sub

    End Class

End Namespace

Namespace Global.combit.ListLabel24.DataProviders

    ''' <summary>
    ''' Keeps the commands handed to it, each with its table name.
    ''' </summary>
    Public Class DbCommandSetDataProvider

        Friend ReadOnly Commands As New List(Of System.Data.OleDb.OleDbCommand)
        Friend ReadOnly TableNames As New List(Of String)

        Public Sub AddCommand(ByVal Command As System.Data.OleDb.OleDbCommand, ByVal TableName As String, ByVal IdentifierDelimiterFormat As String, ByVal ParameterMarkerFormat As String)
            Commands.Add(Command)
            TableNames.Add(TableName)
        End Sub

        ''' <summary>
        ''' The columns of each command, as "Field=Table.Column".
        ''' </summary>
        Friend Function Spalten() As List(Of String)
            Dim Liste As New List(Of String)
            For c As Integer = 0 To Commands.Count - 1
                Dim Leser As System.Data.OleDb.OleDbDataReader = Commands(c).ExecuteReader()
                For i As Integer = 0 To Leser.FieldCount - 1
                    Liste.Add("Field=" & TableNames(c) & "." & Leser.GetName(i))
                Next
                Leser.Close()
            Next
            Return Liste
        End Function

    End Class

End Namespace
