' Declares the controls and private state of a dockable window: it derives from the WeifenLuo
' DockContent class, so a DockPanel host can dock, tab or float it. The controls include data
' grids, date and time pickers, combo boxes, and text boxes grouped on tab pages. A tool strip
' carries new, save, copy, delete, calendar, template and print buttons. Both the SQL Server and
' MySQL client namespaces are imported, and the database fields at the end are typed as Object so
' that either provider's objects fit in them.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Termine_Turnier
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets methods with a Handles clause on it receive its events, and
    ''' assigning another control to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As Button
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents GroupBoxTerminDetails As GroupBox
    Friend WithEvents ComboBox_Benutzer As ComboBox
    Friend WithEvents ComboTerminStatus As ComboBox
    Friend WithEvents CheckBoxTerminErinnerung As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents DateTermin As DateTimePicker
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents DateTerminEnde As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBox_Ganztags As CheckBox
    Friend WithEvents SplitContainer14 As SplitContainer
    Friend WithEvents ButtTemin_Farbe As Button
    Friend WithEvents TextBox2 As TextBox
    ''' <summary>
    ''' A ColorDialog shows a modal picker, and its Color property holds the chosen color once
    ''' ShowDialog returns OK.
    ''' </summary>
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ToolStrip_Kalender As ToolStrip
    Friend WithEvents ToolStripButton_Neu As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Speichern As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Löschen As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Kalender As ToolStripButton
    Friend WithEvents CheckBox_Privat As CheckBox
    Friend WithEvents ToolStripButton_Kopieren As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Button_RS_Entfernen As Button
    Friend WithEvents Button_BP_Hinzufügen As Button
    Friend WithEvents GroupBox_Pferde As GroupBox
    Friend WithEvents DataGridView_Reitstunde As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As ToolStripButton
    Friend WithEvents ReportDocument_Termin_Details As ReportPrinting.ReportDocument
    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between the control's Minimum and Maximum, so integer
    ''' use needs a conversion.
    ''' </summary>
    Friend WithEvents NumericUpDown_Einheiten As NumericUpDown
    Friend WithEvents GroupBox_Bereiter As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents NumericUpDown_Anzahl_Reiter As NumericUpDown
    Friend WithEvents ComboBox_Ressource As ComboBox
    Friend WithEvents CheckBox_Serie As CheckBox
    Friend WithEvents DateTimePicker_Zeit As DateTimePicker
    Friend WithEvents DateTimePicker_ZeitEnde As DateTimePicker
    Friend WithEvents ComboBox_Betreff As ComboBox
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Vorlagen As ToolStripButton
    Friend WithEvents GroupBox_Bemerkungen As GroupBox
    Friend WithEvents RichTextTerminBeschreibung As RichTextBox
    Friend WithEvents ContextMenuStrip_Zuweisung_Serie As ContextMenuStrip
    Friend WithEvents HinzufügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComboBox_Lot As ComboBox
    Friend WithEvents GroupBox6 As GroupBox
    ''' <summary>
    ''' The numeric suffixes on these text boxes run from 0 to 7 and continue in the Besitzer_8
    ''' field below, so a new field in this series needs a number not yet taken.
    ''' </summary>
    Friend WithEvents TextBox_Preisgeld_1 As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TextBox_Nenngeld_0 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox_Rang_2 As TextBox
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Button_Buchung_Preisgeld As Button
    Friend WithEvents Button_Buchung_Nenngeld As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents TextBox_Reiter_7 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox_Boden_6 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_Distanz_3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_GAG_5 As TextBox
    Friend WithEvents TextBox_Handicap_4 As TextBox
    Friend WithEvents Label8 As Label

    ''' <summary>
    ''' Dim at class level declares private fields, so these values are shared by every method of
    ''' the form and persist between event handlers. Numbers start at 0, Booleans at False, and
    ''' Strings and Objects at Nothing until assigned.
    ''' </summary>
    Dim KontaktStatusFlag As Boolean
    Dim ID_Ressource As Integer
    Dim ID_RV As Integer
    Dim Terminart As Integer
    Dim AddKontakt As String
    Dim TerminStatus As Boolean
    ''' <summary>
    ''' Being typed as Object, this field accepts any value, but its members are reachable only
    ''' through a cast or late binding.
    ''' </summary>
    Dim Reitstundenkontakte As Object
    Dim Besitzer_8 As Integer
    Dim index As Integer
    Dim Datenbank As String
    ''' <summary>
    ''' Each connection, command and reader pair is typed as Object rather than as a provider class,
    ''' so it can hold either a SqlClient or a MySqlClient instance. Mixing providers within one
    ''' pair therefore compiles but fails only at run time.
    ''' </summary>
    Dim conn As Object, conn2 As Object
    Dim cmd As Object, cmd2 As Object
    Dim reader As Object, reader2 As Object
    Dim DatenbankString As String
End Class
