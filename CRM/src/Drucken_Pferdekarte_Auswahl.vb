''' <summary>
''' Lets the user choose which sections of a horse card to print, then hands the choice to the print
''' preview. The caller fills the public fields before showing the form. The print button copies
''' those fields and every checkbox state into a new Drucken_Pferdekarte. It sets that object as the
''' report maker, opens a preview window with it and closes this form. Cancel only closes the form.
''' </summary>
Public Class Drucken_Pferdekarte_Auswahl

#Region "Variablendeklaration"
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String

    ''' <summary>
    ''' The caller sets these before the print button is clicked. The print handler forwards them
    ''' unchanged to the report.
    ''' </summary>
    Public ID_Kontakt As Integer
    Public ID_Besitzer As String = String.Empty
    Public ID_TA As String = String.Empty
    Public ID_Schmied As String = String.Empty
    Public ID_Züchter As String = String.Empty
    Public PferdGeschlecht As String = String.Empty
    Public Pferdebemerkung As String = String.Empty
    Public Pensionspferd As Boolean
    Dim bem As String
#End Region

    ''' <summary>
    ''' Copies both connection, command and reader pairs and the database string from a new
    ''' DBinterface into this form's fields.
    ''' </summary>
    Function DBconnect()
        Dim myDBconnect As New DBinterface
        conn = myDBconnect.Connection_1
        cmd = myDBconnect.Command_1
        reader = myDBconnect.DataReader_1
        conn2 = myDBconnect.Connection_2
        cmd2 = myDBconnect.Command_2
        reader2 = myDBconnect.DataReader_2
        DatenbankString = myDBconnect.Datenbankstring
    End Function
    Private Sub Button_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drucken.Click
        Dim myReport As New Drucken_Pferdekarte
        myReport.ID_Kontakt = ID_Kontakt
        myReport.Pferdebemerkung = Pferdebemerkung
        myReport.PferdGeschlecht = PferdGeschlecht
        myReport.Pensionspferd = Pensionspferd
        myReport.ID_Besitzer = ID_Besitzer
        myReport.ID_Züchter = ID_Züchter
        ' Each checkbox becomes one flag on the report. Presumably each flag includes or leaves
        ' out one section of the card.
        myReport.cbstammdaten = CheckBox_Stammdaten.Checked
        myReport.cbstammbaum = CheckBox_Stammbaum.Checked
        myReport.cbbemerbungen = CheckBox_Bemerkungen.Checked
        myReport.cbimpfungen = CheckBox_Impfungen.Checked
        myReport.cbwurmkur = CheckBox_Wurmkuren.Checked
        myReport.cbschmiedtermin = CheckBox_Schmiedtermine.Checked
        myReport.cbnachkommen = CheckBox_Nachkommen.Checked
        myReport.cbdeckdaten = CheckBox_Deckdaten.Checked
        myReport.cbbeitt = CheckBoxBeritt.Checked
        myReport.cbtierarzt = CheckBox_Alle_Tierarzt.Checked
        myReport.cbmedikation = CheckBox_Medikationen.Checked
        myReport.cbprüfungen = CheckBox_Prüfungen.Checked


        ReportDocument_Pferdekarte.ReportMaker = myReport
        Dim newWindow As New Drucken_Vorschau
        ' The print dialog and the preview control get the same document, so printing outputs what
        ' the preview shows.
        newWindow.PrintDialog_Vorschau.Document = ReportDocument_Pferdekarte
        newWindow.PrintPreviewControl_Vorschau.Document = ReportDocument_Pferdekarte


        ' Docks the preview as a document tab in the main window. The report already holds copies
        ' of the values, so this form can close right after.
        newWindow.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Me.Close()

    End Sub
End Class
