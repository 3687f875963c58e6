' Prints an occupancy overview of boxes for the date range chosen on the Pferde_Bestand form.
' MakeDocument builds the header text from the form's two date pickers and sets styles and
' margins. It then lays out a one-column table from GetDataBestandsbelegung in a two-column page
' layout. GetDataBestandsbelegung reads boxes over the first connection; for each box it queries
' the bookings that overlap the range over the second connection. It writes box names, contact
' info and date lines as rows of one string column. The form's controls must hold valid values
' while printing, because both methods read them directly.
Option Strict Off
Imports System.Data.SqlClient
Imports ReportPrinting

Public Class Drucken_Bestand
    Implements IReportMaker
    ''' <summary>
    ''' Late-bound objects from DBinterface. Two connection/command pairs are kept because a box
    ''' reader stays open while each box's bookings are queried.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    Dim DatenbankString As String
    Dim ID_Medi As Integer

    ''' <summary>
    ''' Copies both connection sets and the connection string; it must run before
    ''' GetDataBestandsbelegung.
    ''' </summary>
    Public Function DBconnect() As Object
        Dim Datenbank As New DBinterface
        conn = Datenbank.Connection_1
        cmd = Datenbank.Command_1
        reader = Datenbank.DataReader_1
        conn2 = Datenbank.Connection_2
        cmd2 = Datenbank.Command_2
        reader2 = Datenbank.DataReader_2
        DatenbankString = Datenbank.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument

        DBconnect()

        'Setup Report
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8

        TextStyle.TableRow.Size = 12
        TextStyle.TableHeader.Size = 12
        ' Forces portrait output regardless of earlier settings on the document.
        reportDocument.DefaultPageSettings.Landscape = False
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim rb As New ReportBuilder(reportDocument)
        Dim Datum_string As String
        Dim Datum_string_von As String
        Dim Datum_string_bis As String

        ' Range form " von A bis B"; the single-day form " am A" uses only the start picker.
        Datum_string_bis = " von " & Pferde_Bestand.DateTimePicker_Von.Value.ToShortDateString & " bis " & Pferde_Bestand.DateTimePicker_Bis.Value.ToShortDateString
        Datum_string_von = " am " & Pferde_Bestand.DateTimePicker_Von.Value.ToShortDateString

        ' Compares full DateTime values including time, so the same day with different times still
        ' gives the range form.
        If Pferde_Bestand.DateTimePicker_Von.Value = Pferde_Bestand.DateTimePicker_Bis.Value Then
            Datum_string = Datum_string_von
        Else
            Datum_string = Datum_string_bis
        End If

        'Page-Header and Footer
        rb.AddPageHeader("Belegungsübersicht" & Datum_string, HorizontalAlignment.Left)
        ' The third footer part carries today's date, telling when the list was printed.
        rb.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        rb.AddPageHeaderLine()
        rb.AddPageFooterLine()

        ' Two page columns with a small gap; the long single-column table flows through both.
        rb.StartColumnLayout(2, 0.01F)

        rb.DefaultTablePen = Nothing


        ' Changes the shared header style after the reset, so this gray fill also remains for
        ' later reports.
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        rb.AddTable(GetDataBestandsbelegung, True, 92.0!)
        ' The header keeps a normal-width rule, while rows and the outer bottom get gray lines as
        ' thin as the document's thin pen.
        rb.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        rb.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        rb.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        ' Adds every DataTable column, which here is only "Boxenbelegung".
        rb.AddAllColumns(1.0F, True, True)

        rb.FinishColumnLayout()

    End Sub

    ''' <summary>
    ''' Returns a DataView as Object. Each printed line is its own row: a box label, then per
    ''' contact an info line and one indented line per booking, then a blank separator.
    ''' </summary>
    Public Function GetDataBestandsbelegung()
        Dim data As New System.Data.DataTable("Data")
        Dim data_column As New DataColumn("Boxenbelegung")
        data_column.DataType = GetType(String)

        data.Columns.Add(data_column)

        Dim result As Boolean
        Dim result2 As Boolean
        Dim anzahl As Integer = 0
        Dim boxenID As String
        Dim boxenname As String
        Dim SQLCommmand As String
        Dim SQLCommmand2 As String
        Dim personID As String
        Dim PferdeInfo As New PferdeInfo

        ' Index 0 selects all boxes; any other entry filters by the combo box's SelectedValue as
        ' the category.
        If Pferde_Bestand.ComboBox_Auswahl_Kathegorie.SelectedIndex = 0 Then
            SQLCommmand = "SELECT * FROM Boxen order by Bezeichnung;"
        Else

            SQLCommmand = "SELECT * FROM Boxen WHERE Box_Kategorie ='" & Pferde_Bestand.ComboBox_Auswahl_Kathegorie.SelectedValue & "' order by Bezeichnung;"
        End If

        SQLCommmand2 = "SELECT * FROM Kontakt WHERE Status ='2' order by Namen;"
        Dim TEST As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLCommmand
            reader = cmd.ExecuteReader
            result = reader.HasRows
            With data.Rows
                If result Then
                    ' A leading blank row is added only when at least one box exists.
                    .Add(" ")
                    Do While reader.Read = True

                        boxenID = reader("ID_Boxen")
                        Dim boxenkathegorie As String = reader("Box_Kategorie")
                        ' Category text from PferdeInfo plus the box name; category text "K" and
                        ' Bezeichnung "12" give "K - 12".
                        boxenname = PferdeInfo.Get_Pferd_Boxen_Kategorie_String(boxenkathegorie) & " - " & reader("Bezeichnung")

                        .Add(boxenname)
                        anzahl = anzahl + 1
                        Try

                            ' Matches bookings inside the range, spanning its start, or spanning
                            ' its end. For a range of 100–200: 120–180 matches the first case,
                            ' 50–300 the second, 150–250 the third, and 10–90 none. Sorting by
                            ' name, then start, keeps each contact's bookings together.
                            TEST = "SELECT *FROM Kontakt JOIN Boxen_Belegung ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen where Boxen.ID_Boxen = '" & boxenID & "' and ((Boxen_Belegung.AnfangUNIX >='" & GetTimestamp(Pferde_Bestand.DateTimePicker_Von.Value) & "' and Boxen_Belegung.EndeUNIX <='" & GetTimestamp(Pferde_Bestand.DateTimePicker_Bis.Value) & "') or (Boxen_Belegung.AnfangUNIX <='" & GetTimestamp(Pferde_Bestand.DateTimePicker_Von.Value) & "' and Boxen_Belegung.EndeUNIX >='" & GetTimestamp(Pferde_Bestand.DateTimePicker_Von.Value) & "') or (Boxen_Belegung.AnfangUNIX <='" & GetTimestamp(Pferde_Bestand.DateTimePicker_Bis.Value) & "' and Boxen_Belegung.EndeUNIX >='" & GetTimestamp(Pferde_Bestand.DateTimePicker_Bis.Value) & "')) order by Kontakt.Namen,Boxen_Belegung.AnfangUNIX;"
                            ' Please keep in mind that you MUST set the ConnectionString property

                            conn2.ConnectionString = DatenbankString
                            ' The box reader is still open on conn, so this query uses the
                            ' separate conn2/cmd2 pair.
                            cmd2.Connection = conn2
                            conn2.Open()
                            cmd2.CommandText = TEST
                            reader2 = cmd2.ExecuteReader
                            result2 = reader2.HasRows
                            With data.Rows
                                If result2 Then
                                    ' The first booking is read before the loop so the first
                                    ' contact's info line can be written. The loop then continues
                                    ' from the second row.
                                    reader2.read()
                                    Dim ID As String
                                    ID = reader2("ID_Kontakt")

                                    .Add(PferdeInfo.Get_Boxen_Bestand_Info_String(ID))
                                    anzahl = anzahl + 1
                                    Dim ersteAnkunft As DateTime
                                    Dim ersteAbreise As DateTime
                                    ersteAnkunft = reader2("Anfang")
                                    ersteAbreise = reader2("Ende")
                                    ' A booking that ended before today's midnight prints as "A
                                    ' bis B"; one ending today or later prints "seit A", as still
                                    ' running.
                                    If GetTimestamp(ersteAbreise) < GetTimestamp(Date.Today) Then
                                        .Add("         " & ersteAnkunft.ToShortDateString & " bis " & ersteAbreise.ToShortDateString)
                                        anzahl = anzahl + 1
                                    Else
                                        .Add("         seit " & ersteAnkunft.ToShortDateString)
                                        anzahl = anzahl + 1
                                    End If
                                    Dim altePersonenID As String
                                    altePersonenID = ID
                                    ' altePersonenID holds the previous row's contact; a new info
                                    ' line is written only when the contact ID changes.
                                    Do While reader2.Read = True
                                        personID = reader2("ID_Kontakt")

                                        If personID = altePersonenID Then
                                            Dim ankunft As DateTime
                                            Dim abreise As DateTime
                                            ankunft = reader2("Anfang")
                                            abreise = reader2("Ende")


                                            If GetTimestamp(abreise) < GetTimestamp(Date.Today) Then
                                                .Add("         " & ankunft.ToShortDateString & " bis " & abreise.ToShortDateString)
                                                anzahl = anzahl + 1
                                            Else
                                                .Add("         seit " & ankunft.ToShortDateString)
                                                anzahl = anzahl + 1
                                            End If
                                        Else
                                            .Add(PferdeInfo.Get_Boxen_Bestand_Info_String(personID))
                                            anzahl = anzahl + 1

                                            Dim ankunft As DateTime
                                            Dim abreise As DateTime
                                            ankunft = reader2("Anfang")
                                            abreise = reader2("Ende")


                                            If GetTimestamp(abreise) < GetTimestamp(Date.Today) Then
                                                .Add("         " & ankunft.ToShortDateString & " bis " & abreise.ToShortDateString)

                                                anzahl = anzahl + 1
                                            Else
                                                .Add("         seit " & ankunft.ToShortDateString)
                                                anzahl = anzahl + 1
                                            End If
                                        End If


                                        altePersonenID = personID
                                    Loop
                                    ' The separator row holds a line break between spaces, giving
                                    ' extra vertical space between boxes.
                                    .Add(" " & vbCrLf & " ")
                                Else
                                    ' A box with no overlapping booking still gets a line and a
                                    ' separator.
                                    .Add("     keine Belegung")
                                    .Add(" " & vbCrLf & " ")
                                    anzahl = anzahl + 1
                                End If
                            End With
                            reader2.Close()
                        Catch ex As System.Exception
                            MsgBox(ex.Message)
                            ' The reader is closed on error too, and conn2 is closed in Finally,
                            ' so the next box can reopen it. An error in one box shows a message
                            ' and moves on to the next box.
                            reader2.Close()
                        Finally
                            conn2.Close()
                        End Try
                    Loop

                End If
            End With
            reader.Close()

        Catch ex As System.Exception
            ' An error on the box query ends the loop; rows added so far are still returned.
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        Return data.DefaultView
    End Function

    ''' <summary>
    ''' Two-column table with 250 identical rows in column "1"; column "2" stays empty.
    ''' </summary>
    Private Function GetTestData() As System.Data.DataView
        Dim Test As New System.Data.DataTable("Kopf")
        Test.Columns.Add("1", GetType(String))
        Test.Columns.Add("2", GetType(String))

        Dim anzahl As Integer
        For anzahl = 1 To 250
            Test.Rows.Add("Teststute - 0815  20.10.2010")

        Next
        Return Test.DefaultView
    End Function

End Class
