' Lets the user choose which sections of a stall-sign report to include, then opens a preview of
' that report. The print button copies the horse's IDs and the checkbox states into a new
' Drucken_Boxenschild instance, makes it the ReportMaker of the form's report document, and shows
' that document in a preview docked in the main window. DBconnect fills the untyped connection,
' command and reader fields from a new DBinterface.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ReportPrinting

Public Class Drucken_Boxenschild_Auswahl

    ''' <summary>
    ''' These fields are untyped Objects, so calls on them are late-bound; DBconnect assigns them.
    ''' </summary>
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
  
    Dim DatenbankString As String
    'Werte aus allen Steckbriefen
    Public ID_Kontakt As Integer               'Kontaktnummer des Pferdes
    ''' <summary>
    ''' Defaults to empty so the report gets an empty string rather than Nothing when the caller
    ''' sets no ID.
    ''' </summary>
    Public ID_Besitzer As String = String.Empty
    Public ID_TA As String = String.Empty
    Public ID_Schmied As String = String.Empty
    Public ID_Züchter As String = String.Empty
    Public PferdGeschlecht As String = String.Empty
    Public Pferdebemerkung As String = String.Empty

    Public Pensionspferd As Boolean

    Dim bem As String
    

    ''' <summary>
    ''' Takes both connection/command/reader sets and the database string from the same DBinterface
    ''' instance.
    ''' </summary>
    Function DBconnect()

        Dim DBinterface As New DBinterface                                              'Datenbankverbindung
        conn = DBinterface.Connection_1
        cmd = DBinterface.Command_1
        reader = DBinterface.DataReader_1

        conn2 = DBinterface.Connection_2
        cmd2 = DBinterface.Command_2
        reader2 = DBinterface.DataReader_2

        DatenbankString = DBinterface.Datenbankstring

    End Function


    Private Sub Button_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drucken.Click

        Try

            Dim Pferdekarte As New Drucken_Boxenschild                       'Neue Instanz Pferdekarte

            ' All values are set before the instance becomes the ReportMaker, because the preview
            ' builds the report from it.
            Pferdekarte.ID_Kontakt = ID_Kontakt         'Dem Bericht übergeben
            Pferdekarte.ID_Besitzer = ID_Besitzer
            Pferdekarte.ID_TA = ID_TA
            Pferdekarte.ID_Schmied = ID_Schmied
            Pferdekarte.ID_Besitzer = ID_Besitzer
            Pferdekarte.cbstammdaten = CheckBox_Stammdaten.Checked
            Pferdekarte.cbbesitzer = CheckBox_Besitzer.Checked
            Pferdekarte.cbschmied = CheckBox_Schmied.Checked
            Pferdekarte.cbtierarzt = CheckBox_Tierarzt.Checked
            Pferdekarte.cbbesitzerdaten = CheckBox_Besitzerdaten.Checked
            Pferdekarte.cbstammbaum = CheckBox_Stammbaum.Checked


            ReportDocument_Pferdekarte.ReportMaker = Pferdekarte             'Zuweisung der Instanz zum Dokument

            Dim Preview_Pferdekarte As New Drucken_Vorschau                   'Vorschau initialisieren

            ' The dialog and the preview control share one document, so printing from the preview
            ' prints the report shown.
            Preview_Pferdekarte.PrintDialog_Vorschau.Document = ReportDocument_Pferdekarte        'Dokument 
            Preview_Pferdekarte.PrintPreviewControl_Vorschau.Document = ReportDocument_Pferdekarte 'definieren

            ' Opens the preview as a document tab in the main window's dock panel.
            Preview_Pferdekarte.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)  'Vorschau anzeigen

        Catch ex As Exception

            MessageBox.Show("Die Vorschau konnte nicht geöffnet werden: " & ex.Message, "Drucken", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ' Runs after the Try block, so the form closes whether or not the preview opened.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without building a report.
    ''' </summary>
    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Me.Close()
    End Sub

End Class
