Imports MySql.Data.MySqlClient
Imports ReportPrinting
Imports WeifenLuo.WinFormsUI.Docking


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pferde_alt
    Inherits Pferde

    'Die IContainer-Komponente wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Wiedervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlleTrächtigenStutenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Tr_Stuten As ReportPrinting.ReportDocument
    Friend WithEvents BoxenschildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Boxenschild As ReportPrinting.ReportDocument
    Friend WithEvents TextSuche As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These fields name their type as Windows.Forms without the System prefix. That resolves only
    ''' while System is imported, and a namespace called Windows declared inside CRM would take
    ''' precedence over it.
    ''' </summary>
    Friend WithEvents ToolStripButton_neu_Termin As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As Windows.Forms.ToolStripSeparator
    Friend WithEvents EinstellervertragToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Einstellervertrag As ReportPrinting.ReportDocument
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Gesonderte_Bemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage_Futterplan As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView9 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView8 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox_Verleihpferd As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_Verleih As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Verleih As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Termin_Rosse As System.Windows.Forms.Button
    Friend WithEvents Button_Termin_Abfohlen As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DateTimeMemo As System.Windows.Forms.DateTimePicker
    Friend WithEvents RichTextMemo As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtMemoSpeichern As System.Windows.Forms.Button
    Friend WithEvents ButtMemoAbbrechen As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button

    ''' <summary>
    ''' The Boolean fields here start as False and the Integer fields as 0 until code sets them.
    ''' </summary>
    Dim KontaktStatusFlag As Boolean
    Dim Memoauswahl As Integer
    ''' <summary>
    ''' These flags are held as Strings rather than Booleans. They compare as text, and they are
    ''' Nothing until assigned.
    ''' </summary>
    Dim Pensionspferd As String
    Dim Schulpferd As String
    Dim Verleihpferd As String
    Dim Bestandsbuch As String
    Dim Trächtig As String
    Dim index As Integer

    ''' <summary>
    ''' Sleep blocks the calling thread for the given number of milliseconds. Called from an event
    ''' handler, it freezes the whole window, including repaints, for that time. A Declare statement
    ''' is implicitly Shared, so this is reachable from other classes as Pferde_alt.Sleep.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)

    ''' <summary>
    ''' Declaring several names before one As clause gives all six the type Object, not just
    ''' reader2. Members called on them are bound at run time and compile only with Option Strict
    ''' Off, so a misspelt member fails when the line runs, not when the project builds.
    ''' Connector/NET allows only one open data reader per connection, so a second reader opened
    ''' while the first is still open needs the second connection.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2 As Object

    Dim DatenbankString As String

End Class
