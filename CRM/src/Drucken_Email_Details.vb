' Prints one e-mail as a borderless block of labelled header fields followed by the message body.
' The caller fills the public fields before MakeDocument runs. MakeDocument resets the shared text
' styles, takes the margins from settings and puts the user name in the page header. It then lays
' out, top to bottom, the table from GetDataKopfdaten and the text field as body.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing
Imports ReportPrinting

Public Class Drucken_Email_Details
    Implements IReportMaker

    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2

	Dim DatenbankString As String

    Public ID_Task As Object
    Public betreff As String
    Public an As String
    Public cc As String
    Public bcc As String
    Public gesendet As String
    Public von As String
    Public text As String

    Function DBconnect()

        '*******************************************************************
        'Verbindung zur Datenbank herstellen.
        '*******************************************************************
        Dim DBdaten As New DBinterface
        conn = DBdaten.Connection_1
        cmd = DBdaten.Command_1
        reader = DBdaten.DataReader_1
        conn2 = DBdaten.Connection_2
        cmd2 = DBdaten.Command_2
        reader2 = DBdaten.DataReader_2
        DatenbankString = DBdaten.Datenbankstring

    End Function

    '*******************************************************************
    'Hier wird das eigentlich Dokument zusammen gesetzt.
    '*******************************************************************
    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        'Verbindung zur Datenbank herstellen.
        DBconnect()


        ReportPrinting.TextStyle.ResetStyles()
        ReportPrinting.TextStyle.Normal.Size = 12
        ReportPrinting.TextStyle.PageHeader.Size = 16
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        ReportPrinting.TextStyle.TableHeader.Size = 12
        ReportPrinting.TextStyle.TableRow.Size = 12



        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim rb As ReportPrinting.ReportBuilder
        rb = New ReportBuilder(reportDocument)

        rb.AddPageHeader(MDI.Benutzername, ReportPrinting.HorizontalAlignment.Left)
        rb.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p")
        rb.AddPageHeaderLine()
        rb.AddPageFooterLine()

        ' With no default pen, the header block prints without grid lines.
        rb.DefaultTablePen = Nothing

        rb.StartLinearLayout(ReportPrinting.Direction.Vertical)

        Dim Font, FontB As TextStyle
        ' This is a copy of the shared TableHeader style with white text and no background, so the
        ' blank column titles print invisibly and the table reads as plain label/value lines.
        Font = New TextStyle(TextStyle.TableHeader)
        Font.BackgroundBrush = Nothing
        Font.Brush = Brushes.White

        FontB = New TextStyle(TextStyle.TableHeader)
        FontB.BackgroundBrush = Nothing
        FontB.Brush = Brushes.Black


        ' The mapping names "1" and "2" used in the columns below must match the column names of
        ' the DataTable that GetDataKopfdaten builds.
        rb.AddTable(GetDataKopfdaten, True)

        rb.AddColumn("1", " ", 1.5, False, False)
        rb.CurrentColumn.HeaderTextStyle = Font
        rb.AddColumn("2", " ", 5, False, True)
        rb.CurrentColumn.HeaderTextStyle = Font

        ' The message body follows the header block in the same vertical layout.
        rb.AddTextSection(text)

        rb.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Rows keep the fixed order Von, Gesendet, An, Cc, Bcc, Betreff, and only fields with text get
    ''' a row. Each field is tested with Length, so all six must hold a string, possibly empty,
    ''' before printing; Nothing raises an exception. For example, with cc and bcc empty, four
    ''' labelled rows are added.
    ''' </summary>
    Private Function GetDataKopfdaten() As DataView

        Dim table As New DataTable("Kopf")
        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))

        If von.Length > 0 Then
            table.Rows.Add(New Object() {"Von:", von})
        End If

        If gesendet.Length > 0 Then
            table.Rows.Add(New Object() {"Gesendet:", gesendet})
        End If

        If an.Length > 0 Then
            table.Rows.Add(New Object() {"An:", an})
        End If

        If cc.Length > 0 Then
            table.Rows.Add(New Object() {"Cc:", cc})
        End If

        If bcc.Length > 0 Then
            table.Rows.Add(New Object() {"Bcc:", bcc})
        End If

        If betreff.Length > 0 Then
            table.Rows.Add(New Object() {"Betreff:", betreff})
        End If

        ' A blank last row leaves a gap between the header block and the body text, even when
        ' every field is empty.
        table.Rows.Add(New Object() {" ", " "})
        Return table.DefaultView

    End Function

End Class
