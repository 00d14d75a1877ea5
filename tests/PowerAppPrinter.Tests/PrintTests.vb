Imports PowerAppPrinter.mdlMain

''' <summary>
''' Drives the main form's Design and Print buttons against a prepared database and checks the
''' layout files, print output and status updates they produce. Each test runs inside a Dialoge
''' scope whose Meldungen collects the messages shown, and files are read back from Dialoge.Ordner.
''' Entworfen captures the order every print path needs: save the profile, then design, then print.
''' Druckdatei and Status read back the printed lines and the Status column so assertions can
''' compare before and after. Statuses start as 1, 1, 0, and the Label profile rewrites a matching 1
''' to 2.
''' </summary>
Public Class PrintTests

    Private Shared Function Druckdatei(ByVal Nummer As Integer) As String()
        ' A missing output file gives an empty array instead of an exception, so tests in which
        ' nothing is printed can assert emptiness directly.
        Dim Datei As String = Path.Combine(Dialoge.Ordner, "Database" & Nummer & ".txt")
        Return If(File.Exists(Datei), File.ReadAllLines(Datei), {})
    End Function

    Private Shared Function Status() As IEnumerable(Of Object)
        ' Ordering by ID lines each position up with one order row, so {2, 2, 0} means the first
        ' two orders were rewritten and the third was left alone.
        Return Dialoge.Werte("Lager", "SELECT Status FROM Auftrag ORDER BY ID")
    End Function

    ''' <summary>Saves the profile of the given print type as Database1 and designs its layout.</summary>
    Private Shared Function Entworfen(ByVal DruckTyp As String) As PowerAppPrinter.frmMain
        Dim Form = Dialoge.Profil(DruckTyp)
        ' Saving must come first, because without a saved profile Design only asks to save and
        ' writes no layout file.
        Form.ButtonSave.PerformClick()
        Form.ButtonDesign.PerformClick()
        Return Form
    End Function

    <Fact>
    Public Sub Design_Label_ListetDieSpaltenDer1Tabelle()
        Using Boxen As New Dialoge()
            Entworfen("Label")
            ' The Label layout lists every master-table column as a Variable entry, in table
            ' order.
            Assert.Equal({"[Label]", "Variable=Auftrag.ID", "Variable=Auftrag.Kunde", "Variable=Auftrag.Status", "Variable=Auftrag.Gedruckt"},
                         File.ReadAllLines(Path.Combine(Dialoge.Ordner, "Database1.lbl")))
        End Using
    End Sub

    <Fact>
    Public Sub Design_Report_ListetVariablenDer1UndFelderDer2Tabelle()
        Using Boxen As New Dialoge()
            Entworfen("Report")
            Dim Layout = File.ReadAllLines(Path.Combine(Dialoge.Ordner, "Database1.lst"))
            Assert.Equal("[List]", Layout(0))
            Assert.Contains("Variable=Auftrag.Kunde", Layout)
            Assert.Contains("Field=Position.Artikel", Layout)
        End Using
    End Sub

    <Fact>
    Public Sub DesignMitDatenbindung_ListetDieSpaltenDer1Tabelle()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            Form.ButtonSave.PerformClick()
            ' The second Design button is shown only while a debugger is attached.
            Form.Button1.Visible = True
            Form.Button1.PerformClick()
            ' This second Design path writes the same columns as Field entries instead of Variable
            ' entries.
            Assert.Equal({"[Label]", "Field=Auftrag.ID", "Field=Auftrag.Kunde", "Field=Auftrag.Status", "Field=Auftrag.Gedruckt"},
                         File.ReadAllLines(Path.Combine(Dialoge.Ordner, "Database1.lbl")))
        End Using
    End Sub

    <Fact>
    Public Sub DesignUndPrint_OhneGespeichertesProfil_BittenUmSpeichern()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            Form.ButtonDesign.PerformClick()
            Form.ButtonPrint.PerformClick()
            ' Each button shows its own prompt, so the same message is expected twice, and neither
            ' button creates any Database* file.
            Assert.Equal({"Bitte das Profil zuerst speichern", "Bitte das Profil zuerst speichern"}, Boxen.Meldungen)
            Assert.Empty(Directory.GetFiles(Dialoge.Ordner, "Database*.*"))
        End Using
    End Sub

    <Fact>
    Public Sub Print_Label_DrucktDieWartendenUndSetztDenWertNachDruck()
        Using Boxen As New Dialoge()
            Entworfen("Label").ButtonPrint.PerformClick()

            Dim Druck = Druckdatei(1)
            ' There are two label blocks because only the two orders whose Status equals the
            ' search value 1 qualify; Schulz has status 0 and is skipped.
            Assert.Equal(2, Druck.Count(Function(Zeile) Zeile = "[Label Database1.lbl]"))
            Assert.Contains("Auftrag.Kunde=Meier", Druck)
            Assert.Contains("Auftrag.Kunde=Huber", Druck)
            Assert.DoesNotContain("Auftrag.Kunde=Schulz", Druck)
            Assert.Equal({2L, 2L, 0L}, Status().Select(Function(Wert) CLng(Wert)))
            Assert.Empty(Boxen.Meldungen)
        End Using
    End Sub

    <Fact>
    Public Sub Print_Report_DrucktDenMasterMitSeinenSlaveZeilen()
        Using Boxen As New Dialoge()
            Entworfen("Report").ButtonPrint.PerformClick()

            Dim Druck = String.Join("|", Druckdatei(1))
            ' Each master row is followed by all of its slave rows before the next [List block
            ' starts: order 1 with two positions, then order 2 with one.
            Assert.Contains("[List Database1.lst]|Auftrag.ID=1|Auftrag.Kunde=Meier|Auftrag.Status=1|Auftrag.Gedruckt=|" &
                            "Position.AuftragID=1|Position.Artikel=Schraube|Position.Menge=10|Position.AuftragID=1|Position.Artikel=Mutter|Position.Menge=20|[List", Druck)
            Assert.EndsWith("Auftrag.Kunde=Huber|Auftrag.Status=1|Auftrag.Gedruckt=|Position.AuftragID=2|Position.Artikel=Nagel|Position.Menge=5", Druck)
            Assert.Equal({2L, 2L, 0L}, Status().Select(Function(Wert) CLng(Wert)))
        End Using
    End Sub

    <Fact>
    Public Sub Print_OhneWartendenDatensatz_DrucktUndAendertNichts()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            ' No order has status 9, so printing finds nothing, reports it and leaves every status
            ' at 1, 1, 0.
            Form.TextBoxLabelSearch.Text = "9"
            Form.ButtonSave.PerformClick()
            Form.ButtonDesign.PerformClick()
            Form.ButtonPrint.PerformClick()

            Assert.Empty(Druckdatei(1))
            Assert.Equal({"Keine Datensätze zum Drucken gefunden"}, Boxen.Meldungen)
            Assert.Equal({1L, 1L, 0L}, Status().Select(Function(Wert) CLng(Wert)))
        End Using
    End Sub

    <Fact>
    Public Sub Print_OhneLayout_MeldetDenFehlerUndLaesstDieDatensaetze()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            Form.ButtonSave.PerformClick()
            ' Print is clicked without Design, so no .lbl file exists; the single message names
            ' that file and no record is touched.
            Form.ButtonPrint.PerformClick()

            Assert.Single(Boxen.Meldungen)
            Assert.Contains("Database1.lbl", Boxen.Meldungen(0))
            Assert.Empty(Druckdatei(1))
            Assert.Equal({1L, 1L, 0L}, Status().Select(Function(Wert) CLng(Wert)))
        End Using
    End Sub

    <Fact>
    Public Sub Timer_DrucktNachAblaufJedesProfilUndBeginntNeu()
        Using Boxen As New Dialoge("[Settings]" & vbCrLf & "StarteTimer=1" & vbCrLf & "InterVal=7" & vbCrLf)
            Entworfen("Label").Close()
            Dim Form = Dialoge.Profil("Report")
            ' The Report profile looks for status 0 and rewrites it to 3, so together with the
            ' Label profile every order gets printed once.
            Form.TextBoxReportSearch.Text = "0"
            Form.TextBoxReportReplace.Text = "3"
            Form.ButtonSave.PerformClick()
            Form.ButtonDesign.PerformClick()
            Assert.True(Form.Timer1.Enabled)

            ' Shortening the countdown to two seconds makes the timer fire between the two
            ' 1.5-second waits; at the first check nothing has been printed yet.
            Form.Minuten = 0
            Form.Sekunden = 2
            Dialoge.Warte(1500)
            Assert.Equal("1 min", Form.Label21.Text)
            Assert.Empty(Druckdatei(1))
            Dialoge.Warte(1500)

            ' After the run the countdown restarts at the configured 7 minutes, the timer stays
            ' enabled, and each profile has written its own Database<n>.txt, leaving statuses 2,
            ' 2, 3.
            Assert.Equal("7 min", Form.Label21.Text)
            Assert.True(Form.Timer1.Enabled)
            Assert.Equal(2, Druckdatei(1).Count(Function(Zeile) Zeile.StartsWith("[Label")))
            Assert.Contains("Position.Artikel=Dübel", Druckdatei(2))
            Assert.Equal({2L, 2L, 3L}, Status().Select(Function(Wert) CLng(Wert)))
            Assert.Empty(Boxen.Meldungen)
        End Using
    End Sub

End Class
