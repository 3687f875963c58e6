' Builds three printable reports for the ReportPrinting library, each class implementing
' IReportMaker so that its MakeDocument fills a ReportDocument. The two finance classes first copy
' database objects in through DBconnect. Their MakeDocument then sets the shared text styles, a
' landscape page, margins from user settings, a header taken from the filter controls of the
' Posten or Posten_Journal form, and a table. GetDataOffenePosten or GetDataErledigtePosten
' supplies that table by running the caller-supplied SQL_Drucken query, turning each kept row into
' strings and appending a blank row and a total row. The calendar class instead places one bitmap
' in a full-page section.
Imports ReportPrinting
Imports System.Drawing.Printing

Public Class Drucken_Finanzen_offene_Posten
    Implements IReportMaker

    ''' <summary>
    ''' Declared without a type, so conn, cmd and reader are Object and every call on them is
    ''' late-bound; DBconnect must fill them before the data function opens the connection.
    ''' </summary>
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String
    Dim ID_Medi As Integer

    ''' <summary>
    ''' The data function executes this text and nothing else, so the caller must set it before
    ''' printing; the result must contain ID_Kontakt, ID_Pferd, Status, Datum, ID_Posten,
    ''' Bruttobetrag, Buchungsart, Postentext, MWST and Postentyp.
    ''' </summary>
    Public SQL_Drucken As String

    ''' <summary>
    ''' Copies the connection, command and reader objects and the connection string from a new
    ''' DBinterface into this instance's fields.
    ''' </summary>
    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        conn2 = dbi.Connection_2
        cmd2 = dbi.Command_2
        reader2 = dbi.DataReader_2
        DatenbankString = dbi.Datenbankstring
    End Function

    ''' <summary>
    ''' DBconnect runs first because GetDataOffenePosten is called inside the AddTable argument
    ''' further down and needs conn and cmd by then.
    ''' </summary>
    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument
        DBconnect()

        ' Set document styles
        TextStyle.ResetStyles()
        ' TextStyle.Normal and the other styles are reached through the class, so they are shared
        ' by every report; ResetStyles above clears what an earlier report set before these sizes
        ' apply.
        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 12
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 9
        TextStyle.TableHeader.Size = 9

        ' Landscape leaves room for eight columns; the four margins are read from My.Settings on
        ' every print.
        reportDocument.DefaultPageSettings.Landscape = True
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' Create report
        Dim report As New ReportBuilder(reportDocument)

        ' Add header
        report.AddPageHeader("Offene Posten vom " & Posten.DateTimePicker_Von.Value.ToShortDateString & " bis " & Posten.DateTimePicker_Bis.Value.ToShortDateString & " - " & Posten.Comboox_Auswahl.Text & " - " & Posten.ComboBox_Mandant.Text, HorizontalAlignment.Near)
        ' The header above only describes the filter, by reading the date pickers and combo boxes
        ' of the Posten form; the printed rows come from SQL_Drucken alone. "%p" in the footer is
        ' where the library writes the page number.
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        ' Opens a single-column layout, which FinishColumnLayout closes after the columns are
        ' defined.
        report.StartColumnLayout(1, 0.01F)


        Dim Table_Style As New TextStyle(TextStyle.TableRow)
        Table_Style.StringAlignment = StringAlignment.Far

        ' With no default pen, only the pens set after AddTable draw lines: a normal line under
        ' the header, thin gray lines between rows and a thin gray bottom edge.
        report.DefaultTablePen = Nothing
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' Add table
        report.AddTable(GetDataOffenePosten(), True, 100.0F)
        ' report.Table refers to the table that AddTable just created, so these pen settings must
        ' come after that call.
        report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        report.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        ' The first argument picks the DataTable column by name and the second is the printed
        ' heading; the order of these calls, not the column order in the DataTable, sets the
        ' printed order.
        report.AddColumn("Datum", "Datum", 0.7F, False, False, HorizontalAlignment.Far)
        report.AddColumn("E/A", "E/A", 0.5F, False, False, HorizontalAlignment.Center)
        report.AddColumn("Buchungstext", "Buchungstext", 3.0F, False, False)
        report.AddColumn("Mwst", "Mwst", 0.5F, False, False, HorizontalAlignment.Center)
        report.AddColumn("Betrag", "Betrag", 1.0F, False, False, HorizontalAlignment.Far)
        report.AddColumn("PostenTyp", "Postentyp", 1.5F, False, False, HorizontalAlignment.Center)
        report.AddColumn("auf Kontakt", "auf Kontakt", 1.5F, False, False)
        report.AddColumn("auf Pferd", "auf Pferd", 1.5F, False, False)

        report.FinishColumnLayout()

    End Sub

    ''' <summary>
    ''' All eight columns are strings, so dates and amounts arrive at the printer already formatted,
    ''' and the returned DefaultView keeps the rows in the order they were added.
    ''' </summary>
    Public Function GetDataOffenePosten()
        ' Create table with data
        Dim DataTable As New DataTable("Data")

        Dim DatumColumn As New DataColumn("Datum")
        DatumColumn.DataType = GetType(String)
        Dim E_A_Column As New DataColumn("E/A")
        E_A_Column.DataType = GetType(String)
        Dim Buchungstext_Column As New DataColumn("Buchungstext")
        Buchungstext_Column.DataType = GetType(String)
        Dim Mwst_Column As New DataColumn("Mwst")
        Mwst_Column.DataType = GetType(String)
        Dim Betrag_Column As New DataColumn("Betrag")
        Betrag_Column.DataType = GetType(String)
        Dim PostenTypColumn As New DataColumn("Postentyp")
        PostenTypColumn.DataType = GetType(String)
        Dim auf_KontaktColumn As New DataColumn("auf Kontakt")
        auf_KontaktColumn.DataType = GetType(String)
        Dim auf_PferdeColumn As New DataColumn("auf Pferd")
        auf_PferdeColumn.DataType = GetType(String)

        DataTable.Columns.Add(DatumColumn)
        DataTable.Columns.Add(E_A_Column)
        DataTable.Columns.Add(Buchungstext_Column)
        DataTable.Columns.Add(Mwst_Column)
        DataTable.Columns.Add(Betrag_Column)
        DataTable.Columns.Add(PostenTypColumn)
        DataTable.Columns.Add(auf_KontaktColumn)
        DataTable.Columns.Add(auf_PferdeColumn)

        Dim SQL As String
        Dim WillHeader As Boolean
        Dim z As Integer = 0
        Dim Einnahmen_Einzelpreis As String
        Dim Art As String
        Dim a As Double
        ' Running total of the amounts placed in the table, starting at zero.
        Dim Sum_offene_Posten As Double
        Dim ID_Posten As String
        Dim KontaktInfo As New KontaktInfo
        Dim PferdeInfo As New PferdeInfo

        SQL = "SELECT * FROM Posten where (UNIXDatum >= '" & GetTimestamp(Posten.DateTimePicker_Von.Value.ToString) & "' and UNIXDatum <= '" & GetTimestamp(Posten.DateTimePicker_Bis.Value.ToString) & "')and Status = '0' order by UNIXDatum desc;"
        SQL = SQL_Drucken

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            ' An empty result skips the loop and both extra rows, so an empty view is returned.
            WillHeader = reader.HasRows
            With DataTable.Rows
                If WillHeader = True Then
                    Do While reader.Read
                        ' Names are looked up once per row through KontaktInfo and PferdeInfo from
                        ' the IDs stored on the item.
                        Dim ID_Kon As Object = reader.Item("ID_Kontakt")
                        Dim ID_pford As Object = reader.Item("ID_Pferd")
                        Dim NameKontakt As String = KontaktInfo.Get_Kontakt_Namen(ID_Kon)
                        Dim NamePferd As String = PferdeInfo.Get_Pferd_Namen_String(ID_pford)
                        Dim Status_Posten As Object = reader.Item("Status")
                        Dim datum As DateTime = reader.Item("Datum")
                        ID_Posten = reader.Item("ID_Posten")
                        Einnahmen_Einzelpreis = reader.Item("Bruttobetrag")
                        Art = reader.Item("Buchungsart")
                        ' The amount passes through a Double and back to text with "#.#0", which
                        ' always shows two decimals in the current culture: 12.5 becomes "12.50",
                        ' 0.5 becomes ".50".
                        a = Einnahmen_Einzelpreis
                        If a < 1 Then
                            Einnahmen_Einzelpreis = a.ToString("#.#0")
                        Else
                            Einnahmen_Einzelpreis = a.ToString("#.#0")
                        End If
                        ' Buchungsart 0 prints as "E", any other value as "A"; the late-bound
                        ' comparison converts the text held in Art to a number.
                        If Art = 0 Then
                            Art = "E"
                        Else
                            Art = "A"
                        End If
                        ' Only rows with Status 0 are added and summed, whatever else SQL_Drucken
                        ' returns; z counts them.
                        If Status_Posten = 0 Then 'offener Posten
                            .Add(datum.ToShortDateString, Art, reader.Item("Postentext"), reader.Item("MWST") & " %", Einnahmen_Einzelpreis, GetPostenTypString(reader.Item("Postentyp")), NameKontakt, NamePferd)
                            ' The total re-parses the formatted text, so it adds exactly the value
                            ' shown in the row: rows of 12.50 and 7.25 give 19.75.
                            Sum_offene_Posten = Sum_offene_Posten + CDbl(Einnahmen_Einzelpreis)
                            z = z + 1
                        End If
                    Loop
                    ' Row values fill columns from the left and the rest stay empty; the total
                    ' lands in the fifth column, Betrag, and "#0.00" prints an empty total as
                    ' "0.00".
                    .Add(" ", " ", " ", " ", " ", " ")
                    .Add("", "", "Gesamtsumme offene Posten:", "", Sum_offene_Posten.ToString("#0.00"), "")
                End If
                reader.Close()
            End With
        Catch ex As Exception
            ' On any error the message shows the ID_Posten of the last row read, the reader is
            ' closed and the rows added so far are still returned; Finally closes the connection
            ' on both paths.
            MessageBox.Show(ex.Message, "Fehler: Drucken offene Posten - " & ID_Posten, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try

        ' Return data as Dataview
        Return DataTable.DefaultView
    End Function

End Class

''' <summary>
''' Report of paid items with the same flow as the open-items report, adding payment type and
''' payment date and printing a signed balance instead of a plain sum.
''' </summary>
Public Class Drucken_Finanzen_Postenjournal
    Implements IReportMaker

    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' Executed as-is by GetDataErledigtePosten; the result must contain ID_Kontakt, Status,
    ''' Zahlart, Datum, ID_Posten, Bruttobetrag, Buchungsart, Postentext, MWST and Bezahldatum.
    ''' </summary>
    Public SQL_Drucken As String


    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        conn2 = dbi.Connection_2
        cmd2 = dbi.Command_2
        reader2 = dbi.DataReader_2
        DatenbankString = dbi.Datenbankstring
    End Function

    ''' <summary>
    ''' DBconnect again runs first because GetDataErledigtePosten executes inside the AddTable
    ''' argument.
    ''' </summary>
    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument
        DBconnect()

        ' Set document styles
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 12
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 9
        TextStyle.TableHeader.Size = 9

        reportDocument.DefaultPageSettings.Landscape = True
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' Create report
        Dim report As New ReportBuilder(reportDocument)

        ' Add header
        report.AddPageHeader("Bezahlte Posten vom " & Posten_Journal.DateTimePicker_Von.Value.ToShortDateString & " bis " & Posten_Journal.DateTimePicker_Bis.Value.ToShortDateString & " - " & Posten_Journal.ComboBox_Anzeige.Text & " - " & Posten_Journal.ComboBox_Mandant.Text, HorizontalAlignment.Near)
        ' The header above reads the range and selection from the Posten_Journal form's controls.
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        report.StartColumnLayout(1, 0.01F)


        Dim Table_Style As New TextStyle(TextStyle.TableRow)
        Table_Style.StringAlignment = StringAlignment.Far

        report.DefaultTablePen = Nothing
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' Add table
        report.AddTable(GetDataErledigtePosten(), True)
        report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        report.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        report.AddColumn("Datum", "Datum", 1.0F, False, False, HorizontalAlignment.Far)
        report.AddColumn("E/A", "E/A", 0.5F, False, False, HorizontalAlignment.Center)
        report.AddColumn("Buchungstext", "Buchungstext", 3.5F, False, False)
        report.AddColumn("Mwst", "Mwst", 0.5F, False, False, HorizontalAlignment.Center)
        report.AddColumn("Betrag", "Betrag", 1.0F, False, False, HorizontalAlignment.Far)
        report.AddColumn("Bezahlart", "Bezahlart", 1.0F, False, False, HorizontalAlignment.Center)
        ' The field named "Gebucht am" is filled from Bezahldatum and printed under the heading
        ' "Bezahlt am".
        report.AddColumn("Gebucht am", "Bezahlt am", 1.0F, False, False, HorizontalAlignment.Center)
        report.AddColumn("Kontakt", "Kontakt", 1.5F, False, False, HorizontalAlignment.Center)

        report.FinishColumnLayout()

    End Sub

    ''' <summary>
    ''' Builds the paid-items rows as strings and returns them as a DataView, with a closing saldo
    ''' row.
    ''' </summary>
    Public Function GetDataErledigtePosten()
        ' Create table with data
        Dim DataTable As New DataTable("Data")

        Dim DatumColumn As New DataColumn("Datum")
        DatumColumn.DataType = GetType(String)
        Dim E_A_Column As New DataColumn("E/A")
        E_A_Column.DataType = GetType(String)
        Dim Buchungstext_Column As New DataColumn("Buchungstext")
        Buchungstext_Column.DataType = GetType(String)
        Dim Mwst_Column As New DataColumn("Mwst")
        Mwst_Column.DataType = GetType(String)
        Dim Betrag_Column As New DataColumn("Betrag")
        Betrag_Column.DataType = GetType(String)
        Dim Kontakt_Column As New DataColumn("Kontakt")
        Kontakt_Column.DataType = GetType(String)
        Dim Bezahlart_Column As New DataColumn("Bezahlart")
        Bezahlart_Column.DataType = GetType(String)
        Dim Gebucht_am_Column As New DataColumn("Gebucht am")
        Gebucht_am_Column.DataType = GetType(String)
        Dim Belegnumer As New DataColumn("Belegnumer")
        Gebucht_am_Column.DataType = GetType(String)

        DataTable.Columns.Add(DatumColumn)
        DataTable.Columns.Add(E_A_Column)
        DataTable.Columns.Add(Buchungstext_Column)
        DataTable.Columns.Add(Mwst_Column)
        DataTable.Columns.Add(Betrag_Column)
        DataTable.Columns.Add(Kontakt_Column)
        DataTable.Columns.Add(Bezahlart_Column)
        ' The table order Kontakt, Bezahlart, Gebucht am matches the order of values in the Add
        ' call in the loop; the printed order is set separately by AddColumn.
        DataTable.Columns.Add(Gebucht_am_Column)

        Dim SQL As String
        Dim WillHeader As Boolean
        Dim Einnahmen_Einzelpreis As String
        Dim Art As String
        Dim Saldo As Double
        Dim ID_Posten As String
        Dim PostenInfo As New PostenInfo
        Dim KontaktInfo As New KontaktInfo

        SQL = "SELECT * FROM Posten where (UNIXDatum >= '" & GetTimestamp(Posten_Journal.DateTimePicker_Von.Value.ToString) & "' and UNIXDatum <= '" & GetTimestamp(Posten_Journal.DateTimePicker_Bis.Value.ToString) & "')and Status = '1' order by UNIXDatum desc;"
        SQL = SQL_Drucken

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            WillHeader = reader.HasRows
            With DataTable.Rows
                If WillHeader = True Then
                    Do While reader.Read
                        ' This local shadows the public ID_Kontakt field for the rest of the loop
                        ' body.
                        Dim ID_Kontakt As Object = reader.Item("ID_Kontakt")
                        Dim NameKontakt As String = KontaktInfo.Get_Kontakt_Namen(ID_Kontakt)
                        Dim Status_Posten As Object = reader.Item("Status")
                        Dim Zahlart As Object = reader.Item("Zahlart")
                        Dim datum As DateTime = reader.Item("Datum")

                        ID_Posten = reader.Item("ID_Posten")
                        Einnahmen_Einzelpreis = reader.Item("Bruttobetrag")
                        ' Expenses are negated before formatting, so the Saldo is income minus
                        ' expenses: an "E" row of 100 and an "A" row of 30 print as 100.00 and
                        ' -30.00 and give a Saldo of 70.00.
                        Art = reader.Item("Buchungsart")
                        If Art = 0 Then
                            Art = "E"
                        Else
                            Art = "A"
                            Einnahmen_Einzelpreis = CStr(CDbl(Einnahmen_Einzelpreis) * (-1))
                        End If
                        Dim a As Double = 0
                        a = Einnahmen_Einzelpreis
                        If a < 1 Then
                            Einnahmen_Einzelpreis = a.ToString("#.#0")
                        Else
                            Einnahmen_Einzelpreis = a.ToString("#.#0")
                        End If
                        ' Only rows with Status 1 are added and added into the Saldo.
                        If Status_Posten = 1 Then 'bezahlter Posten
                            ' Zahlart is turned into text by PostenInfo, and Bezahldatum goes into
                            ' its string column without date formatting.
                            .Add(datum.ToShortDateString, Art, reader.Item("Postentext"), reader.Item("MWST") & " %", Einnahmen_Einzelpreis, NameKontakt, PostenInfo.Get_Zahlart_String(Zahlart), reader.Item("Bezahldatum"))
                            Saldo = Saldo + CDbl(Einnahmen_Einzelpreis)
                        End If
                    Loop
                    .Add(" ", " ", " ", " ", " ", " ", " ", " ")
                    ' The label sits in the Mwst column so that it appears directly left of the
                    ' Saldo in the Betrag column.
                    .Add(" ", " ", " ", "Saldo:", Saldo.ToString("#0.00"), " ", " ", " ")
                End If
                reader.Close()
            End With
        Catch ex As Exception
            ' As in the open-items report, an error still returns the rows added before it, and
            ' the connection is closed in Finally.
            MessageBox.Show(ex.Message, "Fehler: Drucken offene Posten - " & ID_Posten, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()

        Finally
            conn.Close()
        End Try

        ' Return data as Dataview
        Return DataTable.DefaultView
    End Function

End Class
''' <summary>
''' Prints one ready-made bitmap, such as a rendered calendar view, on a page with a header and
''' footer.
''' </summary>
Public Class Drucken_Kalender
    Implements IReportMaker

    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String

    ''' <summary>
    ''' Must be set before MakeDocument, because its Width and Height are read at once.
    ''' </summary>
    Public dokument As Bitmap
    Public DocumentHeaderText As String

    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        conn2 = dbi.Connection_2
        cmd2 = dbi.Command_2
        reader2 = dbi.DataReader_2
        DatenbankString = dbi.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument
        DBconnect()

        ' Set document styles
        TextStyle.ResetStyles()
        ' Only sizes are set here; this report uses no table styles.
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 12
        TextStyle.PageFooter.Size = 8

        ' The page follows the bitmap's shape: 1200×800 prints landscape, while 800×1200 or a
        ' square 1000×1000 prints portrait.
        If dokument.Width > dokument.Height Then
            'querformat
            reportDocument.DefaultPageSettings.Landscape = True
        Else
            reportDocument.DefaultPageSettings.Landscape = False
        End If
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' Create report
        Dim report As New ReportBuilder(reportDocument)

        ' Add header
        report.AddPageHeader(DocumentHeaderText, HorizontalAlignment.Near)
        ' The right part of the footer stays empty, so unlike the finance reports no print date is
        ' shown.
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", String.Empty)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        report.StartLinearLayout(Direction.Vertical)
        ' One box takes the full width and height of the printable area and centers the image both
        ' ways inside it.
        Dim sectionbox1 As New SectionBox With {.WidthPercent = 100, .HeightPercent = 100, .HorizontalAlignment = HorizontalAlignment.Center, .VerticalAlignment = VerticalAlignment.Center}
        Dim section = New SectionImage(dokument)
        sectionbox1.AddSection(section)
        report.AddSection(sectionbox1)


        report.FinishLinearLayout()

    End Sub


End Class
