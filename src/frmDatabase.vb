''' <summary>
''' Edits and keeps the program's settings in INI storage. Load restores the window position, two
''' flags and the interval held in the shared MyInterVal. Button2 writes all of them back, Button1
''' applies the interval and closes, and closing records the window position for the next Load.
''' </summary>
Public Class frmDatabase

    Private Sub frmDatabase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on every close, so after the first close Load places the form manually at this
        ' spot.
        Write_INI(Me.Name, "Left", Me.Location.X)
        Write_INI(Me.Name, "Top", Me.Location.Y)
    End Sub

    Private Sub frmDatabase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = PKtName & "-Settings"
        ' An empty Left value means no position was stored yet, so the form is centred instead.
        If Get_InI(Me.Name, "Left", "") = "" Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New Point(Get_InI(Me.Name, "Left", ""), Get_InI(Me.Name, "Top", ""))
        End If


        ' Flags are stored as "1" or "0"; a missing key defaults to "0", which leaves the box
        ' unchecked.
        If Get_InI("Settings", "StarteTimer", "0") = "1" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        If Get_InI("Settings", "Minimized", "0") = "1" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        TextBox.Text = MyInterVal

        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Cursor.Current = Cursors.WaitCursor


        If CheckBox2.Checked = True Then
            Write_INI("Settings", "StarteTimer", "1")
        Else
            Write_INI("Settings", "StarteTimer", "0")
        End If

        If CheckBox3.Checked = True Then
            Write_INI("Settings", "Minimized", "1")
        Else
            Write_INI("Settings", "Minimized", "0")
        End If

        ' Val then CInt rounds, e.g. "7.6" becomes 8; text that is no number within the Integer range
        ' is replaced by 15. Values below 5 are raised to 5, and the saved value is used at once.
        If IsNumeric(TextBox.Text) AndAlso Math.Abs(Val(TextBox.Text)) < Integer.MaxValue Then MyInterVal = Math.Max(5, CInt(Val(TextBox.Text))) Else TextBox.Text = "15" : MyInterVal = 15
        Write_INI("Settings", "InterVal", MyInterVal)

        Cursor.Current = Cursors.Default
        MsgBox("Einstellungen gespeichert", MsgBoxStyle.Information, PKtName)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Unlike Button2, text that is not a number leaves MyInterVal unchanged, and a valid value
        ' is kept only in memory. It is written only when it is raised to the minimum of 5.
        If IsNumeric(TextBox.Text) AndAlso Math.Abs(Val(TextBox.Text)) < Integer.MaxValue Then MyInterVal = Val(TextBox.Text)
        If MyInterVal < 5 Then MyInterVal = 5 : Write_INI("Settings", "InterVal", "5")
        Me.Close()
    End Sub
End Class
