' Declares the fields and lifetime code of a dockable window, derived from DockContent, for
' editing an appointment. The window has date and time pickers, combo boxes, check boxes, data
' grids, tab pages and a toolbar. Alongside the controls it keeps per-form state: record
' identifiers, flags, and late-bound database connection, command and reader objects. The
' constructor builds the control tree before anything else can touch it. Dispose releases the
' designer's component container and then hands off to the base class.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Termine_Reitstunden
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that any handler with a Handles clause naming one of these fields is
    ''' attached when the field is assigned and detached when it is reassigned. Until assignment
    ''' each field holds Nothing.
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
    Friend WithEvents ComboBox_Benutzer As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTerminStatus As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextTerminBeschreibung As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckBoxTerminErinnerung As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DateTermin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTerminEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxGanztags As System.Windows.Forms.CheckBox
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
    Friend WithEvents Button_RS_Hinzufügen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Reitstunde As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportDocument_Termin_Details As ReportPrinting.ReportDocument
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_Einheiten As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_Pferd_hinzufügen As System.Windows.Forms.Button
    Friend WithEvents Button_RS2_hinzufügen As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Reitlehrer As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_Anzahl_Reiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_häufigkeit As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Serie As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_Betreff As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Ressource As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker_Zeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_ZeitEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents ContextMenuStrip_Zuweisung_Serie As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Starts at 0 and stays there until other code assigns it; as a Private field it is visible
    ''' only inside this class.
    ''' </summary>
    Private ID_Ressource As Integer = 0
    ''' <summary>
    ''' The integer literal 0 is implicitly converted, so these three String fields start as the
    ''' text "0" rather than Nothing. Any check for "no record yet" must compare against "0", not
    ''' test for an empty string or Nothing.
    ''' </summary>
    Private ID_Termine As String = 0
    Private ID_Kontakt As String = 0
    Private Kontakt_ID As String = 0

    'Typ abhängige
    Dim Terminart As Integer = 0
    ''' <summary>
    ''' Has no initializer, so it is Nothing until assigned. String comparisons treat Nothing like
    ''' an empty string, but calling a member on it throws.
    ''' </summary>
    Dim AddKontakt As String

    'Sperren der Felder
    Dim TerminStatus As Boolean = False
    ''' <summary>
    ''' Typed as Object, so every member access on it is late-bound: it is resolved at run time and
    ''' fails only when reached. It starts as Nothing.
    ''' </summary>
    Dim Reitstundenkontakte As Object

    ''' <summary>
    ''' Neither field is initialized, so both start at the Integer default of 0.
    ''' </summary>
    Dim ID_RV As Integer
    Dim index As Integer
    ''' <summary>
    ''' These connection, command and reader fields are all Object and start as Nothing. Calls on
    ''' them are resolved by late binding at run time, and a null or wrong-typed value surfaces only
    ''' as a run-time exception. The paired "2" fields allow a second set to exist at the same time
    ''' as the first.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    ''' <summary>
    ''' Starts as Nothing until assigned.
    ''' </summary>
    Dim DatenbankString As String

    ''' <summary>
    ''' The control fields are Nothing until InitializeComponent creates them, so any setup that
    ''' reads or changes a control has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base Dispose runs even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched. components is also checked because it stays Nothing when the
            ' form holds no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form's Dispose disposes the child controls and releases the window handle;
            ' it runs on both the disposing and the finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
