Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports combit.ListLabel24
Imports System.Timers
Imports System.Management

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeriennummerAnfordernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeriennummerEingebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.lblDataBaseNumer = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonTimer = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dbBox1 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBoxSQL6 = New System.Windows.Forms.TextBox()
        Me.TextBoxSQL3 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxSQL5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxSQL4 = New System.Windows.Forms.TextBox()
        Me.TextBoxSQL2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxSQL1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dbBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxODBC4 = New System.Windows.Forms.TextBox()
        Me.RadioButtonSave = New System.Windows.Forms.RadioButton()
        Me.RadioButtonConnect = New System.Windows.Forms.RadioButton()
        Me.TextBoxODBC5 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBoxODBC3 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxODBC2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBoxODBC1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dbBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBoxAccess2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxAccess1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.NotifyIcon2 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.GroupBoxQuelle = New System.Windows.Forms.GroupBox()
        Me.ComboBoxDruckType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxSlaveTabelle = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxMasterTabelle = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.cmbConnection = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LL = New combit.ListLabel24.ListLabel(Me.components)
        Me.ButtonDesign = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.GroupBoxReport = New System.Windows.Forms.GroupBox()
        Me.ComboBoxReportSlave = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxReportMaster = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxReportSearch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxReportReplace = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxReportSearch = New System.Windows.Forms.ComboBox()
        Me.GroupBoxLabel = New System.Windows.Forms.GroupBox()
        Me.ComboBoxLabelIDField = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBoxLabelSearch = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxLabelReplace = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBoxLabelSearch = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.dbBox1.SuspendLayout()
        Me.dbBox2.SuspendLayout()
        Me.dbBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQuelle.SuspendLayout()
        Me.GroupBoxReport.SuspendLayout()
        Me.GroupBoxLabel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.DatabasesToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(710, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EinstellungenToolStripMenuItem, Me.NeuToolStripMenuItem, Me.SeriennummerAnfordernToolStripMenuItem, Me.SeriennummerEingebenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'SeriennummerAnfordernToolStripMenuItem
        '
        Me.SeriennummerAnfordernToolStripMenuItem.Name = "SeriennummerAnfordernToolStripMenuItem"
        Me.SeriennummerAnfordernToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SeriennummerAnfordernToolStripMenuItem.Text = "Seriennummer Anfordern"
        '
        'SeriennummerEingebenToolStripMenuItem
        '
        Me.SeriennummerEingebenToolStripMenuItem.Name = "SeriennummerEingebenToolStripMenuItem"
        Me.SeriennummerEingebenToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SeriennummerEingebenToolStripMenuItem.Text = "Seriennummer Eingeben"
        '
        'DatabasesToolStripMenuItem
        '
        Me.DatabasesToolStripMenuItem.Name = "DatabasesToolStripMenuItem"
        Me.DatabasesToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.DatabasesToolStripMenuItem.Text = "Databases"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ButtonSave
        '
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Location = New System.Drawing.Point(587, 346)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSave.TabIndex = 24
        Me.ButtonSave.Text = "Speichern"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'lblDataBaseNumer
        '
        Me.lblDataBaseNumer.AutoSize = True
        Me.lblDataBaseNumer.Location = New System.Drawing.Point(10, 297)
        Me.lblDataBaseNumer.Name = "lblDataBaseNumer"
        Me.lblDataBaseNumer.Size = New System.Drawing.Size(0, 13)
        Me.lblDataBaseNumer.TabIndex = 37
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 378)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(710, 22)
        Me.StatusStrip1.TabIndex = 43
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.AutoSize = False
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel5.Text = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ButtonTimer
        '
        Me.ButtonTimer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTimer.Location = New System.Drawing.Point(9, 346)
        Me.ButtonTimer.Name = "ButtonTimer"
        Me.ButtonTimer.Size = New System.Drawing.Size(99, 23)
        Me.ButtonTimer.TabIndex = 44
        Me.ButtonTimer.Text = "Starte Timer"
        Me.ButtonTimer.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(114, 351)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 13)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "nächster Start in"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(204, 351)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "0 min"
        '
        'dbBox1
        '
        Me.dbBox1.Controls.Add(Me.Label18)
        Me.dbBox1.Controls.Add(Me.Label15)
        Me.dbBox1.Controls.Add(Me.CheckBox1)
        Me.dbBox1.Controls.Add(Me.TextBoxSQL6)
        Me.dbBox1.Controls.Add(Me.TextBoxSQL3)
        Me.dbBox1.Controls.Add(Me.Label17)
        Me.dbBox1.Controls.Add(Me.TextBoxSQL5)
        Me.dbBox1.Controls.Add(Me.Label14)
        Me.dbBox1.Controls.Add(Me.TextBoxSQL4)
        Me.dbBox1.Controls.Add(Me.TextBoxSQL2)
        Me.dbBox1.Controls.Add(Me.Label13)
        Me.dbBox1.Controls.Add(Me.TextBoxSQL1)
        Me.dbBox1.Controls.Add(Me.Label12)
        Me.dbBox1.Location = New System.Drawing.Point(344, 96)
        Me.dbBox1.Name = "dbBox1"
        Me.dbBox1.Size = New System.Drawing.Size(360, 154)
        Me.dbBox1.TabIndex = 47
        Me.dbBox1.TabStop = False
        Me.dbBox1.Text = "MSSQL-Server"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "Titel"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 65)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 13)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "Benutzername"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Location = New System.Drawing.Point(90, 109)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(224, 17)
        Me.CheckBox1.TabIndex = 53
        Me.CheckBox1.Text = "integrierte Windowsanmeldung verwenden"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBoxSQL6
        '
        Me.TextBoxSQL6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSQL6.Location = New System.Drawing.Point(89, 129)
        Me.TextBoxSQL6.Name = "TextBoxSQL6"
        Me.TextBoxSQL6.Size = New System.Drawing.Size(263, 20)
        Me.TextBoxSQL6.TabIndex = 51
        '
        'TextBoxSQL3
        '
        Me.TextBoxSQL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSQL3.Location = New System.Drawing.Point(89, 38)
        Me.TextBoxSQL3.Name = "TextBoxSQL3"
        Me.TextBoxSQL3.Size = New System.Drawing.Size(78, 20)
        Me.TextBoxSQL3.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Datenbank"
        '
        'TextBoxSQL5
        '
        Me.TextBoxSQL5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSQL5.Location = New System.Drawing.Point(89, 84)
        Me.TextBoxSQL5.Name = "TextBoxSQL5"
        Me.TextBoxSQL5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxSQL5.Size = New System.Drawing.Size(69, 20)
        Me.TextBoxSQL5.TabIndex = 45
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Passwort"
        '
        'TextBoxSQL4
        '
        Me.TextBoxSQL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSQL4.Location = New System.Drawing.Point(89, 61)
        Me.TextBoxSQL4.Name = "TextBoxSQL4"
        Me.TextBoxSQL4.Size = New System.Drawing.Size(129, 20)
        Me.TextBoxSQL4.TabIndex = 44
        '
        'TextBoxSQL2
        '
        Me.TextBoxSQL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSQL2.Location = New System.Drawing.Point(304, 15)
        Me.TextBoxSQL2.Name = "TextBoxSQL2"
        Me.TextBoxSQL2.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxSQL2.TabIndex = 42
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(272, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Port"
        '
        'TextBoxSQL1
        '
        Me.TextBoxSQL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSQL1.Location = New System.Drawing.Point(89, 15)
        Me.TextBoxSQL1.Name = "TextBoxSQL1"
        Me.TextBoxSQL1.Size = New System.Drawing.Size(129, 20)
        Me.TextBoxSQL1.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Server"
        '
        'dbBox2
        '
        Me.dbBox2.Controls.Add(Me.Label8)
        Me.dbBox2.Controls.Add(Me.TextBoxODBC4)
        Me.dbBox2.Controls.Add(Me.RadioButtonSave)
        Me.dbBox2.Controls.Add(Me.RadioButtonConnect)
        Me.dbBox2.Controls.Add(Me.TextBoxODBC5)
        Me.dbBox2.Controls.Add(Me.Label33)
        Me.dbBox2.Controls.Add(Me.TextBoxODBC3)
        Me.dbBox2.Controls.Add(Me.Label32)
        Me.dbBox2.Controls.Add(Me.TextBoxODBC2)
        Me.dbBox2.Controls.Add(Me.Label31)
        Me.dbBox2.Controls.Add(Me.TextBoxODBC1)
        Me.dbBox2.Controls.Add(Me.Label30)
        Me.dbBox2.Location = New System.Drawing.Point(344, 96)
        Me.dbBox2.Name = "dbBox2"
        Me.dbBox2.Size = New System.Drawing.Size(360, 154)
        Me.dbBox2.TabIndex = 48
        Me.dbBox2.TabStop = False
        Me.dbBox2.Text = "ODBC-Verbindung"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Defaultuser"
        '
        'TextBoxODBC4
        '
        Me.TextBoxODBC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxODBC4.Location = New System.Drawing.Point(89, 87)
        Me.TextBoxODBC4.Name = "TextBoxODBC4"
        Me.TextBoxODBC4.Size = New System.Drawing.Size(131, 20)
        Me.TextBoxODBC4.TabIndex = 21
        Me.TextBoxODBC4.Text = "smsuser"
        '
        'RadioButtonSave
        '
        Me.RadioButtonSave.AutoSize = True
        Me.RadioButtonSave.Checked = True
        Me.RadioButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButtonSave.Location = New System.Drawing.Point(230, 38)
        Me.RadioButtonSave.Name = "RadioButtonSave"
        Me.RadioButtonSave.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonSave.TabIndex = 19
        Me.RadioButtonSave.TabStop = True
        Me.RadioButtonSave.Text = "Views"
        Me.RadioButtonSave.UseVisualStyleBackColor = True
        '
        'RadioButtonConnect
        '
        Me.RadioButtonConnect.AutoSize = True
        Me.RadioButtonConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButtonConnect.Location = New System.Drawing.Point(230, 15)
        Me.RadioButtonConnect.Name = "RadioButtonConnect"
        Me.RadioButtonConnect.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonConnect.TabIndex = 18
        Me.RadioButtonConnect.Text = "Tabellen"
        Me.RadioButtonConnect.UseVisualStyleBackColor = True
        '
        'TextBoxODBC5
        '
        Me.TextBoxODBC5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxODBC5.Location = New System.Drawing.Point(89, 112)
        Me.TextBoxODBC5.Name = "TextBoxODBC5"
        Me.TextBoxODBC5.Size = New System.Drawing.Size(131, 20)
        Me.TextBoxODBC5.TabIndex = 17
        Me.TextBoxODBC5.Text = "BNS"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 115)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Titel"
        '
        'TextBoxODBC3
        '
        Me.TextBoxODBC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxODBC3.Location = New System.Drawing.Point(89, 63)
        Me.TextBoxODBC3.Name = "TextBoxODBC3"
        Me.TextBoxODBC3.Size = New System.Drawing.Size(131, 20)
        Me.TextBoxODBC3.TabIndex = 15
        Me.TextBoxODBC3.Text = "YOUR_PASSWORD"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 66)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 13)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Passwort"
        '
        'TextBoxODBC2
        '
        Me.TextBoxODBC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxODBC2.Location = New System.Drawing.Point(89, 39)
        Me.TextBoxODBC2.Name = "TextBoxODBC2"
        Me.TextBoxODBC2.Size = New System.Drawing.Size(131, 20)
        Me.TextBoxODBC2.TabIndex = 13
        Me.TextBoxODBC2.Text = "smsadmin"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 42)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Username"
        '
        'TextBoxODBC1
        '
        Me.TextBoxODBC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxODBC1.Location = New System.Drawing.Point(89, 15)
        Me.TextBoxODBC1.Name = "TextBoxODBC1"
        Me.TextBoxODBC1.Size = New System.Drawing.Size(131, 20)
        Me.TextBoxODBC1.TabIndex = 11
        Me.TextBoxODBC1.Text = "BNS"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 13)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "DSN"
        '
        'dbBox3
        '
        Me.dbBox3.Controls.Add(Me.TextBoxAccess2)
        Me.dbBox3.Controls.Add(Me.Label24)
        Me.dbBox3.Controls.Add(Me.TextBoxAccess1)
        Me.dbBox3.Controls.Add(Me.Label23)
        Me.dbBox3.Controls.Add(Me.Label22)
        Me.dbBox3.Controls.Add(Me.Button5)
        Me.dbBox3.Location = New System.Drawing.Point(344, 96)
        Me.dbBox3.Name = "dbBox3"
        Me.dbBox3.Size = New System.Drawing.Size(360, 154)
        Me.dbBox3.TabIndex = 49
        Me.dbBox3.TabStop = False
        Me.dbBox3.Text = "Access Datenbank"
        '
        'TextBoxAccess2
        '
        Me.TextBoxAccess2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAccess2.Location = New System.Drawing.Point(66, 79)
        Me.TextBoxAccess2.Name = "TextBoxAccess2"
        Me.TextBoxAccess2.Size = New System.Drawing.Size(142, 20)
        Me.TextBoxAccess2.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 81)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Titel"
        '
        'TextBoxAccess1
        '
        Me.TextBoxAccess1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAccess1.Location = New System.Drawing.Point(66, 56)
        Me.TextBoxAccess1.Name = "TextBoxAccess1"
        Me.TextBoxAccess1.Size = New System.Drawing.Size(93, 20)
        Me.TextBoxAccess1.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 58)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Passwort"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(147, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(0, 13)
        Me.Label22.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(6, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(127, 26)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Select Database"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(710, 69)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'NotifyIcon2
        '
        Me.NotifyIcon2.Icon = CType(resources.GetObject("NotifyIcon2.Icon"), System.Drawing.Icon)
        Me.NotifyIcon2.Text = "PowerAppPrinter"
        Me.NotifyIcon2.Visible = True
        '
        'GroupBoxQuelle
        '
        Me.GroupBoxQuelle.Controls.Add(Me.ComboBoxDruckType)
        Me.GroupBoxQuelle.Controls.Add(Me.Label7)
        Me.GroupBoxQuelle.Controls.Add(Me.ComboBoxSlaveTabelle)
        Me.GroupBoxQuelle.Controls.Add(Me.Label4)
        Me.GroupBoxQuelle.Controls.Add(Me.ComboBoxMasterTabelle)
        Me.GroupBoxQuelle.Controls.Add(Me.Label16)
        Me.GroupBoxQuelle.Controls.Add(Me.ButtonConnect)
        Me.GroupBoxQuelle.Controls.Add(Me.cmbConnection)
        Me.GroupBoxQuelle.Controls.Add(Me.Label11)
        Me.GroupBoxQuelle.Location = New System.Drawing.Point(6, 96)
        Me.GroupBoxQuelle.Name = "GroupBoxQuelle"
        Me.GroupBoxQuelle.Size = New System.Drawing.Size(332, 154)
        Me.GroupBoxQuelle.TabIndex = 52
        Me.GroupBoxQuelle.TabStop = False
        Me.GroupBoxQuelle.Text = "Quelle"
        '
        'ComboBoxDruckType
        '
        Me.ComboBoxDruckType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDruckType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxDruckType.FormattingEnabled = True
        Me.ComboBoxDruckType.Location = New System.Drawing.Point(112, 15)
        Me.ComboBoxDruckType.Name = "ComboBoxDruckType"
        Me.ComboBoxDruckType.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxDruckType.TabIndex = 59
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Druck-Typ"
        '
        'ComboBoxSlaveTabelle
        '
        Me.ComboBoxSlaveTabelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSlaveTabelle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxSlaveTabelle.FormattingEnabled = True
        Me.ComboBoxSlaveTabelle.Location = New System.Drawing.Point(112, 124)
        Me.ComboBoxSlaveTabelle.Name = "ComboBoxSlaveTabelle"
        Me.ComboBoxSlaveTabelle.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxSlaveTabelle.TabIndex = 58
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "2. Tabelle"
        '
        'ComboBoxMasterTabelle
        '
        Me.ComboBoxMasterTabelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMasterTabelle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxMasterTabelle.FormattingEnabled = True
        Me.ComboBoxMasterTabelle.Location = New System.Drawing.Point(112, 97)
        Me.ComboBoxMasterTabelle.Name = "ComboBoxMasterTabelle"
        Me.ComboBoxMasterTabelle.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxMasterTabelle.TabIndex = 55
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "1. Tabelle"
        '
        'ButtonConnect
        '
        Me.ButtonConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonConnect.Location = New System.Drawing.Point(111, 69)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(206, 23)
        Me.ButtonConnect.TabIndex = 53
        Me.ButtonConnect.Text = "Connect"
        Me.ButtonConnect.UseVisualStyleBackColor = True
        '
        'cmbConnection
        '
        Me.cmbConnection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbConnection.FormattingEnabled = True
        Me.cmbConnection.Location = New System.Drawing.Point(112, 42)
        Me.cmbConnection.Name = "cmbConnection"
        Me.cmbConnection.Size = New System.Drawing.Size(206, 21)
        Me.cmbConnection.TabIndex = 51
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Connection Typ"
        '
        'LL
        '
        Me.LL.AutoPrinterSettingsStream = Nothing
        Me.LL.AutoProjectStream = Nothing
        Me.LL.CompressStorage = True
        Me.LL.DataBindingMode = CType(3, combit.ListLabel24.DataBindingMode)
        Me.LL.DrilldownAvailable = True
        Me.LL.EMFResolution = 100
        Me.LL.FileRepository = Nothing
        Me.LL.GenericMaximumRecordCount = -1
        Me.LL.LicensingInfo = "YOUR_LICENSING_INFO"
        Me.LL.LockNextChar = ChrW(8288)
        Me.LL.MaxRTFVersion = CType(65280US, UShort)
        Me.LL.NoParameterCheck = True
        Me.LL.PhantomSpace = ChrW(8203)
        Me.LL.PreviewControl = Nothing
        Me.LL.Unit = CType(5, combit.ListLabel24.LlUnits)
        Me.LL.UseHardwareCopiesForLabels = False
        Me.LL.UseTableSchemaForDesignMode = False
        '
        'ButtonDesign
        '
        Me.ButtonDesign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDesign.Location = New System.Drawing.Point(341, 346)
        Me.ButtonDesign.Name = "ButtonDesign"
        Me.ButtonDesign.Size = New System.Drawing.Size(117, 23)
        Me.ButtonDesign.TabIndex = 55
        Me.ButtonDesign.Text = "Design"
        Me.ButtonDesign.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrint.Location = New System.Drawing.Point(464, 346)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(117, 23)
        Me.ButtonPrint.TabIndex = 56
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'GroupBoxReport
        '
        Me.GroupBoxReport.Controls.Add(Me.ComboBoxReportSlave)
        Me.GroupBoxReport.Controls.Add(Me.Label6)
        Me.GroupBoxReport.Controls.Add(Me.ComboBoxReportMaster)
        Me.GroupBoxReport.Controls.Add(Me.Label5)
        Me.GroupBoxReport.Controls.Add(Me.TextBoxReportSearch)
        Me.GroupBoxReport.Controls.Add(Me.Label3)
        Me.GroupBoxReport.Controls.Add(Me.TextBoxReportReplace)
        Me.GroupBoxReport.Controls.Add(Me.Label2)
        Me.GroupBoxReport.Controls.Add(Me.Label1)
        Me.GroupBoxReport.Controls.Add(Me.ComboBoxReportSearch)
        Me.GroupBoxReport.Location = New System.Drawing.Point(6, 256)
        Me.GroupBoxReport.Name = "GroupBoxReport"
        Me.GroupBoxReport.Size = New System.Drawing.Size(698, 80)
        Me.GroupBoxReport.TabIndex = 57
        Me.GroupBoxReport.TabStop = False
        Me.GroupBoxReport.Text = "Einstellung - Report"
        '
        'ComboBoxReportSlave
        '
        Me.ComboBoxReportSlave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxReportSlave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxReportSlave.FormattingEnabled = True
        Me.ComboBoxReportSlave.Location = New System.Drawing.Point(445, 19)
        Me.ComboBoxReportSlave.Name = "ComboBoxReportSlave"
        Me.ComboBoxReportSlave.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxReportSlave.TabIndex = 62
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(340, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Slave-Tabelle"
        '
        'ComboBoxReportMaster
        '
        Me.ComboBoxReportMaster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxReportMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxReportMaster.FormattingEnabled = True
        Me.ComboBoxReportMaster.Location = New System.Drawing.Point(112, 19)
        Me.ComboBoxReportMaster.Name = "ComboBoxReportMaster"
        Me.ComboBoxReportMaster.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxReportMaster.TabIndex = 60
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Master-Tabelle"
        '
        'TextBoxReportSearch
        '
        Me.TextBoxReportSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxReportSearch.Location = New System.Drawing.Point(445, 47)
        Me.TextBoxReportSearch.Name = "TextBoxReportSearch"
        Me.TextBoxReportSearch.Size = New System.Drawing.Size(65, 20)
        Me.TextBoxReportSearch.TabIndex = 52
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "gesuchter Wert"
        '
        'TextBoxReportReplace
        '
        Me.TextBoxReportReplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxReportReplace.Location = New System.Drawing.Point(608, 47)
        Me.TextBoxReportReplace.Name = "TextBoxReportReplace"
        Me.TextBoxReportReplace.Size = New System.Drawing.Size(83, 20)
        Me.TextBoxReportReplace.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(512, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Wert nach Druck"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Überwachtes Feld"
        '
        'ComboBoxReportSearch
        '
        Me.ComboBoxReportSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxReportSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxReportSearch.FormattingEnabled = True
        Me.ComboBoxReportSearch.Location = New System.Drawing.Point(112, 47)
        Me.ComboBoxReportSearch.Name = "ComboBoxReportSearch"
        Me.ComboBoxReportSearch.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxReportSearch.TabIndex = 24
        '
        'GroupBoxLabel
        '
        Me.GroupBoxLabel.Controls.Add(Me.ComboBoxLabelIDField)
        Me.GroupBoxLabel.Controls.Add(Me.Label25)
        Me.GroupBoxLabel.Controls.Add(Me.TextBoxLabelSearch)
        Me.GroupBoxLabel.Controls.Add(Me.Label10)
        Me.GroupBoxLabel.Controls.Add(Me.TextBoxLabelReplace)
        Me.GroupBoxLabel.Controls.Add(Me.Label19)
        Me.GroupBoxLabel.Controls.Add(Me.ComboBoxLabelSearch)
        Me.GroupBoxLabel.Controls.Add(Me.Label9)
        Me.GroupBoxLabel.Location = New System.Drawing.Point(6, 256)
        Me.GroupBoxLabel.Name = "GroupBoxLabel"
        Me.GroupBoxLabel.Size = New System.Drawing.Size(698, 80)
        Me.GroupBoxLabel.TabIndex = 58
        Me.GroupBoxLabel.TabStop = False
        Me.GroupBoxLabel.Text = "Einstellung Label"
        '
        'ComboBoxLabelIDField
        '
        Me.ComboBoxLabelIDField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLabelIDField.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxLabelIDField.FormattingEnabled = True
        Me.ComboBoxLabelIDField.Location = New System.Drawing.Point(112, 19)
        Me.ComboBoxLabelIDField.Name = "ComboBoxLabelIDField"
        Me.ComboBoxLabelIDField.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxLabelIDField.TabIndex = 68
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 67
        Me.Label25.Text = "ID-Feld"
        '
        'TextBoxLabelSearch
        '
        Me.TextBoxLabelSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLabelSearch.Location = New System.Drawing.Point(445, 47)
        Me.TextBoxLabelSearch.Name = "TextBoxLabelSearch"
        Me.TextBoxLabelSearch.Size = New System.Drawing.Size(65, 20)
        Me.TextBoxLabelSearch.TabIndex = 66
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(340, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "gesuchter Wert"
        '
        'TextBoxLabelReplace
        '
        Me.TextBoxLabelReplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLabelReplace.Location = New System.Drawing.Point(608, 47)
        Me.TextBoxLabelReplace.Name = "TextBoxLabelReplace"
        Me.TextBoxLabelReplace.Size = New System.Drawing.Size(83, 20)
        Me.TextBoxLabelReplace.TabIndex = 64
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(512, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Wert nach Druck"
        '
        'ComboBoxLabelSearch
        '
        Me.ComboBoxLabelSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLabelSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxLabelSearch.FormattingEnabled = True
        Me.ComboBoxLabelSearch.Location = New System.Drawing.Point(112, 47)
        Me.ComboBoxLabelSearch.Name = "ComboBoxLabelSearch"
        Me.ComboBoxLabelSearch.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxLabelSearch.TabIndex = 62
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 61
        Me.Label9.Text = "Überwachtes Feld"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(255, 346)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 23)
        Me.Button1.TabIndex = 59
        Me.Button1.Text = "Design"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 400)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ButtonDesign)
        Me.Controls.Add(Me.GroupBoxQuelle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ButtonTimer)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblDataBaseNumer)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.dbBox1)
        Me.Controls.Add(Me.dbBox3)
        Me.Controls.Add(Me.dbBox2)
        Me.Controls.Add(Me.GroupBoxLabel)
        Me.Controls.Add(Me.GroupBoxReport)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(726, 552)
        Me.Name = "frmMain"
        Me.Text = "PowerAppPrinter"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.dbBox1.ResumeLayout(False)
        Me.dbBox1.PerformLayout()
        Me.dbBox2.ResumeLayout(False)
        Me.dbBox2.PerformLayout()
        Me.dbBox3.ResumeLayout(False)
        Me.dbBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQuelle.ResumeLayout(False)
        Me.GroupBoxQuelle.PerformLayout()
        Me.GroupBoxReport.ResumeLayout(False)
        Me.GroupBoxReport.PerformLayout()
        Me.GroupBoxLabel.ResumeLayout(False)
        Me.GroupBoxLabel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
