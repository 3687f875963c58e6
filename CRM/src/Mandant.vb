' Declares the fields of a Windows Forms settings window for one Mandant record. Its tabs group
' text boxes for address, bank, tax and contact data, prices with VAT choices, payment-term
' counters, header, footer and box-sign image fields, and selection grids with a context menu.
' Each control is a Friend WithEvents field, so methods in the class can bind to its events with a
' Handles clause. After the controls come private state fields, untyped public fields other code
' can reach, a public text field and a kernel32 Sleep import.
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports LumiSoft.Net.IMAP.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Mandant
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach each control. With WithEvents, assigning a
    ''' different control to the field moves Handles-bound methods from the old control to the new
    ''' one, and setting the field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ButLöschenKontakt As System.Windows.Forms.Button
    Friend WithEvents ButKontaktSpeichern As System.Windows.Forms.Button
    Friend WithEvents ButÄndern As System.Windows.Forms.Button
    Friend WithEvents Lab_Server As System.Windows.Forms.Label
    Friend WithEvents LabNameORG2 As System.Windows.Forms.Label
    Friend WithEvents LabNachname As System.Windows.Forms.Label
    Friend WithEvents Lab_Kontoname As System.Windows.Forms.Label
    ''' <summary>
    ''' Text always returns a String, an empty one rather than Nothing when the box is blank, so
    ''' code copying these values sees "" for an unfilled field.
    ''' </summary>
    Friend WithEvents Text_Name2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Strasse As System.Windows.Forms.TextBox
    Friend WithEvents Text_PLZ As System.Windows.Forms.TextBox
    Friend WithEvents Text_Name1 As System.Windows.Forms.TextBox
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Context_Konto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Text_Ort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Butt_Schließen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Firma As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Fax As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Mobile As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Telefon As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_UsID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Tax and bank identifiers are free text, and a TextBox checks no IBAN, SWIFT or tax-number
    ''' format by itself. Any such check lies in code that reads Text.
    ''' </summary>
    Friend WithEvents TextBox_Steuer_Nr As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SWIFT As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_IBAN As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Konto As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_BLZ As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Bank As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Email As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Absender As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_RegNr As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Allgemein As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Kommunikation As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Konfiguration As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Prices arrive as text, so their numeric value depends on parsing. For example, "12,50" reads
    ''' as 12.5 only under a culture whose decimal separator is a comma.
    ''' </summary>
    Friend WithEvents TextBox_Preis_Reitstunde As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Preis_Reitkarte As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Value is a Decimal kept within Minimum..Maximum, which default to 0 and 100. Setting Value
    ''' outside that range in code throws ArgumentOutOfRangeException, while typed input is clamped
    ''' to the range.
    ''' </summary>
    Friend WithEvents NumericUpDown_Posten_faellig As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox_Boxenschild As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Boxenschild As System.Windows.Forms.TextBox
    Friend WithEvents Button_Boxenschild As System.Windows.Forms.Button
    Friend WithEvents TabPage_Textvorlagen As System.Windows.Forms.TabPage
    Friend WithEvents Button_Textvorlage_Einstellervertrag As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Email_Intervall As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_OnlineUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' In drop-down-list style, SelectedItem is Nothing and SelectedIndex is -1 until an item is
    ''' picked. In editable style, Text can hold a value that is not in the list.
    ''' </summary>
    Friend WithEvents ComboBox_RS_MwSt As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_RK_MwSt As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_HIT As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_Finanzen As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_Zahlungsbedingung As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other counters, these return a Decimal. Storing a day count in an Integer needs a
    ''' conversion such as CInt, which rounds half to even, so 2.5 becomes 2.
    ''' </summary>
    Friend WithEvents NumericUpDown_Netto_Tage As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Skonto_Tage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Skonto_Satz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Dokument_Footer As System.Windows.Forms.Button
    Friend WithEvents TextBox_Dokument_Footer As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Dokument_Header As System.Windows.Forms.Button
    Friend WithEvents TextBox_Dokument_Header As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_Vorlagen_Grafik As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox_Boxenschild As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_footer As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_header As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_Internet As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is a Boolean, and with ThreeState off, CheckState only takes Checked or Unchecked.
    ''' </summary>
    Friend WithEvents CheckBox_Blanko_Print_Footer As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Blanko_Print_Header As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SK_Ausbildung As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SK_Reitstunde As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Format_Rech As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Mandant As System.Windows.Forms.ComboBox
    Friend WithEvents Button_M_neu As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Mandant_Ausb As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Mandant_Reit As System.Windows.Forms.ComboBox
    Friend WithEvents Button_AllB2B As System.Windows.Forms.Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Auswahl As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView_Auswahl As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The menu items raise Click through their WithEvents fields. A ContextMenuStrip opens on
    ''' right-click only after it is assigned to a control's ContextMenuStrip property.
    ''' </summary>
    Friend WithEvents ContextMenu_Auswahl As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label31 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim makes these Private to each form instance. The strings start as Nothing and
    ''' index as 0. Because VB string comparison treats Nothing as equal to "", a test of Status =
    ''' "" is True before any assignment.
    ''' </summary>
    Dim ID_Mandant As String
    Dim Status As String
    Dim index As Integer

    ''' <summary>
    ''' Without an As clause, each name is typed Object, so every member access on it is late-bound
    ''' and resolved at run time. A misspelled member fails only when that line runs, with
    ''' MissingMemberException. Being Public, these per-instance fields can be read or replaced by
    ''' any code holding this form, and they start as Nothing.
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader, reader2
    ''' <summary>
    ''' A public String that stays Nothing until some code assigns it; each Mandant instance holds
    ''' its own value.
    ''' </summary>
    Public DatenbankString As String

    ''' <summary>
    ''' Declare binds to Sleep in kernel32 through platform invoke, and the call blocks the calling
    ''' thread for dwMilliseconds. On the UI thread the window neither repaints nor handles input
    ''' during the wait: 1000 pauses for about one second, and 0 only gives up the rest of the time
    ''' slice.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Class
