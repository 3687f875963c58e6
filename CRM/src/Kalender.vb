' Opens a new tournament/race appointment form from the calendar menu and fills its dates from the
' current selection, and its times too unless the view index is 3. The calendar view's selection
' overwrites the month calendar's date, and any error while reading it is ignored, so values set
' before it stay in place.
Partial Public Class Kalender
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Current view index; 3 makes the click copy only start and end dates, while any other value
    ''' also copies start and end times.
    ''' </summary>
    Private AnzeigeIndex As Integer

    Friend WithEvents MonthCalendar_Auswahl As System.Windows.Forms.MonthCalendar
    Friend WithEvents Calendar_View As System.Windows.Forms.Calendar.Calendar

    Private Sub TurnierRennenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TurnierRennenToolStripMenuItem.Click
        ' Permission flag 26 set to "N" stops the click before any form is created.
        If CStr(My.Forms.MDI.RechteString(26)) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim frmTermine As New Termine_Turnier
        frmTermine.Text = "Turnier/ Rennen"
        frmTermine.Dock = DockStyle.None
        frmTermine.BringToFront()
        frmTermine.Show()
        frmTermine.NeuerTermin()
        ' The month calendar's start date stays as the fallback if the view's selection cannot be
        ' read below.
        frmTermine.DateTermin.Value = MonthCalendar_Auswahl.SelectionRange.Start
        If AnzeigeIndex = 3 Then
            Try
                frmTermine.DateTermin.Value = Calendar_View.SelectedElementStart.Date
                frmTermine.DateTerminEnde.Value = Calendar_View.SelectedElementEnd.Date
            Catch ex As Exception

            End Try
        Else
            Try
                frmTermine.DateTermin.Value = Calendar_View.SelectedElementStart.Date
                frmTermine.DateTerminEnde.Value = Calendar_View.SelectedElementEnd.Date

                Dim Hour As String
                Dim Minute As String
                Hour = Calendar_View.SelectedElementStart.Date.Hour
                Minute = Calendar_View.SelectedElementStart.Date.Minute
                ' Pads to two digits, so 9 hours and 5 minutes become "09:05" for the time picker
                ' text.
                If Minute < 10 Then Minute = "0" & Minute
                If Hour < 10 Then Hour = "0" & Hour

                frmTermine.DateTimePicker_Zeit.Text = Hour & ":" & Minute

                Dim HourEnd As String
                Dim MinuteEnd As String
                HourEnd = Calendar_View.SelectedElementEnd.Date.Hour
                ' The end is the last selected slot plus the time scale value; for example, a slot
                ' at 9:45 with a scale of 15 gives 60, which rolls over to 10:00.
                MinuteEnd = Calendar_View.SelectedElementEnd.Date.Minute + Calendar_View.TimeScale
                If MinuteEnd = 60 Then
                    MinuteEnd = 0
                    HourEnd += 1
                    ' The last slot of the day ends at 23:59, as 24:00 is no valid time.
                    If HourEnd = 24 Then
                        HourEnd = 23
                        MinuteEnd = 59
                    End If
                End If
                If MinuteEnd < 10 Then MinuteEnd = "0" & MinuteEnd
                If HourEnd < 10 Then HourEnd = "0" & HourEnd

                frmTermine.DateTimePicker_ZeitEnde.Text = HourEnd & ":" & MinuteEnd
            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
