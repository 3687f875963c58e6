Imports System.Windows.Forms.Calendar
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Kalender mit Tages-, Wochen- und Monatsansicht der Termine des Benutzers (allgemeine Termine
''' des Benutzers und alle Termine der anderen Terminarten). AnzeigeIndex: 1 Tag, 2 Woche, 3 Monat.
''' Doppelklick öffnet einen Termin in seinem Terminfenster.
''' </summary>
Partial Public Class Kalender

    ''' <summary>
    ''' Whose general appointments are shown. When it is left empty, Kalenderbenutzer falls back to
    ''' MDI.Benutzer_ID.
    ''' </summary>
    Public Benutzer As String

    ''' <summary>
    ''' Declared without types, these fields are Object, so every call on them is bound late.
    ''' DBconnect refills them before each query.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String

    Public Sub New()
        InitializeComponent()
        ' The calendar starts in week view. AnzeigeIndex sets the span in Zeitraum and the step
        ' size in Blättern.
        AnzeigeIndex = 2
    End Sub

    ''' <summary>
    ''' Takes the connection, command, reader and connection string from a new DBinterface on every
    ''' call, which is why each query method calls it first. With no Return, it gives back Nothing.
    ''' </summary>
    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Kalender_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The two loads run one after the other, and each opens and closes its own connection.
        Lade_Termine(Calendar_View)
        BoldedDates(MonthCalendar_Auswahl)
    End Sub

    Private Function Kalenderbenutzer() As String
        If String.IsNullOrEmpty(Benutzer) Then Return MDI.Benutzer_ID
        Return Benutzer
    End Function

    ''' <summary>
    ''' Erster und letzter Tag der Ansicht um den im Monatskalender gewählten Tag.
    ''' </summary>
    Private Sub Zeitraum(ByRef Von As Date, ByRef Bis As Date)
        ' Only the start of the month calendar's selection counts, so a selected range is reduced
        ' to its first day.
        Dim Tag As Date = MonthCalendar_Auswahl.SelectionRange.Start.Date
        Select Case AnzeigeIndex
            Case 1
                Von = Tag
                Bis = Tag
            Case 3
                Von = New Date(Tag.Year, Tag.Month, 1)
                ' Month view: Von is day 1, and Bis is one month later minus one day, which is the
                ' month's last day whether it has 28 or 31 days.
                Bis = Von.AddMonths(1).AddDays(-1)
            Case Else
                ' Week view runs Monday to Sunday. Wochentagindex turns Sunday (0) into 7, so a
                ' Sunday steps back 6 days and a Thursday (4) steps back 3.
                Von = Tag.AddDays(1 - Wochentagindex(Tag.DayOfWeek))
                Bis = Von.AddDays(6)
        End Select
    End Sub

    ''' <summary>
    ''' Zeigt die Termine des Zeitraums in der Kalenderansicht; Tag eines Eintrags ist die
    ''' ID_Termine.
    ''' </summary>
    Public Sub Lade_Termine(ByVal Kalenderansicht As System.Windows.Forms.Calendar.Calendar)
        DBconnect()
        Dim Von, Bis As Date
        Zeitraum(Von, Bis)
        Kalenderansicht.ViewStart = Von
        Kalenderansicht.ViewEnd = Bis
        ' Old items are cleared before the query, so after an error the view shows only the items
        ' read before the failure.
        Kalenderansicht.Items.Clear()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' An appointment overlaps the span when it starts no later than Bis and ends no
            ' earlier than Von. General appointments (Terminart 0) are limited to the calendar's
            ' user, while other types are shown for every user.
            cmd.CommandText = "SELECT * FROM Termine where UNIXTime <= @Bis and UNIXTimeEnde >= @Von and ((EquusUser = @Benutzer and Terminart = '0') or Terminart > '0') order by UNIXTime, Zeit asc"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(Von)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(Bis)))
            cmd.Parameters.AddWithValue("@Benutzer", Kalenderbenutzer())
            reader = cmd.ExecuteReader
            While reader.Read
                ' Date and time sit in separate columns. An unparsable time falls back to midnight
                ' through Uhrzeit.
                Dim Anfang As Date = CDate(reader("Datum")).Add(Uhrzeit(reader("Zeit").ToString))
                Dim Ende As Date = CDate(reader("DatumEnde")).Add(Uhrzeit(reader("ZeitEnde").ToString))
                ' An end that is not after the start would give an empty item, so such entries are
                ' made Kalenderansicht.TimeScale minutes long.
                If Ende <= Anfang Then Ende = Anfang.AddMinutes(Kalenderansicht.TimeScale)
                Dim Text As String = reader("Betreff").ToString
                If reader("Ort").ToString <> String.Empty Then Text = Text & " (" & reader("Ort").ToString & ")"
                Dim Eintrag As New CalendarItem(Anfang, Ende, Text)
                Eintrag.Tag = CInt(reader("ID_Termine"))
                ' Val turns empty or non-numeric colour columns into 0. A component outside 0 to
                ' 255 makes FromArgb throw, which ends the loop and shows the error.
                Dim Farbe As Color = Color.FromArgb(CInt(Val(reader("R"))), CInt(Val(reader("G"))), CInt(Val(reader("B"))))
                ' White and black keep the view's default background, and black includes the 0/0/0
                ' produced by empty colour columns.
                If Farbe.ToArgb <> Color.White.ToArgb And Farbe.ToArgb <> Color.Black.ToArgb Then Eintrag.BackgroundColor = Farbe
                Kalenderansicht.Items.Add(Eintrag)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender Lade_Termine", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs after errors as well, leaving the command without parameters and the connection
            ' closed for the next call.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Function Uhrzeit(ByVal Zeit As String) As TimeSpan
        Dim Wert As TimeSpan
        If TimeSpan.TryParse(Zeit, Wert) Then Return Wert
        Return TimeSpan.Zero
    End Function

    ''' <summary>
    ''' Hebt im Monatskalender die Tage mit Terminen des Benutzers fett hervor (drei Monate um den
    ''' gewählten Tag).
    ''' </summary>
    Public Sub BoldedDates(ByVal Monatskalender As MonthCalendar)
        DBconnect()
        Dim Tag As Date = Monatskalender.SelectionRange.Start.Date
        ' Covers three months: the one before the selected month, the month itself and the one
        ' after. Von is day 1 of the earlier month, and Bis is the last day of the later one.
        Dim Von As Date = New Date(Tag.Year, Tag.Month, 1).AddMonths(-1)
        Dim Bis As Date = Von.AddMonths(3).AddDays(-1)
        Dim Tage As New List(Of Date)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Datum, DatumEnde FROM Termine where UNIXTime <= @Bis and UNIXTimeEnde >= @Von and ((EquusUser = @Benutzer and Terminart = '0') or Terminart > '0')"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(Von)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(Bis)))
            cmd.Parameters.AddWithValue("@Benutzer", Kalenderbenutzer())
            reader = cmd.ExecuteReader
            While reader.Read
                Dim d As Date = CDate(reader("Datum"))
                Dim e As Date = CDate(reader("DatumEnde"))
                ' Marks every day from the start date to the end date, clipped to Von and Bis.
                ' Contains keeps each day in the list only once.
                While d <= e And d <= Bis
                    If d >= Von And Not Tage.Contains(d) Then Tage.Add(d)
                    d = d.AddDays(1)
                End While
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kalender BoldedDates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Assigned even after an error, so the days read up to that point are still shown in bold.
        Monatskalender.BoldedDates = Tage.ToArray
        Monatskalender.UpdateBoldedDates()
    End Sub

    ''' <summary>
    ''' Öffnet einen Termin im Fenster seiner Terminart (8 Reitstunde, 11 Ausbildung, 13
    ''' Turnier/Rennen, sonst das allgemeine Terminfenster).
    ''' </summary>
    Public Shared Function Termin_Öffnen(ByVal ID_Termine As Integer) As Form
        Dim t As New TerminInfo
        Dim Fenster As Form
        ' Val of the stored type chooses the form. Any other or unreadable type opens the general
        ' Termine window.
        Select Case CInt(Val(t.Terminart_Int(ID_Termine)))
            Case 8
                Dim f As New Termine_Reitstunden
                Fenster = f
                Zeige(f)
                f.LadeTermindetails(ID_Termine)
            Case 11
                Dim f As New Termine_Beritt
                Fenster = f
                Zeige(f)
                f.LadeTermindetails(ID_Termine)
            Case 13
                Dim f As New Termine_Turnier
                Fenster = f
                Zeige(f)
                f.LadeTermindetails(ID_Termine)
            Case Else
                Dim f As New Termine
                Fenster = f
                Zeige(f)
                f.LadeTermindetails(ID_Termine)
        End Select
        ' The title becomes the subject read through TerminInfo, replacing whatever title the form
        ' set while loading.
        Fenster.Text = t.Termin_Betreff(ID_Termine)
        Return Fenster
    End Function

    Private Shared Sub Zeige(ByVal Fenster As Form)
        ' The window is undocked and brought to the front before Show.
        Fenster.Dock = DockStyle.None
        Fenster.BringToFront()
        Fenster.Show()
    End Sub

    Private Sub Calendar_View_ItemDoubleClick(sender As Object, e As CalendarItemEventArgs) Handles Calendar_View.ItemDoubleClick
        ' Tag holds the ID_Termine that Lade_Termine stored for this item.
        Termin_Öffnen(CInt(e.Item.Tag))
    End Sub

    Private Sub MonthCalendar_Auswahl_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Auswahl.DateSelected
        Lade_Termine(Calendar_View)
        BoldedDates(MonthCalendar_Auswahl)
    End Sub

    Private Sub Ansicht(ByVal Index As Integer)
        ' The bold days depend only on the selected day, not on the view, so only the appointment
        ' view is reloaded here.
        AnzeigeIndex = Index
        ToolStripButton_Tag.Checked = Index = 1
        ToolStripButton_Woche.Checked = Index = 2
        ToolStripButton_Monat.Checked = Index = 3
        Lade_Termine(Calendar_View)
    End Sub

    Private Sub ToolStripButton_Tag_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Tag.Click
        Ansicht(1)
    End Sub

    Private Sub ToolStripButton_Woche_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Woche.Click
        Ansicht(2)
    End Sub

    Private Sub ToolStripButton_Monat_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Monat.Click
        Ansicht(3)
    End Sub

    ''' <summary>
    ''' Blättert um einen Tag, eine Woche oder einen Monat.
    ''' </summary>
    Private Sub Blättern(ByVal Richtung As Integer)
        Dim Tag As Date = MonthCalendar_Auswahl.SelectionRange.Start.Date
        Select Case AnzeigeIndex
            ' AddMonths keeps the day where it can and clamps it otherwise, so day 31 moved into a
            ' 30-day month lands on the 30th.
            Case 1 : Tag = Tag.AddDays(Richtung)
            Case 3 : Tag = Tag.AddMonths(Richtung)
            Case Else : Tag = Tag.AddDays(7 * Richtung)
        End Select
        ' Moving the selection can change the month, so both the view and the bold days are
        ' reloaded.
        MonthCalendar_Auswahl.SetDate(Tag)
        Lade_Termine(Calendar_View)
        BoldedDates(MonthCalendar_Auswahl)
    End Sub

    Private Sub ToolStripButton_Zurück_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Zurück.Click
        Blättern(-1)
    End Sub

    Private Sub ToolStripButton_Vor_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Vor.Click
        Blättern(1)
    End Sub

    Private Sub ToolStripButton_Heute_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Heute.Click
        MonthCalendar_Auswahl.SetDate(Date.Today)
        Lade_Termine(Calendar_View)
        BoldedDates(MonthCalendar_Auswahl)
    End Sub

    Private Sub ToolStripButton_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Aktualisieren.Click
        Lade_Termine(Calendar_View)
        BoldedDates(MonthCalendar_Auswahl)
    End Sub

    Private Sub ToolStripButton_Wochenplaner_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Wochenplaner.Click
        ' Only the selected day is handed over. The planner opens as a document in the main
        ' window's docking panel.
        Kalender_neu.MonthCalendar1.SetDate(MonthCalendar_Auswahl.SelectionRange.Start)
        Kalender_neu.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    ''' <summary>
    ''' Übernimmt den im Kalender gewählten Zeitraum in ein neues Terminfenster, wie es
    ''' TurnierRennenToolStripMenuItem_Click tut.
    ''' </summary>
    Private Sub Auswahl_übernehmen(ByVal DateTermin As DateTimePicker, ByVal DateTerminEnde As DateTimePicker, ByVal Zeit As DateTimePicker, ByVal ZeitEnde As DateTimePicker)
        ' With no selection in the view, only the start date comes from the month calendar, and
        ' the other pickers keep their values.
        DateTermin.Value = MonthCalendar_Auswahl.SelectionRange.Start
        If Calendar_View.SelectedElementStart Is Nothing Then Exit Sub
        DateTermin.Value = Calendar_View.SelectedElementStart.Date.Date
        DateTerminEnde.Value = Calendar_View.SelectedElementEnd.Date.Date
        ' Month view cells are whole days, so no times are taken over.
        If AnzeigeIndex = 3 Then Exit Sub
        Zeit.Text = Calendar_View.SelectedElementStart.Date.ToString("HH:mm")
        ' Das letzte Feld des Tages endet um 23:59, nicht um 00:00 desselben Tages.
        Dim Ende As Date = Calendar_View.SelectedElementEnd.Date.AddMinutes(Calendar_View.TimeScale)
        ' Example with a 30-minute TimeScale: a last cell at 14:00 gives 14:30, while a last cell
        ' at 23:30 rolls over to the next day and gives 23:59.
        ZeitEnde.Text = If(Ende.Date > Calendar_View.SelectedElementEnd.Date.Date, "23:59", Ende.ToString("HH:mm"))
    End Sub

    Private Function Neu_erlaubt() As Boolean
        ' Position 26 of MDI.RechteString holding N blocks all three menu items that create
        ' appointments.
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    Private Sub TerminToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerminToolStripMenuItem.Click
        If Not Neu_erlaubt() Then Exit Sub
        Dim f As New Termine
        Zeige(f)
        f.NeuerTermin()
        ' Runs after NeuerTermin, so the selected period is written last into the new form's
        ' pickers.
        Auswahl_übernehmen(f.DateTermin, f.DateTerminEnde, f.DateTimePicker_Zeit, f.DateTimePicker_ZeitEnde)
    End Sub

    Private Sub ReitstundeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReitstundeToolStripMenuItem.Click
        If Not Neu_erlaubt() Then Exit Sub
        Dim f As New Termine_Reitstunden
        ' The title is set before Show here. Opened appointments instead take their title from the
        ' subject in Termin_Öffnen.
        f.Text = "Reitstunde"
        Zeige(f)
        f.NeuerTermin()
        Auswahl_übernehmen(f.DateTermin, f.DateTerminEnde, f.DateTimePicker_Zeit, f.DateTimePicker_ZeitEnde)
    End Sub

    Private Sub AusbildungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusbildungToolStripMenuItem.Click
        If Not Neu_erlaubt() Then Exit Sub
        Dim f As New Termine_Beritt
        f.Text = "Ausbildung und Training"
        Zeige(f)
        f.NeuerTermin()
        Auswahl_übernehmen(f.DateTermin, f.DateTerminEnde, f.DateTimePicker_Zeit, f.DateTimePicker_ZeitEnde)
    End Sub

End Class
