Imports PowerAppPrinter.mdlMain

''' <summary>
''' Checks how a print profile is saved as a numbered Database&lt;n&gt; section of the settings
''' file, listed in the Databases menu by its title, and loaded back into the form. Saving gives a
''' new profile the next number, while a loaded profile keeps its number when it is saved again.
''' Menue turns the menu entries into a list of titles for comparison.
''' </summary>
Public Class ProfileTests

    Private Shared Function Menue(ByVal Form As PowerAppPrinter.frmMain) As IEnumerable(Of String)
        ' ToList takes a snapshot, so later rebuilds of the menu don't change a result that has
        ' already been captured.
        Return Form.DatabasesToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList()
    End Function

    <Fact>
    Public Sub Speichern_SchreibtDasProfilUndDasMenueLaedtEsWieder()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            Form.ButtonSave.PerformClick()

            Assert.Equal("1", Form.lblDataBaseNumer.Text)
            Assert.Equal({"Etiketten"}, Menue(Form))
            Assert.Equal("Lager", Get_InI("Database1", "Datenbank"))
            Assert.Equal("Auftrag", Get_InI("Database1", "MasterTabelle"))
            Assert.Equal("ID", Get_InI("Database1", "IDFeld"))
            Assert.Equal("Status", Get_InI("Database1", "Feld"))
            ' The password is written in encoded form, not as typed, and it is decoded again when
            ' the profile is loaded.
            Assert.NotEqual("geheim", Get_InI("Database1", "Passwort"))

            Form.Close()
            ' A fresh start rebuilds the menu from the file, so clicking its first entry shows
            ' that the profile survives the round trip.
            Form = Dialoge.Starte()
            Form.DatabasesToolStripMenuItem.DropDownItems(0).PerformClick()

            Assert.Equal("1", Form.lblDataBaseNumer.Text)
            Assert.Equal("Etiketten", Form.TextBoxSQL6.Text)
            Assert.Equal("geheim", Form.TextBoxSQL5.Text)
            Assert.Equal("Label", Form.ComboBoxDruckType.Text)
            Assert.Equal("Auftrag", Form.ComboBoxMasterTabelle.Text)
            Assert.Equal(5, Form.ComboBoxLabelIDField.Items.Count)
            Assert.Equal("ID", Form.ComboBoxLabelIDField.Text)
            Assert.Equal("Status", Form.ComboBoxLabelSearch.Text)
            Assert.Equal("1", Form.TextBoxLabelSearch.Text)
            Assert.Equal("2", Form.TextBoxLabelReplace.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZweitesProfil_WirdDatabase2UndGeladenesBleibtBeiSeinerNummer()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            Form.ButtonSave.PerformClick()

            ' Neu clears the table list and the number, so the next save creates a new section
            ' instead of overwriting Database1.
            Form.NeuToolStripMenuItem.PerformClick()
            Assert.Empty(Form.ComboBoxMasterTabelle.Items)
            Assert.Equal("", Form.lblDataBaseNumer.Text)
            Form.Close()

            Form = Dialoge.Profil("Report")
            Form.TextBoxSQL6.Text = "Berichte"
            Form.ButtonSave.PerformClick()

            Assert.Equal({"Etiketten", "Berichte"}, Menue(Form))
            Assert.Equal("Position", Get_InI("Database2", "SlaveTabelle"))
            Assert.Equal("AuftragID", Get_InI("Database2", "SlaveFeld"))
            Assert.Equal("Etiketten", Get_InI("Database1", "Titel"))
            Assert.Equal("Label", Get_InI("Database1", "DruckTyp"))

            Form.DatabasesToolStripMenuItem.DropDownItems(1).PerformClick()
            Assert.Equal("Report", Form.ComboBoxDruckType.Text)
            Assert.Equal("AuftragID", Form.ComboBoxReportSlave.Text)
            Form.TextBoxReportSearch.Text = "7"
            ' Saving a loaded profile updates Database2 in place: no Database3 appears and the
            ' menu still has two entries.
            Form.ButtonSave.PerformClick()

            Assert.Equal("7", Get_InI("Database2", "Wert"))
            Assert.Equal("", Get_InI("Database3", "Titel"))
            Assert.Equal({"Etiketten", "Berichte"}, Menue(Form))
        End Using
    End Sub

    <Fact>
    Public Sub Speichern_OhneTitel_WirdAbgelehnt()
        Using Boxen As New Dialoge()
            Dim Form = Dialoge.Profil("Label")
            Form.TextBoxSQL6.Text = ""
            ' An empty title is refused before anything is written, so both the file and the menu
            ' stay empty.
            Form.ButtonSave.PerformClick()

            Assert.Equal({"Bitte einen Titel angeben"}, Boxen.Meldungen)
            Assert.Equal("", Get_InI("Database1", "Datenbank"))
            Assert.Empty(Menue(Form))
        End Using
    End Sub

End Class
