' Declares the controls and form-level state of a dockable window derived from the WeifenLuo
' DockContent. Its controls are for editing appointments: date and time pickers, combo boxes, data
' grids, a rich text box, tool strip buttons, a colour dialog and a ReportPrinting report
' document. The constructor builds these controls through InitializeComponent, and Dispose
' releases the designer component container before the base class releases the window. Between
' those two points the WithEvents fields hold the controls, while the fields below them hold
' identifiers, series settings and untyped connection and reader slots that start at zero or
' Nothing.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports ReportPrinting
Imports AddIn
Imports System.ComponentModel
Imports MySql.Data.Types
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Termine_Beritt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach through Handles clauses; assigning a different
    ''' control to one of these fields moves those handlers to the new instance, and no handler is
    ''' attached while a field is Nothing.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBoxTerminDetails As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridKontaktzuweisung As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox_Ausbilder As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTerminStatus As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxTerminErinnerung As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DateTermin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTerminEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer14 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtTemin_Farbe As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Allgemein As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Zuweisung As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip_Kalender As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Kalender As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox_Privat As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripButton_Kopieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button_Zuweisung As System.Windows.Forms.Button
    Friend WithEvents TabPage_Reitstunde As System.Windows.Forms.TabPage
    Friend WithEvents Button_RS_Entfernen As System.Windows.Forms.Button
    Friend WithEvents Button_BP_Hinzufügen As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Pferde As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Reitstunde As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportDocument_Termin_Details As ReportPrinting.ReportDocument
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_Einheiten As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox_Bereiter As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_Anzahl_Reiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_Ressource As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Serie As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker_Zeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_ZeitEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Vorlagen As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox_Bemerkungen As GroupBox
    Friend WithEvents RichTextTerminBeschreibung As RichTextBox
    Friend WithEvents ContextMenuStrip_Zuweisung_Serie As ContextMenuStrip
    Friend WithEvents HinzufügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComboBox_Lot As ComboBox
    Friend WithEvents GroupBox_Zusatz As GroupBox
    Friend WithEvents ComboBox_Betreff As ComboBox
    Friend WithEvents CheckBox_Ganztags As CheckBox
    Friend WithEvents ContextMenuStrip_Alle_Lots As ContextMenuStrip
    Friend WithEvents FürAlleLotsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ComboBox_Trainer As ComboBox

    ''' <summary>
    ''' Unassigned Boolean and Integer fields here start at their defaults, False and 0, so ID_RV
    ''' below begins at 0 just like ID_Ressource with its explicit initializer.
    ''' </summary>
    Dim KontaktStatusFlag As Boolean
    Dim ID_Ressource As Integer = 0
    Dim ID_RV As Integer
    ''' <summary>
    ''' The integer 0 is implicitly converted to the string "0", so this and the following String
    ''' identifiers start as "0" rather than Nothing or an empty string.
    ''' </summary>
    Dim ID_Termine As String = 0
    Dim ID_Kontakt As String = 0
    Dim Kontakt_ID As String = 0
    Dim ID_Pferd As String = 0
    Dim Terminart As Integer = 0
    Dim AddKontakt As String
    ''' <summary>
    ''' The literal 0 converts to False, so the status starts as False.
    ''' </summary>
    Dim TerminStatus As Boolean = 0
    ''' <summary>
    ''' Declared without a type, so it is an Object that starts as Nothing and whose members are
    ''' resolved by late binding at run time.
    ''' </summary>
    Dim Reitstundenkontakte
    ''' <summary>
    ''' These series fields are Strings with no initializer and therefore start as Nothing, unlike
    ''' the identifier strings above that start as "0".
    ''' </summary>
    Dim S_Rythmus As String
    Dim S_Anzahl As String
    Dim S_Anzahl_Termine As String
    Dim S_Enddatum As String
    Private index As Integer
    Private Datenbank As String
    ''' <summary>
    ''' All six names share one untyped declaration, so each is a separate Object starting as
    ''' Nothing; calls on them are bound at run time, and a call made before assignment raises a
    ''' NullReferenceException.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer controls and assigns them to the
    ''' fields above, so any code that reads those controls must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class still releases the window handle and its
        ' child controls even when disposing the component container throws.
        Try
            ' disposing is False when the call comes from finalization, where other managed
            ' objects may already be collected, so the container is disposed only on an explicit
            ' Dispose; the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Always passes the same disposing flag on, so the base class applies the same
            ' distinction between explicit disposal and finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
