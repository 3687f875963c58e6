' Lists the follow-up records of table WV whose DatumUNIX lies between the two date pickers,
' newest first, with finished records struck through in grey and overdue open ones in red. On load
' the form takes its database objects from DBinterface, shows the current year and then applies
' the range mode saved in My.Settings. The combo box picks a mode (0 day, 1 month, 2 year) that
' sets the range around today, and the back and forward buttons move the current range by one such
' step; each of these paths ends in LadeWiedervorlageliste. Double-clicking a row opens
' Wiedervorlage_Neu for that record and reloads when it closes, and the remembered row index
' restores the selection after every reload.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Public Class Wiedervorlage

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Dim ID_WV As String = 0

    Dim index As Integer         'Index des Wiedervorlage/Log Tabs

    ''' <summary>
    ''' -1 means no row is remembered; CellClick sets it and LadeWiedervorlageliste uses it to
    ''' select the same row again after the grid is rebuilt.
    ''' </summary>
    Dim Zeilenindex As Integer = -1  'Zeilenindex Postenliste
    ''' <summary>
    ''' Created the first time a completed record is shown, from the grid's font, and then reused
    ''' for every completed row in later reloads.
    ''' </summary>
    Dim DurchgestrichenFont As Font




    'SQL Variablen definieren
    Dim conn
    ''' <summary>
    ''' Declared without a type, so they are late bound; DBconnect must fill them before
    ''' LadeWiedervorlageliste runs any query.
    ''' </summary>
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2

    ''' <summary>
    ''' Assigned to conn as its connection string right before each open in LadeWiedervorlageliste.
    ''' </summary>
    Dim DatenbankString As String


    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '####SQL Verbindung öffnen########

        DBconnect()
        '##################################

        'Berechnung Datum - Tag, Monat, Jahr
        Dim Dat As DateTime            'Sub berechnet den Anfang, Mitte und Ende des Monats
        Dat = Date.Today()
        Dim myDay As Integer
        Dim myDayOfYear As Integer
        myDay = Date.Today.Day
        myDayOfYear = Date.Today.DayOfYear
        Dim Monatsanfang As DateTime
        Dim Jahresanfang As DateTime
        Dim ende As DateTime


        Monatsanfang = Date.Today.AddDays((myDay * -1) + 1)
        ' Example: on 15 March of a non-leap year the day of year is 74, so today minus 73 days
        ' gives 1 January; ende is 1 January of the next year, and the pickers get 1 January to 31
        ' December.
        Jahresanfang = Date.Today.AddDays((myDayOfYear * -1) + 1)
        ende = Jahresanfang.AddYears(1)


        DateTimePicker_Von.Value = Jahresanfang
        DateTimePicker_Bis.Value = ende.AddDays(-1)

        '############### Bestand laden################################

        LadeWiedervorlageliste()

        ' Assigning the saved mode raises SelectedIndexChanged only when the index actually
        ' changes; that handler replaces the year range with the mode's range and loads the list a
        ' second time.
        ComboBox_Kurzwahl.SelectedIndex = My.Settings.DatumsbereichWiedervorlage

    End Sub



    ''' <summary>
    ''' Copies the connection, command and reader objects and the connection string from a new
    ''' DBinterface instance into the form fields.
    ''' </summary>
    Function DBconnect()
        Dim MyDB As New DBinterface

        conn = MyDB.Connection_1
        cmd = MyDB.Command_1
        reader = MyDB.DataReader_1

        conn2 = MyDB.Connection_2
        cmd2 = MyDB.Command_2
        reader2 = MyDB.DataReader_2

        DatenbankString = MyDB.Datenbankstring

    End Function


    Function LadeWiedervorlageliste()
        Dim RowsExisting As Boolean             'Reader hat Einträge, ja/nein?
        Dim Status As Integer
        'grid formatieren
        Me.DataGrid_Wiedervorlageliste.Rows.Clear()
        ' Column 0 holds the record ID; it is hidden but CellDoubleClick reads it back to open the
        ' record.
        Me.DataGrid_Wiedervorlageliste.ColumnCount = 5

        With Me.DataGrid_Wiedervorlageliste
            .RowHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).Name = "ID_WV"
            .Columns(1).Name = "Vorlage am"
            .Columns(2).Name = "Fällig am"
            .Columns(3).Name = "Titel"
            .Columns(4).Name = "Typ"
            .Columns(1).Width = 90
            .Columns(2).Width = 90
            .Columns(3).Width = 300
            .Columns(4).Width = 90

           
            .Columns(0).Visible = False
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable    'Spalte Sortieren verhindern

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        'Datensätze laden######################

        Status = 0
        ' Only records whose DatumUNIX lies between the GetTimestamp values of both pickers, both
        ' ends included, sorted newest first so row 0 is the latest.
        Dim SQL As String = "SELECT * FROM WV where (DatumUNIX >= '" & GetTimestamp(DateTimePicker_Von.Value.ToString) & "' and DatumUNIX <= '" & GetTimestamp(DateTimePicker_Bis.Value.ToString) & "') order by DatumUNIX desc;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader()
            RowsExisting = reader.HasRows

            With Me.DataGrid_Wiedervorlageliste.Rows
                If RowsExisting = True Then
                    Do While reader.Read()
                        ' Read before the row is added; only the value "J" marks a record as done,
                        ' any other value is treated as open.
                        Dim erledigt As String = reader("Erledigt")
                        ' Title, reason and action are joined with line feeds into one cell, which
                        ' the wrap mode set above shows on several lines.
                        .Add(New Object() {reader("ID_WV"), reader("Datum"), reader("DatumFaellig"), reader("Titel") & vbLf & "Grund: " & reader("Grund") & vbLf & "Aktion: " & reader("Aktion"), GetWVTyp(reader("WVTyp"))})
                        If erledigt = "J" Then
                            If DurchgestrichenFont Is Nothing Then DurchgestrichenFont = New Font(Me.DataGrid_Wiedervorlageliste.Font, FontStyle.Strikeout)
                            Me.DataGrid_Wiedervorlageliste.Rows.Item(Status).DefaultCellStyle.Font = DurchgestrichenFont
                            Me.DataGrid_Wiedervorlageliste.Rows.Item(Status).DefaultCellStyle.ForeColor = Color.FromArgb(150, 150, 150)

                        Else
                            ' The due day itself already counts as overdue, because an equal
                            ' timestamp also passes the >= test.
                            If GetTimestamp(Date.Today.Date) >= GetTimestamp(reader("DatumFaellig")) Then           'wenn Überfällig:
                                Me.DataGrid_Wiedervorlageliste.Rows.Item(Status).DefaultCellStyle.BackColor = Color.FromArgb(255, 0, 0)

                            Else


                            End If

                        End If
                        ' Status counts the rows added so far, so before this increment it is the
                        ' index of the row just added, which the styling above relies on.
                        Status += 1
                    Loop
                Else

                End If
                reader.Close()
            End With
            

        Catch ex As Exception
            ' The grid keeps the rows added before the error; closing the reader here lets the
            ' connection be reused.
            MsgBox(ex.Message)
            reader.Close()

        Finally
            ' Runs on success and failure alike, so the next load can open the shared connection
            ' again.
            conn.Close()
        End Try

        Try
            If Zeilenindex >= 0 Then
                ' Column 3 is used because column 0 is hidden and cannot become the current cell.
                DataGrid_Wiedervorlageliste.CurrentCell = DataGrid_Wiedervorlageliste(3, Zeilenindex)
            Else
                DataGrid_Wiedervorlageliste.ClearSelection()
            End If
        Catch
            ' Reached when the remembered row no longer exists, e.g. Zeilenindex 5 after a reload
            ' with 3 rows gives 6 > 3 and clears the selection; otherwise the row above is tried.
            If Zeilenindex + 1 > DataGrid_Wiedervorlageliste.Rows.Count Then
                DataGrid_Wiedervorlageliste.ClearSelection()
            Else
                Try
                    DataGrid_Wiedervorlageliste.CurrentCell = DataGrid_Wiedervorlageliste(3, Zeilenindex - 1)
                Catch ex As Exception

                End Try
            End If


        End Try

    End Function


    Private Sub Button_Bestand_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Bestand_Aktualisieren.Click
        'Bestand aktualisieren
        If DateTimePicker_Bis.Value < DateTimePicker_Von.Value Then
            ' The range is not loaded while the end date lies before the start date.
            MessageBox.Show("Das Anfangsdatum muss kleiner als das Enddatum sein.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        LadeWiedervorlageliste()
    End Sub

    Private Sub DataGrid_Wiedervorlageliste_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Wiedervorlageliste.CellDoubleClick

        Dim WV_ID As Integer
        ' The ID comes from the hidden column 0 of the current row and is converted implicitly
        ' from text to Integer.
        WV_ID = DataGrid_Wiedervorlageliste.CurrentRow.Cells(0).Value.ToString

        Dim WiedervorlageNeu As New Wiedervorlage_Neu
        ' Wiedervorlage_Neu needs its database objects before the ID is set and the details are
        ' loaded.
        WiedervorlageNeu.DBconnect()
        WiedervorlageNeu.ID(WV_ID)
        WiedervorlageNeu.LadeWVDetails(WV_ID)
        WiedervorlageNeu.ShowDialog()
        ' Runs after the modal dialog closes, so changes made there show up and the remembered row
        ' is selected again.
        LadeWiedervorlageliste()

    End Sub

    Private Sub Wiedervorlage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Activated
    End Sub

    Private Sub Button_zurück_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_zurück.Click
        Select Case ComboBox_Kurzwahl.SelectedIndex

            Case 0
                ' Day mode moves both ends by one day and keeps the length of the range.
                DateTimePicker_Von.Value = DateTimePicker_Von.Value.AddDays(-1)
                DateTimePicker_Bis.Value = DateTimePicker_Bis.Value.AddDays(-1)
                LadeWiedervorlageliste()
            Case 1
                Dim DatVon As DateTime
                Dim DatBis As DateTime
                Dim DatAuswahl As DateTime = DateTimePicker_Von.Value

                Dim WochentagNummer As DayOfWeek = DatAuswahl.DayOfWeek
                Dim WochentagWert As Integer = Wochentagindex(WochentagNummer)
                Dim Monat As Integer = DatAuswahl.Month
                Dim Monatstag As Integer = DatAuswahl.Day


                ' Example: Von on 15 March gives 1 March, then 1 February, and Bis becomes 1 March
                ' minus one day, the last day of February; the range always snaps to a whole
                ' month.
                DatVon = DatAuswahl.AddDays(-(Monatstag - 1))
                DatVon = DatVon.AddMonths(-1)
                DatBis = DatVon.AddMonths(1)
                DatBis = DatBis.AddDays(-1)

                DateTimePicker_Von.Value = DatVon
                DateTimePicker_Bis.Value = DatBis
                LadeWiedervorlageliste()
            Case 2
                Dim DatAuswahl As DateTime = DateTimePicker_Von.Value
                Dim myDay As Integer = DateTimePicker_Von.Value.Day
                Dim myDayOfYear As Integer = DateTimePicker_Von.Value.DayOfYear
                Dim Monatsanfang As DateTime = DateTimePicker_Von.Value.AddDays((myDay * -1) + 1)
                Dim Jahresanfang As DateTime = DateTimePicker_Von.Value.AddDays((myDayOfYear * -1) + 1)
                Dim Ende As DateTime = Jahresanfang.AddYears(1)
                Ende = Ende.AddDays(-1)
                ' Year mode takes 1 January and 31 December of Von's year and moves both back one
                ' year.
                DateTimePicker_Von.Value = Jahresanfang.AddYears(-1)
                DateTimePicker_Bis.Value = Ende.AddYears(-1)
                LadeWiedervorlageliste()

        End Select
    End Sub

    Private Sub Button_vor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_vor.Click

        Select Case ComboBox_Kurzwahl.SelectedIndex

            Case 0
                ' Day mode moves both ends forward by one day.
                DateTimePicker_Von.Value = DateTimePicker_Von.Value.AddDays(1)
                DateTimePicker_Bis.Value = DateTimePicker_Bis.Value.AddDays(1)
                LadeWiedervorlageliste()
            Case 1
                Dim DatVon As DateTime
                Dim DatBis As DateTime
                Dim DatAuswahl As DateTime = DateTimePicker_Von.Value

                Dim WochentagNummer As DayOfWeek = DatAuswahl.DayOfWeek
                Dim WochentagWert As Integer = Wochentagindex(WochentagNummer)
                Dim Monat As Integer = DatAuswahl.Month
                Dim Monatstag As Integer = DatAuswahl.Day


                DatVon = DatAuswahl.AddDays(-(Monatstag - 1))
                ' Same snapping as the back button, but to the first of the next month; from 15
                ' March this gives 1 April to 30 April.
                DatVon = DatVon.AddMonths(1)
                DatBis = DatVon.AddMonths(1)
                DatBis = DatBis.AddDays(-1)

                DateTimePicker_Von.Value = DatVon
                DateTimePicker_Bis.Value = DatBis
                LadeWiedervorlageliste()
            Case 2
                Dim DatAuswahl As DateTime = DateTimePicker_Von.Value
                Dim myDay As Integer = DateTimePicker_Von.Value.Day
                Dim myDayOfYear As Integer = DateTimePicker_Von.Value.DayOfYear
                Dim Monatsanfang As DateTime = DateTimePicker_Von.Value.AddDays((myDay * -1) + 1)
                Dim Jahresanfang As DateTime = DateTimePicker_Von.Value.AddDays((myDayOfYear * -1) + 1)
                Dim Ende As DateTime = Jahresanfang.AddYears(1)
                Ende = Ende.AddDays(-1)
                ' Year mode moves 1 January and 31 December of Von's year forward one year.
                DateTimePicker_Von.Value = Jahresanfang.AddYears(1)
                DateTimePicker_Bis.Value = Ende.AddYears(1)
            LadeWiedervorlageliste()
        End Select
    End Sub

    Private Sub ComboBox_Kurzwahl_Reservierung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Kurzwahl.SelectedIndexChanged

        Dim ComboBoxWert As Integer = ComboBox_Kurzwahl.SelectedIndex

        ' Saved at once so that main_Load starts with this mode the next time the form opens.
        My.Settings.DatumsbereichWiedervorlage = ComboBox_Kurzwahl.SelectedIndex
        My.Settings.Save()
        My.Settings.Reload()


        Select Case ComboBox_Kurzwahl.SelectedIndex

            Case 0
                ' Day mode shows today only.
                DateTimePicker_Von.Value = Date.Today
                DateTimePicker_Bis.Value = Date.Today
                LadeWiedervorlageliste()

            Case 1
                Dim DatVon As DateTime
                Dim DatBis As DateTime
                Dim DatAuswahl As DateTime = Date.Today
                Dim WochentagNummer As DayOfWeek = DatAuswahl.DayOfWeek
                Dim WochentagWert As Integer = Wochentagindex(WochentagNummer)
                Dim Monatstag As Integer = DatAuswahl.Day

                ' Example: on 20 May, today minus 19 days gives 1 May, and Bis becomes 31 May.
                DatVon = DatAuswahl.AddDays(-1 * Monatstag + 1)
                DatBis = DatVon.AddMonths(1)        'Berechnung
                DatBis = DatBis.AddDays(-1)

                DateTimePicker_Von.Value = DatVon     'Setzt den angezeigten Wert auf den ersten Tag das Monats
                DateTimePicker_Bis.Value = DatBis         'Setzt den angezeigten Wert auf den letzten Tag des Monats

                LadeWiedervorlageliste()

            Case 2
                Dim DatAuswahl As DateTime = Date.Today
                Dim myDay As Integer = Date.Today.Day
                Dim myDayOfYear As Integer = Date.Today.DayOfYear
                Dim Monatsanfang As DateTime = Date.Today.AddDays((myDay * -1) + 1)
                Dim Jahresanfang As DateTime = Date.Today.AddDays((myDayOfYear * -1) + 1)
                Dim Ende As DateTime = Jahresanfang.AddYears(1)
                ' Year mode shows 1 January to 31 December of the current year.
                DateTimePicker_Von.Value = Jahresanfang
                DateTimePicker_Bis.Value = Ende.AddDays(-1)
                LadeWiedervorlageliste()
        End Select

    End Sub

    Private Sub DataGrid_Wiedervorlageliste_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Wiedervorlageliste.CellClick
        'Zeilenindex merken, damit die Auswahl nach dem Neuladen erhalten bleibt
        Try
            ' CurrentCell can be Nothing, for example when the grid is empty; the Try then keeps
            ' the previous index.
            Zeilenindex = DataGrid_Wiedervorlageliste.CurrentCell.RowIndex
        Catch

        End Try

    End Sub
End Class
