' Builds the field and lifecycle side of a calendar window that docks into the WeifenLuo docking
' panel as a DockContent. The declared controls include one grid per weekday from Monday to
' Sunday, a month picker, an appointment grid, a task list with an entry box and save button, a
' user switch box and a MyCalender control. Plain fields hold selected record IDs, the current
' user, database handles and an index per weekday. The constructor runs InitializeComponent before
' anything else, and Dispose releases the component container before the base window.
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports WeifenLuo
Imports WeifenLuo.WinFormsUI
Imports WeifenLuo.WinFormsUI.Docking
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Kalender_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events, and Friend
    ''' keeps the controls reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents DataGridTermine As System.Windows.Forms.DataGridView
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer14 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer_Haupt As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer16 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' There is one grid per weekday, named with the German day abbreviations Mo to So, and the
    ''' moindex to soindex fields below use the same prefixes.
    ''' </summary>
    Friend WithEvents DataGridViewDi As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewDo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewMo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewMi As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewSo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewSa As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewFr As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer_Spalte As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Neue_Aufgabe As System.Windows.Forms.TextBox
    Friend WithEvents Button_Task_Speichern As System.Windows.Forms.Button
    Friend WithEvents DataGridView_Aufgaben As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox_Taskliste As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Neuer_Termin As System.Windows.Forms.Button
    Friend WithEvents TableLayout_Wochentage As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_Benutzer As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Benutzerwechsel As System.Windows.Forms.ComboBox
    Friend WithEvents MyCalender1 As MyCalender
    Friend WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Assigning the integer 0 to a String compiles only with Option Strict Off, so these IDs start
    ''' as the text "0" rather than Nothing.
    ''' </summary>
    Private ID_Termine As String = 0
    Private ID_Kontakt As String = 0
    Private ID_Task As String = 0
    Private Kontakt_ID As String = 0

    Public Benutzer As String
    Dim Status As Integer
    Dim index As Integer


    ''' <summary>
    ''' These fields have no As clause, so they are typed Object and every call made through them is
    ''' late-bound and resolved only at run time.
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader, reader2
    Public DatenbankString, Datenbank As String


    ''' <summary>
    ''' Each field starts at 0 because Integer fields default to 0.
    ''' </summary>
    Public moindex As Integer
    Public diindex As Integer
    Public miindex As Integer
    Public doindex As Integer
    Public frindex As Integer
    Public saindex As Integer
    Public soindex As Integer

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent returns, so code that touches
    ''' controls must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base DockContent is disposed even if disposing the
        ' component container throws.
        Try
            ' The Nothing check covers a form whose container was never created. Components are
            ' released only when disposing is True, which is the explicit Dispose path rather than
            ' the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
