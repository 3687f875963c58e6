' Builds a landscape print report of riding lessons between the two dates chosen on the
' Reitstunden_Liste form. The report framework calls MakeDocument, which first runs DBconnect to
' fill the shared connection, command and reader fields and the connection string. It then sets
' styles, the header and the footer, and takes the table rows from GetReitstunden. GetReitstunden
' nests three queries: the appointments of type 8 in the range, the participant links of each
' appointment, and the contact names of each participant and horse. DBconnect must run before
' GetReitstunden, because the queries use the fields it sets.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Net.NetworkInformation
Imports MySql.Data.MySqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class Drucken_Reitstundenliste
    Implements ReportPrinting.IReportMaker
    ''' <summary>
    ''' Three separate connection, command and reader sets give each nesting level of GetReitstunden
    ''' its own reader, which stays open while the inner levels run.
    ''' </summary>
    Dim conn, conn2, conn3 As Object
    Dim cmd, cmd2, cmd3 As Object
    Dim reader, reader2, reader3 As Object
    Dim DatenbankString As String
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' Copies the objects from DBinterface into the fields and returns no value; until it runs, the
    ''' fields are Nothing.
    ''' </summary>
    Public Function DBconnect()
        Dim resultReader As DBinterface = New DBinterface()
        conn = resultReader.Connection_1()
        cmd = resultReader.Command_1()
        reader = resultReader.DataReader_1()
        conn2 = resultReader.Connection_2()
        cmd2 = resultReader.Command_2()
        reader2 = resultReader.DataReader_2()
        conn3 = resultReader.Connection_3()
        cmd3 = resultReader.Command_3()
        reader3 = resultReader.DataReader_3()
        DatenbankString = resultReader.Datenbankstring()
    End Function
    Public Sub MakeDocument(reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()

        ' Text styles are shared state, so they are reset first; otherwise settings from an
        ' earlier report would carry over.
        ReportPrinting.TextStyle.ResetStyles()
        ReportPrinting.TextStyle.Normal.Size = 10
        ReportPrinting.TextStyle.PageHeader.Size = 16
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8
        ReportPrinting.TextStyle.TableHeader.Size = 12
        ReportPrinting.TextStyle.TableRow.Size = 12


        reportDocument.DefaultPageSettings.Landscape = True
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)
        Dim builder As ReportPrinting.ReportBuilder = New ReportPrinting.ReportBuilder(reportDocument)

        ' Compares the picker texts with today's short date string. When both ends are today, the
        ' header reads "Reitstunden am <date>"; otherwise it shows a "vom … bis …" range.
        If Reitstunden_Liste.DateTimePicker_Von.Text = System.DateTime.Now.ToShortDateString And Reitstunden_Liste.DateTimePicker_Bis.Text = System.DateTime.Now.ToShortDateString Then
            builder.AddPageHeader("Reitstunden am " + Reitstunden_Liste.DateTimePicker_Von.Text, ReportPrinting.HorizontalAlignment.Left)
        Else
            builder.AddPageHeader("Reitstunden vom " + Reitstunden_Liste.DateTimePicker_Von.Text + " bis " + Reitstunden_Liste.DateTimePicker_Bis.Text, ReportPrinting.HorizontalAlignment.Left)
        End If

        builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + DateTime.Today.ToShortDateString)
        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()
        builder.StartLinearLayout(ReportPrinting.Direction.Vertical)

        builder.DefaultTablePen = Nothing
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' The table source is the view returned by GetReitstunden. The names passed to AddColumn
        ' must match that table's column names.
        builder.AddTable(GetReitstunden, True, 100)
        builder.AddColumn("Datum", "Datum", 0.5, False, True)
        builder.AddColumn("Uhrzeit", "Uhrzeit", 1, False, True)
        builder.AddColumn("Reitstunde/ Teilnehmer/ Ort", "Reitstunde/ Teilnehmer/ Ort", 3, False, True)
        builder.AddColumn("Bemerkung", "Bemerkung", 4.5, False, True)

        builder.FinishLinearLayout()
    End Sub
    ''' <summary>
    ''' Returns a view over a four-column table. Each appointment adds a heading row with date, time
    ''' span, subject and location, then a "Teilnehmer:" row with its description, one row per
    ''' linked participant, and a blank separator row.
    ''' </summary>
    Public Function GetReitstunden()
        Dim data As DataTable = New DataTable("Data")
        Dim column1 As DataColumn = New DataColumn("Datum")
        column1.DataType = GetType(String)
        Dim column2 As DataColumn = New DataColumn("Uhrzeit")
        column2.DataType = GetType(String)
        Dim column3 As DataColumn = New DataColumn("Reitstunde/ Teilnehmer/ Ort")
        column3.DataType = GetType(String)
        Dim column33 As DataColumn = New DataColumn("Bemerkung")
        column3.DataType = GetType(String)
        data.Columns.Add(column1)
        data.Columns.Add(column2)
        data.Columns.Add(column3)
        data.Columns.Add(column33)

        Try
            Dim datum As Date
            Dim Vortag As Date
            Dim bool4, bool5, bool6 As Boolean
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            ' Both picker values are turned into Unix timestamps by GetTimestamp and compared with
            ' UNIXTime, which makes the range inclusive at both ends. Sorting ascending keeps
            ' appointments of the same day next to each other, which the Vortag grouping below
            ' needs.
            cmd.CommandText = "SELECT * FROM Termine where (UNIXTime >= '" & GetTimestamp(CDate(Reitstunden_Liste.DateTimePicker_Von.Value.ToString)) & "' and UNIXTime <= '" & GetTimestamp(CDate(Reitstunden_Liste.DateTimePicker_Bis.Value.ToString)) & "')and Terminart='8'order by UNIXTime asc;"
            reader = cmd.ExecuteReader

            bool4 = reader.HasRows()
            Dim ReitstundenDetail As DataRowCollection = data.Rows
            If bool4 = True Then
                Dim termin_id As Integer 'Sonst wird die ID des Termins überschrieben
                While reader.Read()
                    termin_id = reader.Item("ID_Termine")

                    datum = reader.Item("Datum")
                    ' Vortag starts at the default Date value, so the first appointment always
                    ' shows weekday and date. For example, two lessons on one day give one dated
                    ' heading row and then one with a blank date cell.
                    If datum = Vortag Then
                        ReitstundenDetail.Add(New Object() {" ", reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & " (" & reader.Item("Ort") & ")", " "})
                        ReitstundenDetail.Add(New Object() {" ", " ", "Teilnehmer:", reader.Item("Beschreibung")})
                    Else
                        ReitstundenDetail.Add(New Object() {Wochentag(datum.DayOfWeek) & " - " & datum.ToShortDateString, reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & " (" & reader.Item("Ort") & ")", " "})
                        ReitstundenDetail.Add(New Object() {" ", " ", "Teilnehmer:", reader.Item("Beschreibung")})
                    End If

                    ' Only link rows whose ID_Pferd is zero or more are read for this appointment.
                    Dim reitausweis As String = "SELECT * FROM Kontakt_Termine where ID_Termine = '" & termin_id & "' and ID_Pferd >= 0;"

                    conn2.ConnectionString = DatenbankString
                    cmd2.Connection = conn2

                    conn2.Open()
                    cmd2.CommandText = reitausweis
                    reader2 = cmd2.ExecuteReader

                    bool5 = reader2.HasRows()

                    If bool5 = True Then
                        While reader2.Read()
                            Dim ID_Pferd As Integer = reader2.Item("ID_Pferd")
                            Dim ID_Kontakt As Integer = reader2.Item("ID_Kontakt")

                            ' conn3 is opened and closed once for each participant. Within that
                            ' time it serves two lookups in Kontakt: first the horse's name, then
                            ' the person's name.
                            conn3.ConnectionString = DatenbankString
                            cmd3.Connection = conn3

                            conn3.Open()
                            cmd3.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = '" & ID_Pferd & "';"
                            reader3 = cmd3.ExecuteReader

                            bool6 = reader3.HasRows()
                            Dim TeilnehmerPferd As String
                            If bool6 = True Then
                                reader3.Read()
                                TeilnehmerPferd = reader3.Item("Namen")
                                ' The horse name is attached to the person's name. A person X with
                                ' horse Y gives the cell "X mit Y"; if no horse row is found, only
                                ' the person's name is printed.
                                TeilnehmerPferd = " mit " & TeilnehmerPferd
                            Else
                                TeilnehmerPferd = ""
                            End If

                            reader3.Close()

                            cmd3.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = '" & ID_Kontakt & "';"
                            reader3 = cmd3.ExecuteReader
                            bool6 = reader3.HasRows()
                            Dim TeilnehmerPerson As String

                            If bool6 = True Then
                                reader3.Read()
                                TeilnehmerPerson = reader3.Item("Namen")
                            End If

                            reader3.Close()
                            conn3.Close()

                            ' Each participant row fills only the third column; the other cells
                            ' hold a single space.
                            ReitstundenDetail.Add(New Object() {" ", " ", TeilnehmerPerson & TeilnehmerPferd, " "})

                        End While
                    End If

                    reader2.Close()
                    conn2.Close()
                    ' A blank row separates appointments. Vortag then keeps this appointment's
                    ' date for the next comparison.
                    ReitstundenDetail.Add(New Object() {" ", " ", " ", " "})
                    Vortag = datum
                End While
            End If

            reader.Close()

            ReitstundenDetail = Nothing

        Catch ex As Exception
            ' On any exception the message is shown and the outer reader is closed. Rows added
            ' before the failure stay in the table and are still returned, so the printout can be
            ' partial.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            ' The outer connection is closed whether or not an exception occurred.
            conn.Close()
        End Try
        ' Returns the table's DefaultView, which is passed to AddTable as the report's data
        ' source.
        Return data.DefaultView
    End Function
End Class
