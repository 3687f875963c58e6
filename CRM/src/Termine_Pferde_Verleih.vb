''' <summary>
''' Verleihtermin (Terminart 10): der Kunde steht in Kontakt_Termine.ID_Kontakt, das geliehene Pferd in
''' Kontakt_Termine.ID_Pferd. Zeigt und speichert Zeit, Pferd (Verleihpferde), Betreff, Beschreibung
''' und Status.
''' </summary>
Public Class Termine_Pferde_Verleih

    ''' <summary>
    ''' Late-bound objects filled by DBconnect, which LadeTermindetails calls first.
    ''' </summary>
    Private conn, cmd, reader As Object
    Private DatenbankString As String
    ''' <summary>
    ''' 0 means no appointment loaded, and saving is skipped then.
    ''' </summary>
    Private ID_Termine As Integer = 0

    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>
    ''' Returns an empty or partly filled table after showing an error, so the loading loops just
    ''' skip.
    ''' </summary>
    Private Function Tabelle(SQL As String, ID As Integer) As DataTable
        Dim dt As New DataTable
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            cmd.Parameters.AddWithValue("@ID", ID)
            reader = cmd.ExecuteReader()
            dt.Load(reader)
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Pferdeverleih", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return dt
    End Function

    Public Sub LadeTermindetails(ByVal ID_Termin As Integer)
        DBconnect()
        ID_Termine = ID_Termin
        ' Horses offered for hire are contacts with Status '2' and Lieferant 'J'.
        ComboBox_Pferd.DataSource = Tabelle("SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status = '2' and Lieferant = 'J' order by Namen;", 0)
        ComboBox_Pferd.DisplayMember = "Namen"
        ComboBox_Pferd.ValueMember = "ID_Kontakt"
        ComboBox_Pferd.SelectedIndex = -1
        For Each t As DataRow In Tabelle("SELECT * FROM Termine WHERE ID_Termine = @ID;", ID_Termine).Rows
            Dim Zeitpunkt As Date
            ' Date and time text are joined before parsing; if parsing fails the picker keeps its
            ' previous value.
            If Date.TryParse(t("Datum").ToString & " " & t("Zeit").ToString, Zeitpunkt) Then DateTimePicker_Anfang.Value = Zeitpunkt
            If Date.TryParse(t("DatumEnde").ToString & " " & t("ZeitEnde").ToString, Zeitpunkt) Then DateTimePicker_Ende.Value = Zeitpunkt
            TextBox_Betreff.Text = t("Betreff").ToString
            RichTextBox_Beschreibung.Text = t("Beschreibung").ToString
            ' Val maps empty or non-numeric text to 0, and the clamp keeps the index between 0 and
            ' 4.
            ComboBox_Status.SelectedIndex = Math.Min(Math.Max(CInt(Val(t("Status").ToString)), 0), 4)
        Next
        Label_Kunde.Text = String.Empty
        ' The LEFT JOIN keeps link rows whose customer is missing, which leaves the name empty.
        ' With several link rows the last one sets both label and horse.
        For Each k As DataRow In Tabelle("SELECT Kontakt_Termine.ID_Pferd, Kontakt.Namen FROM Kontakt_Termine LEFT JOIN Kontakt ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt WHERE Kontakt_Termine.ID_Termine = @ID;", ID_Termine).Rows
            Label_Kunde.Text = k("Namen").ToString
            ComboBox_Pferd.SelectedValue = CInt(Val(k("ID_Pferd").ToString))
        Next
    End Sub

    Private Sub Button_Speichern_Click(sender As Object, e As EventArgs) Handles Button_Speichern.Click
        If ID_Termine = 0 Then Exit Sub
        ' Times are stored as 24-hour "HH:mm" without seconds. The timestamps come from the full
        ' picker values, so they include the time of day.
        Dim Werte As New Dictionary(Of String, Object) From {
            {"@Datum", DateTimePicker_Anfang.Value.ToShortDateString}, {"@Zeit", DateTimePicker_Anfang.Value.ToString("HH:mm")},
            {"@DatumEnde", DateTimePicker_Ende.Value.ToShortDateString}, {"@ZeitEnde", DateTimePicker_Ende.Value.ToString("HH:mm")},
            {"@UNIXTime", CStr(GetTimestamp(DateTimePicker_Anfang.Value))}, {"@UNIXTimeEnde", CStr(GetTimestamp(DateTimePicker_Ende.Value))},
            {"@Betreff", TextBox_Betreff.Text}, {"@Beschreibung", RichTextBox_Beschreibung.Text},
            {"@Status", CStr(Math.Max(ComboBox_Status.SelectedIndex, 0))}, {"@Last_Change", Date.Now.ToString}, {"@ID", ID_Termine}}
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "UPDATE Termine SET Datum = @Datum, Zeit = @Zeit, DatumEnde = @DatumEnde, ZeitEnde = @ZeitEnde, UNIXTime = @UNIXTime, UNIXTimeEnde = @UNIXTimeEnde, Betreff = @Betreff, Beschreibung = @Beschreibung, Status = @Status, Last_Change = @Last_Change WHERE ID_Termine = @ID;"
            For Each w In Werte
                cmd.Parameters.AddWithValue(w.Key, w.Value)
            Next
            cmd.ExecuteNonQuery()
            ' Without a selected horse the stored one is kept. Otherwise every Kontakt_Termine row
            ' of this appointment gets the same ID_Pferd.
            If ComboBox_Pferd.SelectedValue IsNot Nothing Then
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Pferd", CInt(ComboBox_Pferd.SelectedValue))
                cmd.Parameters.AddWithValue("@ID", ID_Termine)
                cmd.CommandText = "UPDATE Kontakt_Termine SET ID_Pferd = @Pferd WHERE ID_Termine = @ID;"
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Pferdeverleih speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The form closes whether or not the save succeeded.
        Me.Close()
    End Sub

    Private Sub Button_Schließen_Click(sender As Object, e As EventArgs) Handles Button_Schließen.Click
        Me.Close()
    End Sub

End Class
