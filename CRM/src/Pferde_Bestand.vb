Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Belegungsübersicht: welche Pferde im Zeitraum Von/Bis in den Boxen eines Stallgebäudes (oder aller)
''' stehen; Drucken_Bestand druckt dieselbe Auswahl.
''' </summary>
Public Class Pferde_Bestand

    ''' <summary>
    ''' Late-bound connection, command and reader filled by DBconnect; every query reuses this one
    ''' connection and command, opening it and closing it again within the call.
    ''' </summary>
    Private conn, cmd, reader As Object
    Private DatenbankString As String
    ''' <summary>
    ''' Stays False until Load has set the dates and bound the combo box, because those assignments
    ''' raise ValueChanged and SelectedIndexChanged, and Auswahl_Changed would otherwise query
    ''' before everything is ready.
    ''' </summary>
    Private Geladen As Boolean = False

    ''' <summary>
    ''' Must run before Tabelle, because it supplies the connection, the command and
    ''' DatenbankString; Load calls it first.
    ''' </summary>
    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>
    ''' Binds every entry of Werte as a named parameter and loads the whole result. On any error it
    ''' shows a message and returns the empty or partly filled table, so callers see zero rows
    ''' instead of an exception.
    ''' </summary>
    Private Function Tabelle(SQL As String, Werte As Dictionary(Of String, Object)) As DataTable
        Dim dt As New DataTable
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Drops parameters left over from an earlier command before the new ones are added.
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            For Each w In Werte
                cmd.Parameters.AddWithValue(w.Key, w.Value)
            Next
            reader = cmd.ExecuteReader()
            dt.Load(reader)
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Belegungsübersicht", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success and on failure, so the connection is never left open for the next
            ' call.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return dt
    End Function

    Private Sub Pferde_Bestand_Load(sender As Object, e As EventArgs) Handles Me.Load
        DBconnect()
        ' First day of the current month: on the 17th, AddDays(1 - 17) moves back 16 days to the
        ' 1st.
        DateTimePicker_Von.Value = Date.Today.AddDays(1 - Date.Today.Day)
        ' Last day of that month: 1 March plus one month is 1 April, minus one day is 31 March;
        ' February works the same way.
        DateTimePicker_Bis.Value = DateTimePicker_Von.Value.AddMonths(1).AddDays(-1)
        Dim Kategorien As DataTable = Tabelle("SELECT ID, Wert FROM Boxen_Kat order by Wert;", New Dictionary(Of String, Object))
        ' An "all" row with ID 0 is put at index 0; LadeBestand treats SelectedIndex 0 as no
        ' filter.
        Dim Alle As DataRow = Kategorien.NewRow()
        Alle("ID") = 0
        Alle("Wert") = "Alle Stallgebäude"
        Kategorien.Rows.InsertAt(Alle, 0)
        ComboBox_Auswahl_Kathegorie.DataSource = Kategorien
        ComboBox_Auswahl_Kathegorie.DisplayMember = "Wert"
        ComboBox_Auswahl_Kathegorie.ValueMember = "ID"
        ComboBox_Auswahl_Kathegorie.SelectedIndex = 0
        ' Enabled only after the setup above, so exactly one load happens here.
        Geladen = True
        LadeBestand()
    End Sub

    ''' <summary>Belegungen, die den Zeitraum berühren, nach Stallgebäude, Box und Einzug.</summary>
    Public Sub LadeBestand()
        ' @Kat is always bound, but the SQL uses it only when a building filter is added below.
        Dim Werte As New Dictionary(Of String, Object) From {
            {"@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date))},
            {"@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date))},
            {"@Kat", CStr(ComboBox_Auswahl_Kathegorie.SelectedValue)}}
        ' Overlap test: a booking counts if it starts no later than Bis and ends no earlier than
        ' Von, so 20 Jan–10 Feb appears for 1–28 Feb. The LEFT JOIN keeps boxes without a
        ' building; their Wert is DBNull and prints as empty.
        Dim SQL As String = "SELECT Boxen_Kat.Wert, Boxen.Bezeichnung, Kontakt.ID_Kontakt, Kontakt.Namen, Kontakt.Firma1, Boxen_Belegung.Anfang, Boxen_Belegung.Ende FROM Boxen_Belegung JOIN Boxen ON Boxen.ID_Boxen = Boxen_Belegung.ID_Boxen JOIN Kontakt ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt LEFT JOIN Boxen_Kat ON Boxen_Kat.ID = Boxen.Box_Kategorie WHERE Boxen_Belegung.AnfangUNIX <= @Bis and Boxen_Belegung.EndeUNIX >= @Von"
        ' Index 0 is the "Alle Stallgebäude" row, so only a real building narrows the query.
        If ComboBox_Auswahl_Kathegorie.SelectedIndex > 0 Then SQL &= " and Boxen.Box_Kategorie = @Kat"
        ' The ORDER BY is appended after the optional filter, because it must follow the WHERE
        ' clause.
        Dim Bestand As DataTable = Tabelle(SQL & " order by Boxen_Kat.Wert, Boxen.Bezeichnung, Boxen_Belegung.AnfangUNIX;", Werte)

        DataGridView_Bestand.Rows.Clear()
        ' Columns are rebuilt on every load; column 0 carries ID_Kontakt and is hidden, and the
        ' double-click handler reads it.
        DataGridView_Bestand.ColumnCount = 7
        Dim Spalten() As String = {"ID", "Stallgebäude", "Box", "Pferd", "Lebensnummer", "von", "bis"}
        For i As Integer = 0 To Spalten.Length - 1
            DataGridView_Bestand.Columns(i).Name = Spalten(i)
        Next
        DataGridView_Bestand.Columns(0).Visible = False
        For Each r As DataRow In Bestand.Rows
            Dim Ende As Date
            Dim bis As String = r("Ende").ToString
            ' Bookings without a move-out date are stored with Pferde_Boxen.Offenes_Ende
            ' (31.12.2099), so any end in 2099 or later is shown blank.
            If Date.TryParse(bis, Ende) AndAlso Ende.Year >= 2099 Then bis = String.Empty
            DataGridView_Bestand.Rows.Add(r("ID_Kontakt"), r("Wert").ToString, r("Bezeichnung").ToString, r("Namen").ToString, r("Firma1").ToString, r("Anfang").ToString, bis)
        Next
        ' Leaves no row preselected after the refill.
        DataGridView_Bestand.ClearSelection()
    End Sub

    Private Sub Auswahl_Changed(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click, ComboBox_Auswahl_Kathegorie.SelectedIndexChanged, DateTimePicker_Von.ValueChanged, DateTimePicker_Bis.ValueChanged
        If Geladen Then LadeBestand()
    End Sub

    Private Sub DataGridView_Bestand_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Bestand.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim Karte As New Pferde
        ' Opens the horse card for the hidden ID_Kontakt; the tab is titled with the name from
        ' column 3.
        Karte.id(CInt(DataGridView_Bestand.Rows(e.RowIndex).Cells(0).Value))
        Karte.TabText = DataGridView_Bestand.Rows(e.RowIndex).Cells(3).Value.ToString
        Karte.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub Button_Drucken_Click(sender As Object, e As EventArgs) Handles Button_Drucken.Click
        ' The print dialog and the preview get the same ReportDocument, so the preview matches
        ' what is printed.
        ReportDocument_Bestand.ReportMaker = New Drucken_Bestand
        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = ReportDocument_Bestand
        vorsc.PrintPreviewControl_Vorschau.Document = ReportDocument_Bestand
        vorsc.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
