' Builds a landscape print report of one horse's training and riding appointments, newest first.
' MakeDocument calls DBconnect to fill the connection, command and reader fields from DBinterface,
' then sets the shared TextStyle values and the page layout. It then binds the DataView returned
' by GetReitstunden to a four-column table. GetReitstunden reads the appointments over conn, so
' DBconnect has to run before it. The caller must set ID_Kontakt before printing starts, because
' both the page header and the query use it.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ReportPrinting
Public Class Drucken_Beritt_Tagebuch
    Implements IReportMaker

    ''' <summary>
    ''' Three connection, command and reader sets are filled by DBconnect; GetReitstunden works
    ''' through conn, cmd and reader.
    ''' </summary>
    Private conn
    Private conn2
    Private conn3
    Private cmd
    Private cmd2
    Private cmd3
    Private reader
    Private reader2
    Private reader3
    ''' <summary>
    ''' Connection string from DBinterface, assigned to conn each time GetReitstunden opens it.
    ''' </summary>
    Private DatenbankString As String
    ''' <summary>
    ''' Kontakt record of the horse whose appointments are printed; it feeds both the page header
    ''' text and the WHERE clause of the query.
    ''' </summary>
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' Takes every connection, command and reader object and the connection string from one
    ''' DBinterface instance, so all fields are set before GetReitstunden touches them.
    ''' </summary>
    Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1()
        cmd = db.Command_1()
        reader = db.DataReader_1()


        conn2 = db.Connection_2()
        cmd2 = db.Command_2()
        reader2 = db.DataReader_2()


        conn3 = db.Connection_3()
        cmd3 = db.Command_3()
        reader3 = db.DataReader_3()

        DatenbankString = db.Datenbankstring()

    End Function
    Public Sub MakeDocument(reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        ' Must run before AddTable(GetReitstunden()), which opens conn.
        DBconnect()

        ' reset to default styles
        TextStyle.ResetStyles()

        ' setup the default style
        TextStyle.Normal.Size = 10

        ' setup the page header style
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True

        ' setup the page footer style
        TextStyle.PageFooter.Size = 8

        TextStyle.TableHeader.Size = 12
        TextStyle.TableRow.Size = 12

        ' setup the margins
        reportDocument.DefaultPageSettings.Landscape = True
        ' Margins come from the user's print settings in My.Settings, passed in the order left,
        ' right, top, bottom.
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' create the top level report builder
        Dim report As New ReportBuilder(reportDocument)

        ' build the report contents

        Dim section As SectionText
        ' Resolves ID_Kontakt to the horse's name for the header text.
        Dim PferdInfo As New PferdeInfo
        ' add a page header line
        report.AddPageHeader("Ausbildung und Training von " & PferdInfo.Get_Pferd_Namen_String(ID_Kontakt), HorizontalAlignment.Left)

        ' add a page footer line with date and page number information
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)



        ' add a page header and footer line
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        ' layout the sections vertically
        report.StartLinearLayout(Direction.Vertical)


        ' remove the default table pen
        report.DefaultTablePen = Nothing

        ' display the table header with a solid background
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' create a table with a specific width

        report.AddTable(GetReitstunden(), True, 100)
        ' Sets a thin gray line between rows on the table just added by AddTable, using the
        ' document's thin pen width.
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' define the columns
        report.AddColumn("Datum", "Datum", 2, False)
        report.AddColumn("Uhrzeit", "Uhrzeit", 2.5, False)
        report.AddColumn("Beritt/ Teilnehmer/ Ort", "Ausbildung/ Training/ Teilnehmer/ Ort", 5, False)
        report.AddColumn("Bemerkungen", "Bemerkungen", 7, False)


        ' finish the linear layout
        report.FinishLinearLayout()


    End Sub
    ''' <summary>
    ''' Builds a DataTable of four string columns with one row per appointment and returns its
    ''' DefaultView; with no declared return type, callers receive it as Object.
    ''' </summary>
    Public Function GetReitstunden()
        ' create a data table
        Dim dsPrint As DataTable
        dsPrint = New DataTable("Data")
        Dim column As DataColumn

        column = New DataColumn("Datum")
        column.DataType = GetType(String)
        dsPrint.Columns.Add(column)

        column = New DataColumn("Uhrzeit")
        column.DataType = GetType(String)
        dsPrint.Columns.Add(column)

        column = New DataColumn("Beritt/ Teilnehmer/ Ort")
        column.DataType = GetType(String)
        dsPrint.Columns.Add(column)

        column = New DataColumn("Bemerkungen")
        column.DataType = GetType(String)
        dsPrint.Columns.Add(column)
        Dim sSQL As String
        Dim jbool As Boolean
        Dim jbool2 As Boolean
        Dim jbool3 As Boolean
        Dim ReitstundenInfo As New ReitstundenInfo
        Dim Datumwert2 As Date
        Dim Datumwert3 As Date

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            ' Liste aller Termine des Pferdes

            sSQL = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Pferd JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = '" & ID_Kontakt & "' and Termine.Terminart='11' and Termine.Status >'0') order by Termine.UNIXTime desc;"
            ' Selects the appointments linked to the horse through Kontakt_Termine.ID_Pferd,
            ' limited to Terminart 11 and a Status above 0, ordered by UNIXTime descending so
            ' later appointments print first.
            cmd.CommandText = sSQL
            reader = cmd.ExecuteReader
            jbool = reader.HasRows
            With dsPrint.Rows
                If jbool Then
                    Do While reader.Read
                        Dim TerminID As Integer = reader("ID_Termine")

                        ' Datumwert2 holds the previous row's date; it starts as the default Date
                        ' value, so the first row shows its date unless its Datum equals that
                        ' default.
                        Datumwert3 = reader("Datum")

                        ' Only the first row of a run of equal dates gets a date cell; the rest
                        ' get a blank. For dates 5th, 5th, 4th the rows read weekday and date,
                        ' blank, weekday and date. This relies on rows with the same Datum being
                        ' adjacent in the UNIXTime order.
                        If Datumwert3 = Datumwert2 Then
                            ' The third cell stacks subject with place, the participants and the
                            ' trainer on separate lines via line feeds; each row makes two
                            ' ReitstundenInfo lookups by TerminID.
                            .Add(" ", reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & " (" & reader("Ort") & ")" & Chr(10) & "Teilnehmer:" & Chr(10) & ReitstundenInfo.Get_Teilnehmer_Beritt(TerminID) & Chr(10) & "Ausbilder/ Reiter: " & ReitstundenInfo.Get_Reitlehrer_Bereiter(TerminID), reader("Beschreibung"))
                        Else
                            .Add(Funktionen.Wochentag(Datumwert3.DayOfWeek) & " - " & Datumwert3.ToShortDateString, reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & " (" & reader("Ort") & ")" & Chr(10) & "Teilnehmer:" & Chr(10) & ReitstundenInfo.Get_Teilnehmer_Beritt(TerminID) & Chr(10) & "Ausbilder/ Reiter: " & ReitstundenInfo.Get_Reitlehrer_Bereiter(TerminID), reader("Beschreibung"))

                        End If
                        Datumwert2 = Datumwert3

                    Loop
                End If
                reader.Close()

            End With
        Catch ex As Exception
            ' Errors go to a message box instead of propagating, so the report still prints with
            ' the rows added before the failure.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            ' The connection is closed on both paths, and the view is returned either way.
            conn.Close()
        End Try


        Return dsPrint.DefaultView
    End Function

End Class
