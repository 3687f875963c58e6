' Builds two landscape print reports of one contact's booking items from the Posten table as
' IReportMaker implementations for the ReportPrinting library: one lists items with Status above
' '0' inside a date range, the other lists items with Status '0' and adds a total. Callers set the
' public fields before the library calls MakeDocument. MakeDocument first fills the connection
' fields through DBconnect, then sets the shared text styles and page layout, and passes the
' DataView built by the class's data function to a ReportBuilder as a table. The data functions
' read the matching rows newest first by UNIXDatum and turn each into a row of display strings.
Imports ReportPrinting

Public Class Drucken_Kontakte_erledigte_Posten
    Implements IReportMaker

#Region "DB - Deklaration"
    ''' <summary>
    ''' Declared without a type, so these are Object and every member call on them is late-bound;
    ''' DBconnect fills them, and the data function needs them filled first.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String
#End Region

    ''' <summary>
    ''' Must be set before MakeDocument runs; the date range bounds the query in
    ''' GetDataErledigtePosten.
    ''' </summary>
    Public ID_Kontakt As Integer
    Public Startdatum As Date
    Public Enddatum As Date

#Region "DB - Connection"
    ''' <summary>
    ''' Only fills the fields from a new DBinterface: pair 1 serves the main item query, pair 2 the
    ''' per-row name lookup. It returns no value.
    ''' </summary>
    Function DBconnect()
        'Klasse zur allgemeinen Verbindung wird aufgerufen
        Dim objconn As New DBinterface

        conn = objconn.Connection_1()
        cmd = objconn.Command_1()
        reader = objconn.DataReader_1()

        conn2 = objconn.Connection_2()
        cmd2 = objconn.Command_2()
        reader2 = objconn.DataReader_2()

        DatenbankString = objconn.Datenbankstring()
    End Function
#End Region

    Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) _
        Implements IReportMaker.MakeDocument

        ' Has to run before GetDataErledigtePosten is called through AddTable below, because that
        ' function uses conn and cmd.
        Call DBconnect()

        Dim KI As New KontaktInfo

        ' TextStyle members are shared across all reports, so they are reset first; otherwise
        ' sizes or the header background set by an earlier report would carry over.
        ReportPrinting.TextStyle.ResetStyles()
        ReportPrinting.TextStyle.Normal.Size = 12
        ReportPrinting.TextStyle.PageHeader.Size = 16
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8
        ReportPrinting.TextStyle.TableRow.Size = 12
        ReportPrinting.TextStyle.TableHeader.Size = 12

        reportDocument.DefaultPageSettings.Landscape = True 'Querformat on
        ' Margins come from the user settings, so every report uses the same print margins.
        reportDocument.DefaultPageSettings.Margins = New Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim rb As New ReportPrinting.ReportBuilder(reportDocument)

        rb.AddPageHeader("Erledigten Posten von " & KI.Get_Kontakt_Namen(ID_Kontakt))

        rb.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        rb.AddPageHeaderLine()
        rb.AddPageFooterLine()

        rb.StartColumnLayout(1, 0.01F)

        Dim t As SectionText

        Dim s As New TextStyle(TextStyle.TableRow)

        s.StringAlignment = StringAlignment.Far
        ' With no default pen, the table draws only the lines set explicitly on rb.Table after
        ' AddTable.
        rb.DefaultTablePen = Nothing
        ' Set on the shared header style before AddTable. It stays in effect until the next
        ' ResetStyles.
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' The database query runs here, while the document is being built.
        rb.AddTable(GetDataErledigtePosten, True)
        rb.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        rb.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        rb.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)


        ' The first argument must match a column name from GetDataErledigtePosten. The order of
        ' these calls sets the printed column order, independent of the order in the DataTable.
        rb.AddColumn("Datum", "Datum", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("E/A", "E/A", 1, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("Buchungstext", "Buchungstext", 3.5, False, False)
        rb.AddColumn("Mwst", "Mwst", 0.5, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("Betrag", "Betrag", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("Status", "Status", 1, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("Gebucht am", "Gebucht am", 1, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("PostenTyp", "Postentyp", 1.5, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.FinishColumnLayout()
    End Sub


    ''' <summary>
    ''' Returns the table's DataView as Object. On a failed query it returns whatever rows were
    ''' added before the error.
    ''' </summary>
    Function GetDataErledigtePosten()
        ' Create an unbound DataTable and populate with some data
        Dim t As New DataTable("Data")

        ' Spalten für Tabelle erzeugen
        Dim c_datum As New DataColumn("Datum")
        c_datum.DataType = GetType(String)
        Dim c_ea As New DataColumn("E/A")
        c_ea.DataType = GetType(String)
        Dim c_text As New DataColumn("Buchungstext")
        c_text.DataType = GetType(String)
        Dim c_mwst As New DataColumn("Mwst")
        c_mwst.DataType = GetType(String)
        Dim c_betrag As New DataColumn("Betrag")
        c_betrag.DataType = GetType(String)
        Dim c_postentyp As New DataColumn("Postentyp")
        c_postentyp.DataType = GetType(String)
        Dim c_status As New DataColumn("Status")
        c_status.DataType = GetType(String)
        Dim c_Gebucht_am As New DataColumn("Gebucht am")
        c_Gebucht_am.DataType = GetType(String)

        ' Spalten hinzufügen
        t.Columns.Add(c_datum)
        ' Rows are added below as object arrays matched to these columns by position, so this
        ' order has to match the arrays.
        t.Columns.Add(c_ea)
        t.Columns.Add(c_text)
        t.Columns.Add(c_mwst)
        t.Columns.Add(c_betrag)
        t.Columns.Add(c_postentyp)
        t.Columns.Add(c_status)
        t.Columns.Add(c_Gebucht_am)


        Dim DateReded, DateNew
        Dim I As Integer = 0
        Dim SumE, SumA As Long

        Dim row As DataRowCollection = t.Rows

        Dim SQLCommand As String
        ' Status is compared as a string literal; rows with Status '0' are the open items listed
        ' by the other class.
        SQLCommand = "SELECT * FROM Posten where (UNIXDatum >= @Startdatum and UNIXDatum <= @Enddatum) and Status > '0' and ID_Kontakt = @ID_Kontakt order by UNIXDatum desc;"
        Dim StartStamp As String = GetTimestamp(Startdatum)
        ' Appending 23:59:59 to the end date moves the upper bound to the last second of that day,
        ' so items from the whole end day are included.
        Dim EndStamp As String = GetTimestamp(Enddatum & " 23:59:59")
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLCommand
            ' cmd is a field reused on every call, so old parameters are cleared before the new
            ' ones are added.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Startdatum", StartStamp)
            cmd.Parameters.AddWithValue("@Enddatum", EndStamp)
            cmd.Parameters.AddWithValue("@ID_Kontakt", CStr(ID_Kontakt))
            reader = cmd.ExecuteReader()

            Dim IsHasRows As Boolean = reader.HasRows
            ' With no matching rows, the table keeps its columns but has no rows.
            If IsHasRows = True Then
                While reader.Read()
                    Dim ID_Kunde = reader.Item("ID_Kontakt") 'Datensatz komplett anlegen
                    Dim Status = reader.Item("Status")
                    Dim Zahlart = reader.Item("Zahlart")
                    Dim D As Date = reader.Item("Datum")
                    Dim Kundenname As String

                    ' The name lookup uses the second connection because the first one is still
                    ' held by the open reader.
                    Try
                        Dim strName As String
                        strName = "SELECT Namen from Kontakt where ID_Kontakt = @ID_Kontakt"

                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        conn2.Open()

                        cmd2.CommandText = strName
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@ID_Kontakt", Convert.ToString(ID_Kunde))
                        reader2 = cmd2.ExecuteReader()

                        While reader2.read()
                            Kundenname = reader2.Item("Namen")
                        End While


                        reader2.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Fehler: Postenliste - Ermitteln des Kontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        reader2.Close()
                        conn2.Close()
                    Finally
                        ' Closing in Finally on both paths lets conn2.Open succeed again for the
                        ' next row; closing an already closed ADO.NET connection does nothing.
                        conn2.Close()
                    End Try

                    'Datensatz wird an Tabelle angehangen
                    Dim BetragS As String
                    BetragS = reader.Item("Bruttobetrag")
                    ' The amount is shown as stored, with " €" appended and no reformatting, and
                    ' Bezahldatum fills the "Gebucht am" column. Status and Postentyp pass through
                    ' lookup functions that return display text.
                    row.Add(New Object() {D.ToShortDateString, GetBuchungsartString(reader.Item("Buchungsart")), reader.Item("Postentext"), reader.Item("MWST") & " %", reader.Item("Bruttobetrag") & " €", GetPostenTypString(reader.Item("Postentyp")), GetPostenStatusString(Status), reader.Item("Bezahldatum")})
                    SumE = SumE + CDbl(BetragS)

                End While

            End If
            reader.Close()
            row = Nothing
        Catch ex As Exception
            ' Errors are only shown to the user; the method still returns the table.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            conn.Close()

        End Try

        ' The default view adds no sort or filter, so rows keep the SQL order, newest first.
        Return t.DefaultView

    End Function

    ''' <summary>
    ''' Produces 250 rows that set only the first of the two columns; the second stays null.
    ''' </summary>
    Private Function GetTestData() As DataView

        ' Create an unbound DataTable and populate with some data
        Dim t As New DataTable("Kopf")
        t.Columns.Add("1", GetType(String))
        t.Columns.Add("2", GetType(String))

        Dim i As Integer
        For i = 1 To 250
            t.Rows.Add(New Object() {"Teststute - 0815  20.10.2010"})
        Next

        Return t.DefaultView
    End Function

End Class

''' <summary>
''' Same structure as the completed-items report, but with no date range and fewer columns, amounts
''' formatted to two decimals and a total row at the end.
''' </summary>
Public Class Drucken_Kontakte_offene_Posten
    Implements IReportMaker

#Region "DB - Deklaration"
    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String
#End Region

    Public ID_Kontakt As Integer

#Region "DB - Connection"
    Function DBconnect()
        'Klasse zur allgemeinen Verbindung wird aufgerufen
        Dim objconn As New DBinterface

        conn = objconn.Connection_1()
        cmd = objconn.Command_1()
        reader = objconn.DataReader_1()

        conn2 = objconn.Connection_2()
        cmd2 = objconn.Command_2()
        reader2 = objconn.DataReader_2()

        DatenbankString = objconn.Datenbankstring()
    End Function
#End Region

    Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) _
        Implements IReportMaker.MakeDocument

        Call DBconnect()

        Dim KI As New KontaktInfo

        ReportPrinting.TextStyle.ResetStyles()
        ReportPrinting.TextStyle.Normal.Size = 12
        ReportPrinting.TextStyle.PageHeader.Size = 16
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8
        ReportPrinting.TextStyle.TableRow.Size = 12
        ReportPrinting.TextStyle.TableHeader.Size = 12


        reportDocument.DefaultPageSettings.Landscape = True 'Querformat on
        reportDocument.DefaultPageSettings.Margins = New Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim rb As New ReportPrinting.ReportBuilder(reportDocument)

        ' The header text names the contact through KontaktInfo, as in the completed-items report.
        rb.AddPageHeader("Offenen Posten von " & KI.Get_Kontakt_Namen(ID_Kontakt))

        rb.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        rb.AddPageHeaderLine()
        rb.AddPageFooterLine()

        rb.StartColumnLayout(1, 0.01F)

        Dim t As SectionText

        Dim s As New TextStyle(TextStyle.TableRow)

        s.StringAlignment = StringAlignment.Far
        rb.DefaultTablePen = Nothing
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        rb.AddTable(GetDataOffenePosten, True)
        ' No row or outer pens are set here, so with DefaultTablePen cleared, only the line below
        ' the header is drawn.
        rb.Table.InnerPenHeaderBottom = reportDocument.NormalPen

        ' Column names here must match GetDataOffenePosten. The wider Buchungstext column uses the
        ' space freed by dropping Status and Gebucht am.
        rb.AddColumn("Datum", "Datum", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("E/A", "E/A", 1.5, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("Buchungstext", "Buchungstext", 5.3, False, False)
        rb.AddColumn("Mwst", "Mwst", 0.5, False, False, ReportPrinting.HorizontalAlignment.Right)
        rb.AddColumn("Betrag", "Betrag", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
        rb.AddColumn("PostenTyp", "Postentyp", 2, False, False, ReportPrinting.HorizontalAlignment.Right)

        rb.FinishColumnLayout()
    End Sub

    Function GetDataOffenePosten()
        ' Create an unbound DataTable and populate with some data
        Dim t As New DataTable("Data")

        ' Spalten für Tabelle erzeugen
        Dim c_datum As New DataColumn("Datum")
        c_datum.DataType = GetType(String)
        Dim c_ea As New DataColumn("E/A")
        c_ea.DataType = GetType(String)
        Dim c_text As New DataColumn("Buchungstext")
        c_text.DataType = GetType(String)
        Dim c_mwst As New DataColumn("Mwst")
        c_mwst.DataType = GetType(String)
        Dim c_betrag As New DataColumn("Betrag")
        c_betrag.DataType = GetType(String)
        Dim c_postentyp As New DataColumn("Postentyp")
        c_postentyp.DataType = GetType(String)

        ' Spalten hinzufügen
        t.Columns.Add(c_datum)
        t.Columns.Add(c_ea)
        t.Columns.Add(c_text)
        t.Columns.Add(c_mwst)
        t.Columns.Add(c_betrag)
        t.Columns.Add(c_postentyp)


        Dim DateNew, BetragD As Double
        Dim I As Integer = 0
        Dim SumE, SumA As Double

        Dim row As DataRowCollection = t.Rows


        Dim SQLCommand As String
        ' Only ID_Kontakt bounds this query; open items from any date are listed.
        SQLCommand = "SELECT * FROM Posten where Status='0' and ID_Kontakt = @ID_Kontakt order by UNIXDatum desc;"
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLCommand
            cmd.Parameters.Clear()
            ' Parameters are cleared and added again on each call because the command field is
            ' shared.
            cmd.Parameters.AddWithValue("@ID_Kontakt", CStr(ID_Kontakt))
            reader = cmd.ExecuteReader()

            Dim IsHasRows As Boolean = reader.HasRows
            If IsHasRows = True Then
                While reader.Read()
                    Dim ID_Kunde = reader.Item("ID_Kontakt") 'Datensatz komplett anlegen
                    Dim D As Date = reader.Item("Datum")
                    Dim Kundenname As String

                    ' The name lookup on conn2 follows the same pattern as in the completed-items
                    ' report.
                    Try
                        Dim strName As String
                        strName = "SELECT Namen from Kontakt where ID_Kontakt = @ID_Kontakt"

                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        conn2.Open()

                        cmd2.CommandText = strName
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@ID_Kontakt", Convert.ToString(ID_Kunde))
                        reader2 = cmd2.ExecuteReader()

                        While reader2.read()
                            Kundenname = reader2.Item("Namen")
                        End While


                        reader2.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Fehler: Postenliste - Ermitteln des Kontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        reader2.Close()
                        conn2.Close()
                    Finally
                        conn2.Close()
                    End Try

                    'Datensatz wird an Tabelle angehangen
                    BetragD = reader.Item("Bruttobetrag")
                    ' "#0.00" always prints two decimals and at least one integer digit, for
                    ' example 12.5 becomes "12.50 €" and 0.3 becomes "0.30 €"; the decimal
                    ' separator follows the current culture.
                    row.Add(New Object() {D.ToShortDateString, GetBuchungsartString(reader.Item("Buchungsart")), reader.Item("Postentext"), reader.Item("MWST") & " %", BetragD.ToString("#0.00") & " €", GetPostenTypString(reader.Item("Postentyp"))})
                    ' Running total of gross amounts for the total row.
                    SumE = SumE + BetragD
                End While
                ' A spacer row and the total row are added only when the query returned rows, so
                ' an empty result prints no total.
                row.Add(New Object() {" ", " ", " ", " ", " ", " "})
                ' The total sits under Buchungstext and Betrag; for items of 12.5 and 3 it reads
                ' "15.50 €".
                row.Add(New Object() {"", "", "Gesamtsumme offene Posten:", "", SumE.ToString("#0.00") & " €", ""})

            End If
            reader.Close()
            row = Nothing
        Catch ex As Exception
            ' On an error the rows added so far are still returned, but without the total rows.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            conn.Close()

        End Try

        Return t.DefaultView

    End Function

    ''' <summary>
    ''' Same 250-row table as in the completed-items class; only its first column is filled.
    ''' </summary>
    Private Function GetTestData() As DataView

        ' Create an unbound DataTable and populate with some data
        Dim t As New DataTable("Kopf")
        t.Columns.Add("1", GetType(String))
        t.Columns.Add("2", GetType(String))

        Dim i As Integer
        For i = 1 To 250
            t.Rows.Add(New Object() {"Teststute - 0815  20.10.2010"})
        Next

        Return t.DefaultView
    End Function

End Class
