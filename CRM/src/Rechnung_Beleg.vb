' Defines part of a dockable form's class: it releases the form's component container before the
' base form disposes itself, and declares the form's toolbar, button, combo box, label and date
' picker controls together with per-form state fields. The constructor only calls
' InitializeComponent.
Imports MySql.Data.MySqlClient
Imports WeifenLuo.WinFormsUI.Docking
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rechnung_Beleg
    Inherits DockContent

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' Components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton_Drucken As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton_Bezahlt_buchen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button_BG As System.Windows.Forms.Button
    Friend WithEvents Button_Anrede As System.Windows.Forms.Button
    Friend WithEvents Button_Verweis As System.Windows.Forms.Button
    Friend WithEvents Button_Rech_Nummer As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Mandant As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Buchung As System.Windows.Forms.Label
    Friend WithEvents Label_Rechnungsdatum As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Rechnungsdatum As System.Windows.Forms.DateTimePicker

    Public ID_Kontakt As String
    Public Kontakt_ID As String
    Public Briefanrede As String
    ''' <summary>
    ''' The form starts with ID_Rechnung set to the string "0".
    ''' </summary>
    Public ID_Rechnung As String = CStr(0)
    Private RechnungStatus As Boolean = False
    Private Beleg_gespeichert As Boolean = False
    Private Status As Integer
    Private Last_change_at_open As String
    Private rInfo As New RechnungInfo
    Private FormID As Integer = 7991
    Private combobox_pferde_count As Integer = 0

    ''' <summary>
    ''' All six are typed As Object, so member calls on them are late-bound and resolved at run
    ''' time.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2 As Object
    Private DatenbankString As String

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
