' Holds the designer-side half of a dockable window: its child controls, its working state fields
' and its disposal logic. The constructor calls InitializeComponent, which creates the controls.
' Only after that do the WithEvents fields below hold live controls that can raise events. The ID
' fields and the untyped connection, command and reader fields are shared state, declared here for
' the class's other members to read and write. Dispose releases the component container before
' handing off to the docking base class.
Imports System.Drawing
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports Ionic.Zip
Imports Calendar
Imports System.Security.Cryptography
Imports ZedGraph

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DMS_alt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Binds the Win32 Sleep function from kernel32, which blocks the calling thread for the given
    ''' number of milliseconds. If it is called on the UI thread, the window cannot repaint or
    ''' respond to input until the call returns. For example, Sleep(500) freezes the form for half a
    ''' second.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Public, so code outside this class can set startseite and endseite directly before this form
    ''' reads them.
    ''' </summary>
    Public startseite As Integer
    Public endseite As Integer
    Public PDF_Datei As String
    Dim Memoauswahl As Integer
    Dim Kontaktwahl As Boolean
    ''' <summary>
    ''' These ID fields are typed String but initialised with the Integer literal 0. That only
    ''' compiles with Option Strict Off, and the value is converted at run time, so ID_Termine
    ''' starts as the text "0", not Nothing. A comparison such as ID_Termine = "0" is therefore true
    ''' until the field is assigned.
    ''' </summary>
    Dim ID_Termine As String = 0
    Dim ID_Kontakt As String = 0
    Dim Kontakt_ID As String = 0
    Dim ID_Doku As String = 0
    ''' <summary>
    ''' Unlike the IDs above, ID_DMS has no initialiser and is Public, so it stays Nothing until
    ''' some code assigns it.
    ''' </summary>
    Public ID_DMS As String
    Dim AddKontakt As String
    Dim Status As Integer
    Dim Ordner As Integer = 0
    Dim index As Integer
    Dim UserName As String
    Dim farbe As Color

#Region "ADO.NET"
    ''' <summary>
    ''' These six fields are declared without an As clause, so their type is Object and every member
    ''' call on them is late-bound. A misspelled method or property name is only caught when that
    ''' line runs, not when the project compiles. Being Public, any code holding a reference to this
    ''' form can replace them.
    ''' </summary>
    Public conn
    Public conn2
    Public cmd
    Public cmd2
    Public reader
    Public reader2
    ''' <summary>
    ''' DatenbankString and Datenbank start as Nothing, so any code that builds a connection from
    ''' them has to run after they have been assigned.
    ''' </summary>
    Public DatenbankString As String
    Public Datenbank As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run first. Every WithEvents control field below is Nothing until it
    ''' does, so touching a control earlier in the constructor would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that MyBase.Dispose runs even if releasing the component
        ' container throws.
        Try
            ' When disposing is False (the call comes from the finaliser), the managed components
            ' are left alone and only the base class cleans up.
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
    ''' Declaring the controls WithEvents means that assigning a new instance to a field
    ''' automatically moves its Handles-clause event handlers to that instance. Friend access lets
    ''' any code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtonScannen As System.Windows.Forms.Button
    Friend WithEvents PictureBoxDokument As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBoxDMS_Suche As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxDMS_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents TextDokumentensuche As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker_Filtern_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextDMSTitel As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerDMS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDMS_Kat As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDMS_Richtung As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxDMS_Beschreibung As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonDMS_Löschen As System.Windows.Forms.Button
    Friend WithEvents ButtonDMS_Ändern As System.Windows.Forms.Button
    Friend WithEvents ButtonDMS_Speichern As System.Windows.Forms.Button
    Friend WithEvents ButtonDMS_Neu As System.Windows.Forms.Button
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridDokumentListe As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonDMS_Doku_Archivieren As System.Windows.Forms.Button
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtonDMS_Orginal As System.Windows.Forms.Button
    Friend WithEvents ButtonDMS_Einpassen As System.Windows.Forms.Button
    Friend WithEvents ContextMenuPicBox As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemDMS_PicBox_Drucken As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuDMS_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueDokumentenartHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonDMS_Move As System.Windows.Forms.Button
    ''' <summary>
    ''' PrintDocument1 raises the events that draw the printed pages. PrintPreviewDialog1 and
    ''' PrintDialog1 only show or configure output, and they need a PrintDocument assigned to them
    ''' before they are used.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ContextMenuKaontakt_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimePicker_Filtern_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton_Filtern_Art As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Filtern_Datum As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxDMS_Kontakt As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridDMS_Minis As System.Windows.Forms.DataGridView
    Friend WithEvents ButtDMS_Pic_drehen As System.Windows.Forms.Button
    Friend WithEvents ButtonDMS_Erweitert As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDMS_Kontakte As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewDMS_Kontakte As System.Windows.Forms.DataGridView
    Friend WithEvents Butt_DMS_Kon_Entf As System.Windows.Forms.Button
    Friend WithEvents Butt_DMS_Kon_Hinzu As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Wiedervorlage As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView_DMS_Kategorie As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' ImageList_DMS supplies the images that tree or list controls pick by index or key. An index
    ''' beyond its count shows no image.
    ''' </summary>
    Friend WithEvents ImageList_DMS As System.Windows.Forms.ImageList
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Aktion As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Grund As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Button3 and Button4 are the last controls declared, and they exist only once
    ''' InitializeComponent has created them.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button

End Class
