' Declares the designer-generated half of a dockable window, derived from the docking library's
' DockContent, for working with contacts, memos, documents and printed reports. The controls are
' Friend WithEvents fields, so handler methods in any part of this partial class can attach to
' them with Handles clauses. Below the controls sits the form's working state: contact
' identifiers, memo selection and status codes, the selected contact category, and late-bound
' connection, command and reader objects for the SPEED database. The Outlook and MySQL imports
' apply only to this file.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports MySql.Data.MySqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Ressource
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Standard designer slot for the form's non-visual components, kept apart from the visible
    ''' controls declared below.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripButton_Memo_neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextTelefon2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextEmail3 As System.Windows.Forms.TextBox
    Friend WithEvents TextEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Widervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Drucken As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OffenePostenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each ReportPrinting document is named after one of the print menu items under
    ''' ToolStripDropDownButton_Drucken: open items, completed items, contact card and phone list.
    ''' </summary>
    Friend WithEvents ReportDocument_offene_Posten As ReportPrinting.ReportDocument
    Friend WithEvents ErledigtePostenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_erledigte_Posten As ReportPrinting.ReportDocument
    Friend WithEvents KontaktkarteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Kontaktkarte As ReportPrinting.ReportDocument
    Friend WithEvents TelefonlisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportDocument_Telefonliste As ReportPrinting.ReportDocument
    Friend WithEvents ButKontaktSuche As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Outlook As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Aktiv As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Sonderfunktionen As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ContextMenuStrip_Personen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InKontaktUmwandelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GuthabenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Kalender As System.Windows.Forms.ToolStripButton

#Region "Deklarationen"

    Private KontaktStatusFlag As Boolean             ' Neuer Kontakt aktiv (=False) oder Bearbeiten (=True)
    Private Memoauswahl As Integer                   ' Anzeige des TODO Memo (erledigt = wahr; Offen = False)
    Private Kontaktwahl As Boolean                   ' Für Kontakte 
    Private ID_Kontakt As String                     ' ID aus Tabelle Kontakt
    Private Kontakt_ID As String                     ' Eindeutiger Code aus der Tabelle Kontakt
    Private ID_Doku As String                        ' Doku_ID in der Dokutabelle -> für die Anzeige der Dokumente zum Kontakt
    Private ID_DMS As String                         ' DMS_ID des Dokuments
    Private AddKontakt As String                     ' Wenn über das Interaktionsfeld der Kontakt angelegt wird. 
    Private Status As Integer                        ' Status: 0=Offen, 1=Erledigt, 2=Weitergeleitet
    ''' <summary>
    ''' Unlike the other state fields this one is Public, so code outside the form can read or set
    ''' the category.
    ''' </summary>
    Public Kontaktkategorie As Integer ' Kontaktkategorie
    ''' <summary>
    ''' A separate integer from Kontaktkategorie, so any code that changes one must keep the other
    ''' consistent itself.
    ''' </summary>
    Private index As Integer ' Speichert die Kategorie Index

    '#### SPEED ###
    Public conn, conn2, cmd, cmd2, reader, reader2 As Object


    ''' <summary>
    ''' Public, so code outside the form can set or read the SPEED database target.
    ''' </summary>
    Public DatenbankString As String ' Für die SPEED Datenbank

    ''' <summary>
    ''' Win32 Sleep from kernel32 suspends the calling thread for the given number of milliseconds.
    ''' If it is called on the UI thread, the window cannot repaint or respond until it returns; for
    ''' example, Sleep(500) freezes it for half a second.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)


#End Region


End Class
