' Prints one bitmap as a report page. MakeDocument first loads database handles through DBconnect
' and resets the shared text styles. It then applies margins from the settings and adds a header
' with DocumentHeaderText and a footer with the version and page number. Last, it places dokument
' in a section box that fills the page. Callers set dokument and DocumentHeaderText before the
' printing library calls MakeDocument.
Imports System.Drawing.Printing
Imports ReportPrinting
Imports PluginShared

Public Class Drucken_DMS_Dokument
    Implements IReportMaker

    Private conn As Object
    Private conn2 As Object
    Private cmd As Object
    Private cmd2 As Object
    Private reader As Object
    Private reader2 As Object

    Private DatenbankString As String

    Public dokument As Bitmap
    Public DocumentHeaderText As String

    ''' <summary>
    ''' Copies both connection, command and reader sets and the connection string from a new
    ''' DBinterface into the fields, so other methods can use them without creating their own.
    ''' </summary>
    Public Function DBconnect()
        Dim DBI As New DBinterface
        conn = DBI.Connection_1
        cmd = DBI.Command_1
        reader = DBI.DataReader_1
        conn2 = DBI.Connection_2
        cmd2 = DBI.Command_2
        reader2 = DBI.DataReader_2
        DatenbankString = DBI.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()

        '-Einstellungen-
        TextStyle.ResetStyles()
        ' TextStyle values are static and shared by every report maker, so ResetStyles runs first
        ' and these sizes start from the defaults instead of settings left by another report.
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 12
        TextStyle.PageFooter.Size = 8

        'Rand einstellen
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)


        'Create report builder
        Dim report As New ReportBuilder(reportDocument)

        '---- KOPFZEILE ---
        report.AddPageHeader(DocumentHeaderText, ReportPrinting.HorizontalAlignment.Left)
        ' The footer takes left, centre and right texts. The right text is empty, and
        ' ReportBuilder replaces "%p" with the current page number.
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", String.Empty)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        'Der eigentliche Inhalt:
        'Al sections tables lists written in linear layout will be directed into columns (Lineary Layout to define the count of columns)
        report.StartLinearLayout(Direction.Vertical)
        '- Dokument -
        Dim SectionBox_Dokument As New SectionBox
        ' The box takes the full printable width and height. The right and bottom alignment places
        ' the image within that area.
        SectionBox_Dokument.WidthPercent = 100
        SectionBox_Dokument.HeightPercent = 100
        SectionBox_Dokument.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Right
        SectionBox_Dokument.VerticalAlignment = ReportPrinting.VerticalAlignment.Bottom

        'Generate the image
        Dim Section_Image As New SectionImage(dokument)
        SectionBox_Dokument.AddSection(Section_Image)
        report.AddSection(SectionBox_Dokument)

        'tables written in linear layout will be directed to columns
        report.FinishLinearLayout()

    End Sub


End Class
