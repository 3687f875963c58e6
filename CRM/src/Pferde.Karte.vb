Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Pferdekarte: Laden, Speichern und die Listen der Karte, die in Pferde.Detailansicht/.Termine/.Impfung_Schmied_Wurmkur/.Buttons.vb nicht stehen.
''' </summary>
Partial Public Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Speichern eines neuen Pferdes; die Karte zeigt ihn nicht (PferdeDetails blendet ihn aus),
    ''' Pferde_alt stellt ihn in seine Werkzeugleiste.
    ''' </summary>
    Friend WithEvents ToolStripButton_Speichern As New ToolStripButton With {.Text = "Speichern", .Visible = False}

    ''' <summary>
    ''' Fills the shared conn/cmd/reader fields (and a second set) plus DatenbankString from a new
    ''' DBinterface. Every database method below sets conn.ConnectionString from DatenbankString and
    ''' opens conn, so this has to run before any of them; Pferde_Load calls it first. Returns
    ''' Nothing.
    ''' </summary>
    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        conn2 = dbif.Connection_2()
        cmd2 = dbif.Command_2()
        reader2 = dbif.DataReader_2()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>
    ''' Only stores the horse's ID for the card and returns Nothing. Pferde_Load calls PferdeDetails
    ''' only when this ID is above 0 at load time, so it has to be set before the form loads.
    ''' </summary>
    Public Function id(ByVal ID_mdi As Integer) As Object
        ID_Kontakt = ID_mdi
    End Function

    Private Sub Pferde_Load(sender As Object, e As EventArgs) Handles Me.Load
        DBconnect()

        ' Places ToolStrip_Kontakte in a ToolStripPanel docked at the top, so the toolbar can take
        ' the configured ToolstripColor as its background.
        Dim win As New ToolStripPanel With {.Dock = DockStyle.Top}
        win.Join(ToolStrip_Kontakte)
        win.BackColor = My.Settings.ToolstripColor
        Me.Controls.Add(win)

        ' When the right at this index is "N", the whole print menu is hidden. The snapshot below
        ' is still taken.
        If MDI.RechteString(45) = "N" Then ToolStripDropDownButton_Drucken.Visible = False
        ' Keeps only ToolStripMenuItem entries, so separators are dropped. DropDownOpening clears
        ' the menu every time and rebuilds it from menulistold, which makes this snapshot the
        ' lasting set of built-in entries.
        For Each tsi As ToolStripItem In ToolStripDropDownButton_Drucken.DropDownItems
            If TypeOf tsi Is ToolStripMenuItem Then menulistold.Add(tsi)
        Next

        ' The lists are filled before PferdeDetails runs, so the stored IDs of the horse can find
        ' their entries.
        BindCombo_Kategorie()
        BindCombo_Kontakte(ComboBox_Besitzer, "Status <= '1'")
        BindCombo_Kontakte(ComboBox_Schmied, "Status <= '1'")
        BindCombo_Kontakte(ComboBox_TA, "Status <= '1'")
        BindCombo_Kontakte(ComboBox_Zuechter, "Status <= '1'")
        ' Status '2' marks horse rows (Neues_Pferd inserts them that way), and Strasse holds the
        ' Geschlecht index (see Speichere_Pferd). The Deckliste treats '1' as a mare, so the
        ' second pedigree box lists only those horses and the first lists all others.
        BindCombo_Kontakte(ComboBoxSB_1, "Status = '2' and Strasse <> '1'")
        BindCombo_Kontakte(ComboBoxSB_2, "Status = '2' and Strasse = '1'")
        ' The user table's columns are aliased to ID_Kontakt and Namen, so BindCombo_Kontakte can
        ' read them like contacts. Its "Trainer = 'J'" condition is appended after the FROM.
        BindCombo_Kontakte(ComboBox_Trainer, "Trainer = 'J'", "SELECT ID_User AS ID_Kontakt, Nachname AS Namen FROM EquusUser")
        ComboBox_Kurzwahl.SelectedIndex = 4
        ' Index 0 means PferdPosten applies no Buchungsart filter. If the index actually changes
        ' here, Posten_Filter_Changed fires, and it already loads the Posten when an ID is set.
        Comboox_Auswahl.SelectedIndex = 0

        If CInt(ID_Kontakt) > 0 Then PferdeDetails()
    End Sub

    Private Sub Pferde_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped first, so it can't fire into a closing form.
        Timer1.Stop()
        ' Runs backwards because disposing a control removes it from Panel_Plugin.Controls. A
        ' forward loop would shift the indexes and skip every second control.
        For i As Integer = Panel_Plugin.Controls.Count - 1 To 0 Step -1
            Panel_Plugin.Controls(i).Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Füllt eine Kontaktauswahl (ID_Kontakt/Namen) mit den Kontakten, die die Bedingung erfüllen
    ''' (die Trainerauswahl mit den Benutzern aus EquusUser).
    ''' </summary>
    Private Sub BindCombo_Kontakte(Auswahl As ComboBox, Bedingung As String, Optional Abfrage As String = "SELECT ID_Kontakt, Namen FROM Kontakt")
        ' The list always starts with an (ID 0, "") row. An empty choice therefore maps to ID 0,
        ' the same value Auswahl_ID returns for no selection.
        Dim dtb As New DataTable("Bind")
        dtb.Columns.Add("ID_Kontakt", GetType(Integer))
        dtb.Columns.Add("Namen", GetType(String))
        dtb.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' The condition is plain SQL text appended after WHERE, and the list is sorted by
            ' name. Example: "SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status <= '1' order by
            ' Namen;".
            cmd.CommandText = Abfrage & " WHERE " & Bedingung & " order by Namen;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' ToString turns a NULL name into an empty string instead of failing the row.
                dtb.Rows.Add(reader("ID_Kontakt"), reader("Namen").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: BindCombo_Kontakte", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Bound after the connection is closed, because the DataTable holds all the data itself.
        Auswahl.DataSource = dtb
        Auswahl.DisplayMember = "Namen"
        Auswahl.ValueMember = "ID_Kontakt"
        ' Clearing Text leaves the box showing no contact. Auswahl_ID then returns 0 until the
        ' user picks one.
        Auswahl.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Nach Speichern oder Löschen: offene Pferdelisten neu laden; ist das Pferd gelöscht, schließt die
    ''' Karte. Pferde_alt lädt stattdessen seine eigene Liste.
    ''' </summary>
    Public Overridable Function LadePferdeListe(ByVal ID_kat As Integer) As Object
        ' Every open Pferdeliste reloads with its own Kontaktkategorie, whatever ID_kat was passed
        ' in.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Pferdeliste Then CType(f, Pferdeliste).LadePferdeListe(CType(f, Pferdeliste).Kontaktkategorie)
        Next
        ' Starts as True, so a failed count query never closes the card. Only a successful count
        ' of 0 does.
        Dim Vorhanden As Boolean = True
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT count(*) FROM Kontakt WHERE ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            ' 0 rows means the horse was deleted, and the card is closed below.
            Vorhanden = CInt(cmd.ExecuteScalar()) > 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LadePferdeListe", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        If Not Vorhanden Then Me.Close()
        Return Nothing
    End Function

#Region "Speichern"

    Private Function Auswahl_ID(Auswahl As ComboBox) As Integer
        ' Returns 0 for an empty text, or for typed text that matches no entry (SelectedValue is
        ' Nothing). Otherwise the bound ID_Kontakt is returned, which is 0 for the blank first
        ' row.
        If Auswahl.Text = String.Empty OrElse Auswahl.SelectedValue Is Nothing Then Return 0
        Return CInt(Auswahl.SelectedValue)
    End Function

    Private Function JN(Feld As CheckBox) As String
        ' Yes/no fields are stored as "J" or "N" text.
        Return If(Feld.Checked, "J", "N")
    End Function

    ''' <summary>
    ''' Schreibt die Felder der Karte in die Zeile des Pferdes (Kontakt, Status 2).
    ''' </summary>
    Public Sub Speichere_Pferd()
        ' The horse reuses Kontakt columns under other meanings, for example Firma1 for the
        ' Lebensnummer, Strasse for the Geschlecht index and Handy for the owner's ID. Math.Max
        ' stores "0" when no gender is chosen (index -1). Contact IDs are written as strings,
        ' except ID_Trainer, which is written as an integer. SB1A/SB2A keep the shown names next
        ' to the IDs in SB1/SB2.
        Dim Spalten As New List(Of KeyValuePair(Of String, Object)) From {
            New KeyValuePair(Of String, Object)("Namen", Text_Pferdenamen.Text),
            New KeyValuePair(Of String, Object)("Firma1", Text_Lebensnummer.Text),
            New KeyValuePair(Of String, Object)("Firma2", Text_Rasse.Text),
            New KeyValuePair(Of String, Object)("Nachname", TextBox_Farbe.Text),
            New KeyValuePair(Of String, Object)("Vorname", Text_Zuchtverband.Text),
            New KeyValuePair(Of String, Object)("Geburtstag", TextGeburtstag.Text),
            New KeyValuePair(Of String, Object)("Email_2", TextBox_Chipnummer.Text),
            New KeyValuePair(Of String, Object)("Strasse", CStr(Math.Max(ComboBox_Geschlecht.SelectedIndex, 0))),
            New KeyValuePair(Of String, Object)("PLZ", Text_Stockmass.Text),
            New KeyValuePair(Of String, Object)("Kategorie", CStr(Auswahl_ID(ComboBox_Kategorie))),
            New KeyValuePair(Of String, Object)("Bemerkung", RichTextKontaktBemerkung.Text),
            New KeyValuePair(Of String, Object)("Bemerkung2", RichTextBox_Gesonderte_Bemerkung.Text),
            New KeyValuePair(Of String, Object)("Handy", CStr(Auswahl_ID(ComboBox_Besitzer))),
            New KeyValuePair(Of String, Object)("Email", CStr(Auswahl_ID(ComboBox_Schmied))),
            New KeyValuePair(Of String, Object)("Homepage", CStr(Auswahl_ID(ComboBox_TA))),
            New KeyValuePair(Of String, Object)("Telefon_2", CStr(Auswahl_ID(ComboBox_Zuechter))),
            New KeyValuePair(Of String, Object)("Lieferant", JN(CheckBox_Verleihpferd)),
            New KeyValuePair(Of String, Object)("SK", JN(CheckBox_Pensionspferd)),
            New KeyValuePair(Of String, Object)("Favorit", JN(CheckBox_Schulpferd)),
            New KeyValuePair(Of String, Object)("Telefon", JN(CheckBox_Bestandsbuchpflichtig)),
            New KeyValuePair(Of String, Object)("Email_3", JN(CheckBox_Trächtig)),
            New KeyValuePair(Of String, Object)("Briefanrede", JN(CheckBox_Beritt)),
            New KeyValuePair(Of String, Object)("ID_Trainer", Auswahl_ID(ComboBox_Trainer)),
            New KeyValuePair(Of String, Object)("SB1", CStr(Auswahl_ID(ComboBoxSB_1))),
            New KeyValuePair(Of String, Object)("SB2", CStr(Auswahl_ID(ComboBoxSB_2))),
            New KeyValuePair(Of String, Object)("SB1A", ComboBoxSB_1.Text),
            New KeyValuePair(Of String, Object)("SB2A", ComboBoxSB_2.Text),
            New KeyValuePair(Of String, Object)("Futter_1", RichTextBox_Futter_1.Text),
            New KeyValuePair(Of String, Object)("Futter_2", RichTextBox_Futter_2.Text),
            New KeyValuePair(Of String, Object)("Futter_3", RichTextBox_Futter_3.Text),
            New KeyValuePair(Of String, Object)("Futter_4", RichTextBox_Futter_4.Text),
            New KeyValuePair(Of String, Object)("Futter_5", RichTextBox_Futter_5.Text)}
        ' The 28 ancestor boxes map by position to columns SB3 to SB30. For n = 0 the column is
        ' "SB3" (TextBox_SB_3), and for n = 27 it is "SB30", so the array order must match the
        ' numbering.
        Dim Ahnen() As TextBox = {TextBox_SB_3, TextBox_SB_4, TextBox_SB_5, TextBox_SB_6, TextBox_SB_7, TextBox_SB_8, TextBox_SB_9, TextBox_SB_10, TextBox_SB_11, TextBox_SB_12, TextBox_SB_13, TextBox_SB_14, TextBox_SB_15, TextBox_SB_16, TextBox_SB_17, TextBox_SB_18, TextBox_SB_19, TextBox_SB_20, TextBox_SB_21, TextBox_SB_22, TextBox_SB_23, TextBox_SB_24, TextBox_SB_25, TextBox_SB_26, TextBox_SB_27, TextBox_SB_28, TextBox_SB_29, TextBox_SB_30}
        For n As Integer = 0 To Ahnen.Length - 1
            Spalten.Add(New KeyValuePair(Of String, Object)("SB" & (n + 3), Ahnen(n).Text))
        Next

        ' Each column gets a parameter named after it, for example "Namen = @Namen". The SET list
        ' and the parameter list below are therefore built from the same Spalten.
        Dim Zuweisungen As New List(Of String)
        For Each s In Spalten
            Zuweisungen.Add(s.Key & " = @" & s.Key)
        Next
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' One UPDATE writes every column of the row. If no row has this ID_Kontakt, nothing
            ' changes and no error is raised.
            cmd.CommandText = "UPDATE Kontakt SET " & String.Join(", ", Zuweisungen) & " WHERE ID_Kontakt = @ID_Kontakt;"
            For Each s In Spalten
                cmd.Parameters.AddWithValue("@" & s.Key, s.Value)
            Next
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Pferd speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Legt eine leere Pferdezeile (Kontakt, Status 2) an und gibt ihre ID zurück (0 bei Fehler);
    ''' die Felder schreibt danach Speichere_Pferd.
    ''' </summary>
    Friend Function Neues_Pferd() As Integer
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Creates the row with Status '2', Kontakt_ID 0, the entered name and empty or zero
            ' values for Ort and R/G/B. Speichere_Pferd fills all other fields later, under the
            ' returned ID.
            cmd.CommandText = "INSERT INTO Kontakt (Status, Kontakt_ID, Namen, Ort, R, G, B) VALUES ('2', 0, @Namen, '', 0, 0, 0);"
            cmd.Parameters.AddWithValue("@Namen", Text_Pferdenamen.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The new row's ID is taken as the highest ID among status-2 rows. A NULL result fails
            ' in CInt, so the catch block returns 0.
            cmd.CommandText = "SELECT max(ID_Kontakt) FROM Kontakt WHERE Status = '2';"
            Return CInt(cmd.ExecuteScalar())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Neues Pferd", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 0
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Function

    Private Sub ToolStripButton_Ändern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Ändern.Click
        ' The save is refused when the right at this index is "N".
        If MDI.RechteString(42) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' ID 0 means no stored horse is loaded, so there is no row to update.
        If CInt(ID_Kontakt) = 0 Then Exit Sub
        Speichere_Pferd()
        ' The tab caption follows a renamed horse.
        TabText = Text_Pferdenamen.Text
        ' Refreshes the open horse lists after the save. This also closes the card if the row no
        ' longer exists.
        LadePferdeListe(Kontaktkategorie)
    End Sub

    ''' <summary>
    ''' Besitzer, Schmied, Tierarzt und Züchter wählt der Anwender in Kontakte_Auswahl (wie
    ''' Rechnung_Beleg); der gewählte Kontakt steht danach in seinem Feld und wird mit dem Pferd gespeichert.
    ''' </summary>
    Private Sub Button_Auswahl_Click(sender As Object, e As EventArgs) Handles Button_Auswahl_Besitzer.Click, Button_Auswahl_Schmied.Click, Button_Auswahl_TA.Click, Button_Auswahl_Züchter.Click
        ' Maps each button to its combo box, so one handler serves all four, with sender as the
        ' key.
        Dim Felder As New Dictionary(Of Object, ComboBox) From {{Button_Auswahl_Besitzer, ComboBox_Besitzer}, {Button_Auswahl_Schmied, ComboBox_Schmied}, {Button_Auswahl_TA, ComboBox_TA}, {Button_Auswahl_Züchter, ComboBox_Zuechter}}
        Dim Kontakt As New Kontakte_Auswahl
        Kontakt.Status = 1
        Kontakt.ShowDialog()
        ' After the modal dialog, MDI.Kontaktauswahl_ID_Kontakt holds the chosen ID as text, and
        ' "0" means nothing was chosen. The chosen ID is then selected in the box that belongs to
        ' the clicked button.
        If MDI.Kontaktauswahl_ID_Kontakt <> "0" Then Felder(sender).SelectedValue = CInt(MDI.Kontaktauswahl_ID_Kontakt)
    End Sub

    ''' <summary>Den Trainer wählt der Anwender, wenn das Pferd in Ausbildung ist.</summary>
    Private Sub CheckBox_Beritt_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Beritt.CheckedChanged
        GroupBox_Ausb_Train.Visible = CheckBox_Beritt.Checked
    End Sub

    Private Sub ComboBoxSB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSB_1.SelectedIndexChanged, ComboBoxSB_2.SelectedIndexChanged
        ' Only while Stammbaum_laden_sperr_flag is set are SB_1/SB_2 taken from the boxes. With
        ' the flag cleared, selection changes leave them untouched.
        If Not Stammbaum_laden_sperr_flag Then Exit Sub
        If sender Is ComboBoxSB_1 Then SB_1 = CStr(Auswahl_ID(ComboBoxSB_1)) Else SB_2 = CStr(Auswahl_ID(ComboBoxSB_2))
    End Sub

#End Region

#Region "Listen der Karte"

    Private Sub Tabelle_einrichten(Tabelle As DataGridView, ParamArray Spalten() As String)
        ' Rows are removed before ColumnCount changes, so every list method can reuse its grid on
        ' each load.
        Tabelle.Rows.Clear()
        Tabelle.ColumnCount = Spalten.Length
        With Tabelle
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            For i As Integer = 0 To Spalten.Length - 1
                .Columns(i).Name = Spalten(i)
                ' Sorting is turned off, so rows keep the SQL order. For the Termine lists this
                ' means newest first.
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Column 0 always holds the row's ID. It is hidden, but Zeilen_ID reads it for the
            ' double-click handlers.
            .Columns(0).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Termine der gegebenen Terminarten, die über Kontakt_Termine mit dem Pferd verbunden sind
    ''' (neueste zuerst), in die Tabelle; gibt das Datum des jüngsten Termins zurück (Nothing, wenn keiner).
    ''' </summary>
    Private Function Pferd_Termine(Tabelle As DataGridView, Seite As TabPage, Titel As String, ParamArray Terminarten() As String) As Object
        Tabelle_einrichten(Tabelle, "ID", "Datum", "Betreff", "Bemerkungen", "Art", "Status")
        Dim Letzter As Object = Nothing
        ' Builds one numbered condition per Terminart. For ("6", "7") the text is
        ' "Termine.Terminart = @Art0 or Termine.Terminart = @Art1", and the loop below binds the
        ' matching values.
        Dim Arten As New List(Of String)
        For i As Integer = 0 To Terminarten.Length - 1
            Arten.Add("Termine.Terminart = @Art" & i)
        Next
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Sorting by UNIXTime descending makes the first row read the latest appointment.
            cmd.CommandText = "SELECT Termine.ID_Termine, Termine.Datum, Termine.Betreff, Termine.Beschreibung, Termine.Terminart, Termine.Status, Termine.UNIXTime FROM Kontakt_Termine JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine WHERE Kontakt_Termine.ID_Kontakt = @ID_Kontakt and (" & String.Join(" or ", Arten) & ") order by Termine.UNIXTime desc;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            For i As Integer = 0 To Terminarten.Length - 1
                cmd.Parameters.AddWithValue("@Art" & i, Terminarten(i))
            Next
            reader = cmd.ExecuteReader()
            While reader.Read()
                Tabelle.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Betreff"), reader("Beschreibung"), Funktionen.GetTerminArtString(reader("Terminart")), Funktionen.GetTerminStatusString(reader("Status")))
                ' Only the first, latest row sets Letzter. It stays Nothing when there are no rows
                ' or the query fails.
                If Letzter Is Nothing Then Letzter = reader("Datum")
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Pferd " & Titel, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The tab shows the count, for example "Rosse (3)".
        Seite.Text = Titel & " (" & Tabelle.Rows.Count & ")"
        Tabelle.ClearSelection()
        Return Letzter
    End Function

    ''' <summary>Rossetermine (Terminart 4); die nächste Rosse folgt 21 Tage auf die letzte.</summary>
    Public Sub Pferd_Rosse()
        Dim Letzte = Pferd_Termine(DataGridView_Rosse, TabPage_Rosse, "Rosse", "4")
        Dim Datum As Date
        ' The stored Datum is parsed from its text with the current culture. A missing or
        ' unparsable date gives "k.A.". Example: a latest Rosse on the 1st of a month shows the
        ' 22nd of that month as the next one.
        If Letzte IsNot Nothing AndAlso Date.TryParse(Letzte.ToString, Datum) Then
            Label_nächste_Rosse.Text = Datum.AddDays(21).ToShortDateString
        Else
            Label_nächste_Rosse.Text = "k.A."
        End If
    End Sub

    ''' <summary>Abfohltermine (Terminart 5).</summary>
    Public Sub Pferd_Abfohlen()
        Pferd_Termine(DataGridView_Abfohlen, TabPage_Abfohlen, "Abfohlen", "5")
    End Sub

    ''' <summary>Besamungen (FS/TG 6, Natursprung 7); der mögliche Abfohltermin liegt 340 Tage nach der letzten.</summary>
    Public Sub Pferd_Besamen()
        ' Both kinds of service count, and the latest of either sets the date. If it is unparsable
        ' or missing, "k.A." is shown.
        Dim Letzte = Pferd_Termine(DataGridView_Besamungen, TabPage_Besamungen, "Besamungen", "6", "7")
        Dim Datum As Date
        If Letzte IsNot Nothing AndAlso Date.TryParse(Letzte.ToString, Datum) Then
            Label_Abfohltermin.Text = Datum.AddDays(340).ToShortDateString
        Else
            Label_Abfohltermin.Text = "k.A."
        End If
    End Sub

    ''' <summary>
    ''' Deckliste des Hengstes: abgeschlossene Besamungen (6/7) im Zeitraum Von/Bis und die Stuten dazu.
    ''' </summary>
    Public Sub Pferd_Deckliste()
        Tabelle_einrichten(DataGridView_Deckliste, "ID", "Datum", "Art", "Stute", "Lebensnummer")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Kontakt_Termine is joined twice. Once it selects this horse's appointments, and once
            ' (KS) it finds every contact on the same appointment. Only those that are horse rows
            ' with Strasse '1' are kept as the mare, so one appointment can give one row per
            ' linked mare.
            cmd.CommandText = "SELECT Termine.ID_Termine, Termine.Datum, Termine.Terminart, Stute.Namen, Stute.Firma1 FROM Kontakt_Termine JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine JOIN Kontakt_Termine KS ON KS.ID_Termine = Termine.ID_Termine JOIN Kontakt Stute ON Stute.ID_Kontakt = KS.ID_Kontakt WHERE Kontakt_Termine.ID_Kontakt = @ID_Kontakt and (Termine.Terminart = '6' or Termine.Terminart = '7') and Termine.Status = '2' and Stute.Strasse = '1' and Stute.Status = '2' and Termine.UNIXTime >= @Von and Termine.UNIXTime <= @Bis order by Termine.UNIXTime;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            ' Von is midnight of its day. Bis is midnight of the following day, so with <= the
            ' whole Bis day is included. Both values are passed as text after GetTimestamp.
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von_Deckliste.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis_Deckliste.Value.Date.AddDays(1))))
            reader = cmd.ExecuteReader()
            While reader.Read()
                DataGridView_Deckliste.Rows.Add(reader("ID_Termine"), reader("Datum"), Funktionen.GetTerminArtString(reader("Terminart")), reader("Namen"), reader("Firma1"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Pferd_Deckliste", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        TabPage_Deckliste.Text = "Deckliste (" & DataGridView_Deckliste.Rows.Count & ")"
        DataGridView_Deckliste.ClearSelection()
    End Sub

    Private Sub Button_Zurück_Vor_Decklist_Click(sender As Object, e As EventArgs) Handles Button_Zurück_Decklist.Click, Button_Vor_Decklist.Click
        ' Moves both dates by one year, forward or back, so the span length stays the same, and
        ' then reloads the list.
        Dim Jahre As Integer = If(sender Is Button_Vor_Decklist, 1, -1)
        DateTimePicker_Von_Deckliste.Value = DateTimePicker_Von_Deckliste.Value.AddYears(Jahre)
        DateTimePicker_Bis_Deckliste.Value = DateTimePicker_Bis_Deckliste.Value.AddYears(Jahre)
        Pferd_Deckliste()
    End Sub

    ''' <summary>Medikationen des Pferdes aus dem Bestandsbuch (verschlüsselt mit ID_Medi).</summary>
    Public Sub KontakteMedikation()
        ' Seven columns: the hidden ID_Medi and six decrypted fields.
        Tabelle_einrichten(DataGrid_Bestandsbuch, "ID", "Datum", "Bezeichnung", "Wirkstoff", "Menge", "Wartezeit", "Verabreicher")
        Dim AES As New AEScrypt
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Medikation.* FROM Medikation JOIN Pferd_Medi ON Medikation.ID_Medi = Pferd_Medi.Medi_ID_Medi WHERE Pferd_Medi.Medi_ID_Kontakt = @ID_Kontakt order by Medikation.Medi_DatumUNIX desc;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' Every field is decrypted by AEScrypt.DecryptString with the row's own ID_Medi
                ' passed along, so each value has to be read together with the ID of the row it
                ' came from.
                Dim ID_Medi As Integer = reader("ID_Medi")
                DataGrid_Bestandsbuch.Rows.Add(ID_Medi, AES.DecryptString(reader("Medi_Datum"), ID_Medi), AES.DecryptString(reader("Medi_Bezeichnung"), ID_Medi), AES.DecryptString(reader("Medi_Wirkstoff"), ID_Medi), AES.DecryptString(reader("Medi_Menge"), ID_Medi), AES.DecryptString(reader("Medi_Wartezeit"), ID_Medi), AES.DecryptString(reader("Medi_Verabreicher"), ID_Medi))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: KontakteMedikation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        TabPage_Medikation.Text = "Medikationen (" & DataGrid_Bestandsbuch.Rows.Count & ")"
        DataGrid_Bestandsbuch.ClearSelection()
    End Sub

    ''' <summary>Posten des Pferdes (Posten.ID_Pferd), gefiltert nach Einnahmen/Ausgaben und offen; Saldo darunter.</summary>
    Public Sub PferdPosten()
        Tabelle_einrichten(DataGridView_Postenliste, "ID_Posten", "Datum", "E/A", "Buchungstext", "Status", "bezahlt am", "MwSt", "Betrag brutto", "Postentyp")
        Dim Saldo As Decimal = 0
        ' Filters are added as fixed SQL: open only gives Status '0', selection 1 gives
        ' Buchungsart '0' and selection 2 gives Buchungsart '1'. Selection 0 adds nothing.
        Dim sql As String = "SELECT * FROM Posten WHERE ID_Pferd = @ID_Pferd"
        If CheckBox_nur_offene_Posten.Checked Then sql &= " and Status = '0'"
        If Comboox_Auswahl.SelectedIndex = 1 Then sql &= " and Buchungsart = '0'"
        If Comboox_Auswahl.SelectedIndex = 2 Then sql &= " and Buchungsart = '1'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = sql & " order by UNIXDatum desc;"
            cmd.Parameters.AddWithValue("@ID_Pferd", ID_Kontakt)
            reader = cmd.ExecuteReader()
            While reader.Read()
                DataGridView_Postenliste.Rows.Add(reader("ID_Posten"), reader("Datum"), Funktionen.GetBuchungsartString(reader("Buchungsart")), reader("Postentext"), Funktionen.GetPostenStatusString(reader("Status")), reader("Bezahldatum"), reader("MWST") & " %", reader("Bruttobetrag") & " €", Funktionen.GetPostenTypString(reader("Postentyp")))
                ' Rows with Status 2 are listed but left out of the balance.
                If Val(reader("Status")) <> 2 Then
                    ' Val reads only a dot as the decimal sign, so a decimal comma is replaced
                    ' first: "12,50" becomes "12.50", which gives 12.5. Without this step the
                    ' value would stop at 12.
                    Dim Betrag As Decimal = CDec(Val(Replace(reader("Bruttobetrag").ToString, ",", ".")))
                    ' Buchungsart 1 subtracts and every other value adds. Example: 100 in and 30
                    ' out give "70.00 €", written with the current culture's decimal sign. The
                    ' balance covers only the rows the filters let through.
                    Saldo += If(Val(reader("Buchungsart")) = 1, -Betrag, Betrag)
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: PferdPosten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Label_Saldo.Text = Saldo.ToString("0.00") & " €"
        TabPage_Posten.Text = "Posten (" & DataGridView_Postenliste.Rows.Count & ")"
        DataGridView_Postenliste.ClearSelection()
    End Sub

    Private Sub Posten_Filter_Changed(sender As Object, e As EventArgs) Handles CheckBox_nur_offene_Posten.CheckedChanged, Comboox_Auswahl.SelectedIndexChanged
        ' Events raised before DBconnect has set conn, or while no horse is loaded, do not query.
        If CInt(ID_Kontakt) > 0 AndAlso conn IsNot Nothing Then PferdPosten()
    End Sub

    ''' <summary>Notizen (Tabelle Memo) des Pferdes; Auswahl 1 nimmt die des übergeordneten Kontakts dazu.</summary>
    Public Function LoadMemo(idKontakt As Integer, kontaktId As Integer, auswahl As Integer)
        Tabelle_einrichten(DataGridView3, "ID", "Datum", "Memotext")
        ' Wrapping lets long memo texts show in full in their rows.
        DataGridView3.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' With auswahl = 1 the memos whose Kontakt_ID matches kontaktId are added as well.
            ' Both parameters are always bound.
            cmd.CommandText = "SELECT * FROM Memo WHERE ID_Kontakt = @ID_Kontakt" & If(auswahl = 1, " or Kontakt_ID = @Kontakt_ID", "") & " order by UNIXTime desc;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", idKontakt)
            cmd.Parameters.AddWithValue("@Kontakt_ID", kontaktId)
            reader = cmd.ExecuteReader()
            While reader.Read()
                DataGridView3.Rows.Add(reader("ID_Memo"), reader("Datum"), reader("Memotext"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LoadMemo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        TabPage_Notizen.Text = "Memo (" & DataGridView3.Rows.Count & ")"
        DataGridView3.ClearSelection()
    End Function

    Public Function ClearMemo()
        ' Empties the memo grid, the edit box and the count without touching the database.
        DataGridView3.Rows.Clear()
        RichTextMemo.Text = String.Empty
        TabPage_Notizen.Text = "Memo (0)"
    End Function

#End Region

#Region "Doppelklicks und Menüs"

    Private Function Zeilen_ID(Tabelle As DataGridView) As Integer
        Try
            ' Reads the hidden ID in column 0 of the current row. No current row, or an empty or
            ' non-numeric cell, throws and returns 0, which every caller treats as nothing to
            ' open.
            Return CInt(Tabelle.CurrentRow.Cells(0).Value.ToString)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' One handler serves six appointment grids. Zeilen_ID reads column 0 of whichever grid raised
    ''' it.
    ''' </summary>
    Private Sub Termin_DoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKontaktTermine.CellDoubleClick, DataGridView_Abfohlen.CellDoubleClick, DataGridView_Impfungen.CellDoubleClick, DataGridView_Rosse.CellDoubleClick, DataGridView_Schmied.CellDoubleClick, DataGridView_Wurmkuren.CellDoubleClick
        Dim ID_Termin As Integer = Zeilen_ID(sender)
        If ID_Termin = 0 Then Exit Sub
        Dim NeuTermin As New Termine
        NeuTermin.Dock = DockStyle.None
        NeuTermin.BringToFront()
        NeuTermin.Show()
        ' The details are loaded into the new window after it is shown.
        NeuTermin.LadeTermindetails(ID_Termin)
    End Sub

    Private Sub DataGridView_Reitstunden_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Reitstunden.CellDoubleClick
        Dim ID_Termin As Integer = Zeilen_ID(DataGridView_Reitstunden)
        If ID_Termin = 0 Then Exit Sub
        ' Riding lessons open in their own form instead of Termine.
        Dim Reitstunde As New Termine_Reitstunden
        Reitstunde.Show()
        Reitstunde.LadeTermindetails(ID_Termin)
    End Sub

    Private Sub DataGridViewKontakte_DMS_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewKontakte_DMS.CellDoubleClick
        ' Opening a document is refused when the right at this index is "N".
        If MDI.RechteString(78) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim ID_Dokument As Integer = Zeilen_ID(DataGridViewKontakte_DMS)
        If ID_Dokument = 0 Then Exit Sub
        Dim Mappe As New DMS_Mappe
        ' The ID is passed before Show, and LoadBlobToMinis runs once the folder is docked as a
        ' document tab.
        Mappe.id(ID_Dokument)
        Mappe.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Mappe.LoadBlobToMinis(ID_Dokument)
    End Sub

    Private Sub EinstellervertragToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinstellervertragToolStripMenuItem.Click
        Dim Parser As New TextParser
        Dim Druckvorlage As New Drucken_Textvorlage_Standard
        ' TextParser.Paser fills the Einstellervertrag template from MDI with the horse's name and
        ' ID. The resulting text becomes the report maker of the card's ReportDocument.
        Druckvorlage.text = Parser.Paser(MDI.Einstellervertrag, Text_Pferdenamen.Text, ID_Kontakt, 0, 0)
        ReportDocument_Einstellervertrag.ReportMaker = Druckvorlage

        Dim vorsc As New Drucken_Vorschau
        ' The print dialog and the preview control share that one ReportDocument.
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Einstellervertrag
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Einstellervertrag
        vorsc.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub ToolStripDropDownButton_Drucken_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButton_Drucken.DropDownOpening
        ' IdentID is set before the plugin items are requested, so the plugins get the current
        ' horse.
        PluginManager.Instance.IdentID = ID_Kontakt
        Dim Plugins As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(5100)
        ' The menu is rebuilt on every opening from the snapshot taken in Pferde_Load. Without
        ' Clear, plugin items would pile up with each opening. A Nothing plugin list just leaves
        ' the built-in entries.
        ToolStripDropDownButton_Drucken.DropDownItems.Clear()
        ToolStripDropDownButton_Drucken.DropDownItems.AddRange(menulistold.ToArray)
        If Plugins IsNot Nothing Then ToolStripDropDownButton_Drucken.DropDownItems.AddRange(Plugins.ToArray)
    End Sub

#End Region

End Class
