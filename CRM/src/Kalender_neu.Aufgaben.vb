Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class Kalender_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Stays False while the combo is being rebound, so that SelectedIndexChanged events raised by
    ''' setting DataSource and SelectedValue do not switch the user or reload the views.
    ''' </summary>
    Dim Benutzerwechsel_gebunden As Boolean = False
    ''' <summary>
    ''' Together with Letzter_Termin, this lets the double-click handler ignore a second open of the
    ''' same appointment within 1000 ms.
    ''' </summary>
    Dim Letzter_Doppelklick As Date
    Dim Letzter_Termin As Integer

    ''' <summary>
    ''' Alle Benutzer zur Auswahl; gewählt ist Benutzer.
    ''' </summary>
    Public Sub BindComboBenutzerwechsel()
        ' Setting this to False first is what makes ComboBox_Benutzerwechsel_SelectedIndexChanged
        ' return early during the rebinding below.
        Benutzerwechsel_gebunden = False
        Dim tbl As New DataTable
        tbl.Columns.Add("ID_User", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT ID_User, Nachname, Vorname FROM EquusUser order by Nachname asc"
            reader = cmd.ExecuteReader
            While reader.Read
                ' The display text is "Nachname, Vorname". ID_User is stored as Integer so that
                ' SelectedValue can match CInt(Val(Benutzer)).
                tbl.Rows.Add(CInt(reader("ID_User")), reader("Nachname").ToString & ", " & reader("Vorname").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender_neu BindComboBenutzerwechsel", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The connection is closed in every case. After an error, tbl still holds the rows
            ' read so far, which may be none, and it is bound anyway.
            conn.Close()
        End Try
        With ComboBox_Benutzerwechsel
            .DataSource = tbl
            .DisplayMember = "Name"
            .ValueMember = "ID_User"
            ' Val takes the leading number of Benutzer, so "12" selects the user whose ID_User is
            ' 12.
            .SelectedValue = CInt(Val(Benutzer))
        End With
        ' Only from here on does a change of selection switch the user.
        Benutzerwechsel_gebunden = True
    End Sub

    ''' <summary>
    ''' Hebt im Monatskalender die Tage mit Terminen des Benutzers fett hervor (drei Monate um den
    ''' gewählten Tag).
    ''' </summary>
    Public Sub BoldedDates(ByVal Monatskalender As MonthCalendar)
        DBconnect()
        Dim Tag As Date = Monatskalender.SelectionRange.Start.Date
        ' The window covers the month before the selected one, the selected month and the month
        ' after it. For example, selecting 15 May gives Von = 1 April and Bis = 30 June.
        Dim Von As Date = New Date(Tag.Year, Tag.Month, 1).AddMonths(-1)
        Dim Bis As Date = Von.AddMonths(3).AddDays(-1)
        Dim Tage As New List(Of Date)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' An appointment overlaps the window when it starts on or before Bis and ends on or
            ' after Von. Terminart '0' appointments count only for Benutzer, and those above '0'
            ' count for every user.
            cmd.CommandText = "SELECT Datum, DatumEnde FROM Termine where UNIXTime <= @Bis and UNIXTimeEnde >= @Von and ((EquusUser = @Benutzer and Terminart = '0') or Terminart > '0')"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(Von)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(Bis)))
            cmd.Parameters.AddWithValue("@Benutzer", Benutzer & "")
            reader = cmd.ExecuteReader
            While reader.Read
                Dim d As Date = CDate(reader("Datum"))
                Dim e As Date = CDate(reader("DatumEnde"))
                ' This walks each day from Datum to DatumEnde but stops at Bis, and it skips days
                ' before Von and days already listed. For example, 30 March to 2 April with Von =
                ' 1 April adds only 1 and 2 April.
                While d <= e And d <= Bis
                    If d >= Von And Not Tage.Contains(d) Then Tage.Add(d)
                    d = d.AddDays(1)
                End While
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender_neu BoldedDates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The array replaces all earlier bold dates. It is assigned even after an error, holding
        ' only the days collected before it.
        Monatskalender.BoldedDates = Tage.ToArray
        Monatskalender.UpdateBoldedDates()
    End Sub

    ''' <summary>
    ''' Die nicht erledigten Aufgaben (Task, Status nicht 2) des Benutzers.
    ''' </summary>
    Public Sub LadeAufgabenliste()
        DBconnect()
        ' Rows are cleared and ColumnCount is reset on each call, so repeated loads do not stack
        ' rows.
        DataGridView_Aufgaben.Rows.Clear()
        DataGridView_Aufgaben.ColumnCount = 3
        With DataGridView_Aufgaben
            .Columns(0).Name = "ID_Task"
            .Columns(1).Name = "Aufgabe"
            .Columns(2).Name = "Fällig"
            ' The hidden column 0 carries ID_Task, which the double-click handler reads to fetch
            ' the full task.
            .Columns(0).Visible = False
            .Columns(2).FillWeight = 40
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' A task counts as not done when Status is NULL or anything but '2'.
            cmd.CommandText = "SELECT ID_Task, Betreff, Faellig FROM Task where EquusUser = @Benutzer and (Status is null or Status <> '2') order by ID_Task"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Benutzer", Benutzer & "")
            reader = cmd.ExecuteReader
            While reader.Read
                DataGridView_Aufgaben.Rows.Add(reader("ID_Task"), reader("Betreff").ToString, reader("Faellig").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender_neu LadeAufgabenliste", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridView_Aufgaben.ClearSelection()
    End Sub

    Private Sub Button_Task_Speichern_Click(sender As Object, e As EventArgs) Handles Button_Task_Speichern.Click
        ' Input that is empty or only whitespace saves nothing.
        If TextBox_Neue_Aufgabe.Text.Trim = String.Empty Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Only subject, start date and time, owner and Last_Change come from the form. Status
            ' is '0', so the new task passes the Status <> '2' filter of LadeAufgabenliste.
            cmd.CommandText = "insert into Task (Betreff,Beginn,BeginnZeit,Faellig,FaelligZeit,Fortschritt,Prioritaet,Status,Bemerkung,Projekt,EquusUser,Last_Change) values (@Betreff,@Beginn,@BeginnZeit,'','','0','','0','','',@EquusUser,@Last_Change)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Betreff", TextBox_Neue_Aufgabe.Text.Trim)
            cmd.Parameters.AddWithValue("@Beginn", Date.Today.ToShortDateString)
            cmd.Parameters.AddWithValue("@BeginnZeit", Date.Now.ToString("HH:mm"))
            cmd.Parameters.AddWithValue("@EquusUser", Benutzer & "")
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender_neu Aufgabe speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The text box is cleared and the list reloaded even when the insert failed and its
        ' message was shown.
        TextBox_Neue_Aufgabe.Text = String.Empty
        LadeAufgabenliste()
    End Sub

    ''' <summary>
    ''' Druckt die doppelt angeklickte Aufgabe (Aufgabenblatt).
    ''' </summary>
    Private Sub DataGridView_Aufgaben_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Aufgaben.CellContentDoubleClick
        ' Clicks on the column header give RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim Details As New Drucken_Aufgaben_Details
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Task where ID_Task = @ID_Task"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Task", DataGridView_Aufgaben.Rows(e.RowIndex).Cells(0).Value)
            reader = cmd.ExecuteReader
            ' If no row matches, Details keeps its defaults and the preview still opens.
            If reader.Read Then
                Details.ID_Task = reader("ID_Task")
                Details.betreff = reader("Betreff").ToString
                Details.beginn = reader("Beginn").ToString
                Details.beginnzeit = reader("BeginnZeit").ToString
                Details.fällig = reader("Faellig").ToString
                Details.fälligzeit = reader("FaelligZeit").ToString
                Details.fortschritt = reader("Fortschritt").ToString
                Details.priorität = reader("Prioritaet").ToString
                Details.status = GetTerminStatusString(reader("Status"))
                Details.bemerkung = reader("Bemerkung").ToString
                Details.projekt = reader("Projekt").ToString
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender_neu Aufgabe", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub inside Catch still runs Finally, so the connection is closed and no preview
            ' opens.
            Exit Sub
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Dim Dokument As New ReportPrinting.ReportDocument
        ' The same document is given to both the print dialog and the preview control, so both use
        ' the report built from Details.
        Dokument.ReportMaker = Details
        Dim vorschau As New Drucken_Vorschau
        vorschau.PrintDialog_Vorschau.Document = Dokument
        vorschau.PrintPreviewControl_Vorschau.Document = Dokument
        ' The preview opens as a document tab in the main window's dock panel.
        vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    ''' <summary>
    ''' Öffnet den Termin der Zeile; Kopf- und Geburtstagszeilen haben keine ID. Ein Doppelklick
    ''' auf den Inhalt meldet CellContentDoubleClick und CellDoubleClick: der Termin öffnet einmal.
    ''' </summary>
    Private Sub DataGridViewTag_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewMo.CellDoubleClick, DataGridViewDi.CellDoubleClick, DataGridViewMi.CellDoubleClick, DataGridViewDo.CellDoubleClick, DataGridViewFr.CellDoubleClick, DataGridViewSa.CellDoubleClick, DataGridViewSo.CellDoubleClick,
            DataGridViewMo.CellContentDoubleClick, DataGridViewDi.CellContentDoubleClick, DataGridViewMi.CellContentDoubleClick, DataGridViewDo.CellContentDoubleClick, DataGridViewFr.CellContentDoubleClick, DataGridViewSa.CellContentDoubleClick, DataGridViewSo.CellContentDoubleClick
        ' One handler serves all seven day grids and both event kinds, and sender tells which grid
        ' was clicked.
        Dim Tag As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 Then Exit Sub
        ' Header and birthday rows hold "" in column 0. Val gives 0 for them, so they are skipped.
        Dim ID As Integer = CInt(Val(Tag.Rows(e.RowIndex).Cells(0).Value & ""))
        If ID = 0 Then Exit Sub
        ' A double click on cell content raises both CellContentDoubleClick and CellDoubleClick
        ' for the same ID within milliseconds, so the second event returns here. A different
        ' appointment, or the same one after one second, opens normally.
        If ID = Letzter_Termin And (Date.Now - Letzter_Doppelklick).TotalMilliseconds < 1000 Then Exit Sub
        Letzter_Termin = ID
        Letzter_Doppelklick = Date.Now
        ID_Termine = ID
        Kalender.Termin_Öffnen(ID)
        Tag.ClearSelection()
    End Sub

    Private Sub Button_Neuer_Termin_Click(sender As Object, e As EventArgs) Handles Button_Neuer_Termin.Click
        ' Only the value "N" at index 26 of the rights string blocks creating an appointment, and
        ' any other character allows it.
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Termin As New Termine
        Termin.Dock = DockStyle.None
        Termin.BringToFront()
        Termin.Show()
        Termin.NeuerTermin()
        ' Start and end come from the month calendar's selected range. A single selected day gives
        ' the same start and end.
        Termin.DateTermin.Value = MonthCalendar1.SelectionRange.Start
        Termin.DateTerminEnde.Value = MonthCalendar1.SelectionRange.End
    End Sub

    Private Sub ComboBox_Benutzerwechsel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Benutzerwechsel.SelectedIndexChanged
        ' This ignores events raised during binding and events where nothing is selected.
        If Not Benutzerwechsel_gebunden OrElse ComboBox_Benutzerwechsel.SelectedValue Is Nothing Then Exit Sub
        ' Benutzer is shared by all four reloads below, so it must be set before they run.
        Benutzer = CStr(ComboBox_Benutzerwechsel.SelectedValue)
        LadeWochentageListe(ChooseDisplay)
        ' Both the own week view and MyCalender1 are refreshed, even though only one panel is
        ' visible.
        MyCalender1.LadeWochentageListe(ChooseDisplay, MonthCalendar1.SelectionRange.Start, Benutzer)
        BoldedDates(MonthCalendar1)
        LadeAufgabenliste()
    End Sub

    ''' <summary>
    ''' Wechselt zwischen der Wochenansicht mit Feiertagen und Geburtstagen und der Ansicht von
    ''' MyCalender.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Eigene is True when the own week panel (Panel1) is hidden. Each click swaps which panel
        ' is collapsed, so exactly one panel is shown afterwards, and only the view being revealed
        ' is reloaded.
        Dim Eigene As Boolean = SplitContainer_Spalte.Panel1Collapsed
        SplitContainer_Spalte.Panel1Collapsed = Not Eigene
        SplitContainer_Spalte.Panel2Collapsed = Eigene
        If Eigene Then
            LadeWochentageListe(ChooseDisplay)
        Else
            MyCalender1.LadeWochentageListe(ChooseDisplay, MonthCalendar1.SelectionRange.Start, Benutzer)
        End If
    End Sub

    Private Sub Kalender_neu_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The week view and task list are reloaded from the database every time the window is
        ' activated.
        LadeWochentageListe(ChooseDisplay)
        LadeAufgabenliste()
    End Sub

End Class
