' Keeps numbered print profiles in mysystem.ini beside the program and prints label or list
' layouts for them through one ListLabel object. Each profile is a section DatabaseN holding
' connection data, tables, a watched field and its values. Form1_Load reads the licence and
' settings, builds the Databases menu from the sections and may start the countdown. Loading a
' profile fills the form, connects, and lists its tables and fields; ButtonSave writes the profile
' back. ButtonPrint, or the timer through SyncMyDataBases, calls PrintDataBaseValues, which reads
' the profile from the ini rather than from the form.
Imports System
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.SqlServer
Imports combit.ListLabel24
Imports System.Globalization.CultureInfo
Imports System.Drawing.Printing
Imports System.Data.SqlTypes
Imports System.Threading.Thread


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One instance serves both designing and printing; every use clears DataSource, Variables and
    ''' Fields first, so data from an earlier profile or key does not remain.
    ''' </summary>
    Private WithEvents LL As combit.ListLabel24.ListLabel

    ''' <summary>
    ''' Entry point: visual styles must be enabled before the first form is created for them to take
    ''' effect.
    ''' </summary>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain())
    End Sub

    ''' <summary>
    ''' Walks Database1, Database2 and so on, and stops at the first section without a Titel, so
    ''' with titles in 1, 2 and 4 only two items appear. Item order equals profile number, which
    ''' DatabaseMenuItem_Click relies on.
    ''' </summary>
    Private Sub Create_DataBase_Menu()

        Dim mValue As String = ""
        Dim i As Integer = 1

        mValue = Get_InI("Database" & i, "Titel")

        While mValue <> ""

            AddMenu(mValue)

            i = i + 1
            mValue = Get_InI("Database" & i, "Titel")

        End While

    End Sub

    Private Sub AddMenu(ByVal MyValue As String)

        Dim subItem As New ToolStripMenuItem
        subItem.Text = MyValue
        ' Every item shares one handler, which tells the items apart by position, not by text.
        AddHandler subItem.Click, AddressOf DatabaseMenuItem_Click
        DatabasesToolStripMenuItem.DropDownItems.Add(subItem)

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A running print must finish first, because PrintDataBaseValues resets Running only at
        ' its end.
        If Running Then
            MsgBox("Verarbeitung läuft, Programm kann nicht beendet werden", vbCritical, PKtName)
            e.Cancel = True
        End If

        ' Stores the connection currently in the form under Settings, which Form1_Load reads back
        ' at the next start; this runs even when the close was cancelled above.
        Write_INI("Settings", "Server", TextBoxSQL1.Text)
        Write_INI("Settings", "Port", TextBoxSQL2.Text)
        Write_INI("Settings", "Datenbank", TextBoxSQL3.Text)
        Write_INI("Settings", "Benutzername", TextBoxSQL4.Text)
        ' The password is written through TestEncoding and read back through TestDecoding in
        ' Form1_Load.
        Write_INI("Settings", "Passwort", TestEncoding(TextBoxSQL5.Text))

        If CheckBox1.Checked Then
            Write_INI("Settings", "Direkt", "1")
        Else
            Write_INI("Settings", "Direkt", "0")
        End If

        ' Saved under a section named after the form; Form1_Load restores the position only when
        ' Left is present.
        Write_INI(Me.Name, "Left", Me.Location.X)
        Write_INI(Me.Name, "Top", Me.Location.Y)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim SerNum As String = ""
        Dim StartPath As String = ""

        VerSchlüsslePasswörter = True

        PKtName = "PowerAppPrinter"
        Me.Text = PKtName
        ' The serial check uses a phrase built from the C: drive's serial, so a serial number
        ' validates only where that phrase matches; the Anfordern menu item shows HDDSerial for
        ' this purpose.
        HDDSerial = GetDriveSerialNumber("c:")
        secretPhase = "PAP-" & HDDSerial
        StartPath = Application.StartupPath

        ' All three ini names point at the same mysystem.ini in the program folder.
        IniFileNameUser = AddBackslash(StartPath, "\") & "mysystem.ini"
        IniFileName = AddBackslash(StartPath, "\") & "mysystem.ini"
        MasterIniFileName = AddBackslash(StartPath, "\") & "mysystem.ini"

        Dim tr As Object = TestDecoding("F70/13UdHXE8otKKhr7By8/8vITcIL4vvrCEAgkv6Qs=")

        ' The serial is kept in a section named after PKtName; a valid one disables both serial
        ' menu items, as SeriennummerEingeben also does.
        SerNum = Get_InI(PKtName, "Seriennummer", "")

        Dim Validate As New SKGL.Validate
        Validate.secretPhase = secretPhase
        Validate.Key = SerNum
        If Validate.IsValid Then
            Trial = False
            Me.Text = PKtName
            ToolStripStatusLabel1.Text = SerNum

            SeriennummerAnfordernToolStripMenuItem.Enabled = False
            SeriennummerEingebenToolStripMenuItem.Enabled = False

        Else

            Me.Text = Me.Text & " (Trial)"
            Trial = True
            ' In trial mode the timer button and its labels are hidden, so the countdown cannot be
            ' toggled from the form.
            ButtonTimer.Visible = False
            Label20.Visible = False
            Label21.Visible = False
            ToolStripStatusLabel1.Text = "Unregistriert"

        End If

        ToolStripStatusLabel1.Width = 1000

        ' Status label 5 takes the rest of the strip: a strip 1300 wide gives it 1300 - 1000 - 20
        ' = 280.
        ToolStripStatusLabel5.Width = StatusStrip1.Width - ToolStripStatusLabel1.Width - 20
        ToolStripStatusLabel5.Text = StartPath

        ' With no saved Left the form is centred; otherwise the Left and Top written by
        ' FormClosing position it.
        If Get_InI(Me.Name, "Left") = "" Then
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Else

            Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Me.Location = New System.Drawing.Point(CInt(Get_InI(Me.Name, "Left")), CInt(Get_InI(Me.Name, "Top")))

        End If

        ' Only SQL-Server is listed, so SelectedIndex 0 later picks the SQL branch of each Select
        ' Case.
        cmbConnection.Items.Add("SQL-Server")
        ComboBoxDruckType.Items.Add("Label")
        ComboBoxDruckType.Items.Add("Report")
        ComboBoxDruckType.SelectedIndex = 0


        Create_DataBase_Menu()

        CommandLineParameter()

        If Get_InI("Settings", "Typ") = "" Then
            Write_INI("Settings", "Typ", "0")
        End If

        If Get_InI("Settings", "Minimized") = "" Then
            Write_INI("Settings", "Minimized", "0")
        End If

        If Get_InI("Settings", "StarteTimer") = "" Then
            Write_INI("Settings", "StarteTimer", "0")
        End If

        If Get_InI("Settings", "InterVal") = "" Then
            Write_INI("Settings", "InterVal", "15")
        End If

        ' Val turns the text into a number and CInt rounds it; anything under 5, such as 3, or
        ' non-numeric text read as 0, becomes 5 and is written back.
        MyInterVal = CInt(Val(Get_InI("Settings", "InterVal", "90")))
        If MyInterVal < 5 Then
            MyInterVal = 5
            Write_INI("Settings", "InterVal", "5")
        End If

        ' When started minimized, the form leaves the taskbar and hides; a double-click on
        ' NotifyIcon2 brings it back.
        If StartMinimized Or Get_InI("Settings", "Minimized", "0") = "1" Then
            Me.WindowState = FormWindowState.Minimized
            Me.ShowInTaskbar = False
            Me.Hide()
        Else
            Me.Show()
        End If

        Application.DoEvents()

        Application.DoEvents()

        cmbConnection.SelectedIndex = 0

        Application.DoEvents()

        Application.DoEvents()

        TextBoxSQL1.Text = Get_InI("Settings", "Server")
        TextBoxSQL2.Text = Get_InI("Settings", "Port", "1433")
        TextBoxSQL3.Text = Get_InI("Settings", "Datenbank")
        TextBoxSQL4.Text = Get_InI("Settings", "Benutzername")
        ' The saved password is decoded back into the text box, and MyDataBaseConnection uses this
        ' text as it is.
        TextBoxSQL5.Text = TestDecoding(Get_InI("Settings", "Passwort"))

        If CLng(Val(Get_InI("Settings", "Direkt"))) = 1 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        ' Comes after MyInterVal is set above, since StartmyTimer starts the countdown from it.
        If StartTimerOnStart Or Get_InI("Settings", "StarteTimer", "0") = "1" Then
            StartmyTimer(True)

        End If

        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        ' Button1, the data-bound design, is offered only while a debugger is attached.
        If Debugger.IsAttached Then
            Button1.Visible = True
        Else
            Button1.Visible = False
        End If


        URLErreichbar("www.google.de")


    End Sub

    ''' <summary>
    ''' Prints every profile in ini order, with Automatik so no message box stops the timer run;
    ''' like the menu, it stops at the first section without a Titel.
    ''' </summary>
    Private Sub SyncMyDataBases()

        Dim I As Integer = 1
        Dim mValue As String = ""

        mValue = Get_InI("Database" & I, "Titel")

        While mValue <> ""

            ' DoEvents keeps the form responsive between profiles, which also lets the timer
            ' button be clicked while the round is still running.
            Application.DoEvents()

            PrintDataBaseValues(I, True)

            I = I + 1
            mValue = Get_InI("Database" & I, "Titel")

            Application.DoEvents()
            Application.DoEvents()

        End While

    End Sub

    ''' <summary>
    ''' Builds the connection from the form and tests it, then fills the table lists; on success it
    ''' locks the connection type and the Connect button and enables Save.
    ''' </summary>
    Private Sub ConnectNewDataBase()

        Dim lokString As String = ""
        Dim c As Boolean = False

        If cmbConnection.Text = "" Then
            MsgBox("Bitte Verbindungsart angeben")
            Exit Sub
        End If

        lokString = MyDataBaseConnection(cmbConnection.SelectedIndex)

        If lokString = "" Then
            MsgBox("Bitte gültige Daten abgeben")
            Exit Sub
        End If

        ' Save is re-enabled only when both the test and the table listing succeed, so a failed
        ' attempt leaves nothing to save.
        ButtonSave.Enabled = False

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        '###################################################################################################
        '------------------------->   CONNECTION TESTEN

        Select Case cmbConnection.SelectedIndex

            Case 0 ' SQL
                c = TestConnection(lokString)
            Case 1 ' ODBC
                c = TestConnectionODBC(lokString)
            Case Else ' Access
                c = TestConnection(lokString)

        End Select


        '###################################################################################################

        If c Then

            '------------------------->   LISTE DER TABELLEN

            Select Case cmbConnection.SelectedIndex
                Case 0 ' SQL
                    c = List_Schemas(ComboBoxMasterTabelle, lokString)
                    ' Slave tables are needed only for the Report type, whose list prints slave
                    ' rows for each master key.
                    If ComboBoxDruckType.SelectedIndex = 1 Then
                        c = List_Schemas(ComboBoxSlaveTabelle, lokString)
                    End If
                Case 1 ' ODBC
                    If RadioButtonConnect.Checked Then ' Für eine Verbindung
                        c = List_TablesODBC(ComboBoxMasterTabelle, lokString)
                        If ComboBoxDruckType.SelectedIndex = 1 Then
                            c = List_TablesODBC(ComboBoxSlaveTabelle, lokString)
                        End If
                    Else
                        c = List_ViewsODBC(ComboBoxMasterTabelle, lokString)
                        If ComboBoxDruckType.SelectedIndex = 1 Then
                            c = List_ViewsODBC(ComboBoxSlaveTabelle, lokString)
                        End If
                    End If

                Case 2 ' Access
                    c = List_AccessTables(ComboBoxMasterTabelle, lokString)
                    If ComboBoxDruckType.SelectedIndex = 1 Then
                        c = List_AccessTables(ComboBoxSlaveTabelle, lokString)
                    End If

            End Select

            '###################################################################################################


            If c Then


                '------------------------->   MENÜINHALTE INITIALISIEREN

                ButtonConnect.Enabled = False

                ' Setting index 0 raises SelectedIndexChanged, but that handler ignores index 0,
                ' so no fields are listed until a real table is chosen.
                If ComboBoxMasterTabelle.Items.Count > 0 Then
                    ComboBoxMasterTabelle.SelectedIndex = 0
                End If

                If ComboBoxDruckType.SelectedIndex = 1 Then

                    If ComboBoxSlaveTabelle.Items.Count > 0 Then
                        ComboBoxSlaveTabelle.SelectedIndex = 0
                    End If

                End If

                ButtonSave.Enabled = True
                cmbConnection.Enabled = False

            End If

        End If

        ' Reached after both success and failure; the two early exits above return before the wait
        ' cursor is set.
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' CheckBox1 ticked passes False to CreateConnectionSQL. An index other than 0 to 2 returns
    ''' "", which ConnectNewDataBase rejects.
    ''' </summary>
    Private Function MyDataBaseConnection(ByVal MyValue As Integer) As String

        Dim mReturn As String = ""

        Select Case MyValue

            Case 0 ' SQL
                ' The argument order is server, database, port, user, password, so TextBoxSQL3
                ' (Datenbank) comes before TextBoxSQL2 (Port).
                mReturn = CreateConnectionSQL(TextBoxSQL1.Text, TextBoxSQL3.Text, TextBoxSQL2.Text, TextBoxSQL4.Text, TextBoxSQL5.Text, Not CheckBox1.Checked)
            Case 1 ' ODBC
                mReturn = CreateConnectionODBC(TextBoxODBC1.Text, TextBoxODBC2.Text, TextBoxODBC3.Text)
            Case 2 ' Access
                mReturn = CreateConnectionAccess(Label22.Text, TextBoxAccess1.Text)

        End Select

        Return mReturn

    End Function


    ''' <summary>
    ''' Empties the lists and the profile number but keeps the connection text boxes, so a following
    ''' Save stores a new profile with the same connection data.
    ''' </summary>
    Private Sub NewItem()


        cmbConnection.Enabled = True

        ComboBoxReportSearch.Items.Clear()
        ComboBoxMasterTabelle.Items.Clear()
        ComboBoxSlaveTabelle.Items.Clear()
        ComboBoxReportMaster.Items.Clear()
        ComboBoxReportSlave.Items.Clear()
        ComboBoxLabelSearch.Items.Clear()

        lblDataBaseNumer.Text = ""

        ButtonConnect.Enabled = True
        ButtonSave.Enabled = False

    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinstellungenToolStripMenuItem.Click
        Using Einstellungen As New frmDatabase
            Einstellungen.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the value the serial number is made for, so that the user can pass it on.
    ''' </summary>
    Private Sub SeriennummerAnfordernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeriennummerAnfordernToolStripMenuItem.Click
        ' The InputBox only displays the value for copying; whatever it returns is ignored.
        InputBox("Bitte diesen Wert für die Seriennummer angeben:", PKtName, HDDSerial)
    End Sub

    Private Sub SeriennummerEingebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeriennummerEingebenToolStripMenuItem.Click

        Dim SerNum As String = InputBox("Seriennummer:", PKtName)
        ' Cancel also returns an empty string, so it ends here without a message.
        If SerNum = "" Then Exit Sub

        Dim Validate As New SKGL.Validate
        Validate.secretPhase = secretPhase
        Validate.Key = SerNum
        If Validate.IsValid Then
            ' Stored under the PKtName section, where Form1_Load checks it at the next start.
            Write_INI(PKtName, "Seriennummer", SerNum)
            Trial = False
            Me.Text = PKtName
            ToolStripStatusLabel1.Text = SerNum
            SeriennummerAnfordernToolStripMenuItem.Enabled = False
            SeriennummerEingebenToolStripMenuItem.Enabled = False
        Else
            MsgBox("Die Seriennummer ist ungültig", vbCritical, PKtName)
        End If

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        MsgBox(PKtName & " Version " & My.Application.Info.Version.ToString, vbInformation, PKtName)
    End Sub

    Private Sub NotifyIcon2_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon2.DoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub

    ''' <summary>
    ''' True counts down MyInterVal minutes to the next SyncMyDataBases; False stops the countdown.
    ''' </summary>
    Private Sub StartmyTimer(ByVal Starten As Boolean)

        If Starten Then
            TimerStartet = True
            ' Each start counts the full interval again, e.g. MyInterVal 15 gives 15 min 0 s;
            ' stopping keeps the remaining time only until the next start.
            Minuten = MyInterVal
            Sekunden = 0
            Label21.Text = Minuten & " min"
            Timer1.Start()
            ButtonTimer.Text = "Stoppe Timer"
        Else
            Timer1.Stop()
            TimerStartet = False
            ButtonTimer.Text = "Starte Timer"
        End If

    End Sub

    Private Sub ButtonTimer_Click(sender As Object, e As EventArgs) Handles ButtonTimer.Click
        StartmyTimer(Not TimerStartet)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' From 15 min 0 s the first tick gives 14 min 59 s; Minuten falls only once Sekunden is 0.
        If Sekunden > 0 Then
            Sekunden = Sekunden - 1
        ElseIf Minuten > 0 Then
            Minuten = Minuten - 1
            Sekunden = 59
        End If

        ' The label shows the minutes begun, e.g. 14 min 30 s as "15 min".
        Label21.Text = Minuten + If(Sekunden > 0, 1, 0) & " min"

        If Minuten = 0 And Sekunden = 0 Then
            ' The countdown waits while the profiles print, so that a tick does not start them again.
            Timer1.Stop()
            ' A print already under way, such as one from ButtonPrint, makes this round skip, and
            ' the countdown starts over.
            If Not Running Then SyncMyDataBases()
            ' If the user stopped the timer during the sync, TimerStartet is False and the timer
            ' stays stopped.
            If TimerStartet Then StartmyTimer(True)
        End If

    End Sub

    Private Sub ButtonConnect_Click(sender As Object, e As EventArgs) Handles ButtonConnect.Click
        ConnectNewDataBase()
    End Sub

    ''' <summary>
    ''' The two settings boxes lie on one another: the print type decides which one is seen.
    ''' </summary>
    Private Sub ComboBoxDruckType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDruckType.SelectedIndexChanged
        ' With no selection, index -1, both groups are hidden.
        GroupBoxLabel.Visible = (ComboBoxDruckType.SelectedIndex = 0)
        GroupBoxReport.Visible = (ComboBoxDruckType.SelectedIndex = 1)
    End Sub

    Private Sub ComboBoxMasterTabelle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxMasterTabelle.SelectedIndexChanged

        ' Index 0 is "Bitte wählen".
        If ComboBoxMasterTabelle.SelectedIndex < 1 Then Exit Sub

        ' The connection string is rebuilt from the current form fields on each change.
        Dim lokString As String = MyDataBaseConnection(cmbConnection.SelectedIndex)
        ' The same column list goes to the label and report combos alike, whatever the print type.
        List_Felder(ComboBoxLabelIDField, lokString, ComboBoxMasterTabelle.Text)
        List_Felder(ComboBoxLabelSearch, lokString, ComboBoxMasterTabelle.Text)
        List_Felder(ComboBoxReportSearch, lokString, ComboBoxMasterTabelle.Text)
        List_Felder(ComboBoxReportMaster, lokString, ComboBoxMasterTabelle.Text)

    End Sub

    Private Sub ComboBoxSlaveTabelle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSlaveTabelle.SelectedIndexChanged
        ' Only the report's slave field combo depends on the slave table; index 0 is ignored here
        ' as it is for the master.
        If ComboBoxSlaveTabelle.SelectedIndex < 1 Then Exit Sub
        List_Felder(ComboBoxReportSlave, MyDataBaseConnection(cmbConnection.SelectedIndex), ComboBoxSlaveTabelle.Text)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then Label22.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        NewItem()
    End Sub

    ''' <summary>
    ''' Saves the form as section "Database" & N: N is the loaded profile, or else the first number
    ''' without a Titel.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

        ' The walk over the profiles stops at the first empty Titel.
        If TextBoxSQL6.Text = "" Then
            MsgBox("Bitte einen Titel angeben", vbExclamation, PKtName)
            Exit Sub
        End If

        ' Val of an empty label is 0, so an unsaved profile gets the first free number: with
        ' titles in Database1 and Database2 it becomes 3.
        Dim Nummer As Integer = CInt(Val(lblDataBaseNumer.Text))
        If Nummer = 0 Then
            Nummer = 1
            While Get_InI("Database" & Nummer, "Titel") <> ""
                Nummer = Nummer + 1
            End While
        End If

        Dim Section As String = "Database" & Nummer
        ' The print type decides which group's search field and values are saved; both groups
        ' share the keys Feld, Wert and WertNachDruck.
        Dim Report As Boolean = (ComboBoxDruckType.SelectedIndex = 1)

        Write_INI(Section, "Titel", TextBoxSQL6.Text)
        Write_INI(Section, "Server", TextBoxSQL1.Text)
        Write_INI(Section, "Port", TextBoxSQL2.Text)
        Write_INI(Section, "Datenbank", TextBoxSQL3.Text)
        Write_INI(Section, "Benutzername", TextBoxSQL4.Text)
        Write_INI(Section, "Passwort", TestEncoding(TextBoxSQL5.Text))
        Write_INI(Section, "Direkt", If(CheckBox1.Checked, "1", "0"))
        ' The combo text Label or Report is stored; PrintDataBaseValues compares it with Report,
        ' and DatabaseMenuItem_Click selects it by text.
        Write_INI(Section, "DruckTyp", ComboBoxDruckType.Text)
        Write_INI(Section, "MasterTabelle", ComboBoxMasterTabelle.Text)
        ' The slave table is written for Label profiles too; PrintDataBaseValues ignores it unless
        ' the type is Report.
        Write_INI(Section, "SlaveTabelle", ComboBoxSlaveTabelle.Text)
        If Report Then
            Write_INI(Section, "MasterFeld", ComboBoxReportMaster.Text)
            Write_INI(Section, "SlaveFeld", ComboBoxReportSlave.Text)
        Else
            Write_INI(Section, "IDFeld", ComboBoxLabelIDField.Text)
        End If
        Write_INI(Section, "Feld", If(Report, ComboBoxReportSearch, ComboBoxLabelSearch).Text)
        Write_INI(Section, "Wert", If(Report, TextBoxReportSearch, TextBoxLabelSearch).Text)
        Write_INI(Section, "WertNachDruck", If(Report, TextBoxReportReplace, TextBoxLabelReplace).Text)

        ' Keeping the number makes the next save overwrite this section, and rebuilding the menu
        ' makes a new or renamed title appear.
        lblDataBaseNumer.Text = Nummer
        DatabasesToolStripMenuItem.DropDownItems.Clear()
        Create_DataBase_Menu()

    End Sub

    ''' <summary>
    ''' An item of the Databases menu loads the profile of its place, from 1.
    ''' </summary>
    Private Sub DatabaseMenuItem_Click(sender As Object, e As EventArgs)

        ' IndexOf counts from 0 and sections from 1, so the third item loads Database3; this holds
        ' while the menu contains only the items Create_DataBase_Menu adds.
        Dim Nummer As Integer = DatabasesToolStripMenuItem.DropDownItems.IndexOf(sender) + 1
        Dim Section As String = "Database" & Nummer

        ' Clears the lists and the number first, so nothing from the last profile remains.
        NewItem()
        TextBoxSQL6.Text = Get_InI(Section, "Titel")
        TextBoxSQL1.Text = Get_InI(Section, "Server")
        TextBoxSQL2.Text = Get_InI(Section, "Port")
        TextBoxSQL3.Text = Get_InI(Section, "Datenbank")
        TextBoxSQL4.Text = Get_InI(Section, "Benutzername")
        TextBoxSQL5.Text = TestDecoding(Get_InI(Section, "Passwort"))
        CheckBox1.Checked = (Get_InI(Section, "Direkt") = "1")
        ' Set before connecting, since ConnectNewDataBase fills the slave list only when Report is
        ' selected.
        ComboBoxDruckType.SelectedItem = Get_InI(Section, "DruckTyp")

        ' Connecting must come before the table selections: it fills the table combos, and
        ' choosing a master table then lists the fields that the next lines select.
        ConnectNewDataBase()

        Dim Report As Boolean = (ComboBoxDruckType.SelectedIndex = 1)
        Dim Feld As ComboBox = If(Report, ComboBoxReportSearch, ComboBoxLabelSearch)
        Dim Wert As TextBox = If(Report, TextBoxReportSearch, TextBoxLabelSearch)
        Dim WertNachDruck As TextBox = If(Report, TextBoxReportReplace, TextBoxLabelReplace)

        ComboBoxMasterTabelle.SelectedItem = Get_InI(Section, "MasterTabelle")
        ComboBoxSlaveTabelle.SelectedItem = Get_InI(Section, "SlaveTabelle")
        ComboBoxReportMaster.SelectedItem = Get_InI(Section, "MasterFeld")
        ComboBoxReportSlave.SelectedItem = Get_InI(Section, "SlaveFeld")
        ComboBoxLabelIDField.SelectedItem = Get_InI(Section, "IDFeld")
        Feld.SelectedItem = Get_InI(Section, "Feld")
        Wert.Text = Get_InI(Section, "Wert")
        WertNachDruck.Text = Get_InI(Section, "WertNachDruck")

        ' Set last because NewItem cleared it; from now on Save, Design and Print use this
        ' section.
        lblDataBaseNumer.Text = Nummer

    End Sub

    ''' <summary>
    ''' The number of the loaded profile; without one the user is asked to save first and 0 comes
    ''' back.
    ''' </summary>
    Private Function GeladenesProfil() As Integer
        If lblDataBaseNumer.Text = "" Then MsgBox("Bitte das Profil zuerst speichern", vbExclamation, PKtName)
        Return CInt(Val(lblDataBaseNumer.Text))
    End Function

    ''' <summary>
    ''' The layout of profile Nummer in the program's folder: a list project for Report, else a
    ''' label project.
    ''' </summary>
    Private Function LayoutDatei(ByVal Nummer As Integer, ByVal Report As Boolean) As String
        ' Profile 3 as a report gives Database3.lst in the program folder; as a label it gives
        ' Database3.lbl.
        Return AddBackslash(Application.StartupPath, "\") & "Database" & Nummer & If(Report, ".lst", ".lbl")
    End Function

    Private Sub ButtonDesign_Click(sender As Object, e As EventArgs) Handles ButtonDesign.Click

        Dim Nummer As Integer = GeladenesProfil()
        If Nummer = 0 Then Exit Sub

        Dim lokString As String = MyDataBaseConnection(cmbConnection.SelectedIndex)
        Dim Report As Boolean = (ComboBoxDruckType.SelectedIndex = 1)

        LL.DataSource = Nothing
        LL.Variables.Clear()
        LL.Fields.Clear()
        ' The master table's columns become variables; for Report, the slave table's columns
        ' become list fields.
        Create_LL_Variables(LL, lokString, ComboBoxMasterTabelle.Text)
        If Report Then Create_LL_Fields(LL, lokString, ComboBoxSlaveTabelle.Text)
        LL.Design(If(Report, LlProject.List, LlProject.Label), LayoutDatei(Nummer, Report))

    End Sub

    ''' <summary>
    ''' The same design through data binding: the columns come from the 1. Tabelle's command.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim Nummer As Integer = GeladenesProfil()
        If Nummer = 0 Then Exit Sub

        Dim Report As Boolean = (ComboBoxDruckType.SelectedIndex = 1)

        LL.Variables.Clear()
        LL.Fields.Clear()
        LL.DataSource = CreateDbCommandSetDataProvider(ComboBoxMasterTabelle.Text, "", "", MyDataBaseConnection(cmbConnection.SelectedIndex))
        LL.Design(If(Report, LlProject.List, LlProject.Label), LayoutDatei(Nummer, Report))

    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        Dim Nummer As Integer = GeladenesProfil()
        If Nummer > 0 Then PrintDataBaseValues(Nummer, False)
    End Sub

    ''' <summary>
    ''' Prints each record of profile Nummer whose watched field holds the searched value, and after
    ''' each print sets that field to the value after print. Automatik (the timer) opens no dialog.
    ''' </summary>
    Private Sub PrintDataBaseValues(ByVal Nummer As Integer, ByVal Automatik As Boolean)

        Dim Section As String = "Database" & Nummer
        ' The profile is read from the ini, not from the form, so unsaved changes are not used.
        Dim Report As Boolean = (Get_InI(Section, "DruckTyp") = "Report")
        Dim MasterTabelle As String = Get_InI(Section, "MasterTabelle")
        Dim SlaveTabelle As String = If(Report, Get_InI(Section, "SlaveTabelle"), "")
        ' The key is MasterFeld for a report and IDFeld for a label; SlaveFeld matters only for
        ' Report.
        Dim KeyFeld As String = Get_InI(Section, If(Report, "MasterFeld", "IDFeld"))
        Dim SlaveFeld As String = Get_InI(Section, "SlaveFeld")
        Dim Feld As String = Get_InI(Section, "Feld")
        ' Always an SQL Server connection string built from the saved values; Direkt 1 passes
        ' False, as a ticked CheckBox1 does in MyDataBaseConnection.
        Dim lokString As String = CreateConnectionSQL(Get_InI(Section, "Server"), Get_InI(Section, "Datenbank"), Get_InI(Section, "Port"),
                                                       Get_InI(Section, "Benutzername"), TestDecoding(Get_InI(Section, "Passwort")), Get_InI(Section, "Direkt") <> "1")
        Dim FieldTyp As String = ""
        Dim Keys As New List(Of String)

        ' Set before the Try and cleared in Finally, so an error still frees closing and the
        ' timer.
        Running = True

        Try
            Dim cnn As New OleDbConnection(lokString)
            ' TOP 1 serves only to learn the watched field's column type; no row needs to exist.
            Dim cmd As New OleDbCommand("SELECT TOP 1 [" & Feld & "] FROM [" & MasterTabelle & "]", cnn)
            cnn.Open()

            ' The watched field's type in the words of the Create_*SQL_String builders.
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            ' Other .NET types, such as Int32 or Boolean, fall to int.
            Select Case reader.GetFieldType(0).Name
                Case "String"
                    FieldTyp = "varchar"
                Case "Double", "Decimal"
                    FieldTyp = "double"
                Case "DateTime"
                    FieldTyp = "datetime"
                Case Else
                    FieldTyp = "int"
            End Select
            reader.Close()

            cmd.CommandText = Create_DistinctSQL_String(FieldTyp, MasterTabelle, SlaveTabelle, KeyFeld, SlaveFeld, Feld, Get_InI(Section, "Wert"))
            reader = cmd.ExecuteReader()
            Do While reader.Read
                ' String keys become quoted literals after SQLExpr, and other types use ToString,
                ' so 42 stays 42 and the builders can place either directly into SQL.
                If reader.GetFieldType(0) Is GetType(String) Then
                    Keys.Add("'" & SQLExpr(reader.Item(0)) & "'")
                Else
                    Keys.Add(reader.Item(0).ToString)
                End If
            Loop
            reader.Close()
            cnn.Close()

            If Keys.Count = 0 And Not Automatik Then MsgBox("Keine Datensätze zum Drucken gefunden", vbInformation, PKtName)

            For Each Key As String In Keys
                ' Cleared for each key, so the next print sees only that key's master row and
                ' slave rows.
                LL.DataSource = Nothing
                LL.Variables.Clear()
                LL.Fields.Clear()
                Print_LL_Variables(LL, lokString, MasterTabelle, Create_Select_String(MasterTabelle, KeyFeld, Key))
                If Report Then Print_LL_Fields(LL, lokString, SlaveTabelle, Create_Select_String(SlaveTabelle, SlaveFeld, Key))
                LL.Print(If(Report, LlProject.List, LlProject.Label), LayoutDatei(Nummer, Report))
                ' Reached only after a print that did not fail.
                DatenSatzUpdate(Create_UpdateSQL_String(FieldTyp, MasterTabelle, KeyFeld, Key, Feld, Get_InI(Section, "WertNachDruck")), lokString)
            Next

        Catch ex As Exception
            ' Under the timer the error is dropped, so SyncMyDataBases goes on to the next
            ' profile; the remaining keys of this profile are not printed.
            If Not Automatik Then MsgBox(ex.Message, vbCritical, PKtName)
        Finally
            Running = False
        End Try

    End Sub

End Class
