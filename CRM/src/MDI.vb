' Declares the controls of the MDI form and a large set of fields that hold user, contact, company
' and database connection values as plain state. No field is given a value in its declaration, so
' strings and arrays start as Nothing, Booleans as False and integers as 0 until other code
' assigns them. Almost every data field is Public and has no validation, so any code holding the
' form instance can read or replace it. The Imports bring in several database providers, Office
' interop, cryptography and the docking library that supplies the theme type.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.SQLite
Imports System.String
Imports System.Threading
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Security.Cryptography
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Security.Principal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls Friend WithEvents lets handler methods bind through Handles clauses, and
    ''' assigning a new control to one of these fields moves those handlers from the old control to
    ''' the new one.
    ''' </summary>
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The phone tool strip and the items after it are typed like the other controls, so nothing in
    ''' their declarations ties them to a call.
    ''' </summary>
    Friend WithEvents ToolStripPhoner As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripTextBox_Nummer As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Telefon_Annehmen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Telefon_Auflegen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel_Telefon_Name As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripBut_Telefon_Kontaktkarte As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel_Telefon_Status As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel_Telefon_Richtung As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusDatenbank As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update labels such
    ''' as the clock or status entries directly, but a slow handler freezes the form.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusEmail As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripLabel_Zeit As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EmailKontenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScannereinstellungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuelleWählToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScanControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchließenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ÜbersichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailSignaturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatus_Fehler As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OffeneTermineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These two hold values of the Phoner types and keep the default of those types until
    ''' assigned.
    ''' </summary>
    Public PhonerStatus As Phoner.TCallState
    Public Direction As Phoner.TDirection
    Public CallerID As String
    ''' <summary>
    ''' Because these strings start as Nothing, calling a String method such as Trim or Length on
    ''' one before it is assigned throws NullReferenceException.
    ''' </summary>
    Public number As String
    Public Benutzer_ID As String
    Public Benutzer As String
    Public Benutzername As String
    ''' <summary>
    ''' These flags start as False, so any check on them reads False until code sets them.
    ''' </summary>
    Public Programmschliessen As Boolean
    Public LoginClose As Boolean
    Public LoggedIn As Boolean
    Public Kontaktauswahl_ID_Kontakt As String
    Public Kontaktauswahl_Kontakt_ID As String
    Public Boxentausch_A As String
    Public Boxentausch_B As String
    Public ID_Aus As String
    Public ID_Reit As String
    Public Firma As String
    Public Name1 As String
    Public Name2 As String
    Public Strasse As String
    Public PLZ As String
    Public Ort As String
    Public Telefon As String
    Public Fax As String
    Public Handy As String
    Public Emails As String
    Public Internet As String
    Public UsID As String
    Public StNr As String
    Public Bank As String
    Public BLZ As String
    Public KontoNr As String
    Public IBAN As String
    Public SWIFT As String
    Public Absender As String
    Public RegNr As String
    Public Preis_RK As String
    Public Preis_RS As String
    Public Posten_faellig As String
    Public Einstellervertrag As String
    Public Onlineupdate As String
    Public HIT As String
    Public MWST_RS As String
    Public MWST_RK As String
    Public Skonto_Satz As String
    Public Skonto_Tage As String
    Public Netto_Tage As String
    Public Kassenanfangsbestand As String
    Public Blanko_Print_Header As String
    Public Blanko_Print_Footer As String
    Public SK_Reitstunde As String
    Public SK_Ausbildung As String
	Public Rech_Format As String

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Public DatenbankID As Integer
    Public VersionString As String
    Public CommandLine As String
    Public temp_Texteingabe As String
    Public temp_BGemail As String
    Public temp_BGemail_übersicht As String
    Public temp_Datenbank As String
    ''' <summary>
    ''' These fields are declared without a type, so they are Object and any value can be stored in
    ''' them; member calls on them are late bound and only resolved at run time.
    ''' </summary>
    Public reader2
    Public DatenbankString As String
    Public Datenbankpfad As String
    Public mysqlDatenbank
    Public mysqlServer
    Public mysqlUsername
    Public mysqlPasswort
    Public Datenbank As String
    ''' <summary>
    ''' This is the only private data field, so only members of the MDI class can read or set it.
    ''' </summary>
    Private DatenbankStatus As String

    ''' <summary>
    ''' Declared with Dim and so private to the class; it stays Nothing until an instance of the
    ''' docking library theme is assigned.
    ''' </summary>
    Dim vs2015theme1 As VS2015BlueTheme

    ''' <summary>
    ''' Both arrays are Nothing until assigned, and since they are Public, any holder of the form
    ''' can replace the key or salt.
    ''' </summary>
    Public AES_Key As Byte()
    Public AES_Salt As Byte()

    ''' <summary>
    ''' Declares the kernel32 Sleep function, which blocks the calling thread for the given number
    ''' of milliseconds; called on the UI thread, it stops the form from repainting and handling
    ''' input for that time.
    ''' </summary>
    Public Declare Ansi Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Class
