<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: starts the program's main form on a fresh mysystem.ini and answers the modal
''' boxes that a job opens, so that no test leaves one open.
''' </summary>
Public Class Dialoge
    Implements IDisposable

    ''' <summary>The text of each message box, in order.</summary>
    Public ReadOnly Meldungen As New List(Of String)
    ''' <summary>What an input box is answered with.</summary>
    Public Eingabe As String = ""
    ''' <summary>Run on any other modal form, in place of the answer.</summary>
    Public Bei As Action(Of Form)

    Private WithEvents Uhr As New Timer With {.Interval = 50}

    Public Shared ReadOnly Ordner As String = Application.StartupPath
    Public Shared ReadOnly IniDatei As String = Path.Combine(Ordner, "mysystem.ini")
    ''' <summary>The files a test made, deleted at its end.</summary>
    Public Shared ReadOnly Dateien As New List(Of String)

    Public Sub New(Optional ByVal Ini As String = "")
        Aufraeumen()
        File.WriteAllText(IniDatei, Ini)
        Uhr.Start()
    End Sub

    Public Const Lager As String = "CREATE TABLE Auftrag (ID INT, Kunde VARCHAR(50), Status INT, Gedruckt DATETIME);" &
        "CREATE TABLE Position (AuftragID INT, Artikel NVARCHAR(50), Menge FLOAT);" &
        "INSERT INTO Auftrag VALUES (1, 'Meier', 1, NULL), (2, 'Huber', 1, NULL), (3, 'Schulz', 0, NULL);" &
        "INSERT INTO Position VALUES (1, 'Schraube', 10), (1, 'Mutter', 20), (2, 'Nagel', 5), (3, 'Dübel', 7);"

    ''' <summary>Starts the program on the database Lager and connects with the given print type.</summary>
    Public Shared Function Verbinde(ByVal Datenbank As String, ByVal DruckTyp As String) As PowerAppPrinter.frmMain
        Dialoge.Datenbank("Lager", Lager)
        Dim Form = Dialoge.Starte()
        Form.ComboBoxDruckType.SelectedItem = DruckTyp
        Form.TextBoxSQL1.Text = "localhost"
        Form.TextBoxSQL3.Text = Datenbank
        Form.ButtonConnect.PerformClick()
        Return Form
    End Function

    ''' <summary>
    ''' Fills a profile "Etiketten" on Lager: Auftrag keyed by ID (Label) or joined to Position on
    ''' AuftragID (Report), watched field Status, 1 becomes 2.
    ''' </summary>
    Public Shared Function Profil(ByVal DruckTyp As String) As PowerAppPrinter.frmMain
        Dim Form = Verbinde("Lager", DruckTyp)
        Form.TextBoxSQL5.Text = "geheim"
        Form.TextBoxSQL6.Text = "Etiketten"
        Form.ComboBoxMasterTabelle.SelectedItem = "Auftrag"
        Form.ComboBoxSlaveTabelle.SelectedItem = "Position"
        Form.ComboBoxLabelIDField.SelectedItem = "ID"
        Form.ComboBoxReportMaster.SelectedItem = "ID"
        Form.ComboBoxReportSlave.SelectedItem = "AuftragID"
        Form.ComboBoxLabelSearch.SelectedItem = "Status"
        Form.ComboBoxReportSearch.SelectedItem = "Status"
        Form.TextBoxLabelSearch.Text = "1"
        Form.TextBoxReportSearch.Text = "1"
        Form.TextBoxLabelReplace.Text = "2"
        Form.TextBoxReportReplace.Text = "2"
        Return Form
    End Function

    Public Shared Function Starte() As PowerAppPrinter.frmMain
        Dim Form As New PowerAppPrinter.frmMain
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Makes the SQLite database Name in the program's folder from Sql.</summary>
    Public Shared Sub Datenbank(ByVal Name As String, ByVal Sql As String)
        Dim Datei As String = Path.Combine(Ordner, Name & ".sqlite")
        File.Delete(Datei)
        Dateien.Add(Datei)
        Using Verbindung As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Datei)
            Verbindung.Open()
            Using Befehl = Verbindung.CreateCommand()
                Befehl.CommandText = Sql
                Befehl.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The first column of the rows of Sql in the SQLite database Name.</summary>
    Public Shared Function Werte(ByVal Name As String, ByVal Sql As String) As List(Of Object)
        Dim Liste As New List(Of Object)
        Using Verbindung As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Ordner, Name & ".sqlite"))
            Verbindung.Open()
            Using Befehl = Verbindung.CreateCommand()
                Befehl.CommandText = Sql
                Using Leser = Befehl.ExecuteReader()
                    While Leser.Read()
                        Liste.Add(Leser(0))
                    End While
                End Using
            End Using
        End Using
        Return Liste
    End Function

    ''' <summary>Lets the form's own events run for the given time.</summary>
    Public Shared Sub Warte(ByVal Millisekunden As Integer)
        Dim Ende As Date = Now.AddMilliseconds(Millisekunden)
        Do While Now < Ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles Uhr.Tick
        For Each Form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not Form.Modal Then Continue For
            Dim Text = Form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If Text IsNot Nothing Then
                Meldungen.Add(Text.GetValue(Form))
            ElseIf Bei IsNot Nothing Then
                Bei(Form)
                Continue For
            Else
                For Each Feld In Form.Controls.OfType(Of TextBox)()
                    Feld.Text = Eingabe
                Next
            End If
            CType(Form.AcceptButton, Button).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Dispose()
        For Each Form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf Form Is PowerAppPrinter.frmMain Then CType(Form, PowerAppPrinter.frmMain).Running = False
            Form.Close()
            Form.Dispose()
        Next
        Aufraeumen()
    End Sub

    ''' <summary>Deletes mysystem.ini, the databases, and the layouts and print files.</summary>
    Private Shared Sub Aufraeumen()
        For Each Datei In Dateien.Append(IniDatei).Concat(Directory.GetFiles(Ordner, "Database*.*"))
            File.Delete(Datei)
        Next
    End Sub

End Class
