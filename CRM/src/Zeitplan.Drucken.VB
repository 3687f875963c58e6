Imports System.Data.OleDb
Imports ReportPrinting


Public Class Drucken_Beritt_Liste
    Implements IReportMaker

    Private conn ' As MySql.Data.MySqlClient.MySqlConnection
    Private conn2 ' As MySql.Data.MySqlClient.MySqlConnection
    Private conn3 ' As MySql.Data.MySqlClient.MySqlConnection
    Private cmd ' As MySql.Data.MySqlClient.MySqlCommand
    Private cmd2 ' As MySql.Data.MySqlClient.MySqlCommand
    Private cmd3 ' As MySql.Data.MySqlClient.MySqlCommand
    Private reader ' As MySql.Data.MySqlClient.MySqlDataReader
    Private reader2 ' As MySql.Data.MySqlClient.MySqlDataReader
    Private reader3 ' As MySql.Data.MySqlClient.MySqlDataReader
    Private DatenbankString As String

    Public ID_Kontakt As Integer


    Public Function DBconnect()


        Dim DBconnection As New DBinterface


        conn = DBconnection.Connection_1
        cmd = DBconnection.Command_1
        reader = DBconnection.DataReader_1
        conn2 = DBconnection.Connection_2
        cmd2 = DBconnection.Command_2
        reader2 = DBconnection.DataReader_2
        conn3 = DBconnection.Connection_3
        cmd3 = DBconnection.Command_3
        reader3 = DBconnection.DataReader_3
        DatenbankString = DBconnection.Datenbankstring

    End Function


    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument

        DBconnect()

        ' Seitenränder
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.Size = 12
        TextStyle.TableRow.Size = 12

        reportDocument.DefaultPageSettings.Landscape = True
        reportDocument.DefaultPageSettings.Margins = New Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim builder As New ReportBuilder(reportDocument)

        ' Kopf
        If Beritt_Liste.DateTimePicker_Von.Text = Date.Now.ToShortDateString And Beritt_Liste.DateTimePicker_Bis.Text = Date.Now.ToShortDateString Then
            builder.AddPageHeader("Ausbildung/ Training am " & Beritt_Liste.DateTimePicker_Von.Text, HorizontalAlignment.Left)
        Else
            builder.AddPageHeader("Ausbildung/ Training von " & Beritt_Liste.DateTimePicker_Von.Text & " bis " & Beritt_Liste.DateTimePicker_Bis.Text, HorizontalAlignment.Left)
        End If


        builder.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "")
        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()

        builder.StartLinearLayout(Direction.Vertical)


        builder.DefaultTablePen = Nothing
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        builder.AddTable(GetReitstunden, True, 100)
        builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)


        builder.AddColumn("Datum", "Datum", 3, False, True)
        builder.AddColumn("Uhrzeit", "Uhrzeit", 2.5, False, True)
        builder.AddColumn("Betreff/ Teilnehmer/ Ort", "Termin/ Teilnehmer/ Ort", 5.5, False, True)
        builder.AddColumn("Bemerkungen", "Bemerkungen", 5.5, False, True)

        builder.FinishLinearLayout()

    End Sub

    Public Function GetReitstunden()


        Dim DataTable As New DataTable("Data")
        Dim Datum As New DataColumn("Datum")
        Datum.DataType = GetType(String)

        Dim Uhrzeit As New DataColumn("Uhrzeit")
        Uhrzeit.DataType = GetType(String)

        Dim Termin As New DataColumn("Betreff/ Teilnehmer/ Ort")
        Termin.DataType = GetType(String)

        Dim Bemerkungen As New DataColumn("Bemerkungen")
        Bemerkungen.DataType = GetType(String)

        DataTable.Columns.Add(Datum)
        DataTable.Columns.Add(Uhrzeit)
        DataTable.Columns.Add(Termin)
        DataTable.Columns.Add(Bemerkungen)
        Dim datb As Boolean


        Dim ReitInfo As New ReitstundenInfo

        Dim ID_Termine As Integer
        Dim Termindatum As Date
        Dim myDate As Date


        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = "SELECT * FROM Termine where (UNIXTime >= '" & Funktionen.GetTimestamp(Beritt_Liste.DateTimePicker_Von.Value.ToString) & "' and UNIXTime <= '" & Funktionen.GetTimestamp(Beritt_Liste.DateTimePicker_Bis.Value.ToString) & "')and Terminart='11'order by UNIXTime asc;"
            reader = cmd.ExecuteReader()

            datb = reader.HasRows()

            Dim rows As DataRowCollection = DataTable.Rows
            If datb = True Then
                Do While reader.Read()
                    ID_Termine = reader.Item("ID_Termine")
                    Termindatum = reader.Item("Datum")
                    If Termindatum = myDate Then
                        rows.Add(New Object() {" ", reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & " (" & reader.Item("Ort") & ")" & vbLf & "Teilnehmer:" & vbLf & ReitInfo.Get_Teilnehmer_Beritt(ID_Termine) & vbLf & "Bereiter: " & ReitInfo.Get_Reitlehrer_Bereiter(ID_Termine), reader.Item("Beschreibung")})
                    Else
                        rows.Add(New Object() {Funktionen.Wochentag(Termindatum.DayOfWeek) & " - " & Termindatum.ToShortDateString, reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & " (" & reader.Item("Ort") & ")" & vbLf & "Teilnehmer:" & vbLf & ReitInfo.Get_Teilnehmer_Beritt(ID_Termine) & vbLf & "Bereiter: " & ReitInfo.Get_Reitlehrer_Bereiter(ID_Termine), reader.Item("Beschreibung")})
                    End If
                    myDate = Termindatum
                Loop
            End If
            reader.Close()
            rows = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            reader.Close()
        Finally
            conn.Close()
        End Try


        Return DataTable.DefaultView

    End Function

End Class


Public Class Drucken_Beritt_Details
    Implements IReportMaker

    Private conn ' As MySql.Data.MySqlClient.MySqlConnection
    Private conn2 ' As MySql.Data.MySqlClient.MySqlConnection
    Private cmd ' As MySql.Data.MySqlClient.MySqlCommand
    Private cmd2 ' As MySql.Data.MySqlClient.MySqlCommand
    Private reader ' As MySql.Data.MySqlClient.MySqlDataReader
    Private reader2 ' As MySql.Data.MySqlClient.MySqlDataReader
    Private DatenbankString As String

    Public ID_Termine
    Public betreff As String
    Public beginn As String
    Public beginnzeit As String
    Public ende As String
    Public endezeit As String
    Public ort As String
    Public terminart As String
    Public status As String
    Public bemerkung As String
    Public terminart_int As Integer


    Public Function DBconnect()


        Dim DBconnection As New DBinterface


        conn = DBconnection.Connection_1
        cmd = DBconnection.Command_1
        reader = DBconnection.DataReader_1
        conn2 = DBconnection.Connection_2
        cmd2 = DBconnection.Command_2
        reader2 = DBconnection.DataReader_2
        DatenbankString = DBconnection.Datenbankstring

    End Function


    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument

        DBconnect()

        ' Seitenränder
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 14
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        TextStyle.TableHeader.Size = 12
        TextStyle.TableRow.Size = 12

        reportDocument.DefaultPageSettings.Margins = New Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim builder As New ReportBuilder(reportDocument)

        ' Kopf
        builder.AddPageHeader(MDI.Benutzername, HorizontalAlignment.Left)
        builder.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "")
        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()


        builder.DefaultTablePen = Nothing

        builder.StartLinearLayout(Direction.Horizontal)

        Dim styleHeader As New TextStyle(TextStyle.TableHeader)
        styleHeader.BackgroundBrush = Nothing
        styleHeader.Brush = Brushes.White

        Dim styleRow As New TextStyle(TextStyle.TableHeader)
        styleRow.BackgroundBrush = Nothing
        styleRow.Brush = Brushes.Black

        builder.AddTable(GetDataKopfdaten(), True)
        builder.AddColumn("1", " ", 1.5, False, False)
        builder.CurrentColumn.HeaderTextStyle = styleHeader
        builder.AddColumn("2", " ", 5, False, True)
        builder.CurrentColumn.HeaderTextStyle = styleHeader

        builder.AddTable(GetDataZuweisungStandard, True, 100)
        builder.AddColumn("Zuweisung", "Teilnehmer:", 1.5, False, False)
        builder.CurrentColumn.HeaderTextStyle = styleRow
        builder.AddHorizontalLine()

        builder.AddTextSection("Bemerkung:")
        builder.AddTextSection(bemerkung)

        builder.FinishLinearLayout()

    End Sub


    Private Function GetDataKopfdaten() As DataView
        ' Print-Table erstellen und definieren
        Dim table As New DataTable("Kopf")
        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))


        ' Daten
        If betreff.Length > 0 Then
            table.Rows.Add("Betreff:", betreff)
        End If
        If ort.Length > 0 Then
            table.Rows.Add("Ort:", ort)
        End If
        If beginn.Length > 0 Then
            table.Rows.Add("Beginn:", beginn & "  " & beginnzeit)
        Else
            table.Rows.Add("Beginn:", beginn)
        End If

        If ende.Length > 0 Then
            table.Rows.Add("Ende:", ende & "  " & endezeit)
        Else
            table.Rows.Add("Ende:", ende)
        End If

        If terminart.Length > 0 Then
            table.Rows.Add("Terminart:", terminart)
        End If

        If status.Length > 0 Then
            table.Rows.Add("Status:", status)
        End If
        table.Rows.Add(" ", " ")
        Return table.DefaultView
    End Function
    Private Function GetDataBemerkungen() As DataView
        ' Print-Table erstellen und definieren
        Dim table As New DataTable("Bemerkungen")
        table.Columns.Add("Bemerkungen", GetType(String))


        ' Daten
        table.Rows.Add(bemerkung)

        table.Rows.Add(" ")

        Return table.DefaultView
    End Function

    Private Function GetDataZuweisungStandard()

        ' Print-Table erstellen und definieren
        Dim table As New DataTable("Zuweisung")
        table.Columns.Add("Zuweisung", GetType(String))


        Dim ReitInfo As New ReitstundenInfo
        table.Rows.Add(ReitInfo.Get_Teilnehmer_Beritt(ID_Termine) & vbLf & "Ausbilder/Reiter/Verantwortlich: " & ReitInfo.Get_Reitlehrer_Bereiter(ID_Termine))

        Return table.DefaultView
    End Function

End Class
