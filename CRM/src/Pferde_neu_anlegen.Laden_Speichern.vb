''' <summary>
''' Neues Pferd anlegen: Auswahllisten laden und das Pferd als Kontakt mit Status 2 speichern.
''' </summary>
Partial Public Class Pferde_neu_anlegen
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Fills the shared conn, cmd, reader and DatenbankString fields from one DBinterface.
    ''' BindCombo and Save_New_Pferde use these fields, so this has to run first, as the Load
    ''' handler does. It is declared as a Function but assigns no result, so it returns Nothing.
    ''' </summary>
    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    Private Sub Pferde_neu_anlegen_Load(sender As Object, e As EventArgs) Handles Me.Load
        DBconnect()
        BindCombo("SELECT ID AS ID_Kontakt, Wert AS Namen FROM Pferd_Kat order by Wert;", ComboBox_Kategorie)
        ' One query fills four owner, farrier, vet and breeder lists. Each list still gets its own
        ' copy of the table.
        BindCombo("SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status <= '1' order by Namen;", ComboBox_Besitzer, ComboBox_Schmied, ComboBox_TA, ComboBox_Zuechter)
        ' Both breeding lists show horses (Status 2), split by the Strasse value. Save_New_Pferde
        ' writes the Geschlecht index into that column.
        BindCombo("SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status = '2' and Strasse <> '1' order by Namen;", ComboBoxSB_1)
        BindCombo("SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status = '2' and Strasse = '1' order by Namen;", ComboBoxSB_2)
        BindCombo("SELECT ID_User AS ID_Kontakt, Nachname AS Namen FROM EquusUser WHERE Trainer = 'J' order by Nachname;", ComboBox_Trainer)
        Clear_Pferde()
        Pensionspferd = "N"
    End Sub

    Private Sub ToolStripButton_Abbrechen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Abbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>Jede Auswahl bekommt eine eigene Tabelle (ID_Kontakt/Namen) mit einer leeren ersten Zeile.</summary>
    Private Sub BindCombo(SQL As String, ParamArray Auswahlen() As ComboBox)
        Dim dtb As New DataTable("Bind")
        dtb.Columns.Add("ID_Kontakt", GetType(Integer))
        dtb.Columns.Add("Namen", GetType(String))
        ' This first row gives every list a blank choice with value 0. Auswahl_ID turns that value
        ' into "0" when saving.
        dtb.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' Namen goes through ToString, so a DBNull name shows as an empty entry. An ID
                ' that is not an integer makes Add throw, and the Catch below shows the error.
                dtb.Rows.Add(reader("ID_Kontakt"), reader("Namen").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            ' The lists are still bound after an error, holding the blank row and any rows read
            ' before the failure.
            MessageBox.Show(ex.Message, "Fehler: Pferde_neu_anlegen BindCombo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        For Each Auswahl In Auswahlen
            ' Each box gets a copy because boxes bound to one shared table share a
            ' CurrencyManager, so choosing in one would change the others.
            Auswahl.DataSource = dtb.Copy()
            Auswahl.DisplayMember = "Namen"
            Auswahl.ValueMember = "ID_Kontakt"
            ' The box starts with empty text, even though binding selects the first row.
            Auswahl.Text = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' Besitzer, Schmied, Tierarzt und Züchter wählt der Anwender in Kontakte_Auswahl (wie
    ''' Rechnung_Beleg); der gewählte Kontakt steht danach in seinem Feld und wird mit dem Pferd gespeichert.
    ''' </summary>
    Private Sub Button_Auswahl_Click(sender As Object, e As EventArgs) Handles Button_Auswahl_Besitzer.Click, Button_Auswahl_Schmied.Click, Button_Auswahl_TA.Click, Button_Auswahl_Züchter.Click
        ' The clicked button, passed as sender, picks its combo box. Only these four buttons'
        ' Click events reach this handler.
        Dim Felder As New Dictionary(Of Object, ComboBox) From {{Button_Auswahl_Besitzer, ComboBox_Besitzer}, {Button_Auswahl_Schmied, ComboBox_Schmied}, {Button_Auswahl_TA, ComboBox_TA}, {Button_Auswahl_Züchter, ComboBox_Zuechter}}
        Dim Kontakt As New Kontakte_Auswahl
        Kontakt.Status = 1
        Kontakt.ShowDialog()
        ' The value "0" means no contact was chosen, so the field stays as it was. A non-numeric
        ' value makes CInt throw.
        If MDI.Kontaktauswahl_ID_Kontakt <> "0" Then Felder(sender).SelectedValue = CInt(MDI.Kontaktauswahl_ID_Kontakt)
    End Sub

    ''' <summary>Den Trainer wählt der Anwender, wenn das Pferd in Ausbildung ist.</summary>
    Private Sub CheckBox_Beritt_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Beritt.CheckedChanged
        ' This only shows or hides the list. The trainer selection is saved whether or not it is
        ' visible.
        ComboBox_Trainer.Visible = CheckBox_Beritt.Checked
    End Sub

    Private Function Auswahl_ID(Auswahl As ComboBox) As String
        ' Empty text, or text that matches no item, gives "0". The blank first row also gives "0",
        ' since its value is 0.
        If Auswahl.Text = String.Empty OrElse Auswahl.SelectedValue Is Nothing Then Return "0"
        Return CStr(Auswahl.SelectedValue)
    End Function

    Private Function JN(Feld As CheckBox) As String
        Return If(Feld.Checked, "J", "N")
    End Function

    ''' <summary>
    ''' Speichert das Pferd als neue Zeile in Kontakt (Status 2) mit denselben Spalten, die die
    ''' Pferdekarte liest und schreibt.
    ''' </summary>
    Public Sub Save_New_Pferde()
        ' Trim means a name made only of spaces is rejected too.
        If Text_Pferdenamen.Text.Trim = String.Empty Then
            MessageBox.Show("Bitte einen Namen eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Each key is a Kontakt column and each value becomes a parameter. For Strasse, Math.Max
        ' turns "no selection" (-1) into "0".
        Dim Werte As New Dictionary(Of String, Object) From {
            {"Status", "2"}, {"Kontakt_ID", 0}, {"Ort", ""}, {"R", 0}, {"G", 0}, {"B", 0},
            {"Namen", Text_Pferdenamen.Text}, {"Firma1", Text_Lebensnummer.Text}, {"Firma2", Text_Rasse.Text},
            {"Nachname", TextBox_Farbe.Text}, {"Vorname", Text_Zuchtverband.Text}, {"Geburtstag", TextGeburtstag.Text},
            {"Email_2", TextBox_Chipnummer.Text}, {"Strasse", CStr(Math.Max(ComboBox_Geschlecht.SelectedIndex, 0))},
            {"PLZ", Text_Stockmass.Text}, {"Kategorie", Auswahl_ID(ComboBox_Kategorie)},
            {"Bemerkung", RichTextKontaktBemerkung.Text}, {"Bemerkung2", RichTextBox_Gesonderte_Bemerkung.Text},
            {"Handy", Auswahl_ID(ComboBox_Besitzer)}, {"Email", Auswahl_ID(ComboBox_Schmied)},
            {"Homepage", Auswahl_ID(ComboBox_TA)}, {"Telefon_2", Auswahl_ID(ComboBox_Zuechter)},
            {"Lieferant", JN(CheckBox_Verleihpferd)}, {"SK", JN(CheckBox_Pensionspferd)}, {"Favorit", JN(CheckBox_Schulpferd)},
            {"Telefon", JN(CheckBox_Bestandsbuchpflichtig)}, {"Email_3", "N"},
            {"Briefanrede", JN(CheckBox_Beritt)}, {"ID_Trainer", Auswahl_ID(ComboBox_Trainer)},
            {"SB1", Auswahl_ID(ComboBoxSB_1)}, {"SB2", Auswahl_ID(ComboBoxSB_2)}, {"SB1A", ComboBoxSB_1.Text}, {"SB2A", ComboBoxSB_2.Text},
            {"Futter_1", RichTextBox_Futter_1.Text}, {"Futter_2", RichTextBox_Futter_2.Text}, {"Futter_3", RichTextBox_Futter_3.Text},
            {"Futter_4", RichTextBox_Futter_4.Text}, {"Futter_5", RichTextBox_Futter_5.Text}}
        Dim Ahnen() As TextBox = {TextBox_SB_3, TextBox_SB_4, TextBox_SB_5, TextBox_SB_6, TextBox_SB_7, TextBox_SB_8, TextBox_SB_9, TextBox_SB_10, TextBox_SB_11, TextBox_SB_12, TextBox_SB_13, TextBox_SB_14, TextBox_SB_15, TextBox_SB_16, TextBox_SB_17, TextBox_SB_18, TextBox_SB_19, TextBox_SB_20, TextBox_SB_21, TextBox_SB_22, TextBox_SB_23, TextBox_SB_24, TextBox_SB_25, TextBox_SB_26, TextBox_SB_27, TextBox_SB_28, TextBox_SB_29, TextBox_SB_30}
        ' With n from 0 to 27, the keys run from SB3 to SB30, one per pedigree box.
        For n As Integer = 0 To Ahnen.Length - 1
            Werte.Add("SB" & (n + 3), Ahnen(n).Text)
        Next

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' For example, keys Status and Kontakt_ID give "INSERT INTO Kontakt (Status,
            ' Kontakt_ID, …) VALUES (@Status, @Kontakt_ID, …)". Column names come only from the
            ' dictionary. Every value is passed as a named parameter, so the order of the
            ' parameters does not matter.
            cmd.CommandText = "INSERT INTO Kontakt (" & String.Join(", ", Werte.Keys) & ") VALUES (@" & String.Join(", @", Werte.Keys) & ");"
            For Each w In Werte
                cmd.Parameters.AddWithValue("@" & w.Key, w.Value)
            Next
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The highest ID among Status 2 rows is taken as the new horse's ID. If the insert
            ' throws, this is skipped and ID_Kontakt keeps its old value.
            cmd.CommandText = "SELECT max(ID_Kontakt) FROM Kontakt WHERE Status = '2';"
            ID_Kontakt = CStr(cmd.ExecuteScalar())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Neues Pferd speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Parameters are cleared in Finally too, so a failed insert leaves no stale parameters
            ' on the shared cmd.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

End Class
