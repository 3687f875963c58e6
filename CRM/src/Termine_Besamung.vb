''' <summary>
''' Besamungstermin (Terminart 6 FS/TG, 7 Natursprung): Stute und Hengst sind über Kontakt_Termine mit
''' dem Termin verbunden. Zeigt und speichert Datum, Art, Hengst, Betreff, Beschreibung und Status.
''' </summary>
Public Class Termine_Besamung

    ''' <summary>
    ''' The three objects are late-bound, so their members resolve only at run time. DBconnect must
    ''' fill them before Tabelle or either button handler uses them.
    ''' </summary>
    Private conn, cmd, reader As Object
    Private DatenbankString As String
    ''' <summary>
    ''' Stays 0 until LadeBesamungsdetails has run, and the save handler treats 0 as nothing loaded.
    ''' </summary>
    Private ID_Termin As Integer = 0
    ''' <summary>
    ''' Holds the stallion link exactly as it was read from Kontakt_Termine. Saving compares it with
    ''' the combo box so the link row is only rewritten when the user picked a different stallion.
    ''' </summary>
    Private ID_Hengst As Integer = 0

    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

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
            MessageBox.Show(ex.Message, "Fehler: Besamung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>Lädt den Besamungstermin mit der ID (der Name des Parameters stammt vom Aufrufer).</summary>
    Public Sub LadeBesamungsdetails(ByVal MedikationsID As Integer)
        DBconnect()
        ID_Termin = MedikationsID
        ' Stallions are contacts with Status '2' and Strasse '0'; the link query below uses
        ' Strasse '1' for the mare.
        ComboBox_Hengst.DataSource = Tabelle("SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status = '2' and Strasse = '0' order by Namen;", 0)
        ComboBox_Hengst.DisplayMember = "Namen"
        ComboBox_Hengst.ValueMember = "ID_Kontakt"
        ' Starts with no stallion selected, so an appointment without a linked stallion shows an
        ' empty box.
        ComboBox_Hengst.SelectedIndex = -1
        For Each t As DataRow In Tabelle("SELECT * FROM Termine WHERE ID_Termine = @ID;", ID_Termin).Rows
            Dim Datum As Date
            If Date.TryParse(t("Datum").ToString, Datum) Then DateTimePicker_Datum.Value = Datum
            ' Only Terminart "7" selects index 1; every other value, including "6", selects index
            ' 0.
            ComboBox_Art.SelectedIndex = If(t("Terminart").ToString = "7", 1, 0)
            TextBox_Betreff.Text = t("Betreff").ToString
            RichTextBox_Beschreibung.Text = t("Beschreibung").ToString
            ' Val turns empty or non-numeric text into 0, and the result is clamped to the five
            ' list entries, e.g. "9" becomes 4 and "-2" becomes 0.
            ComboBox_Status.SelectedIndex = Math.Min(Math.Max(CInt(Val(t("Status").ToString)), 0), 4)
        Next
        Label_Stute.Text = String.Empty
        ID_Hengst = 0
        ' If several matching contacts are linked, the last row of each kind decides the label and
        ' the selected stallion.
        For Each p As DataRow In Tabelle("SELECT Kontakt.ID_Kontakt, Kontakt.Namen, Kontakt.Strasse FROM Kontakt_Termine JOIN Kontakt ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt WHERE Kontakt_Termine.ID_Termine = @ID and Kontakt.Status = '2';", ID_Termin).Rows
            If p("Strasse").ToString = "1" Then Label_Stute.Text = p("Namen").ToString
            If p("Strasse").ToString = "0" Then
                ID_Hengst = CInt(p("ID_Kontakt"))
                ComboBox_Hengst.SelectedValue = ID_Hengst
            End If
        Next
        Text = "Besamung - " & Label_Stute.Text
    End Sub

    Private Sub Button_Speichern_Click(sender As Object, e As EventArgs) Handles Button_Speichern.Click
        ' With no appointment loaded the click does nothing and the form stays open.
        If ID_Termin = 0 Then Exit Sub
        Dim Datum As String = DateTimePicker_Datum.Value.ToShortDateString
        ' The one picked date fills both start and end columns. The timestamp is taken from the
        ' date part only, so it always points to midnight.
        Dim Werte As New Dictionary(Of String, Object) From {
            {"@Datum", Datum}, {"@UNIXTime", CStr(GetTimestamp(DateTimePicker_Datum.Value.Date))},
            {"@Terminart", If(ComboBox_Art.SelectedIndex = 1, "7", "6")}, {"@Betreff", TextBox_Betreff.Text},
            {"@Beschreibung", RichTextBox_Beschreibung.Text}, {"@Status", CStr(Math.Max(ComboBox_Status.SelectedIndex, 0))},
            {"@Last_Change", Date.Now.ToString}, {"@ID", ID_Termin}}
        ' No selection gives 0, which below removes the old stallion link without adding a new
        ' one.
        Dim Neuer_Hengst As Integer = If(ComboBox_Hengst.SelectedValue Is Nothing, 0, CInt(ComboBox_Hengst.SelectedValue))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "UPDATE Termine SET Datum = @Datum, DatumEnde = @Datum, UNIXTime = @UNIXTime, UNIXTimeEnde = @UNIXTime, Terminart = @Terminart, Betreff = @Betreff, Beschreibung = @Beschreibung, Status = @Status, Last_Change = @Last_Change WHERE ID_Termine = @ID;"
            For Each w In Werte
                cmd.Parameters.AddWithValue(w.Key, w.Value)
            Next
            cmd.ExecuteNonQuery()
            ' Example: loaded stallion 12 and selected 15 deletes the row for 12 and inserts one
            ' for 15 with ID_Pferd and ID_RK set to 0. Clearing the selection deletes the row for
            ' 12 only.
            If Neuer_Hengst <> ID_Hengst Then
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID", ID_Termin)
                cmd.Parameters.AddWithValue("@Alt", ID_Hengst)
                cmd.Parameters.AddWithValue("@Neu", Neuer_Hengst)
                cmd.CommandText = "DELETE FROM Kontakt_Termine WHERE ID_Termine = @ID and ID_Kontakt = @Alt;"
                cmd.ExecuteNonQuery()
                If Neuer_Hengst > 0 Then
                    cmd.CommandText = "INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@ID, @Neu, 0, 0);"
                    cmd.ExecuteNonQuery()
                End If
                ID_Hengst = Neuer_Hengst
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Besamung speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Closes even when saving failed; the error message is the only feedback.
        Me.Close()
    End Sub

    Private Sub Button_Schließen_Click(sender As Object, e As EventArgs) Handles Button_Schließen.Click
        Me.Close()
    End Sub

End Class
