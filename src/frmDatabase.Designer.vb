<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabase
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabase))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CBX_Field6 = New System.Windows.Forms.ComboBox()
        Me.CBX_Field5 = New System.Windows.Forms.ComboBox()
        Me.CBX_Field4 = New System.Windows.Forms.ComboBox()
        Me.CBX_Field3 = New System.Windows.Forms.ComboBox()
        Me.CBX_Field2 = New System.Windows.Forms.ComboBox()
        Me.CBX_Field1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CBX_DeleteField = New System.Windows.Forms.ComboBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(171, 88)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 30)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Schliessen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(79, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 30)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Speichern"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CBX_Field6
        '
        Me.CBX_Field6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Field6.FormattingEnabled = True
        Me.CBX_Field6.Location = New System.Drawing.Point(292, 177)
        Me.CBX_Field6.Name = "CBX_Field6"
        Me.CBX_Field6.Size = New System.Drawing.Size(161, 21)
        Me.CBX_Field6.TabIndex = 97
        '
        'CBX_Field5
        '
        Me.CBX_Field5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Field5.FormattingEnabled = True
        Me.CBX_Field5.Location = New System.Drawing.Point(292, 149)
        Me.CBX_Field5.Name = "CBX_Field5"
        Me.CBX_Field5.Size = New System.Drawing.Size(161, 21)
        Me.CBX_Field5.TabIndex = 96
        '
        'CBX_Field4
        '
        Me.CBX_Field4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Field4.FormattingEnabled = True
        Me.CBX_Field4.Location = New System.Drawing.Point(292, 122)
        Me.CBX_Field4.Name = "CBX_Field4"
        Me.CBX_Field4.Size = New System.Drawing.Size(161, 21)
        Me.CBX_Field4.TabIndex = 95
        '
        'CBX_Field3
        '
        Me.CBX_Field3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Field3.FormattingEnabled = True
        Me.CBX_Field3.Location = New System.Drawing.Point(292, 95)
        Me.CBX_Field3.Name = "CBX_Field3"
        Me.CBX_Field3.Size = New System.Drawing.Size(161, 21)
        Me.CBX_Field3.TabIndex = 94
        '
        'CBX_Field2
        '
        Me.CBX_Field2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Field2.FormattingEnabled = True
        Me.CBX_Field2.Location = New System.Drawing.Point(292, 68)
        Me.CBX_Field2.Name = "CBX_Field2"
        Me.CBX_Field2.Size = New System.Drawing.Size(161, 21)
        Me.CBX_Field2.TabIndex = 93
        '
        'CBX_Field1
        '
        Me.CBX_Field1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Field1.FormattingEnabled = True
        Me.CBX_Field1.Location = New System.Drawing.Point(292, 41)
        Me.CBX_Field1.Name = "CBX_Field1"
        Me.CBX_Field1.Size = New System.Drawing.Size(161, 21)
        Me.CBX_Field1.TabIndex = 92
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(289, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Spalten:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(485, 182)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 13)
        Me.Label17.TabIndex = 110
        Me.Label17.Text = "lange Beschreibung"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(459, 182)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 13)
        Me.Label18.TabIndex = 109
        Me.Label18.Text = "-->"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(485, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 13)
        Me.Label12.TabIndex = 108
        Me.Label12.Text = "kurze Beschreibung"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(485, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 107
        Me.Label9.Text = "EAN-Nummmer"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(485, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "Hersteller/Kategorie"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(485, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "Preis"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(485, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 104
        Me.Label13.Text = "Artikelnummer"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(459, 154)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 13)
        Me.Label14.TabIndex = 103
        Me.Label14.Text = "-->"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(459, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 102
        Me.Label15.Text = "-->"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(459, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 13)
        Me.Label16.TabIndex = 101
        Me.Label16.Text = "-->"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(459, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 13)
        Me.Label19.TabIndex = 100
        Me.Label19.Text = "-->"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(459, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 13)
        Me.Label20.TabIndex = 99
        Me.Label20.Text = "-->"
        '
        'CBX_DeleteField
        '
        Me.CBX_DeleteField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DeleteField.FormattingEnabled = True
        Me.CBX_DeleteField.Location = New System.Drawing.Point(294, 252)
        Me.CBX_DeleteField.Name = "CBX_DeleteField"
        Me.CBX_DeleteField.Size = New System.Drawing.Size(189, 21)
        Me.CBX_DeleteField.TabIndex = 111
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox2.Location = New System.Drawing.Point(16, 12)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(180, 17)
        Me.CheckBox2.TabIndex = 116
        Me.CheckBox2.Text = "Beim Programmstart Timer starten"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox3.Location = New System.Drawing.Point(16, 35)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(149, 17)
        Me.CheckBox3.TabIndex = 117
        Me.CheckBox3.Text = "Programm Minimiert starten"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'TextBox
        '
        Me.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox.Location = New System.Drawing.Point(63, 60)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(48, 20)
        Me.TextBox.TabIndex = 118
        Me.TextBox.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "Interval"
        '
        'frmDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 132)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CBX_DeleteField)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CBX_Field6)
        Me.Controls.Add(Me.CBX_Field5)
        Me.Controls.Add(Me.CBX_Field4)
        Me.Controls.Add(Me.CBX_Field3)
        Me.Controls.Add(Me.CBX_Field2)
        Me.Controls.Add(Me.CBX_Field1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabase"
        Me.Text = "Einstellungen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Windows.Forms.Button
    Friend WithEvents Button2 As Windows.Forms.Button
    Friend WithEvents CBX_Field6 As Windows.Forms.ComboBox
    Friend WithEvents CBX_Field5 As Windows.Forms.ComboBox
    Friend WithEvents CBX_Field4 As Windows.Forms.ComboBox
    Friend WithEvents CBX_Field3 As Windows.Forms.ComboBox
    Friend WithEvents CBX_Field2 As Windows.Forms.ComboBox
    Friend WithEvents CBX_Field1 As Windows.Forms.ComboBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents Label19 As Windows.Forms.Label
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents CBX_DeleteField As Windows.Forms.ComboBox
    Friend WithEvents CheckBox2 As Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As Windows.Forms.CheckBox
    Friend WithEvents TextBox As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
End Class
