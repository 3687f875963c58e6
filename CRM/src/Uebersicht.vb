' Übersicht is a page holding a DockPanel of overview lists. The constructor themes that panel.
' main_Load runs on Load and on refresh: it restores a saved XML layout into the empty panel,
' using GetContentFromPersistString to map each saved entry to a panel, and then reloads every
' list. DBconnect copies the connection, command and reader objects from a new DBinterface into
' untyped fields, and the shown code sets DatenbankString nowhere else.
Imports System.IO
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Public Class Übersicht
#Region "Deklarationen"
    Public configFile As String
    Dim DynPicBox As System.Windows.Forms.PictureBox

    Dim ControlObject As Windows.Forms.Control
    Dim KontaktStatusFlag As Boolean
    Dim Memoauswahl As Integer
    Dim Kontaktwahl As Boolean

    ''' <summary>
    ''' These String fields start as "0" through implicit conversion of the integer literal 0.
    ''' </summary>
    Dim ID_Termine As String = 0
    Dim ID_Kontakt As String = 0
    Dim Kontakt_ID As String = 0
    Dim ID_Doku As String = 0
    Dim ID_DMS As String = 0
    Dim ID_Email As String = 0

    Dim FirstStart As Boolean = True

    Dim AddKontakt As String

    Dim Status As Integer
    Dim index As Integer
    ''' <summary>
    ''' The kernel32 Sleep import blocks the calling thread, here the UI thread, for the given
    ''' milliseconds.
    ''' </summary>
    Declare Sub Sleep Lib "kernel32" ( _
    ByVal dwMilliseconds As Integer)
    Dim vs2015bluetheme1 As New WeifenLuo.WinFormsUI.Docking.VS2015BlueTheme

    Dim UserName As String
    Dim farbe As Drawing.Color

    ''' <summary>
    ''' DBconnect has no declared return type, so it returns Object and always Nothing. Its only use
    ''' is its side effect of filling the fields below, so it must run before Load for Datenbank to
    ''' hold a value.
    ''' </summary>
    Public Function DBconnect()
        Dim DBI As DBinterface
        DBI = New DBinterface
        conn = DBI.Connection_1
        cmd = DBI.Command_1
        reader = DBI.DataReader_1
        conn2 = DBI.Connection_2
        cmd2 = DBI.Command_2
        reader2 = DBI.DataReader_2
        DatenbankString = DBI.Datenbankstring
        Return Nothing
    End Function
    ''' <summary>
    ''' These fields are declared without a type, so they are Object and every member call on them
    ''' is late-bound.
    ''' </summary>
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String
    Public Datenbank As String
    Dim DatenbankStatus As String
#End Region

    ''' <summary>
    ''' The inner DockPanel needs its theme before an Ansicht menu item docks a panel into it,
    ''' which may happen before this page is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        DockPanel_Übersicht.Theme = vs2015bluetheme1
    End Sub

    ''' <summary>
    ''' Runs on Load and on every click of Button_Aktualisieren. The saved layout is read only into
    ''' an empty DockPanel (at Load); a refresh reloads the four panel lists and the other open ones.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, Button_Aktualisieren.Click
        ' Datenbank stays Nothing unless DBconnect has already run.
        Datenbank = DatenbankString
        ' The layout file sits next to the executable, so all users of one install share the same
        ' layout.
        configFile = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "DockPanel_Übersicht.config")

        DockPanel_Übersicht.Parent = Me
        DockPanel_Übersicht.Update()
        ' Layout stays suspended while panels are restored so the panel is not re-laid out for
        ' each added content.
        DockPanel_Übersicht.SuspendLayout(True)

        ' The Count check limits the restore to the first pass. On a refresh the panels are
        ' already docked and the XML is not read again.
        If File.Exists(configFile) AndAlso DockPanel_Übersicht.Contents.Count = 0 Then
            DockPanel_Übersicht.LoadFromXml(configFile, New WeifenLuo.WinFormsUI.Docking.DeserializeDockContent(AddressOf GetContentFromPersistString))
        End If
        DockPanel_Übersicht.ResumeLayout(True, True)

        Übersicht_Termine.LadeÜbersicht()
        Übersicht_Email.LadeEmailÜbersicht()
        Übersicht_Wiedervorlage.LadeWiedevorlageÜbersicht()
        Übersicht_Pferde_Termine.LadeÜbersicht()
        ' The other panels docked here reload too; the four above are already done.
        For Each Liste As WeifenLuo.WinFormsUI.Docking.IDockContent In DockPanel_Übersicht.Contents.ToArray()
            If TypeOf Liste Is Übersicht_Geburtstage Then CType(Liste, Übersicht_Geburtstage).Geburtstage()
            If TypeOf Liste Is Übersicht_Aufgaben Then CType(Liste, Übersicht_Aufgaben).LadeÜbersicht()
            If TypeOf Liste Is Übersicht_Pferde_Impf_Termine Then CType(Liste, Übersicht_Pferde_Impf_Termine).LadeÜbersicht()
            If TypeOf Liste Is Übersicht_Pferde_Schmied_Termine Then CType(Liste, Übersicht_Pferde_Schmied_Termine).LadeÜbersicht()
            If TypeOf Liste Is Übersicht_Reitstunden Then CType(Liste, Übersicht_Reitstunden).LadeÜbersicht()
            If TypeOf Liste Is Übersicht_Beritt Then CType(Liste, Übersicht_Beritt).LadeÜbersicht()
            If TypeOf Liste Is Übersicht_Bestand Then CType(Liste, Übersicht_Bestand).LadeÜbersicht()
            If TypeOf Liste Is Übersicht_Tr_Stuten Then CType(Liste, Übersicht_Tr_Stuten).LadeÜbersicht()
        Next
        FirstStart = False
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Each entry is compared with the panel type's full name and answered with that form's default
    ''' instance, so the restored panel is the same object main_Load reloads. For an unknown string
    ''' the function returns Nothing whether or not the comma split gives three parts.
    ''' </summary>
    Private Function GetContentFromPersistString(ByVal persistString As String) As WeifenLuo.WinFormsUI.Docking.IDockContent

        If persistString = GetType(Übersicht_Email).ToString Then
            Return Übersicht_Email
        ElseIf persistString = GetType(Übersicht_Geburtstage).ToString Then
            Return Übersicht_Geburtstage
        ElseIf persistString = GetType(Übersicht_Wiedervorlage).ToString Then
            Return Übersicht_Wiedervorlage
        ElseIf persistString = GetType(Übersicht_Bestand).ToString Then
            Return Übersicht_Bestand
        ElseIf persistString = GetType(Übersicht_Reitstunden).ToString Then
            Return Übersicht_Reitstunden
        ElseIf persistString = GetType(Übersicht_Beritt).ToString Then
            Return Übersicht_Beritt
        ElseIf persistString = GetType(Übersicht_Pferde_Termine).ToString Then
            Return Übersicht_Pferde_Termine
        ElseIf persistString = GetType(Übersicht_Aufgaben).ToString Then
            Return Übersicht_Aufgaben
        ElseIf persistString = GetType(Übersicht_Tr_Stuten).ToString Then
            Return Übersicht_Tr_Stuten
        ElseIf persistString = GetType(Übersicht_Pferde_Impf_Termine).ToString Then
            Return Übersicht_Pferde_Impf_Termine
        ElseIf persistString = GetType(Übersicht_Pferde_Schmied_Termine).ToString Then
            Return Übersicht_Pferde_Schmied_Termine
        ElseIf persistString = GetType(Übersicht_Termine).ToString Then
            Return Übersicht_Termine
        Else
            Dim parsedStrings() As String = persistString.Split(New Char() {","c})
            If parsedStrings.Length <> 3 Then
                Return Nothing
            End If

        End If
    End Function

    Private Sub Übersicht_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


    End Sub
    ''' <summary>
    ''' This method has no Handles clause. Clicks on Button_Aktualisieren reach main_Load instead.
    ''' </summary>
    Private Sub Button_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DockPanel_Übersicht.Update()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ShowProcID()
    End Sub

    Private Sub Label_Datenbank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Datenbank.Click

    End Sub
End Class
