' Stand-in for List & Label 24 (combit.ListLabel24), a report designer and print engine that no
' package registry serves. It keeps what the program hands it; it renders nothing.
Namespace Global.combit.ListLabel24

    Public Enum LlFieldType
        Text = 1
        Numeric = 2
        Numeric_Integer = 3
        [Date] = 4
        [Boolean] = 5
        FromTable = 6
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
    ''' Variables or fields: each Add keeps name, value and type in the order handed in.
    ''' </summary>
    Public Class DataCollection

        Friend ReadOnly Namen As New List(Of String)
        Friend ReadOnly Werte As New List(Of String)
        Friend ReadOnly Typen As New List(Of LlFieldType)

        Public Sub Add(ByVal Name As String, ByVal Value As String, ByVal FieldType As LlFieldType)
            Namen.Add(Name)
            Werte.Add(Value)
            Typen.Add(FieldType)
        End Sub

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

        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
            Container.Add(Me)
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

    End Class

End Namespace
