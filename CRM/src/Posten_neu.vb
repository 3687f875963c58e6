' Declares the designer-managed part of a dockable data-entry form, which inherits DockContent
' from the WeifenLuo docking library: its controls, the state it keeps per instance, and how
' designer components are released. The state fields start at fixed defaults, and the rest of the
' class reads and changes them. The Public fields are open to the code that creates the form, so
' they can be set on the instance from outside. The controls exist only after the constructor has
' run InitializeComponent. Dispose frees the designer components first and then hands cleanup to
' the docking base class.
Imports MySql.Data.MySqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop
Imports System.IO.StreamReader

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Posten_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any method with a Handles clause for it is attached
    ''' when the field is assigned and detached again if the field is reassigned.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_VK_brutto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Betrag As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_MwSt As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_Monat As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Tag As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Auto_Ende As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip_Posten As System.Windows.Forms.ToolStrip
    Friend WithEvents NumericUpDown_Menge As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Menge As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Postentext As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox_verfuegbarer_Lagerbestand As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ME As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SK As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Widerruf As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Kontakt As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Auto_Posten As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_Buchungsart As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Zahlart As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Pferd As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker_Buchung As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox_Fälligkeit As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton_Ändern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Buchen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Abbrechen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button_Artikel_wählen As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Auto_Posten As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Rabatt As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Kostenstelle As System.Windows.Forms.TextBox
    Friend WithEvents Label_KS As System.Windows.Forms.Label
    Friend WithEvents TextBox_VK_Netto As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonBrutto As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNetto As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Berechnung As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_Mandant As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' The Integer literal 0 is converted implicitly, so ID_PA and ID_Posten start as the string
    ''' "0" rather than Nothing.
    ''' </summary>
    Dim ID_PA As String = 0
    Dim ID_Posten As String = 0
    Dim Postenstatus As Integer = 0 '0 = neuer Posten; 1= zu überarbeitender Posten
    Dim Rabatt_Flag As String
    ''' <summary>
    ''' These amount fields have no initializer and hold Nothing until code assigns them; because
    ''' they are strings, any arithmetic on them relies on implicit conversion.
    ''' </summary>
    Dim Bruttobetrag As String
    Dim Brutto_Einzel As String
    Dim RBBrutto_gesamt As String
    Dim Nettobetrag As String
    Dim Netto_Einzel As String
    Dim RBNetto_gesamt As String

    Dim tempn As String
    Dim tempb As String

    ''' <summary>
    ''' All Public flags start as False and the numeric IDs start at 0, so the form falls back to
    ''' these defaults when the creating code leaves them unchanged.
    ''' </summary>
    Public Sammelbuchung As Boolean = False
    ''' <summary>
    ''' Declared without bounds, this array stays Nothing until a caller assigns one, so code that
    ''' reads it must not expect an empty array.
    ''' </summary>
    Public Sammel_Kontakte() As String ' Array, enthält die Adressen der zu buchenden Kontakt
    Public ID_Objekt As Integer = 0
    Public Postentyp As Integer = 0
    Public Kassenbuchung As Boolean = False
    Public Kassenausgabe As Boolean = False
    Public Quittung As Boolean = False

    'Kopie für Verbindung/Command
    Public conn
    ''' <summary>
    ''' Without an As clause these fields are typed Object, so every member call on them is
    ''' late-bound and is resolved only at run time.
    ''' </summary>
    Public conn2
    Public cmd
    Public cmd2
    Public reader
    Public reader2
    ''' <summary>
    ''' Both strings have no initializer and are Nothing until they are set.
    ''' </summary>
    Public DatenbankString as string
    Public Datenbank As String

    ''' <summary>
    ''' Binds the Windows Sleep function, which blocks the calling thread for the given number of
    ''' milliseconds; called on the UI thread, it freezes the form for that time.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' InitializeComponent runs first because the control fields have no initializer of their own
    ''' and hold Nothing until they are set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the docking base class is disposed even if disposing the
        ' components throws.
        Try
            ' components is Nothing when no non-visual designer components exist, and they are
            ' released only when disposing is True, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
