' Builds a landscape print report of invoices with Status '2' whose invoice date lies in the range
' chosen on the Rechnungen_offen form's date pickers. The report library calls MakeDocument, which
' connects through DBconnect, sets the shared styles, margins, header and footer, then builds the
' table from the view returned by GetDataOffenePosten. For each invoice, GetDataOffenePosten adds
' the payment term in days to the invoice date to show the due date. It sums the invoice totals
' into a closing row. Printed cells come only from the columns named in AddColumn, matched to the
' DataTable by name.
Imports MySql.Data.MySqlClient
Imports WeifenLuo.WinFormsUI.Docking
Imports ReportPrinting

Public Class Drucken_Rechnung_offene_Rechnungen
    Implements IReportMaker

#Region "Definitionen der Befehle und Readers"

    ''' <summary>
    ''' These fields are declared without a type, so they are Object with late-bound members. They
    ''' are filled by DBconnect and read by GetDataOffenePosten.
    ''' </summary>
    Private conn
    Private conn2
    Private cmd
    Private cmd2
    Private reader
    Private reader2
    Private DatenbankString As String
    Private ID_Medi As Integer
#End Region

#Region "DB Connecti0n / Schließen"

    ''' <summary>
    ''' Copies the connections, commands, readers and connection string from a new DBinterface. It
    ''' has to run before GetDataOffenePosten opens conn.
    ''' </summary>
    Function DBconnect()
        Dim Interface1 As New DBinterface

        conn = Interface1.Connection_1
        cmd = Interface1.Command_1
        reader = Interface1.DataReader_1
        conn2 = Interface1.Connection_2
        cmd2 = Interface1.Command_2
        reader2 = Interface1.DataReader_2
        DatenbankString = Interface1.Datenbankstring
    End Function

#End Region

    Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument

        DBconnect()

        ' Schriftarten kann vor Nutzung eines Absatzes gesetzt werden, oder als Vorlage benutzt werden ("GetStyle").

        ' Festlegen der Standartschriftart. Alle Groessen koennen auch als Einheiten (Unit) angegeben werden.
        TextStyle.ResetStyles()
        ' ResetStyles restores the shared static styles first, so sizes set by another report,
        ' such as the 18-point header of the journal, do not carry over.
        TextStyle.Normal.Size = 10.0F

        ' Ueberschrift
        TextStyle.PageHeader.Size = 14.0F
        TextStyle.PageHeader.Bold = True

        ' Seitenende
        TextStyle.PageFooter.Size = 8.0F

        ' Tabellentext
        TextStyle.TableRow.Size = 10.0F
        TextStyle.TableHeader.Size = 10.0F

        ' Druck Ausrichtung anpassen
        reportDocument.DefaultPageSettings.Landscape = True

        ' The margins come from user settings in left, right, top, bottom order, matching the
        ' Margins constructor.
        reportDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(My.Settings.Druck_Left, _
                                                                                          My.Settings.Druck_Right, _
                                                                                          My.Settings.Druck_Top, _
                                                                                          My.Settings.Druck_Bottom)

        Dim Builder As New ReportPrinting.ReportBuilder(reportDocument)

        ' Kopfzeile
        If Rechnungen_offen.DateTimePicker_Von.Text = DateTime.Now.ToShortDateString And Rechnungen_offen.DateTimePicker_Bis.Text = DateTime.Now.ToShortDateString Then
            ' A single-day title appears only when both pickers' Text equals today's short date
            ' string. Any other pair prints the range from Von to Bis.
            Builder.AddPageHeader("Offenen Rechnungen am " & Rechnungen_offen.DateTimePicker_Von.Text, ReportPrinting.HorizontalAlignment.Left)
        Else
            Builder.AddPageHeader("Offenen Rechnungen vom " & Rechnungen_offen.DateTimePicker_Von.Text & " bis " & Rechnungen_offen.DateTimePicker_Bis.Text, ReportPrinting.HorizontalAlignment.Left)
        End If

        Builder.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)

        ' Linien
        Builder.AddPageHeaderLine()
        ' This report draws a rule below the page header as well as above the footer.
        Builder.AddPageFooterLine()

        ' Tabelle in einer Einspaltigens Spaltenlayout erzeugen.
        ' Ohne Standartspalte (0.01f) waeren alle Tabellenspalten relativ zur Spaltenbreite breit.
        Builder.StartColumnLayout(1, 0.01F)

        Dim newParagraph As ReportPrinting.SectionText

        Dim TextStyleTemp As TextStyle
        TextStyleTemp = New TextStyle(TextStyle.TableRow)

        ' Beispiel: Rechts ausgerichtet
        TextStyleTemp.StringAlignment = StringAlignment.Far

        ' Kein Rahmen um Tabelleninhalt
        Builder.DefaultTablePen = Nothing

        ' Hintergrundfarbe fuer Tabellenueberschriften
        TextStyle.TableHeader.BackgroundBrush = System.Drawing.Brushes.LightGray

        ' Tabelle ueber die volle Spaltenbreite
        Builder.AddTable(GetDataOffenePosten, True, 100.0F)

        ' Untere Kopfzeilen linie
        Builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen

        ' Spalten hinzufuegen. Relativ breit wird zu %-Zahlen.
        Builder.AddColumn("Rechnungnummer", "Rech.-Nr.", 0.75F, False, False)
        ' The widths sum to 6.75 (three at 0.75, two at 1.0, one at 2.5), so Gebucht auf takes
        ' about 37 % of the table. Mahnstufe is in the table but not printed.
        Builder.AddColumn("Datum", "Datum", 0.75F, False, False)
        Builder.AddColumn("Zahlart", "Zahlart", 0.75F, False, False, ReportPrinting.HorizontalAlignment.Right)
        Builder.AddColumn("Rechnungsbetrag", "Rechnungsbetrag", 1.0F, False, False, ReportPrinting.HorizontalAlignment.Center)
        Builder.AddColumn("Faellig", "Fällig am", 1.0F, False, False)
        Builder.AddColumn("Gebucht auf", "Gebucht auf", 2.5F, False, False)

        ' Spaltenlayout Beenden.
        Builder.FinishColumnLayout()

    End Sub

    ''' <summary>
    ''' Returns the DefaultView of the filled table. After an error, or when nothing matches, the
    ''' view holds only the rows added before that point.
    ''' </summary>
    Function GetDataOffenePosten()
        Dim Kontakt_Info As New KontaktInfo
        Dim Rechnung_Info As New RechnungInfo
        Dim Faellig As DateTime

        ' DataTable erstellen
        Dim Data As New DataTable("Data")

        ' Spalten hinzufügen
        Dim column As DataColumn
        ' Columns are strings so formatted values print unchanged. Their order here is the
        ' positional order that Rows.Add must follow.
        column = New DataColumn("Datum")
        column.DataType = GetType(System.String)
        Dim column2 As DataColumn
        column2 = New DataColumn("Rechnungnummer")
        column2.DataType = GetType(System.String)
        Dim column3 As DataColumn
        column3 = New DataColumn("Mahnstufe")
        column3.DataType = GetType(System.String)
        Dim column4 As DataColumn
        column4 = New DataColumn("Zahlart")
        column4.DataType = GetType(System.String)
        Dim column5 As DataColumn
        column5 = New DataColumn("Rechnungsbetrag")
        column5.DataType = GetType(System.String)
        Dim column6 As DataColumn
        column6 = New DataColumn("Faellig")
        column6.DataType = GetType(System.String)
        Dim column7 As DataColumn
        column7 = New DataColumn("Gebucht auf")
        column7.DataType = GetType(System.String)
        

        ' Spalten der DataTable hinzufügen
        Data.Columns.Add(column)
        Data.Columns.Add(column2)
        Data.Columns.Add(column3)
        Data.Columns.Add(column4)
        Data.Columns.Add(column5)
        Data.Columns.Add(column6)
        Data.Columns.Add(column7)

        Dim TestdataRows As DataRowCollection
        Dim ResultSet2 As Boolean
        Dim A As Integer = 0
        ' Both bounds are converted to Unix timestamps by GetTimestamp and compared inclusively
        ' with RechnungsdatumUNIX. Only Status '2' rows are read, newest first.
        Dim Assembled_Command As String = "SELECT * FROM Rechnung where " & _
            "(RechnungsdatumUNIX >= '" & Funktionen.GetTimestamp(Rechnungen_offen.DateTimePicker_Von.Value.ToString) & "' " & _
            "and RechnungsdatumUNIX <= '" & Funktionen.GetTimestamp(Rechnungen_offen.DateTimePicker_Bis.Value.ToString) & "')" & _
            "and Status = '2' order by RechnungsdatumUNIX desc;"
        Dim RechnungZeitStempel As String
        Dim Nettotag As Date
        Dim Gesamtbetrag, GesamtDoubleAlles As Double
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = Assembled_Command
            reader = cmd.ExecuteReader()
            ResultSet2 = reader.HasRows

            TestdataRows = Data.Rows

            ' Without rows, neither data nor the spacer and total rows are added, so the printed
            ' table is empty.
            If ResultSet2 = True Then
                While reader.Read()
                    Dim KontaktID As String = reader("ID_Kontakt")
                    Dim Faelligkeitsdatum As Date = reader("Rechnungsdatum")
                    Dim Rechnung_ID As String = reader("ID_Rechnung")
                    Dim Nettotage As String = reader("Nettotage")
                    ' AddDays converts the Nettotage string to a number, so an invoice with
                    ' Nettotage "14" gets a due date two weeks after its invoice date. A value
                    ' that cannot be converted throws and ends the loop through the outer catch.
                    Faellig = Faelligkeitsdatum.AddDays(Nettotage)
                    ' The sum uses the Double form of the invoice total, while the printed cell
                    ' uses the string form from Get_Rechnung_Gesamtbetrag_String.
                    Gesamtbetrag = Rechnung_Info.Get_Gesamtbetrag_Double(Rechnung_ID)
                    TestdataRows.Add(Faelligkeitsdatum.ToShortDateString, reader("Rechnungsnummer"), reader("Mahnstufe"), Rechnung_Info.Get_Zahlart_String(reader("Zahlart")), Rechnung_Info.Get_Rechnung_Gesamtbetrag_String(Rechnung_ID), Faellig.ToShortDateString, Kontakt_Info.Get_Kontakt_All_String(KontaktID))
                    GesamtDoubleAlles = GesamtDoubleAlles + Gesamtbetrag
                    A = A + 1
                End While

                TestdataRows.Add(" ", " ", " ", " ", " ", " ")
                ' By position the sum lands in the Rechnungsbetrag column and is formatted with
                ' "#0.00" plus a euro sign, so 1234.5 prints as 1234.50 €.
                TestdataRows.Add("", "", "Summe:", "", GesamtDoubleAlles.ToString("#0.00") & " €", "")

            End If

            reader.Close()
            TestdataRows = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' The message is shown and the partly filled view is still returned; Finally closes
            ' the connection on either path.
            reader.Close()
        Finally
            conn.Close()
        End Try

        Return Data.DefaultView
    End Function

    ''' <summary>
    ''' Returns a view of 250 identical rows in which only the first of the two columns is set.
    ''' </summary>
    Private Function GetTestData() As DataView
        Dim dt As New DataTable("Kopf")
        dt.Columns.Add("1", GetType(String))
        dt.Columns.Add("2", GetType(String))

        Dim i As Integer
        For i = 1 To 250
            dt.Rows.Add("Teststute - 0815  20.10.2010")
        Next

        Return dt.DefaultView
    End Function

End Class
