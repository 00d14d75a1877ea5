Imports PowerAppPrinter.mdlDatabase

Public Class ConnectTests

    Private Const Lager As String = "CREATE TABLE Auftrag (ID INT, Kunde VARCHAR(50), Status INT, Gedruckt DATETIME);" &
        "CREATE TABLE Position (AuftragID INT, Artikel NVARCHAR(50), Menge FLOAT);" &
        "INSERT INTO Auftrag VALUES (1, 'Meier', 0, NULL);"

    Private Shared Function Verbinde(ByVal Datenbank As String, ByVal DruckTyp As String) As PowerAppPrinter.frmMain
        Dialoge.Datenbank("Lager", Lager)
        Dim Form = Dialoge.Starte()
        Form.ComboBoxDruckType.SelectedItem = DruckTyp
        Form.TextBoxSQL1.Text = "localhost"
        Form.TextBoxSQL3.Text = Datenbank
        Form.ButtonConnect.PerformClick()
        Return Form
    End Function

    <Fact>
    Public Sub Connect_ListetDieTabellenUndGibtSpeichernFrei()
        Using Boxen As New Dialoge()
            Dim Form = Verbinde("Lager", "Label")
            Assert.Equal({"Bitte wählen", "Auftrag", "Position"}, Form.ComboBoxMasterTabelle.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Assert.Empty(Form.ComboBoxSlaveTabelle.Items)
            Assert.True(Form.ButtonSave.Enabled)
            Assert.True(Form.GroupBoxLabel.Visible)
            Assert.False(Form.GroupBoxReport.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Connect_MitReport_ListetAuchDie2TabelleUndZeigtDenReportKasten()
        Using Boxen As New Dialoge()
            Dim Form = Verbinde("Lager", "Report")
            Assert.Equal(3, Form.ComboBoxSlaveTabelle.Items.Count)
            Assert.True(Form.GroupBoxReport.Visible)
            Assert.False(Form.GroupBoxLabel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Connect_OhneDatenbankOderMitUnbekannter_ListetNichts()
        Using Boxen As New Dialoge()
            Dim Form = Verbinde("Unbekannt", "Label")
            Assert.Empty(Form.ComboBoxMasterTabelle.Items)
            Assert.False(Form.ButtonSave.Enabled)
            Assert.Empty(Boxen.Meldungen)

            Form.TextBoxSQL3.Text = ""
            Form.ButtonConnect.PerformClick()
            Assert.Equal({"Bitte gültige Daten abgeben"}, Boxen.Meldungen)
        End Using
    End Sub

    <Fact>
    Public Sub Tabellenwahl_ListetDieSpaltenInDenFeldlisten()
        Using Boxen As New Dialoge()
            Dim Form = Verbinde("Lager", "Report")
            Form.ComboBoxMasterTabelle.SelectedItem = "Auftrag"
            Form.ComboBoxSlaveTabelle.SelectedItem = "Position"

            Dim Spalten = {"Bitte wählen", "ID", "Kunde", "Status", "Gedruckt"}
            For Each Liste In {Form.ComboBoxLabelIDField, Form.ComboBoxLabelSearch, Form.ComboBoxReportSearch, Form.ComboBoxReportMaster}
                Assert.Equal(Spalten, Liste.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Next
            Assert.Equal({"Bitte wählen", "AuftragID", "Artikel", "Menge"}, Form.ComboBoxReportSlave.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub DatenSatzUpdate_SetztGetdateUndKalenderdatum()
        Using Boxen As New Dialoge()
            Dialoge.Datenbank("Lager", Lager)
            Dim Verbindung As String = CreateConnenctionSQL("localhost", "Lager", "1433", "sa", "", True)

            Assert.True(DatenSatzUpdate(Create_UpdateSQL_String("datetime", "Auftrag", "ID", "1", "Gedruckt", "jetzt"), Verbindung))
            Assert.Equal(Today, CDate(Dialoge.Werte("Lager", "SELECT Gedruckt FROM Auftrag").Single()).Date)

            ' A date is written with CONVERT(..., 104), the German form that IsDate takes on a German system.
            Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                Assert.True(DatenSatzUpdate(Create_UpdateSQL_String("datetime", "Auftrag", "ID", "1", "Gedruckt", "24.12.2026"), Verbindung))
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = Kultur
            End Try
            Assert.Equal(#12/24/2026#, Dialoge.Werte("Lager", "SELECT Gedruckt FROM Auftrag").Single())
        End Using
    End Sub

End Class
