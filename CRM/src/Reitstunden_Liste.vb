Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Liste der Reitstunden (Terminart 8) in einem Zeitraum. Öffnet die Stunden im Terminfenster
''' Termine_Reitstunden und druckt die Liste (Drucken_Reitstundenliste liest die Datumsfelder der
''' Standardinstanz).
''' </summary>
Public Class Reitstunden_Liste

    ''' <summary>
    ''' DBconnect replaces these late-bound connection, command and reader objects on every load, so
    ''' each query works on freshly created objects.
    ''' </summary>
    Private conn, cmd, reader
    Private DatenbankString As String
    ''' <summary>
    ''' Setting the two date pickers in Load raises ValueChanged, and this flag keeps those events
    ''' from loading the list before the columns exist; Load then loads the list once itself.
    ''' </summary>
    Private Geladen As Boolean = False

    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Reitstunden_Liste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Column 0 holds the appointment ID. It is hidden but is still read by Reitstunde_öffnen
        ' to open the selected lesson.
        DataGridView_Reitstunden.ColumnCount = 7
        Dim Überschriften() As String = {"ID", "Datum", "Uhrzeit", "Reitstunde (Ort)", "Reitlehrer", "Teilnehmer", "Status"}
        For i As Integer = 0 To Überschriften.Length - 1
            DataGridView_Reitstunden.Columns(i).HeaderText = Überschriften(i)
        Next
        DataGridView_Reitstunden.Columns(0).Visible = False
        ' Mitternacht, damit die Tage Von und Bis ganz dazugehören (UNIXTime ist der Tagesbeginn).
        DateTimePicker_Von.Value = Date.Today
        ' By default the range covers seven days: today plus the six following days.
        DateTimePicker_Bis.Value = Date.Today.AddDays(6)
        Geladen = True
        LadeReitstunden()
    End Sub

    ''' <summary>
    ''' Füllt die Liste mit den Reitstunden von DateTimePicker_Von bis DateTimePicker_Bis.
    ''' </summary>
    Public Sub LadeReitstunden()
        DBconnect()
        ' Rows are buffered here so that the reader and connection are closed before the per-row
        ' ReitstundenInfo lookups below run.
        Dim Stunden As New List(Of Object())
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Both bounds are timestamps of the date part only, and the query compares them
            ' inclusively. With Von Monday and Bis Sunday, lessons whose UNIXTime falls from
            ' Monday's start through Sunday's start are included.
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
            cmd.CommandText = "SELECT ID_Termine, Datum, Zeit, ZeitEnde, Betreff, Ort, AZ, Status FROM Termine WHERE Terminart = '8' AND UNIXTime >= @Von AND UNIXTime <= @Bis ORDER BY UNIXTime, Zeit"
            reader = cmd.ExecuteReader
            While reader.Read
                ' Array layout: 0 ID, 1 date, 2 "start - end", 3 "Betreff (Ort)", 4 AZ, 5 raw
                ' status, which is converted to text when the grid row is added.
                Stunden.Add({CInt(reader("ID_Termine")), reader("Datum").ToString, reader("Zeit").ToString & " - " & reader("ZeitEnde").ToString,
                             reader("Betreff").ToString & " (" & reader("Ort").ToString & ")", reader("AZ").ToString, reader("Status").ToString})
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Liste LadeReitstunden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try

        Dim Info As New ReitstundenInfo
        DataGridView_Reitstunden.Rows.Clear()
        For Each Stunde As Object() In Stunden
            Dim ID As Integer = Stunde(0)
            Dim Teilnehmer As String = Info.Get_Teilnehmer_Beritt(ID)
            ' Participants come back separated by line feeds. For example, "A" & vbLf & "B" counts
            ' as 2. The empty-string check is needed because Split of an empty string yields one
            ' element.
            Dim Anzahl As Integer = If(Teilnehmer = String.Empty, 0, Split(Teilnehmer, vbLf).Length)
            ' The participant column reads "count/AZ  names", for example "2/6  A, B" when two
            ' riders are listed and AZ is 6.
            DataGridView_Reitstunden.Rows.Add(ID, Stunde(1), Stunde(2), Stunde(3), Info.Get_Reitlehrer_Bereiter(ID),
                                              Anzahl & "/" & Stunde(4) & "  " & Replace(Teilnehmer, vbLf, ", "), GetTerminStatusString(Stunde(5)))
        Next
        DataGridView_Reitstunden.ClearSelection()
    End Sub

    Private Sub Zeitraum_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker_Von.ValueChanged, DateTimePicker_Bis.ValueChanged
        If Geladen Then LadeReitstunden()
    End Sub

    Private Sub ToolStripButton_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Aktualisieren.Click
        LadeReitstunden()
    End Sub

    ''' <summary>
    ''' Nach dem Schließen eines Terminfensters zeigt die Liste den neuen Stand.
    ''' </summary>
    Private Sub Terminfenster_FormClosed(sender As Object, e As FormClosedEventArgs)
        ' The handler stays attached to the appointment window, so the list may already be closed
        ' when that window closes; the check prevents reloading a disposed form.
        If Not IsDisposed Then LadeReitstunden()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        ' The rights string is checked at position 26; "N" there blocks creating a lesson.
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Stunde As New Termine_Reitstunden
        ' The handler is attached before Show so that closing the new window refreshes the list.
        AddHandler Stunde.FormClosed, AddressOf Terminfenster_FormClosed
        Stunde.Show()
        Stunde.NeuerTermin()
    End Sub

    Private Sub Reitstunde_öffnen(sender As Object, e As EventArgs) Handles ToolStripButton_Öffnen.Click, DataGridView_Reitstunden.CellDoubleClick
        If DataGridView_Reitstunden.CurrentRow Is Nothing Then Exit Sub
        ' The hidden column 0 supplies the ID, and the window returned by Termin_Öffnen gets the
        ' same refresh-on-close handler as new lessons.
        Dim Fenster As Form = Kalender.Termin_Öffnen(CInt(DataGridView_Reitstunden.CurrentRow.Cells(0).Value))
        AddHandler Fenster.FormClosed, AddressOf Terminfenster_FormClosed
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        If MDI.RechteString(65) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Each print creates a new report maker on the same ReportDocument, then shows the preview
        ' docked as a document in the main window.
        ReportDocument_Reitstunden.ReportMaker = New Drucken_Reitstundenliste
        Dim Vorschau As New Drucken_Vorschau
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_Reitstunden
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Reitstunden
        Vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
