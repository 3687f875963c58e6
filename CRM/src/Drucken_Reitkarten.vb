''' <summary>
''' Builds the printed sheet for one riding card with the ReportPrinting library. MakeDocument sets
''' text styles and margins, then stacks three tables from top to bottom: a key/value header, the
''' appointments booked on the card and a remarks block. Most text comes from the controls on
''' Reitkarten, while the appointment rows are loaded from the database by card number. DBconnect
''' has to run before GetDataReitstunden, because the query uses the conn, cmd and reader fields
''' that DBconnect fills.
''' </summary>
Public Class Drucken_Reitkarten
    Implements ReportPrinting.IReportMaker

    'Databasevariablen
    Dim conn
    Dim conn2
    Dim conn3
    Dim cmd
    Dim cmd2
    Dim cmd3
    Dim reader
    Dim reader2
    Dim reader3
    ''' <summary>
    ''' Copied from DBinterface and assigned to conn.ConnectionString each time a query opens the
    ''' connection.
    ''' </summary>
    Dim DatenbankString As String

    'Kontaktdaten
    Public ID_Kontakt As Integer

    ''' <summary>
    ''' Replaces all three connection/command/reader sets and the connection string with those of a
    ''' new DBinterface instance, so each report works with its own objects.
    ''' </summary>
    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        conn2 = dbi.Connection_2
        cmd2 = dbi.Command_2
        reader2 = dbi.DataReader_2
        conn3 = dbi.Connection_3
        cmd3 = dbi.Command_3
        reader3 = dbi.DataReader_3
        DatenbankString = dbi.Datenbankstring

    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        'Datenbank verbindung iniziieren
        DBconnect()


        ' These settings go on the library's shared TextStyle objects, so they are reset first to
        ' keep values left by an earlier report from carrying over.
        ReportPrinting.TextStyle.ResetStyles()
        ReportPrinting.TextStyle.Normal.Size = 10
        ReportPrinting.TextStyle.PageHeader.Size = 16.0F
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8
        ReportPrinting.TextStyle.TableHeader.Size = 12
        ReportPrinting.TextStyle.TableRow.Size = 12

        ' Set margins
        reportDocument.DefaultPageSettings.Margins = _
          New System.Drawing.Printing.Margins( _
          My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' Create a ReportBuilder instance
        Dim builder As New ReportPrinting.ReportBuilder(reportDocument)

        ' Add the page header
        builder.AddPageHeader("Ausbildungskarten Nr.: " + Reitkarten.Text_Nummer.Text + " von " + Reitkarten.Label_Kontakt.Text, ReportPrinting.HorizontalAlignment.Left)

        ' Add the page footer
        builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + Date.Today.ToShortDateString)

        ' Add an line beneath the page header
        builder.AddPageHeaderLine()

        ' Add an line above the page footer
        builder.AddPageFooterLine()

        ' Everything added until FinishLinearLayout is placed one item below the other.
        builder.StartLinearLayout(ReportPrinting.Direction.Vertical)
        ' ''----------------------------------------------------------------------------------------
        Dim TableHeaderWhiteText As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableHeader)
        ' Copies of the header style with no background: white text makes the " " headers of the
        ' key/value table invisible, and black text is used for the remarks header.
        TableHeaderWhiteText.BackgroundBrush = Nothing
        TableHeaderWhiteText.Brush = Brushes.White
        Dim TableHeaderBlackText As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableHeader)
        TableHeaderBlackText.BackgroundBrush = Nothing
        TableHeaderBlackText.Brush = Brushes.Black
        '-------------------------------------------------------------------------------------------
        Dim Kopf As ReportPrinting.SectionText
        ' With no table pen the key/value table is drawn without grid lines, so it reads as plain
        ' label/value text.
        builder.DefaultTablePen = Nothing
        builder.AddTable(GetDataKopf(), True, 60)
        builder.AddColumn("1", " ", 1.0F, False, False)
        builder.CurrentColumn.HeaderTextStyle = TableHeaderWhiteText
        builder.AddColumn("2", " ", 1.0F, False, True)
        builder.CurrentColumn.HeaderTextStyle = TableHeaderWhiteText
        builder.AddHorizontalLine()
        builder.DefaultTablePen = Nothing


        '-------------------------------------------------------------------------------------------
        '2te Tabelle Button
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        ' This changes the shared TableHeader style, so the appointment table gets a light grey
        ' header. The copies made above are unaffected.
        builder.AddTable(GetDataReitstunden(), True, 100)
        ' Adds one column for each DataTable column: Datum, Zeit, Betreff and Status.
        builder.AddAllColumns(1.0F, True, False)
        '-------------------------------------------------------------------------------------------
        'Letzte Tabellezeile
        builder.AddHorizontalLine()
        builder.AddTable(GetDataBemerkungen, True, 100)
        builder.AddColumn("Bemerkungen", " ", 1.5F, False, False)
        builder.CurrentColumn.HeaderTextStyle = TableHeaderBlackText
        '-------------------------------------------------------------------------------------------     
        builder.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Four label/value rows taken from the labels on Reitkarten. The price has the euro sign
    ''' appended, so "25" prints as "25€".
    ''' </summary>
    Private Function GetDataKopf() As DataView

        Dim table As New DataTable("Allgemein")
        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))
        table.Rows.Add(New Object() {"Ausgestellt am:", Reitkarten.Label_Austellungsdatum.Text})
        table.Rows.Add(New Object() {"Ausgestellt für:", Reitkarten.Label_Kontakt.Text})
        table.Rows.Add(New Object() {"Anzahl der Einheiten:", Reitkarten.Label_Einheiten.Text})
        table.Rows.Add(New Object() {"Preis:", Reitkarten.Label_Preis.Text + "€"})
        Return table.DefaultView
    End Function

    ''' <summary>
    ''' Loads the appointments linked to the card number through Kontakt_Termine.ID_RK, newest first
    ''' by UNIXTime, as one printable row each.
    ''' </summary>
    Private Function GetDataReitstunden() As DataView
        Dim table As New DataTable("Data")

        Dim Datum As New DataColumn("Datum")
        Datum.DataType = GetType(String)

        Dim Zeit As New DataColumn("Zeit")
        Zeit.DataType = GetType(String)

        Dim Betreff As New DataColumn("Betreff")
        Betreff.DataType = GetType(String)

        Dim Status As New DataColumn("Status")
        Status.DataType = GetType(String)

        table.Columns.Add(Datum)
        table.Columns.Add(Zeit)
        table.Columns.Add(Betreff)
        table.Columns.Add(Status)

        Dim rowCount As Integer = 0
        Dim rows As Boolean
        Dim belegt As Integer = 0

        Dim sqlString As String = "SELECT Kontakt_Termine.ID_RK,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt_Termine.ID_RK = @ID_RK) order by Termine.UNIXTime desc;"
        ' The card number is sent as text in the @ID_RK parameter and is not written into the SQL
        ' string.
        Dim nummer As String = Reitkarten.Text_Nummer.Text


        Try
            'Connection string
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            'SQL Query
            cmd.CommandText = sqlString
            ' cmd is a shared field, so a parameter left from an earlier query would otherwise
            ' stay on the command next to the new @ID_RK.
            cmd.Parameters.Clear()
            Dim param = cmd.CreateParameter()
            param.ParameterName = "@ID_RK"
            param.Value = nummer
            cmd.Parameters.Add(param)

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            Dim rowTable As DataRowCollection = table.Rows


            If rows Then

                While reader.Read

                    ' Differing start and end UNIX times print "Mehrtägig" in the time column.
                    ' Equal ones print the time span, e.g. Zeit "10:00" and ZeitEnde "11:00" give
                    ' "10:00 - 11:00". Betreff "Dressur" and Ort "Halle" give "Dressur  (Halle)".
                    If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                        rowTable.Add(New Object() {reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", Funktionen.GetTerminStatusString(reader("Status"))})
                    Else
                        rowTable.Add(New Object() {reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", Funktionen.GetTerminStatusString(reader("Status"))})
                    End If
                    rowCount = rowCount + 1
                    belegt = belegt + 1
                End While
            End If
            reader.Close()
            rowTable = Nothing

        Catch ex As Exception
            ' On an error the message is shown and the method still returns the table, holding the
            ' rows added before the failure.
            MessageBox.Show(ex.Message, "Fehler: Drucken_Ausbildungskarte GetDataReitstunden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            ' Runs on success and on error, so the connection is closed in both cases.
            conn.Close()
        End Try

        ' With no matching appointments the view is empty and only the grey header row is printed.
        Return table.DefaultView

    End Function

    ''' <summary>
    ''' A single column with three rows: a caption, the contact remark text from
    ''' RichTextKontaktBemerkung and a blank row that adds space below it.
    ''' </summary>
    Private Function GetDataBemerkungen() As DataView

        Dim table As New DataTable("Bemerkungen")
        table.Columns.Add("Bemerkungen", GetType(String))
        table.Rows.Add(New Object() {"Bemerkungen: "})
        table.Rows.Add(New Object() {Reitkarten.RichTextKontaktBemerkung.Text})
        table.Rows.Add(New Object() {" "})
        Return table.DefaultView
    End Function

End Class
