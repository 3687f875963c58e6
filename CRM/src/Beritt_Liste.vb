Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Liste der Ausbildungs- und Trainingstermine (Terminart 11) in einem Zeitraum. Öffnet die Termine
''' im Terminfenster Termine_Beritt und druckt die Liste (Drucken_Beritt_Liste liest die
''' Datumsfelder der Standardinstanz).
''' </summary>
Public Class Beritt_Liste

    ''' <summary>
    ''' The connection fields are refreshed by DBconnect at the start of every LadeBeritt call.
    ''' </summary>
    Private conn, cmd, reader
    Private DatenbankString As String
    ''' <summary>
    ''' Stays False while Load sets the date pickers, so their ValueChanged events do not query
    ''' before the grid columns exist.
    ''' </summary>
    Private Geladen As Boolean = False

    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Beritt_Liste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView_Beritt.ColumnCount = 8
        Dim Überschriften() As String = {"ID", "Datum", "Uhrzeit", "Ausbildung (Ort)", "Lot", "Bereiter", "Pferde", "Status"}
        For i As Integer = 0 To Überschriften.Length - 1
            DataGridView_Beritt.Columns(i).HeaderText = Überschriften(i)
        Next
        DataGridView_Beritt.Columns(0).Visible = False
        ' Mitternacht, damit die Tage Von und Bis ganz dazugehören (UNIXTime ist der Tagesbeginn).
        DateTimePicker_Von.Value = Date.Today
        ' The default range is today plus six days, seven days in all, since both bounds are
        ' inclusive.
        DateTimePicker_Bis.Value = Date.Today.AddDays(6)
        Geladen = True
        LadeBeritt()
    End Sub

    ''' <summary>
    ''' Füllt die Liste mit den Ausbildungsterminen von DateTimePicker_Von bis DateTimePicker_Bis.
    ''' </summary>
    Public Sub LadeBeritt()
        DBconnect()
        Dim Termine As New List(Of Object())
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' .Date drops the time part, so both bounds are day starts compared against UNIXTime
            ' with >= and <=. Dates are passed as text, as the column is compared.
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
            cmd.CommandText = "SELECT ID_Termine, Datum, Zeit, ZeitEnde, Betreff, Ort, Lot, Status FROM Termine WHERE Terminart = '11' AND UNIXTime >= @Von AND UNIXTime <= @Bis ORDER BY UNIXTime, Zeit"
            reader = cmd.ExecuteReader
            ' Rows are first collected in a list and the reader is closed before ReitstundenInfo
            ' is asked for trainers and participants, which costs two further lookups per
            ' appointment.
            While reader.Read
                Termine.Add({CInt(reader("ID_Termine")), reader("Datum").ToString, reader("Zeit").ToString & " - " & reader("ZeitEnde").ToString,
                             reader("Betreff").ToString & " (" & reader("Ort").ToString & ")", reader("Lot").ToString, reader("Status").ToString})
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Beritt_Liste LadeBeritt", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Parameters are also cleared on error, so no @Von/@Bis values stay on the command.
            cmd.Parameters.Clear()
            conn.Close()
        End Try

        Dim Info As New ReitstundenInfo
        DataGridView_Beritt.Rows.Clear()
        For Each Termin As Object() In Termine
            ' Termin(0) is the ID used for the lookups, and Termin(5) is the raw status turned
            ' into text by GetTerminStatusString. Participants listed one per line become a
            ' comma-separated cell.
            Dim ID As Integer = Termin(0)
            DataGridView_Beritt.Rows.Add(ID, Termin(1), Termin(2), Termin(3), Termin(4), Info.Get_Reitlehrer_Bereiter(ID),
                                         Replace(Info.Get_Teilnehmer_Beritt(ID), vbLf, ", "), GetTerminStatusString(Termin(5)))
        Next
        ' No row is preselected after a reload.
        DataGridView_Beritt.ClearSelection()
    End Sub

    Private Sub Zeitraum_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker_Von.ValueChanged, DateTimePicker_Bis.ValueChanged
        If Geladen Then LadeBeritt()
    End Sub

    Private Sub ToolStripButton_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Aktualisieren.Click
        LadeBeritt()
    End Sub

    ''' <summary>
    ''' Nach dem Schließen eines Terminfensters zeigt die Liste den neuen Stand.
    ''' </summary>
    Private Sub Terminfenster_FormClosed(sender As Object, e As FormClosedEventArgs)
        ' The list may already be closed when a term window it opened closes. The IsDisposed check
        ' prevents reloading a disposed form.
        If Not IsDisposed Then LadeBeritt()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        ' Right 26 is required to create a new training appointment.
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Beritt As New Termine_Beritt
        AddHandler Beritt.FormClosed, AddressOf Terminfenster_FormClosed
        ' The window is shown first and then switched to a new appointment with NeuerTermin.
        Beritt.Show()
        Beritt.NeuerTermin()
    End Sub

    Private Sub Termin_öffnen(sender As Object, e As EventArgs) Handles ToolStripButton_Öffnen.Click, DataGridView_Beritt.CellDoubleClick
        If DataGridView_Beritt.CurrentRow Is Nothing Then Exit Sub
        ' Kalender.Termin_Öffnen returns the opened window, so the list can reload after it
        ' closes.
        Dim Fenster As Form = Kalender.Termin_Öffnen(CInt(DataGridView_Beritt.CurrentRow.Cells(0).Value))
        AddHandler Fenster.FormClosed, AddressOf Terminfenster_FormClosed
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        ReportDocument_Beritt.ReportMaker = New Drucken_Beritt_Liste
        Dim Vorschau As New Drucken_Vorschau
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_Beritt
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Beritt
        Vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
