' Declares part of a dockable window class, derived from DockContent, that the Windows Forms
' designer maintains. It holds the controls as WithEvents fields, a native Sleep import, and
' private form-level state for flags, text values and late-bound database objects. Other parts of
' the class create these controls and use the fields, so renaming or removing one here breaks them
' at compile time.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Data.OleDb
Imports LumiSoft.Net.SIP.Message


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pferde_neu_anlegen
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent
    ''' <summary>
    ''' Binds to the Win32 Sleep function, which blocks the calling thread for the given
    ''' milliseconds. Called on the UI thread, the window stops repainting and responding for that
    ''' time. The ByVal Integer parameter matches the native 32-bit argument.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any handler declared with Handles on one of these fields is attached when a
    ''' control is assigned to the field. Assigning a new instance moves the handlers to it, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents TextBox_SB_19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_5 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxSB_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxSB_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Bemerkungen As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Gesonderte_Bemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextKontaktBemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage_Futterplan As System.Windows.Forms.TabPage
    Friend WithEvents ButtPferde_Farbe As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Abbrechen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Abrechnung As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Beritt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Futter_5 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Futter_4 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Futter_2 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Futter_3 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox_Futter_1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Auswahl_TA As System.Windows.Forms.Button
    Friend WithEvents Button_Auswahl_Schmied As System.Windows.Forms.Button
    Friend WithEvents Button_Auswahl_Züchter As System.Windows.Forms.Button
    Friend WithEvents Button_Auswahl_Besitzer As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PferdeImportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Trainer As System.Windows.Forms.ComboBox


    ''' <summary>
    ''' A class-level Dim is Private, so this flag and the fields below are seen only inside this
    ''' class. The Boolean starts as False until the class sets it.
    ''' </summary>
    Dim KontaktStatusFlag As Boolean         'Flag zum erkennen ob ein neuer Kontakt geladen werden soll, oder ob er nur aktiviert werden soll
    ''' <summary>
    ''' This starts at 0 until a value is assigned, so code that reads it first sees 0.
    ''' </summary>
    Dim Memoauswahl As Integer         'Variable zur Auswahl der zufügügenden Memofelder ( Bemerkungen oder Todos )
    ''' <summary>
    ''' These strings start as Nothing. With VB's = operator, Nothing compares equal to "", so a
    ''' test against "" is True before any assignment.
    ''' </summary>
    Dim Pensionspferd As String
    Dim Schulpferd As String
    Dim Verleihpferd As String
    Dim Bestandsbuch As String
    Dim Trächtig As String

    Dim index As Integer
    ''' <summary>
    ''' In VB one As clause covers every name in the list, so all six fields are Object. Calls on
    ''' them are late-bound and resolved at runtime, so a misspelled member fails only when that
    ''' line runs.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2 As Object
    Dim DatenbankString As String
End Class
