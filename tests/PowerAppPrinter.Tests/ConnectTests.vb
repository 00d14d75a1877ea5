Imports PowerAppPrinter.mdlDatabase

''' <summary>
''' Each test runs inside a Dialoge, which starts from an empty mysystem.ini, answers modal boxes
''' and records their texts in Meldungen. Connections reach the SQLite file built from
''' Dialoge.Lager, which is deleted when the Dialoge is disposed.
''' </summary>
Public Class ConnectTests

    <Fact>
    Public Sub Connect_ListetDieTabellenUndGibtSpeichernFrei()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Verbinde("Lager", "Label")
            ' The test expects the placeholder "Bitte wählen" followed by the two tables of Lager,
            ' in exactly this order.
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
            Dim Form = Dialoge.Verbinde("Lager", "Report")
            ' Three items means the placeholder plus both tables. The slave list is filled for the
            ' Report print type, while it stays empty for Label.
            Assert.Equal(3, Form.ComboBoxSlaveTabelle.Items.Count)
            Assert.True(Form.GroupBoxReport.Visible)
            Assert.False(Form.GroupBoxLabel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Connect_OhneDatenbankOderMitUnbekannter_ListetNichts()
        Using Boxen As New Dialoge()
            ' Verbinde always builds Lager.sqlite but connects to the name it is given, so
            ' "Unbekannt" has no file. The failed connection opens no message box and leaves Save
            ' disabled.
            Dim Form = Dialoge.Verbinde("Unbekannt", "Label")
            Assert.Empty(Form.ComboBoxMasterTabelle.Items)
            Assert.False(Form.ButtonSave.Enabled)
            Assert.Empty(Boxen.Meldungen)

            ' With the database name empty, Connect reports invalid input in one message box,
            ' which the Dialoge timer records and closes.
            Form.TextBoxSQL3.Text = ""
            Form.ButtonConnect.PerformClick()
            Assert.Equal({"Bitte gültige Daten abgeben"}, Boxen.Meldungen)
        End Using
    End Sub

    <Fact>
    Public Sub Tabellenwahl_ListetDieSpaltenInDenFeldlisten()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Verbinde("Lager", "Report")
            Form.ComboBoxMasterTabelle.SelectedItem = "Auftrag"
            Form.ComboBoxSlaveTabelle.SelectedItem = "Position"

            ' Auftrag's four columns, in table order after the placeholder, must appear in all
            ' four field lists that belong to the master table.
            Dim Spalten = {"Bitte wählen", "ID", "Kunde", "Status", "Gedruckt"}
            For Each Liste In {Form.ComboBoxLabelIDField, Form.ComboBoxLabelSearch, Form.ComboBoxReportSearch, Form.ComboBoxReportMaster}
                Assert.Equal(Spalten, Liste.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Next
            Assert.Equal({"Bitte wählen", "AuftragID", "Artikel", "Menge"}, Form.ComboBoxReportSlave.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub DatenSatzUpdate_SetztGetdateKalenderdatumUndZahl()
        Using Boxen As New Dialoge()
            Dialoge.Datenbank("Lager", Dialoge.Lager)
            Dim Verbindung As String = CreateConnectionSQL("localhost", "Lager", "1433", "sa", "", True)

            ' The value "jetzt" for a datetime field is expected to store the current moment, so
            ' only its date part is compared.
            Assert.True(DatenSatzUpdate(Create_UpdateSQL_String("datetime", "Auftrag", "ID", "1", "Gedruckt", "jetzt"), Verbindung))
            Assert.Equal(Today, CDate(Dialoge.Werte("Lager", "SELECT Gedruckt FROM Auftrag WHERE ID = 1").Single()).Date)

            ' A date is written with CONVERT(..., 104), the German form that IsDate takes on a German system.
            Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture
            ' Finally restores the culture, so later tests on this thread keep theirs even when
            ' the update throws.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                Assert.True(DatenSatzUpdate(Create_UpdateSQL_String("datetime", "Auftrag", "ID", "1", "Gedruckt", "24.12.2026"), Verbindung))
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = Kultur
            End Try
            ' ToSqlite turns CONVERT(datetime, '24.12.2026', 104) into '2026-12-24 00:00:00',
            ' which reads back as midnight on that day.
            Assert.Equal(#12/24/2026#, Dialoge.Werte("Lager", "SELECT Gedruckt FROM Auftrag WHERE ID = 1").Single())

            ' An int field takes the number that Val reads, as the search value does, not the text.
            Assert.True(DatenSatzUpdate(Create_UpdateSQL_String("int", "Auftrag", "ID", "1", "Status", "2,5"), Verbindung))
            ' Val("2,5") stops at the comma and gives 2, and SQLite returns that INT column as a
            ' Long.
            Assert.Equal(2L, Dialoge.Werte("Lager", "SELECT Status FROM Auftrag WHERE ID = 1").Single())
        End Using
    End Sub

    <Fact>
    Public Sub TesteSQLString_GibtFuerEineFehlerhafteAbfrageFalse()
        Using Boxen As New Dialoge()
            Dialoge.Datenbank("Lager", Dialoge.Lager)
            Dim Verbindung As String = CreateConnectionSQL("localhost", "Lager", "1433", "sa", "", True)

            Assert.True(TesteSQLString("SELECT * FROM Auftrag", Verbindung))
            Assert.False(TesteSQLString("SELECT * FROM Fehlt", Verbindung))
            ' Exactly one box across both calls means the valid query opened none and the failing
            ' one reported its error besides returning False.
            Assert.Single(Boxen.Meldungen)
        End Using
    End Sub

End Class
