' Declares the designer half of a partial form class that derives from Kontakt_Basis. It holds the
' form's controls: a tree view with a context menu, a toolbar with buttons, and a print drop-down
' whose menu items sit beside three ReportPrinting documents. It also holds text boxes, buttons
' and labels for phone and e-mail entries, and a combo box. Every control is declared WithEvents,
' so handlers with Handles clauses stay bound to whatever instance the field currently holds. A
' handful of fields keep per-form state, and a kernel32 import lets the class pause its thread;
' Option Strict Off permits late binding and implicit narrowing conversions throughout the class.
Option Strict Off
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports ReportPrinting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button
Imports Microsoft.Office.Interop

Imports System.Runtime.InteropServices

Imports WeifenLuo.WinFormsUI.Docking

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Kontakt
    Inherits Kontakt_Basis

    'Die Komponente wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different TreeView to this field detaches Handles-bound handlers from the old
    ''' instance and attaches them to the new one, and every WithEvents field here behaves the same
    ''' way.
    ''' </summary>
    Friend WithEvents TreeViewKontakte As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuKontakt_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBriefanrede As System.Windows.Forms.TextBox
    Friend WithEvents LabBriefanrede As System.Windows.Forms.Label
    Friend WithEvents CheckBoxKontakt_MailingFlag As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Butt_Kontakt_Telefon As System.Windows.Forms.Button
    Friend WithEvents Butt_Kontakt_Handy As System.Windows.Forms.Button
    Friend WithEvents ImageList_Kontaktliste As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip_Kontakte As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Ändern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Memo_neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_Telefon2 As System.Windows.Forms.Button
    Friend WithEvents TextTelefon2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButKontaktEmail3 As System.Windows.Forms.Button
    Friend WithEvents TextEmail3 As System.Windows.Forms.TextBox
    Friend WithEvents ButKontaktEmail2 As System.Windows.Forms.Button
    Friend WithEvents TextEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Posten As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Widervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Drucken As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OffenePostenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The three ReportDocument fields are separate instances, so each keeps its own report setup
    ''' independently of the other two.
    ''' </summary>
    Friend WithEvents ReportDocument_offene_Posten As ReportPrinting.ReportDocument
    Friend WithEvents ErledigtePostenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_erledigte_Posten As ReportPrinting.ReportDocument
    Friend WithEvents KontaktkarteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Kontaktkarte As ReportPrinting.ReportDocument
    Friend WithEvents TelefonlisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Kurzwahl As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button_Bestand_Aktualisieren As System.Windows.Forms.Button

    ''' <summary>
    ''' The state fields from here on start at their type defaults (False, 0 or Nothing) until the
    ''' class assigns them. None is Shared, so each open form keeps its own values.
    ''' </summary>
    Private KontaktStatusFlag As Boolean

    Private Memoauswahl As Integer

    Private Kontaktwahl As Boolean

    ''' <summary>
    ''' As a String field it is Nothing, not an empty string, until something assigns it, so code
    ''' reading it before assignment gets Nothing.
    ''' </summary>
    Private Kontakt_ID As String

    Private ID_Doku As String

    Private ID_DMS As String

    Private AddKontakt As String

    Private Status As Integer

    ''' <summary>
    ''' Unlike the other state fields this one is Public, so code outside the form can read or set
    ''' it; it holds 0 until set.
    ''' </summary>
    Public Kontaktkategorie As Integer

    Private index As Integer

    ''' <summary>
    ''' Declare statements are implicitly Shared, so this is callable as Kontakt.Sleep without an
    ''' instance. The Integer argument is passed as the Win32 millisecond count, and the call blocks
    ''' the calling thread. On the UI thread the form neither repaints nor handles input until Sleep
    ''' returns.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Class
