' Prints the cash book for the date range chosen on the Kassenbuch form, in landscape.
' MakeDocument prints the balance from KassenbuchInfo for the day before the start date, then the
' table from GetDataKassenbuch, then the balance at the end date. GetDataKassenbuch queries Posten
' for paid entries inside the range, sorted by payment time. It turns each entry into a row of
' display strings. Both methods read the form's two date pickers, so these must hold the range
' when printing starts.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing
Imports ReportPrinting

Public Class Drucken_Finanzen_Kassenbuch
    Implements IReportMaker

    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2

    Dim DatenbankString As String
    Dim ID_Medi As Integer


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

        ReportPrinting.TextStyle.TableRow.Size = 10
        ReportPrinting.TextStyle.TableHeader.Size = 10


        reportDocument.DefaultPageSettings.Landscape = True

        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim Kasse As New KassenbuchInfo

        Dim rb As ReportPrinting.ReportBuilder
        rb = New ReportBuilder(reportDocument)

        ' Kassenbuch is used as the form's default instance. Its pickers supply the dates for this
        ' header, for both balances and for the query in GetDataKassenbuch.
        rb.AddPageHeader("Kassenbuch vom " & Kassenbuch.DateTimePicker_Von.Value.ToShortDateString & " bis " & Kassenbuch.DateTimePicker_Bis.Value.ToShortDateString, ReportPrinting.HorizontalAlignment.Left)
        rb.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        rb.AddPageHeaderLine()
        rb.AddPageFooterLine()

        rb.StartColumnLayout(1, 0.01)


        ' This style copies TableRow after its size was set to 10, then becomes bold 12 pt and
        ' right-aligned. It is used for the two balance lines.
        Dim Font = New TextStyle(TextStyle.TableRow)
        Font.StringAlignment = StringAlignment.Far
        Font.Bold = True
        Font.Size = 12

        ' The opening balance is asked for the day before the start date. For example, a range
        ' starting on 01.03. asks for the balance of the last day of February.
        rb.AddTextSection("Übertrag/Anfangsbestand: " & Kasse.Zeige_KassenBestand((Kassenbuch.DateTimePicker_Von.Value).AddDays(-1)) & " €", Font)
        rb.AddTextSection(" ")

        rb.DefaultTablePen = Nothing

        ' This is set on the shared style, not on a copy, so the grey header background stays for
        ' later reports until ResetStyles is called.
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        rb.AddTable(GetDataKassenbuch(), True, 100)


        ' The pens are set after AddTable because they apply to the table it just created: a
        ' normal line under the header, and thin grey lines between rows and at the bottom.
        rb.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        rb.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        rb.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' Each mapping name must equal a column name of the DataTable. The printed order follows
        ' these calls, not the DataTable's order, so Beleg-Nr prints before Menge.
        rb.AddColumn("Datum", "Gebucht am", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("E/A", "E/A", 0.5, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("Beleg-Nr", "Beleg-Nr.", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("Menge", "Menge", 0.7, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("Buchungstext", "Buchungstext", 4.5, False, False, ReportPrinting.HorizontalAlignment.Left)
        rb.AddColumn("Mwst", "Mwst", 0.8, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("Betrag", "Betrag brutto", 1, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("Kontakt", "Gebucht auf", 2, False, False, ReportPrinting.HorizontalAlignment.Right)


        rb.AddTextSection(" ")
        ' The closing balance uses the end date itself, while the opening balance uses the day
        ' before the start date.
        rb.AddTextSection("Kassenbestand: " & Kasse.Zeige_KassenBestand((Kassenbuch.DateTimePicker_Bis.Value)) & " €", Font)

        rb.FinishColumnLayout()


    End Sub

    ''' <summary>
    ''' Builds one row per paid entry in the picker range. Every value becomes a display string
    ''' here, so the report prints the strings as they are.
    ''' </summary>
    Function GetDataKassenbuch()


        Dim table As New DataTable("Data")

        Dim column As New DataColumn
        column = New DataColumn("Datum")
        column.DataType = GetType(String)

        Dim column2 As New DataColumn
        column2 = New DataColumn("E/A")
        column2.DataType = GetType(String)

        Dim column3 As New DataColumn
        column3 = New DataColumn("Menge")
        column3.DataType = GetType(String)

        Dim column4 As New DataColumn
        column4 = New DataColumn("Beleg-Nr")
        column4.DataType = GetType(String)

        Dim column5 As New DataColumn
        column5 = New DataColumn("Buchungstext")
        column5.DataType = GetType(String)

        Dim column6 As New DataColumn
        column6 = New DataColumn("Mwst")
        column6.DataType = GetType(String)

        Dim column7 As New DataColumn
        column7 = New DataColumn("Betrag")
        column7.DataType = GetType(String)

        Dim column8 As New DataColumn
        column8 = New DataColumn("Kontakt")
        column7.DataType = GetType(String)


        ' This order fixes the positions the row arrays below must follow: the third value lands
        ' in Menge and the fourth in Beleg-Nr.
        table.Columns.Add(column)
        table.Columns.Add(column2)
        table.Columns.Add(column3)
        table.Columns.Add(column4)
        table.Columns.Add(column5)
        table.Columns.Add(column6)
        table.Columns.Add(column7)
        table.Columns.Add(column8)

        Dim Posten As New PostenInfo
        Dim Kasse As New KassenbuchInfo

        Dim Count As Integer = 2


        ' GetTimestamp turns the picker values into timestamps to compare with BezahldatumUNIX;
        ' both bounds of the range are inclusive.
        Dim TimestampVon As String = GetTimestamp(Kassenbuch.DateTimePicker_Von.Value.ToString)
        Dim TimestampBis As String = GetTimestamp(Kassenbuch.DateTimePicker_Bis.Value.ToString)
        ' Only entries with Zahlart '2' and Status '1' are selected, in ascending payment time, so
        ' the table runs in date order.
        Dim Suchkriterium As String = "SELECT * FROM Posten where (BezahldatumUNIX >= @Von and BezahldatumUNIX <= @Bis)and (Zahlart='2' and Status='1') order by BezahldatumUNIX asc;"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = Suchkriterium
            cmd.Parameters.Clear()
            Dim parVon = cmd.CreateParameter()
            parVon.ParameterName = "@Von"
            parVon.Value = TimestampVon
            cmd.Parameters.Add(parVon)
            Dim parBis = cmd.CreateParameter()
            parBis.ParameterName = "@Bis"
            parBis.Value = TimestampBis
            cmd.Parameters.Add(parBis)
            reader = cmd.ExecuteReader
            Dim Menge_Vorhanden As Boolean = reader.HasRows

            With table.Rows

                If Menge_Vorhanden = True Then
                    Do While reader.Read = True
                        Dim ID As Object = reader.Item("ID_Posten")
                        Dim Status As Object = reader.Item("Status")
                        Dim Zahlart As Object = reader.Item("Zahlart")
                        ' If any row fails to convert here or below, the loop ends in the Catch.
                        ' The rows read before it are then replaced by a single notice row.
                        Dim Datum As Date = reader.Item("Bezahldatum")
                        Dim Buchungsart As Object = reader.Item("Buchungsart")
                        Dim Menge As Object = reader.Item("Menge")
                        Dim [ME] As Object = reader.Item("ME")
                        Dim Kontakt As String = Posten.Get_Kontakt_String(reader.Item("ID_Kontakt"))


                        Dim Rechnungsnummer As String
                        Dim Betrag As String = (reader.Item("Bruttobetrag"))

                        ' Bruttobetrag is read as a string and parsed here only to choose its
                        ' format.
                        Dim dBetrag As Double = CDbl(Betrag)

                        ' Amounts below 1 use plain ToString because the pattern #.#0 drops the
                        ' leading zero: 0.5 would print as .50, while ToString gives 0.5. With the
                        ' pattern, 12.5 prints as 12.50, with the current culture's separator.
                        ' Negative amounts also take this branch, so -12.5 prints as -12.5.
                        If dBetrag < 1 Then
                            Betrag = dBetrag.ToString
                        Else
                            Betrag = dBetrag.ToString("#.#0")
                        End If

                        ' When no invoice number exists, the document number falls back to the
                        ' receipt number with prefix Q-; receipt 17 gives Q-17.
                        If Zahlart = 2 Then
                            Rechnungsnummer = Posten.Get_Rechnungsnummer(reader.Item("ID_Posten"))
                            If Rechnungsnummer.Length < 1 Then
                                Rechnungsnummer = "Q-" & Posten.Get_Quittungssnummer(reader.Item("ID_Posten"))
                            End If
                        Else
                            Rechnungsnummer = Posten.Get_Rechnungsnummer(reader.Item("ID_Posten"))
                        End If

                        ' Values go in by position. Quantity and unit are joined by a space, the
                        ' VAT rate gets " %" and the amount gets " €".
                        .Add(New Object() {Datum.ToShortDateString, GetBuchungsartString(CInt(Buchungsart)), (Menge & " " & [ME]), Rechnungsnummer, reader.Item("Postentext"), reader.Item("MWST") & " %", Betrag & " €", Kontakt})
                        Count = Count + 1
                    Loop

                End If
            End With
            reader.Close()
        Catch ex As Exception
            ' After an error the message is shown and the partial rows are replaced by one row
            ' stating that the cash book is incomplete.
            MsgBox(ex.Message)
            table.Rows.Clear()
            table.Rows.Add(New Object() {"", "", "", "", "Kassenbuch unvollständig: " & ex.Message, "", "", ""})
            reader.Close()
        Finally
            conn.Close()
        End Try


        ' A view is returned even after an error, so MakeDocument always gets a table to print.
        Return table.DefaultView
    End Function

    ''' <summary>
    ''' Produces a two-column view of 250 rows that carry the same text in the first column only;
    ''' the second column stays empty.
    ''' </summary>
    Private Function GetTestData() As DataView

        Dim table As New DataTable("Kopf")
        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))

        Dim Zeile As Integer = 1

        ' The body runs before the test, so Zeile values 1 to 250 give 250 rows.
        Do
            table.Rows.Add(New Object() {"Teststute - 0815  20.10.2010"})
            Zeile = Zeile + 1
        Loop While Zeile <= 250

        Return table.DefaultView
    End Function

End Class
