' Builds a printable detail sheet for one appointment with the ReportPrinting library. The caller
' fills the public fields, and MakeDocument then lays out a header table, a participant table and
' a remarks section. The header rows come from those in-memory fields, while the participants are
' read from the database by ID_Termine. GetDataZuweisungStandard chooses its query by
' terminart_int; for type 8 it resolves each joined row's contact and horse names through a second
' connection. DBconnect must run before any query, because it fills the connection, command and
' reader fields that both query paths use.
Imports System.Drawing.Printing
Imports ReportPrinting
Imports MySql.Data.MySqlClient


Public Class Drucken_Termine_Details

    Implements ReportPrinting.IReportMaker

    ''' <summary>
    ''' Late-bound Object fields: every call on them is resolved at run time, so a misspelt member
    ''' only fails when that line executes.
    ''' </summary>
    Dim conn As Object
    ''' <summary>
    ''' The second connection and command serve the per-row name lookups that run while the first
    ''' reader is still open on conn.
    ''' </summary>
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    Dim DatenbankString As String


    Public ID_Termine As Object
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

    ''' <summary>
    ''' Takes both connection/command/reader sets and the connection string from a new DBinterface.
    ''' It returns no value and is called for its side effect on the fields.
    ''' </summary>
    Public Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1
        cmd = db.Command_1
        reader = db.DataReader_1

        conn2 = db.Connection_2
        cmd2 = db.Command_2
        reader2 = db.DataReader_2

        DatenbankString = db.Datenbankstring

    End Function


    ''' <summary>
    ''' Builds the whole document in the order it is printed. The public fields must already be set,
    ''' because GetDataKopfdaten reads their Length and a Nothing value would throw there.
    ''' </summary>
    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument

        'Call Connection
        Call DBconnect()
        'Clear styles from previous runs
        TextStyle.ResetStyles()
        ' TextStyle values are shared, so the reset above is needed first; otherwise changes from
        ' an earlier report would carry over.
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 14
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        TextStyle.TableHeader.Size = 12
        TextStyle.TableRow.Size = 12

        ' Setup page margins
        reportDocument.DefaultPageSettings.Margins = _
            New Margins(My.Settings.Druck_Left, _
                        My.Settings.Druck_Right, _
                        My.Settings.Druck_Top, _
                        My.Settings.Druck_Bottom)


        ' Create a ReportBuilder to make it easier to work with the document
        Dim report As New ReportBuilder(reportDocument)
        report.AddPageHeader(MDI.Benutzername, ReportPrinting.HorizontalAlignment.Left)
        ' The footer's left part joins the program version and the appointment ID with "|". The %p
        ' token in the middle part stands for the page number.
        report.AddPageFooter("EquusCRM " & MDI.VersionString & "|" & ID_Termine, "Seite %p", String.Empty)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        ' Setting the default pen to Nothing means tables get only the borders set explicitly on
        ' them below.
        report.DefaultTablePen = Nothing
        report.StartLinearLayout(Direction.Vertical)


        ' Both styles are copies, so changing their brushes leaves the shared TableHeader style
        ' untouched.
        Dim tmpTextStyleHeaderStandard As New TextStyle(TextStyle.TableHeader)  'Standardstil für die Überschriften
        tmpTextStyleHeaderStandard.BackgroundBrush = Nothing  'der Hintergrund wird nicht benötigt
        tmpTextStyleHeaderStandard.Brush = Brushes.White ' Schriftfarbe wird geändert
        Dim tmpTextStyleStandard As New TextStyle(TextStyle.TableHeader) 'neuer Textstil
        tmpTextStyleStandard.BackgroundBrush = Nothing
        tmpTextStyleStandard.Brush = Brushes.Black

        ' Create the Kopfdaten section
        report.AddTable(GetDataKopfdaten, True)
        ' Die Spaltenköpfe unsichtbar machen
        report.AddColumn("1", " ", 1.5, False, False)
        ' White text with no background hides the header row on a white page, so the header table
        ' shows label/value pairs only.
        report.CurrentColumn.HeaderTextStyle = tmpTextStyleHeaderStandard
        report.AddColumn("2", " ", 5, False, True)
        report.CurrentColumn.HeaderTextStyle = tmpTextStyleHeaderStandard


        ' Create the Zuweisung Standard section
        report.AddTable(GetDataZuweisungStandard, True, 100)
        ' These pens apply to the table just added by AddTable, so they must follow that call.
        report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        ' Make bottom outer lines thicker.
        report.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' Specify the columns and headers
        report.AddColumn("Zuweisung", "Teilnehmer:", 1.5, False, False)
        ' The participant headers use black text on no background, unlike the hidden headers of
        ' the header table.
        report.CurrentColumn.HeaderTextStyle = tmpTextStyleStandard
        report.AddColumn("Bemerkung", "Bemerkung:", 1.5, False, False)
        report.CurrentColumn.HeaderTextStyle = tmpTextStyleStandard

        ' Add a divider
        report.AddHorizontalLine()

        ' Bemerkungen:
        report.AddTextSection("Bemerkung:")
        ' The remarks are printed as free text rather than as a table, so long text can wrap
        ' across the page width.
        report.AddTextSection(Me.bemerkung)

        report.FinishLinearLayout()

    End Sub


    ''' <summary>
    ''' Rows for Betreff, Ort, Terminart and Status appear only when the field is non-empty. Beginn
    ''' and Ende always get a row: with a date, the time is appended after two spaces; without one,
    ''' the row holds an empty value.
    ''' </summary>
    Private Function GetDataKopfdaten() As DataView

        Dim tbl As New DataTable("Kopf")

        tbl.Columns.Add("1", GetType(String))
        tbl.Columns.Add("2", GetType(String))

        If betreff.Length > 0 Then tbl.Rows.Add(New Object() {"Betreff:", betreff})
        If ort.Length > 0 Then tbl.Rows.Add(New Object() {"Ort:", ort})
        If beginn.Length > 0 Then tbl.Rows.Add(New Object() {"Beginn:", beginn & "  " & beginnzeit})
        If beginn.Length = 0 Then tbl.Rows.Add(New Object() {"Beginn:", beginn})
        If ende.Length > 0 Then tbl.Rows.Add(New Object() {"Ende:", ende & "  " & endezeit})
        If ende.Length = 0 Then tbl.Rows.Add(New Object() {"Ende:", ende})
        If terminart.Length > 0 Then tbl.Rows.Add(New Object() {"Terminart:", terminart})
        If status.Length > 0 Then tbl.Rows.Add(New Object() {"Status:", status})

        ' The blank trailing row adds spacing before the participant table.
        tbl.Rows.Add(New Object() {" ", " "})


        Return tbl.DefaultView
    End Function

    ''' <summary>
    ''' Builds a one-column view with the remark text followed by a blank row.
    ''' </summary>
    Private Function GetDataBemerkungen() As DataView

        Dim tbl As New DataTable("Bemerkungen")

        tbl.Columns.Add("Bemerkungen", GetType(String))

        tbl.Rows.Add(New Object() {bemerkung})
        tbl.Rows.Add(New Object() {" "})

        Return tbl.DefaultView
    End Function


    Private Function GetDataZuweisungStandard()
        ' Calls DBconnect again, which replaces the connection fields with a new DBinterface's
        ' objects before querying.
        Call DBconnect()
        Dim tmptext As String
        Dim tbl As New DataTable("Zuweisung")
        Dim Traceneinschalten As Boolean
        Dim tmpTrace As Integer
        Dim intLoop As Integer
        tbl.Columns.Add("Zuweisung", GetType(String))
        tbl.Columns.Add("Bemerkung", GetType(String))
        Dim zQueryString As Object
        Dim ID_Pferd As String
        Dim id_kontakt As String
        Dim name As String
        Dim pferd As String
        Dim bemerkung As String


        ' Type 8 lists each participant as "contact mit horse". Every other type lists the
        ' contact's name and Firma1 with the row's Bemerkung.
        Select Case terminart_int

            'Zuweisung Standard
            Case 8    'Zuordnung über das Kreuztabellen wie Stall und Nächtigung
                tmpTrace = 0
                intLoop = 1
                pferd = " "
                name = " "
                bemerkung = " "
                ' Status is compared as text against '3', and rows are ordered by contact name.
                zQueryString = "SELECT Kontakt.Status, Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen, Kontakt_Termine.ID_Pferd,Kontakt_Termine.Bemerkung FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = @ID_Termine and Kontakt.Status < '3' order by Kontakt.Namen;"
                Try

                    'Öfffnen der Verbindung
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open

                    'Kommando ausführen
                    cmd.CommandText = zQueryString
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ID_Termine", Me.ID_Termine)
                    reader = cmd.ExecuteReader()
                    ' HasRows is checked before Read so that an appointment with no participants
                    ' adds no rows.
                    Traceneinschalten = reader.HasRows 'wenn es keine Datensätze gibt...

                    If Traceneinschalten = True Then    'wenn es Datensätze gibt...

                        While reader.Read()
                            ' The names are reset for each row, so a failed lookup prints " "
                            ' instead of the previous row's name.
                            pferd = " "
                            name = " "

                            Try
                                ' If a column value cannot be converted, for example a database
                                ' null, the Catch falls back to 0 and the lookup below then finds
                                ' no contact.
                                ID_Pferd = reader.Item("ID_Pferd")
                            Catch ex As Exception
                                ID_Pferd = 0
                            End Try

                            Try
                                id_kontakt = reader.Item("ID_Kontakt")
                            Catch ex As Exception
                                id_kontakt = 0
                            End Try

                            Try
                                ' Bemerkung is read but not written to the table; column two gets
                                ' " " at the Add below.
                                bemerkung = reader.Item("Bemerkung")

                            Catch ex As Exception
                                bemerkung = " "
                            End Try

                            ' conn2 is opened once per outer row and closed after that row is
                            ' added, because reader holds conn open throughout.
                            conn2.ConnectionString = DatenbankString
                            cmd2.Connection = conn2
                            conn2.Open

                            Try
                                cmd2.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
                                cmd2.Parameters.Clear()
                                ' The horse's name is fetched from Kontakt using ID_Pferd as the
                                ' contact key.
                                cmd2.Parameters.AddWithValue("@ID_Kontakt", ID_Pferd)
                                reader2 = cmd2.ExecuteReader()
                                Traceneinschalten = reader2.HasRows 'wenn es keine Datensätze gibt...

                                If Traceneinschalten = True Then    'wenn es Datensätze gibt...
                                    While reader2.read()
                                        pferd = reader2.item("Namen")
                                    End While

                                End If
                                ' reader2 must be closed before the next ExecuteReader on cmd2 can
                                ' run over the same connection.
                                reader2.Close()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "Fehler: Drucken Termine - Ermitteln der Pferde", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End Try

                            Try
                                cmd2.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
                                cmd2.Parameters.Clear()
                                cmd2.Parameters.AddWithValue("@ID_Kontakt", id_kontakt)
                                reader2 = cmd2.ExecuteReader()
                                Traceneinschalten = reader2.HasRows 'wenn es keine Datensätze gibt...

                                If Traceneinschalten = True Then    'wenn es Datensätze gibt...
                                    While reader2.read()
                                        name = reader2.item("Namen")
                                    End While

                                End If
                                reader2.Close()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "Fehler: Drucken Termine - Ermitteln der Reitschüler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End Try


                            ' For example, name "A" and pferd "B" give "A mit B". If both lookups
                            ' find nothing, the row reads "  mit  ".
                            tbl.Rows.Add(New Object() {name.ToString & " mit " & pferd.ToString, " "})
                            conn2.Close()

                        End While
                    End If
                    reader.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler: Drucken Termine - Ermitteln der Reitschüler und Pferd", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    ' Finally closes conn even after an error, so the next call can reopen it.
                    conn.Close()
                End Try

                'Kontakt mit der niedersten  Kontaktart
            Case Else

                Dim query As Object


                tmpTrace = 0
                intLoop = 1

                query = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1,Kontakt_Termine.Bemerkung FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = @ID_Termine order by Kontakt.Status;"

                Try
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open
                    cmd.CommandText = query
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ID_Termine", Me.ID_Termine)
                    reader = cmd.ExecuteReader()
                    ' Unlike type 8, this query has no status filter and orders participants by
                    ' Kontakt.Status.
                    Traceneinschalten = reader.HasRows 'wenn es keine Datensätze gibt...

                    If Traceneinschalten = True Then    'wenn es Datensätze gibt...

                        While reader.Read()


                            Dim status As String
                            status = reader.Item("Status")

                            ' Status is read as a string and compared with the number 2 by
                            ' implicit conversion. Status 2 rows use " - " between name and
                            ' Firma1; all others use three spaces.
                            If status <> 2 Then    'Unverbindlich wird nicht angezeigt
                                tbl.Rows.Add(New Object() {reader.Item("Name") & "   " & reader.Item("Firma1"), reader.Item("Bemerkung")})
                            Else    'Unverbindlich
                                tbl.Rows.Add(New Object() {reader.Item("Name") & " - " & reader.Item("Firma1"), reader.Item("Bemerkung")})
                            End If

                        End While

                    End If
                    reader.Close()
                Catch ex As Exception
                    ' After an error, the rows read so far are kept and returned.
                    MsgBox(ex.Message)
                Finally
                    conn.Close()
                End Try

        End Select


        ' Returns a view over the table. With no matching rows, it holds only the two columns and
        ' no data.
        Return tbl.DefaultView

    End Function

End Class
