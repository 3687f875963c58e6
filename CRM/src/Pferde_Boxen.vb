''' <summary>
''' Boxen: die Boxen (Tabelle Boxen) je Stallgebäude (Boxen_Kat) mit ihrem heutigen Pferd; eine Box
''' anlegen, ändern, löschen; Pferde einstellen (Boxen_Belegung) und ausziehen lassen.
''' </summary>
Public Class Pferde_Boxen

    ''' <summary>
    ''' One connection and command from DBinterface, reused by Tabelle and Ausführen.
    ''' </summary>
    Private conn, cmd, reader As Object
    Private DatenbankString As String
    ''' <summary>
    ''' The selected box; 0 means none or a new one, and Speichern then inserts instead of updating.
    ''' </summary>
    Private ID_Boxen As Integer = 0
    ''' <summary>
    ''' Besides guarding the Load sequence, BindCombo_Kategorien sets it to False while rebinding,
    ''' so the combo's SelectedIndexChanged does not reload the list midway.
    ''' </summary>
    Private Geladen As Boolean = False

    ''' <summary>Ende einer Belegung ohne Auszugsdatum.</summary>
    Private Shared ReadOnly Offenes_Ende As New Date(2099, 12, 31)

    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>Wählt die Box idBox und zeigt sie.</summary>
    Public Sub id(ByVal idBox As Integer)
        ' Before Load the value is only stored, and Load's LadeBoxenListe then selects that box;
        ' after Load the list reloads immediately.
        ID_Boxen = idBox
        If Geladen Then LadeBoxenListe()
    End Sub

    Private Sub Pferde_Boxen_Load(sender As Object, e As EventArgs) Handles Me.Load
        DBconnect()
        BindCombo_Kategorien()
        ' Lists contacts whose Status is '2'; Nothing binds @ID as 0, which this query does not
        ' use.
        ComboBox_Pferd.DataSource = Tabelle("SELECT ID_Kontakt AS ID, Namen AS Wert FROM Kontakt WHERE Status = '2' order by Namen;", Nothing)
        ComboBox_Pferd.DisplayMember = "Wert"
        ComboBox_Pferd.ValueMember = "ID"
        Geladen = True
        LadeBoxenListe()
    End Sub

    ''' <summary>Liest die Abfrage (Parameter @ID, @Datum) in eine Tabelle.</summary>
    Private Function Tabelle(SQL As String, ID As Object, Optional Datum As String = Nothing) As DataTable
        Dim dt As New DataTable
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            cmd.Parameters.AddWithValue("@ID", If(ID, 0))
            cmd.Parameters.AddWithValue("@Datum", If(Datum, CStr(GetTimestamp(Date.Today))))
            reader = cmd.ExecuteReader()
            dt.Load(reader)
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Boxen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' True only if at least one row changed; on error it shows a message and returns False. Only
    ''' Pferd_einstellen passes the result on.
    ''' </summary>
    Private Function Ausführen(SQL As String, Werte As Dictionary(Of String, Object)) As Boolean
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            For Each w In Werte
                cmd.Parameters.AddWithValue(w.Key, w.Value)
            Next
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Boxen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills two combos from Boxen_Kat: the list filter with an extra "all" row (ID 0), and the box
    ''' editor's KeyValuePair items without it.
    ''' </summary>
    Private Sub BindCombo_Kategorien()
        ' Die IDs als Integer, damit SelectedValue = ID (Integer) den Eintrag findet
        Dim Kategorien As New DataTable
        Kategorien.Columns.Add("ID", GetType(Integer))
        Kategorien.Columns.Add("Wert", GetType(String))
        For Each r As DataRow In Tabelle("SELECT ID, Wert FROM Boxen_Kat order by Wert;", Nothing).Rows
            Kategorien.Rows.Add(CInt(r("ID")), r("Wert").ToString)
        Next
        ' The copy gets the "all" row, so Kategorien stays free of it for the editor combo.
        Dim Filter As DataTable = Kategorien.Copy()
        Dim Alle As DataRow = Filter.NewRow()
        Alle("ID") = 0
        Alle("Wert") = "Alle Stallgebäude"
        Filter.Rows.InsertAt(Alle, 0)
        ' The current filter is remembered so it survives rebinding, for example after a new
        ' building was added; on the first call nothing is selected, so it is 0.
        Dim Auswahl As Integer = If(ComboBox_Kategorie.SelectedValue Is Nothing, 0, CInt(ComboBox_Kategorie.SelectedValue))
        Geladen = False
        ComboBox_Kategorie.DataSource = Filter
        ComboBox_Kategorie.DisplayMember = "Wert"
        ComboBox_Kategorie.ValueMember = "ID"
        ComboBox_Kategorie.SelectedValue = Auswahl
        ComboBox_Box_Kategorie.Items.Clear()
        ' "Value" is the KeyValuePair property holding the building name.
        ComboBox_Box_Kategorie.DisplayMember = "Value"
        For Each r As DataRow In Kategorien.Rows
            ComboBox_Box_Kategorie.Items.Add(New KeyValuePair(Of Integer, String)(CInt(r("ID")), r("Wert").ToString))
        Next
        Geladen = True
    End Sub

    ''' <summary>Boxen des gewählten Stallgebäudes mit dem Pferd, das heute darin steht.</summary>
    Public Sub LadeBoxenListe()
        ' 0 means all buildings, either from the "all" row or from nothing selected.
        Dim Kategorie As Integer = If(ComboBox_Kategorie.SelectedValue Is Nothing, 0, CInt(ComboBox_Kategorie.SelectedValue))
        ' The WHERE clause is added only for a real building; the LEFT JOIN keeps boxes without
        ' one.
        Dim Boxen As DataTable = Tabelle("SELECT Boxen.ID_Boxen, Boxen.Bezeichnung, Boxen.Box_Kategorie, Boxen.Betrag, Boxen_Kat.Wert FROM Boxen LEFT JOIN Boxen_Kat ON Boxen_Kat.ID = Boxen.Box_Kategorie" & If(Kategorie > 0, " WHERE Boxen.Box_Kategorie = @ID", "") & " order by Boxen_Kat.Wert, Boxen.Bezeichnung;", Kategorie)
        ' Bookings covering today (default @Datum). A booking ended today by Auszug has EndeUNIX
        ' equal to today, so it still counts as occupied today.
        Dim Belegt As DataTable = Tabelle("SELECT Boxen_Belegung.ID_Boxen, Kontakt.Namen FROM Boxen_Belegung JOIN Kontakt ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt WHERE Boxen_Belegung.AnfangUNIX <= @Datum and Boxen_Belegung.EndeUNIX >= @Datum;", Nothing)

        DataGridView_Boxen.Rows.Clear()
        DataGridView_Boxen.ColumnCount = 5
        DataGridView_Boxen.Columns(0).Name = "ID"
        DataGridView_Boxen.Columns(1).Name = "Stallgebäude"
        DataGridView_Boxen.Columns(2).Name = "Box"
        DataGridView_Boxen.Columns(3).Name = "Betrag"
        DataGridView_Boxen.Columns(4).Name = "Pferd heute"
        DataGridView_Boxen.Columns(0).Visible = False
        For Each Box As DataRow In Boxen.Rows
            Dim Pferde As New List(Of String)
            ' Overlapping bookings in one box produce several names joined by commas.
            For Each b As DataRow In Belegt.Select("ID_Boxen = " & CInt(Box("ID_Boxen")))
                Pferde.Add(b("Namen").ToString)
            Next
            ' With "nur frei", any box holding a horse today is skipped.
            If CheckBox_nur_frei.Checked AndAlso Pferde.Count > 0 Then Continue For
            Dim Zeile As Integer = DataGridView_Boxen.Rows.Add(Box("ID_Boxen"), Box("Wert").ToString, Box("Bezeichnung").ToString, Box("Betrag").ToString, String.Join(", ", Pferde))
            ' Reselects the current box after every refill; CurrentCell uses column 1 because
            ' hidden column 0 cannot be made current.
            If CInt(Box("ID_Boxen")) = ID_Boxen Then
                DataGridView_Boxen.Rows(Zeile).Selected = True
                DataGridView_Boxen.CurrentCell = DataGridView_Boxen.Rows(Zeile).Cells(1)
            End If
        Next
        ' The details follow ID_Boxen even if the filters above left that box out of the list.
        LadeBoxenDetails()
    End Sub

    ''' <summary>
    ''' Clears the detail fields and the booking grid first; for ID_Boxen = 0 the form stays empty,
    ''' ready for a new box.
    ''' </summary>
    Private Sub LadeBoxenDetails()
        DataGridView_Belegung.Rows.Clear()
        DataGridView_Belegung.ColumnCount = 5
        DataGridView_Belegung.Columns(0).Name = "ID_Kontakt"
        ' Together with the hidden ID_Kontakt, this hidden AnfangUNIX identifies the booking that
        ' Auszug ends.
        DataGridView_Belegung.Columns(1).Name = "AnfangUNIX"
        DataGridView_Belegung.Columns(2).Name = "Pferd"
        DataGridView_Belegung.Columns(3).Name = "von"
        DataGridView_Belegung.Columns(4).Name = "bis"
        DataGridView_Belegung.Columns(0).Visible = False
        DataGridView_Belegung.Columns(1).Visible = False
        TextBox_Bezeichnung.Text = String.Empty
        TextBox_Betrag.Text = String.Empty
        If ID_Boxen = 0 Then Exit Sub

        For Each Box As DataRow In Tabelle("SELECT * FROM Boxen WHERE ID_Boxen = @ID;", ID_Boxen).Rows
            TextBox_Bezeichnung.Text = Box("Bezeichnung").ToString
            TextBox_Betrag.Text = Box("Betrag").ToString
            ' Val yields 0 for an empty or non-numeric value; the setter then finds no match and
            ' leaves nothing selected.
            Box_Kategorie = CInt(Val(Box("Box_Kategorie").ToString))
        Next
        For Each b As DataRow In Tabelle("SELECT Boxen_Belegung.*, Kontakt.Namen FROM Boxen_Belegung JOIN Kontakt ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt WHERE Boxen_Belegung.ID_Boxen = @ID order by Boxen_Belegung.AnfangUNIX desc;", ID_Boxen).Rows
            ' Newest booking first; an open end (Offenes_Ende or later) is shown blank.
            DataGridView_Belegung.Rows.Add(b("ID_Kontakt"), b("AnfangUNIX"), b("Namen"), b("Anfang"), If(CDate(b("Ende")) >= Offenes_Ende, "", b("Ende")))
        Next
    End Sub

    ''' <summary>Stallgebäude der Box (ID in Boxen_Kat; 0: keins gewählt).</summary>
    Public Property Box_Kategorie As Integer
        Get
            ' 0 stands for no building selected, and Speichern refuses it.
            If ComboBox_Box_Kategorie.SelectedItem Is Nothing Then Return 0
            Return CType(ComboBox_Box_Kategorie.SelectedItem, KeyValuePair(Of Integer, String)).Key
        End Get
        Set(value As Integer)
            ' Clears the selection first, so a value with no matching item leaves SelectedIndex at
            ' -1.
            ComboBox_Box_Kategorie.SelectedIndex = -1
            For i As Integer = 0 To ComboBox_Box_Kategorie.Items.Count - 1
                If CType(ComboBox_Box_Kategorie.Items(i), KeyValuePair(Of Integer, String)).Key = value Then ComboBox_Box_Kategorie.SelectedIndex = i
            Next
        End Set
    End Property

    Private Sub DataGridView_Boxen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Boxen.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' A click changes only the details, not the list.
        ID_Boxen = CInt(DataGridView_Boxen.Rows(e.RowIndex).Cells(0).Value)
        LadeBoxenDetails()
    End Sub

    Private Sub Filter_Changed(sender As Object, e As EventArgs) Handles ComboBox_Kategorie.SelectedIndexChanged, CheckBox_nur_frei.CheckedChanged
        If Geladen Then LadeBoxenListe()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        ' ID 0 makes the next Speichern insert a new box.
        ID_Boxen = 0
        LadeBoxenDetails()
        TextBox_Bezeichnung.Focus()
    End Sub

    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        If TextBox_Bezeichnung.Text.Trim = String.Empty OrElse Box_Kategorie = 0 Then
            MessageBox.Show("Bitte Bezeichnung und Stallgebäude angeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' One parameter set serves both branches; the INSERT leaves @ID unused, and Betrag is
        ' passed as typed.
        Dim Werte As New Dictionary(Of String, Object) From {{"@Bezeichnung", TextBox_Bezeichnung.Text.Trim}, {"@Box_Kategorie", CStr(Box_Kategorie)}, {"@Betrag", TextBox_Betrag.Text}, {"@ID", ID_Boxen}}
        If ID_Boxen = 0 Then
            Ausführen("INSERT INTO Boxen (Bezeichnung, Box_Kategorie, Betrag) VALUES (@Bezeichnung, @Box_Kategorie, @Betrag);", Werte)
            ' The new box's ID is read back as the highest ID_Boxen, so the reloaded list selects
            ' it.
            For Each r As DataRow In Tabelle("SELECT max(ID_Boxen) AS ID FROM Boxen;", Nothing).Rows
                ID_Boxen = CInt(r("ID"))
            Next
        Else
            Ausführen("UPDATE Boxen SET Bezeichnung = @Bezeichnung, Box_Kategorie = @Box_Kategorie, Betrag = @Betrag WHERE ID_Boxen = @ID;", Werte)
        End If
        LadeBoxenListe()
    End Sub

    Private Sub ToolStripButton_Löschen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Löschen.Click
        If ID_Boxen = 0 Then Exit Sub
        If MsgBox("Box mit ihren Belegungen wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Werte As New Dictionary(Of String, Object) From {{"@ID", ID_Boxen}}
        ' Bookings and Boxenplan rows for the box are deleted before the box itself.
        Ausführen("DELETE FROM Boxen_Belegung WHERE ID_Boxen = @ID;", Werte)
        Ausführen("DELETE FROM Boxenplan WHERE Boxen_ID = @ID;", Werte)
        Ausführen("DELETE FROM Boxen WHERE ID_Boxen = @ID;", Werte)
        ' Nothing is selected afterwards, so the details clear.
        ID_Boxen = 0
        LadeBoxenListe()
    End Sub

    Private Sub ToolStripButton_Stallgebäude_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Stallgebäude.Click
        ' The dialog writes into Boxen_Kat; afterwards both combos are rebound, keeping the
        ' filter, and the list reloads.
        Dim Neues_Stallgebäude As New Kategorie
        Neues_Stallgebäude.Tabelle = "Boxen_Kat"
        Neues_Stallgebäude.Spalte = "Wert"
        Neues_Stallgebäude.Text = "Neues Stallgebäude"
        Neues_Stallgebäude.ShowDialog()
        BindCombo_Kategorien()
        LadeBoxenListe()
    End Sub

    ''' <summary>
    ''' Stellt das gewählte Pferd ab DateTimePicker_Anfang in die Box (bis DateTimePicker_Ende, wenn
    ''' angehakt, sonst ohne Auszugsdatum).
    ''' </summary>
    Public Function Pferd_einstellen(ByVal ID_Pferd As Integer, ByVal Anfang As Date, ByVal Ende As Date) As Boolean
        ' Without a box or a horse, it returns False and inserts nothing.
        If ID_Boxen = 0 OrElse ID_Pferd = 0 Then Return False
        ' Each date is stored twice: as short-date text for display and as the day's timestamp for
        ' the range queries.
        Dim Werte As New Dictionary(Of String, Object) From {
            {"@ID_Kontakt", ID_Pferd}, {"@ID_Boxen", ID_Boxen},
            {"@Anfang", Anfang.ToShortDateString}, {"@Ende", Ende.ToShortDateString},
            {"@AnfangUNIX", CStr(GetTimestamp(Anfang.Date))}, {"@EndeUNIX", CStr(GetTimestamp(Ende.Date))}}
        Dim OK As Boolean = Ausführen("INSERT INTO Boxen_Belegung (ID_Kontakt, ID_Boxen, Anfang, Ende, AnfangUNIX, EndeUNIX) VALUES (@ID_Kontakt, @ID_Boxen, @Anfang, @Ende, @AnfangUNIX, @EndeUNIX);", Werte)
        LadeBoxenListe()
        Return OK
    End Function

    Private Sub Button_Einstellen_Click(sender As Object, e As EventArgs) Handles Button_Einstellen.Click
        If ComboBox_Pferd.SelectedValue Is Nothing Then Exit Sub
        ' An unchecked end date stores Offenes_Ende, so the booking stays open.
        Pferd_einstellen(CInt(ComboBox_Pferd.SelectedValue), DateTimePicker_Anfang.Value, If(DateTimePicker_Ende.Checked, DateTimePicker_Ende.Value, Offenes_Ende))
    End Sub

    ''' <summary>Die gewählte Belegung endet heute.</summary>
    Private Sub Button_Auszug_Click(sender As Object, e As EventArgs) Handles Button_Auszug.Click
        ' Nothing happens unless a booking row is current.
        If DataGridView_Belegung.CurrentRow Is Nothing Then Exit Sub
        Dim Werte As New Dictionary(Of String, Object) From {
            {"@Ende", Date.Today.ToShortDateString}, {"@EndeUNIX", CStr(GetTimestamp(Date.Today))},
            {"@ID_Boxen", ID_Boxen}, {"@ID_Kontakt", DataGridView_Belegung.CurrentRow.Cells(0).Value}, {"@AnfangUNIX", DataGridView_Belegung.CurrentRow.Cells(1).Value}}
        ' The booking is found by box, contact and start timestamp, taken from the hidden columns.
        Ausführen("UPDATE Boxen_Belegung SET Ende = @Ende, EndeUNIX = @EndeUNIX WHERE ID_Boxen = @ID_Boxen and ID_Kontakt = @ID_Kontakt and AnfangUNIX = @AnfangUNIX;", Werte)
        LadeBoxenListe()
    End Sub

End Class
