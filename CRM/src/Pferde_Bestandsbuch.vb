Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Bestandsbuch: die Medikationen im Zeitraum Von/Bis (Felder verschlüsselt mit ID_Medi) mit den
''' Pferden, denen sie gegeben wurden. Doppelklick öffnet den Eintrag im Medikation-Editor, Neu legt
''' einen an; Drucken_Bestandsbuch druckt denselben Zeitraum.
''' </summary>
Public Class Pferde_Bestandsbuch

    ''' <summary>
    ''' Shared connection objects from DBinterface; DBconnect must fill them before LadeBestandsbuch
    ''' runs.
    ''' </summary>
    Private conn, cmd, reader As Object
    Private DatenbankString As String
    ''' <summary>
    ''' Blocks reloads from the ValueChanged events that the date assignments in Load raise.
    ''' </summary>
    Private Geladen As Boolean = False

    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    Private Sub Pferde_Bestandsbuch_Load(sender As Object, e As EventArgs) Handles Me.Load
        DBconnect()
        ' First day of the current year: on day 45, AddDays(1 - 45) goes back 44 days to 1
        ' January.
        DateTimePicker_Von.Value = Date.Today.AddDays(1 - Date.Today.DayOfYear)
        DateTimePicker_Bis.Value = Date.Today
        Geladen = True
        LadeBestandsbuch()
    End Sub

    ''' <summary>
    ''' Runs two queries on one open connection and joins them in memory by ID_Medi, then decrypts
    ''' and shows each entry.
    ''' </summary>
    Public Sub LadeBestandsbuch()
        ' The grid is reset before querying, so after a database error it shows headers and no
        ' rows.
        DataGridView_Bestandsbuch.Rows.Clear()
        DataGridView_Bestandsbuch.ColumnCount = 9
        Dim Spalten() As String = {"ID", "Datum", "Pferde", "Bezeichnung", "Wirkstoff", "Menge", "Charge", "Wartezeit", "Verabreicher"}
        For i As Integer = 0 To Spalten.Length - 1
            DataGridView_Bestandsbuch.Columns(i).Name = Spalten(i)
        Next
        DataGridView_Bestandsbuch.Columns(0).Visible = False

        Dim Einträge As New DataTable
        Dim Pferde As New DataTable
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Both limits are inclusive; newest entries come first.
            cmd.CommandText = "SELECT * FROM Medikation WHERE Medi_DatumUNIX >= @Von and Medi_DatumUNIX <= @Bis order by Medi_DatumUNIX desc;"
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
            reader = cmd.ExecuteReader()
            Einträge.Load(reader)
            reader.Close()
            ' The second query has no parameters, so the date parameters are removed first.
            cmd.Parameters.Clear()
            ' Loads every horse link, not only those in the range; each entry picks its own links
            ' below. Sorted by name, so each list is alphabetical.
            cmd.CommandText = "SELECT Pferd_Medi.Medi_ID_Medi, Kontakt.Namen FROM Pferd_Medi JOIN Kontakt ON Kontakt.ID_Kontakt = Pferd_Medi.Medi_ID_Kontakt order by Kontakt.Namen;"
            reader = cmd.ExecuteReader()
            Pferde.Load(reader)
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Bestandsbuch", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try

        ' One AEScrypt instance serves every row; each field is decrypted with that row's ID_Medi.
        Dim AES As New AEScrypt
        For Each r As DataRow In Einträge.Rows
            Dim ID_Medi As Integer = CInt(r("ID_Medi"))
            Dim Namen As New List(Of String)
            ' Filters the loaded links by the integer ID; an entry with no linked horse gets an
            ' empty name list.
            For Each p As DataRow In Pferde.Select("Medi_ID_Medi = " & ID_Medi)
                Namen.Add(p("Namen").ToString)
            Next
            Dim Datum As String = AES.DecryptString(r("Medi_Datum").ToString, ID_Medi)
            Dim d As Date
            ' A decrypted date is reformatted as a short date; text that does not parse is shown
            ' as decrypted.
            If Date.TryParse(Datum, d) Then Datum = d.ToShortDateString
            DataGridView_Bestandsbuch.Rows.Add(ID_Medi, Datum, String.Join(", ", Namen),
                AES.DecryptString(r("Medi_Bezeichnung").ToString, ID_Medi), AES.DecryptString(r("Medi_Wirkstoff").ToString, ID_Medi),
                AES.DecryptString(r("Medi_Menge").ToString, ID_Medi), AES.DecryptString(r("Medi_Charge").ToString, ID_Medi),
                AES.DecryptString(r("Medi_Wartezeit").ToString, ID_Medi), AES.DecryptString(r("Medi_Verabreicher").ToString, ID_Medi))
        Next
        DataGridView_Bestandsbuch.ClearSelection()
    End Sub

    Private Sub Auswahl_Changed(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click, DateTimePicker_Von.ValueChanged, DateTimePicker_Bis.ValueChanged
        ' Shared by the refresh button and both date pickers.
        If Geladen Then LadeBestandsbuch()
    End Sub

    ''' <summary>Öffnet den Eintrag im Medikation-Editor (wie in der Pferdekarte) und lädt danach neu.</summary>
    Private Sub DataGridView_Bestandsbuch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Bestandsbuch.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The entry ID comes from hidden column 0.
        Dim ID_Medi As Integer = CInt(DataGridView_Bestandsbuch.Rows(e.RowIndex).Cells(0).Value)
        Dim Medi As New Medikation
        ' The editor is connected first, then given the ID and the entry's details, with saving
        ' enabled.
        Medi.DBconnect()
        Medi.id(ID_Medi)
        Medi.ButKontaktSpeichern.Enabled = True
        Medi.LadeMediDetails(ID_Medi)
        Medi.Text = "Medikation - " & DataGridView_Bestandsbuch.Rows(e.RowIndex).Cells(3).Value.ToString
        ' ShowDialog blocks until the editor closes, so the reload below shows its changes.
        Medi.ShowDialog()
        LadeBestandsbuch()
    End Sub

    Private Sub Button_Neu_Click(sender As Object, e As EventArgs) Handles Button_Neu.Click
        Dim Medi As New Medikation
        Medi.DBconnect()
        ' The editor opens empty for a new entry; the list reloads after it closes.
        Medi.NeueMedikation()
        Medi.Text = "Neue Medikation"
        Medi.ShowDialog()
        LadeBestandsbuch()
    End Sub

    Private Sub Button_Drucken_Click(sender As Object, e As EventArgs) Handles Button_Drucken.Click
        ' Dialog and preview share one ReportDocument, so the preview matches the printout.
        ReportDocument_Bestandsbuch.ReportMaker = New Drucken_Bestandsbuch
        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = ReportDocument_Bestandsbuch
        vorsc.PrintPreviewControl_Vorschau.Document = ReportDocument_Bestandsbuch
        vorsc.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
