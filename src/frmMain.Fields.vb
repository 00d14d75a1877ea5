' Declares the main form's designer controls that raise events, the public state shared by the
' countdown timer and the print run, and the form's construction and disposal. Running links a
' print run to closing and to the timer, while TimerStartet, Minuten and Sekunden hold the
' countdown.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the Handles clauses of the form's handlers attach to these controls;
    ''' assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents ButtonDesign As Button
    Friend WithEvents ButtonPrint As Button
    Friend WithEvents GroupBoxReport As GroupBox
    Friend WithEvents TextBoxReportReplace As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBoxReportSearch As ComboBox
    Friend WithEvents TextBoxReportSearch As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBoxSlaveTabelle As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBoxReportSlave As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBoxReportMaster As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBoxDruckType As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents GroupBoxLabel As GroupBox
    Friend WithEvents ComboBoxLabelSearch As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBoxLabelSearch As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBoxLabelReplace As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents ComboBoxLabelIDField As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents EinstellungenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel

    ''' <summary>
    ''' Running and TimerStartet start False, and Minuten and Sekunden start at 0. All five are
    ''' Public, so any code holding this form can change them between reads.
    ''' </summary>
    Public CancelRunning As Boolean = False
    ''' <summary>
    ''' PrintDataBaseValues sets this True for its whole run and clears it in its Finally; while it
    ''' is True, the form refuses to close and a timer expiry skips its sync round.
    ''' </summary>
    Public Running As Boolean
    ''' <summary>
    ''' The timer handler restarts the countdown after a sync only while this is True.
    ''' </summary>
    Public TimerStartet As Boolean
    ''' <summary>
    ''' Each tick lowers Sekunden and borrows from Minuten when Sekunden is 0; StartmyTimer resets
    ''' them to MyInterVal and 0.
    ''' </summary>
    Public Minuten As Integer
    Public Sekunden As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
