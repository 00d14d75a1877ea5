Imports PowerAppPrinter.mdlMain

''' <summary>
''' Covers start-up, shutdown and the settings and serial-number menu entries of the main form.
''' Starting reads the settings file, writes defaults for missing keys, raises the interval to at
''' least 5 and builds the profile menu. Closing writes the settings and the window position back.
''' Passwords are stored encoded and are decoded through TestDecoding on the next start. The Dialoge
''' hooks Bei and Eingabe let a test answer modal dialogs and input prompts.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_ZeigtTrialSchreibtVorgabenUndListetProfileBisZurLuecke()
        ' Sections 1, 2 and 4 exist, and the menu stops at the first gap, so Zwei is the last
        ' entry while Database4 stays untouched in the file.
        Using Boxen As New Dialoge("[Database1]" & vbCrLf & "Titel=Eins" & vbCrLf & "[Database2]" & vbCrLf & "Titel=Zwei" & vbCrLf & "[Database4]" & vbCrLf & "Titel=Vier" & vbCrLf)
            Dim Form = Dialoge.Starte()

            Assert.Equal("PowerAppPrinter (Trial)", Form.Text)
            Assert.Equal("Unregistriert", Form.ToolStripStatusLabel1.Text)
            Assert.False(Form.ButtonTimer.Visible)
            Assert.Equal({"Eins", "Zwei"}, Form.DatabasesToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            ' Missing timer settings are written with the defaults 0 and 15.
            Assert.Equal("0", Get_InI("Settings", "StarteTimer"))
            Assert.Equal("15", Get_InI("Settings", "InterVal"))
            Assert.Equal("Vier", Get_InI("Database4", "Titel"))
        End Using
    End Sub

    <Fact>
    Public Sub Start_HebtZuKleinesIntervallAuf5()
        ' A non-numeric interval ends up as 5, both in MyInterVal and in the file.
        Using Boxen As New Dialoge("[Settings]" & vbCrLf & "InterVal=abc" & vbCrLf)
            Dialoge.Starte()
            Assert.Equal(5, MyInterVal)
            Assert.Equal("5", Get_InI("Settings", "InterVal"))
        End Using
    End Sub

    <Fact>
    Public Sub Beenden_SpeichertEinstellungenUndPositionUndWirdWaehrendRunningAbgelehnt()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Starte()
            Form.TextBoxSQL1.Text = "localhost"
            Form.TextBoxSQL5.Text = "geheim"
            Form.CheckBox1.Checked = True

            ' While Running is set, Beenden only shows a refusal and the form stays open.
            Form.Running = True
            Form.BeendenToolStripMenuItem.PerformClick()
            Assert.Equal({"Verarbeitung läuft, Programm kann nicht beendet werden"}, Boxen.Meldungen)
            Assert.True(Form.Visible)

            Form.Running = False
            Form.BeendenToolStripMenuItem.PerformClick()
            Assert.True(Form.IsDisposed)
            Assert.Equal("localhost", Get_InI("Settings", "Server"))
            ' CheckBox1 is saved as Direkt=1.
            Assert.Equal("1", Get_InI("Settings", "Direkt"))
            Assert.NotEqual("", Get_InI("frmMain", "Left"))
            Assert.NotEqual("", Get_InI("frmMain", "Top"))
            Assert.NotEqual("geheim", Get_InI("Settings", "Passwort"))

            ' The next start reads the password back through TestDecoding.
            Assert.Equal("geheim", Dialoge.Starte().TextBoxSQL5.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Passwort_DasNichtEntschluesseltWerdenKann_GibtLeerenText()
        ' A stored password that fails to decode gives an empty text box, and TestDecoding returns
        ' an empty string for input that isn't Base64.
        Using Boxen As New Dialoge("[Settings]" & vbCrLf & "Pazuuens=R31/79OdPVX6ehUJrv3Oi5/2mMGgKL2nfiLCQmxp5Nc=" & vbCrLf)
            Assert.Equal("", Dialoge.Starte().TextBoxSQL5.Text)
            Assert.Equal("", TestDecoding("kein Base64"))
        End Using
    End Sub

    <Fact>
    Public Sub Einstellungen_OeffnetDenDialog()
        Using Boxen As New Dialoge()
            Dim Geoeffnet As String = ""
            Boxen.Bei = Sub(Dialog)
                            Geoeffnet = Dialog.Text
                            ' Bei receives the dialog as it opens, and clicking its Button1 closes
                            ' it so that the menu click returns.
                            CType(Dialog, PowerAppPrinter.frmDatabase).Button1.PerformClick()
                        End Sub
            Dialoge.Starte().EinstellungenToolStripMenuItem.PerformClick()
            Assert.Equal("PowerAppPrinter-Settings", Geoeffnet)
        End Using
    End Sub

    <Fact>
    Public Sub Einstellungsdialog_SpeichertUndHebtIntervallAuf5()
        Using Boxen As New Dialoge()
            Dialoge.Starte()
            Dim Dialog As New PowerAppPrinter.frmDatabase
            Dialog.Show()
            Dialog.CheckBox2.Checked = True
            Dialog.CheckBox3.Checked = True
            ' 3 is below the minimum, so saving writes 5; CheckBox2 maps to StarteTimer and
            ' CheckBox3 to Minimized.
            Dialog.TextBox.Text = "3"

            Dialog.Button2.PerformClick()
            Assert.Equal({"Einstellungen gespeichert"}, Boxen.Meldungen)
            Assert.Equal("1", Get_InI("Settings", "StarteTimer"))
            Assert.Equal("1", Get_InI("Settings", "Minimized"))
            Assert.Equal("5", Get_InI("Settings", "InterVal"))

            ' Button1 puts the saved interval of 5 into MyInterVal and disposes the dialog.
            Dialog.Button1.PerformClick()
            Assert.Equal(5, MyInterVal)
            Assert.Equal("5", Get_InI("Settings", "InterVal"))
            Assert.True(Dialog.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Seriennummer_WirdVomPrueferAbgelehntUndNichtGespeichert()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Starte()

            Form.SeriennummerEingebenToolStripMenuItem.PerformClick()
            ' Without a preset Eingabe, the menu entry shows no message.
            Assert.Empty(Boxen.Meldungen)

            Boxen.Eingabe = "ABCDE-FGHIJ-KLMNO-PQRST"
            Form.SeriennummerEingebenToolStripMenuItem.PerformClick()
            ' A rejected number is not stored, and the title keeps its Trial suffix.
            Assert.Equal({"Die Seriennummer ist ungültig"}, Boxen.Meldungen)
            Assert.Equal("", Get_InI("PowerAppPrinter", "Seriennummer"))
            Assert.Equal("PowerAppPrinter (Trial)", Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SeriennummerAnfordern_BietetDieLaufwerksnummerAn()
        Using Boxen As New Dialoge()
            Dim Angeboten As String = Nothing
            Boxen.Bei = Sub(Dialog)
                            ' The request dialog holds exactly one text box, filled with
                            ' HDDSerial, and the request phrase becomes PAP- followed by that
                            ' serial.
                            Angeboten = Dialog.Controls.OfType(Of TextBox)().Single().Text
                            CType(Dialog.AcceptButton, Button).PerformClick()
                        End Sub
            Dialoge.Starte().SeriennummerAnfordernToolStripMenuItem.PerformClick()

            Assert.NotEqual("", Angeboten)
            Assert.Equal(HDDSerial, Angeboten)
            Assert.Equal("PAP-" & HDDSerial, secretPhase)
        End Using
    End Sub

End Class
