''' <summary>
''' Code des Dokumentenfensters. Links: Kategorienbaum (DMS_Art), Suche, Filter nach Kategorie oder Datum, die Liste
''' der Dokumentenmappen (Tabelle DMS) und ihre Details mit Wiedervorlage (WV, WVTyp 2) und Kontakten (DMS_Kontakt).
''' Rechts: die Seiten der gewählten Mappe (Tabelle Dokument, Doku = eine Bilddatei je Seite) als Miniaturen und die
''' gewählte Seite groß. Rechte: 75 Mappe neu, 76 ändern, 77 löschen, 78 Dokumente anzeigen, 79 Dokument löschen,
''' 80 archivieren, 81 drucken, 82 Kategorie neu.
''' </summary>
Partial Public Class DMS_alt

    ' Die offene Wiedervorlage der Mappe (0 = keine) und die zuletzt gezeigte Liste (LadeDokumentListe)
    Private ID_WV As Integer = 0
    ''' <summary>
    ''' Starts as 1 (all folders). Saving and deleting reload with this value, so the user keeps the
    ''' filter they last chose.
    ''' </summary>
    Private Listenauswahl As Integer = 1

    ''' <summary>
    ''' Each call replaces both connection/command pairs with new objects of the provider that
    ''' DBinterface chooses.
    ''' </summary>
    Public Sub DBconnect()
        Dim DBI As New DBinterface
        conn = DBI.Connection_1
        cmd = DBI.Command_1
        reader = DBI.DataReader_1
        conn2 = DBI.Connection_2
        cmd2 = DBI.Command_2
        reader2 = DBI.DataReader_2
        DatenbankString = DBI.Datenbankstring
    End Sub

    ''' <summary>
    ''' Öffnet die Verbindung und setzt den Befehl mit den Parametern (Name, Wert, Name, Wert, …), die er nennt. Die
    ''' Aufrufer von außen (Kontakt, Ressource) laden die Seiten vor dem Load, daher verbindet sich das Fenster hier selbst.
    ''' </summary>
    Private Sub Befehl(ByVal SQL As String, ByVal Werte() As Object)
        ' A window opened from outside can reach this before its Load event has run, so the
        ' connection objects are created here on demand.
        If conn Is Nothing Then DBconnect()
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        ' The connection is left open. Lesen and Ausführen close it in their Finally blocks, so
        ' Befehl must only be called from inside such a Try.
        conn.Open()
        cmd.CommandText = SQL
        cmd.Parameters.Clear()
        ' Werte holds name/value pairs. Stepping by 2 up to Length - 2 skips a trailing unpaired
        ' element, and an empty array runs no iterations.
        For i As Integer = 0 To Werte.Length - 2 Step 2
            ' A parameter is added only when its name appears in the SQL as a whole word. This
            ' lets one array serve several statements: "@ID\b" does not match inside "@ID_WV",
            ' because "_" is a word character, and the insert in ButtonDMS_Speichern_Click gets no
            ' @ID. A Nothing value is sent as DBNull.
            If System.Text.RegularExpressions.Regex.IsMatch(SQL, Werte(i) & "\b") Then cmd.Parameters.AddWithValue(Werte(i), If(Werte(i + 1), DBNull.Value))
        Next
    End Sub

    ''' <summary>Die Zeilen einer Abfrage; bei einem Fehler eine Meldung und keine Zeilen</summary>
    Private Function Lesen(ByVal Titel As String, ByVal SQL As String, ByVal ParamArray Werte() As Object) As List(Of Object())
        Dim Zeilen As New List(Of Object())
        Try
            Befehl(SQL, Werte)
            ' The reader is kept in the shared field, so this form can have only one query open at
            ' a time.
            reader = cmd.ExecuteReader
            While reader.Read
                ' Each row is copied into its own array, so callers can use the values after the
                ' reader and connection are closed.
                Dim Zeile(reader.FieldCount - 1) As Object
                For i As Integer = 0 To reader.FieldCount - 1
                    Zeile(i) = reader(i)
                Next
                Zeilen.Add(Zeile)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: " & Titel, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Parameters are cleared and the connection is closed in every case, so the next
            ' Befehl starts on a closed connection.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return Zeilen
    End Function

    ''' <summary>
    ''' Returns False after showing the error. Callers use this to stop a sequence of statements.
    ''' </summary>
    Private Function Ausführen(ByVal Titel As String, ByVal SQL As String, ByVal ParamArray Werte() As Object) As Boolean
        Try
            Befehl(SQL, Werte)
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: " & Titel, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Function

    Private Function Recht(ByVal Nummer As Integer) As Boolean
        ' Only an "N" at that position of the rights string denies the action; any other character
        ' allows it.
        If MDI.RechteString(Nummer) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    Private Function Mappe_gewählt() As Boolean
        ' Val accepts an unset or empty ID_DMS and gives 0, so a new, unsaved folder counts as not
        ' chosen.
        If Val(ID_DMS) > 0 Then Return True
        MessageBox.Show("Bitte zuerst eine Dokumentenmappe wählen oder speichern.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    Private Sub DMS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Order matters: the direction list and category combo must be filled before the list and
        ' details, because Details_leeren picks from them.
        DBconnect()
        BindComboDMS_Richtung()
        LadeKategorieBaum()
        LadeDokumentListe(1)
    End Sub

    Public Sub id(ByVal ID As Integer)
        ID_DMS = ID
    End Sub

#Region "Auswahllisten"

    ''' <summary>
    ''' Füllt eine Auswahlliste mit den Paaren (ID, Text) der Abfrage; die gewählte ID bleibt gewählt.
    ''' </summary>
    Private Sub Füllen(ByVal Liste As ComboBox, ByVal SQL As String)
        ' The chosen ID is read before the items are cleared. Wählen then selects it again if it
        ' still exists, or leaves the combo with no selection.
        Dim Gewählt As Integer = Wert(Liste)
        Liste.Items.Clear()
        Liste.DisplayMember = "Value"
        For Each Zeile As Object() In Lesen(Liste.Name, SQL)
            Liste.Items.Add(New KeyValuePair(Of Integer, String)(CInt(Zeile(0)), Convert.ToString(Zeile(1))))
        Next
        Wählen(Liste, Gewählt)
    End Sub

    ''' <summary>Die ID des gewählten Eintrags, 0 ohne Wahl</summary>
    Private Function Wert(ByVal Liste As ComboBox) As Integer
        If Liste.SelectedItem Is Nothing Then Return 0
        ' Items are always KeyValuePair(Of Integer, String) from Füllen, so the cast holds for any
        ' list filled there.
        Return DirectCast(Liste.SelectedItem, KeyValuePair(Of Integer, String)).Key
    End Function

    Private Sub Wählen(ByVal Liste As ComboBox, ByVal ID As Integer)
        Liste.SelectedIndex = -1
        For i As Integer = 0 To Liste.Items.Count - 1
            ' The loop does not stop at the first match, so with duplicate keys the last matching
            ' item stays selected.
            If DirectCast(Liste.Items(i), KeyValuePair(Of Integer, String)).Key = ID Then Liste.SelectedIndex = i
        Next
    End Sub

    Public Sub BindComboDMS_Richtung()
        Füllen(ComboBoxDMS_Richtung, "SELECT ID_Richtung, Richtung FROM DMS_Richtung order by ID_Richtung;")
    End Sub

    ''' <summary>Der Baum (unter "Alle", Tag 0) und die Auswahlliste der Kategorien</summary>
    Public Sub LadeKategorieBaum()
        With TreeView_DMS_Kategorie
            .ImageList = ImageList_DMS
            .Nodes.Clear()
            ' The root node's Tag "0" matches the Root value of top-level categories, so
            ' DMSInfo.AddNodes loads the whole tree beneath it.
            Dim Alle As New TreeNode("Alle") With {.Tag = "0", .ImageIndex = 0, .SelectedImageIndex = 0}
            .Nodes.Add(Alle)
            Dim Info As New DMSInfo
            ' AddNodes opens its own connection, separate from this form's, so it does not disturb
            ' the shared reader.
            Info.AddNodes(Alle)
            Alle.Expand()
        End With
        Füllen(ComboBoxDMS_Kat, "SELECT ID_Art, Art FROM DMS_Art order by Art;")
    End Sub

    Private Sub NeueDokumentenartHinzufügenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NeueDokumentenartHinzufügenToolStripMenuItem.Click
        If Not Recht(82) Then Exit Sub
        Using Kategorie As New DMS_Kat
            Kategorie.ShowDialog()
        End Using
        ' Reloads the tree and combo so that a category added in the dialog is offered at once.
        LadeKategorieBaum()
    End Sub

#End Region

#Region "Liste der Mappen"

    ''' <summary>
    ''' Die Mappen: 1 alle, 2 die der Kategorie Ordner, 3 die im Zeitraum der Filterdaten, 4 die zur Suche.
    ''' </summary>
    Public Sub LadeDokumentListe(ByVal Dokuauswahl As Integer)
        ' Saved so that later reloads after save or delete can repeat the same filter.
        Listenauswahl = Dokuauswahl
        Dim SQL As String = "SELECT DMS.ID_DMS, DMS.Datum, DMS.Titel, DMS_Art.Art, DMS_Richtung.Richtung FROM DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on DMS.ID_Art = DMS_Art.ID_Art "
        ' Adding 0 makes the database compare UNIXTime as a number, so timestamps stored as text,
        ' such as "999" and "1000", sort by value and not alphabetically. Newest first, with the
        ' higher ID first on equal times.
        Dim Reihenfolge As String = " order by DMS.UNIXTime + 0 desc, DMS.ID_DMS desc;"
        Dim Zeilen As List(Of Object())
        Select Case Dokuauswahl
            Case 2
                Zeilen = Lesen("Dokumentenliste", SQL & "where DMS.ID_Art = @Art" & Reihenfolge, "@Art", Ordner)
            Case 3
                Zeilen = Lesen("Dokumentenliste", SQL & "where DMS.UNIXTime + 0 between @Von and @Bis" & Reihenfolge,
                               "@Von", GetTimestamp(DateTimePicker_Filtern_1.Value.Date), "@Bis", GetTimestamp(DateTimePicker_Filtern_2.Value.Date))
            Case 4
                Zeilen = Lesen("Dokumentensuche", SQL & "where (DMS.Titel like @Suche or DMS.Beschreibung like @Suche)" & Reihenfolge,
                               "@Suche", "%" & TextDokumentensuche.Text & "%")
            Case Else
                Zeilen = Lesen("Dokumentenliste", SQL & Reihenfolge)
        End Select
        With DataGridDokumentListe
            .Rows.Clear()
            ' Five columns match the five selected fields in order, so Rows.Add can take each row
            ' array as it is. Column 0 holds the hidden ID that CellClick reads.
            .ColumnCount = 5
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(0).Visible = False
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Titel"
            .Columns(3).Name = "Kategorie"
            .Columns(4).Name = "Richtung"
            For Each Zeile As Object() In Zeilen
                .Rows.Add(Zeile)
            Next
            ' Clears the selection so that no row looks chosen while its details are not loaded.
            .ClearSelection()
        End With
    End Sub

    Private Sub TreeView_DMS_Kategorie_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView_DMS_Kategorie.AfterSelect
        Ordner = CInt(e.Node.Tag)
        ' Tag "0" ("Alle") shows every folder; any other node filters by its category.
        LadeDokumentListe(If(Ordner = 0, 1, 2))
    End Sub

    Private Sub TextDokumentensuche_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextDokumentensuche.TextChanged
        LadeDokumentListe(4)
    End Sub

    Private Sub RadioButton_Filtern_Datum_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_Filtern_Datum.CheckedChanged
        Dim Datum As Boolean = RadioButton_Filtern_Datum.Checked
        TreeView_DMS_Kategorie.Enabled = Not Datum
        DateTimePicker_Filtern_1.Enabled = Datum
        DateTimePicker_Filtern_2.Enabled = Datum
        ' Turning the date filter off falls back to the category filter of the node that is still
        ' selected.
        LadeDokumentListe(If(Datum, 3, If(Ordner = 0, 1, 2)))
    End Sub

    Private Sub DateTimePicker_Filtern_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker_Filtern_1.ValueChanged, DateTimePicker_Filtern_2.ValueChanged
        If RadioButton_Filtern_Datum.Checked Then LadeDokumentListe(3)
    End Sub

    Private Sub DataGridDokumentListe_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridDokumentListe.CellClick
        ' A negative row index is a header click. Opening a folder requires right 78.
        If e.RowIndex < 0 OrElse Not Recht(78) Then Exit Sub
        Dim ID As Integer = CInt(DataGridDokumentListe.Rows(e.RowIndex).Cells(0).Value)
        Me.id(ID)
        LoadDMS_Details(ID)
        LoadBlobToMinis(ID)
        DMSKontakte()
    End Sub

#End Region

#Region "Details"

    ''' <summary>
    ''' Kontakt, Ressource and DMS_Verschieben call this before the form's Load event, so the combos
    ''' are filled here if they are still empty.
    ''' </summary>
    Public Sub LoadDMS_Details(ByVal ID As Integer)
        Me.id(ID)
        If ComboBoxDMS_Kat.Items.Count = 0 Then LadeKategorieBaum()
        If ComboBoxDMS_Richtung.Items.Count = 0 Then BindComboDMS_Richtung()
        ' Clearing first means that fields from the previous folder do not remain when the query
        ' finds no row.
        Details_leeren()
        For Each Zeile As Object() In Lesen("LoadDMS_Details", "SELECT Titel, Datum, ID_Art, ID_Richtung, Beschreibung FROM DMS where ID_DMS = @ID;", "@ID", ID)
            TextDMSTitel.Text = Convert.ToString(Zeile(0))
            Dim Datum As Date
            If Date.TryParse(Convert.ToString(Zeile(1)), Datum) Then DateTimePickerDMS.Value = Datum
            ' Val over Convert.ToString turns DBNull into 0, which leaves the combo with no
            ' selection instead of throwing.
            Wählen(ComboBoxDMS_Kat, CInt(Val(Convert.ToString(Zeile(2)))))
            Wählen(ComboBoxDMS_Richtung, CInt(Val(Convert.ToString(Zeile(3)))))
            RichTextBoxDMS_Beschreibung.Text = Convert.ToString(Zeile(4))
        Next
        ' WVTyp '2' marks follow-ups that belong to a document folder. If there are several open
        ' ones, the last row read is the one shown and later updated.
        For Each Zeile As Object() In Lesen("Wiedervorlage", "SELECT ID_WV, Datum, DatumFaellig, Grund, Aktion FROM WV where WVTyp = '2' and WVTyp_ID = @ID and Erledigt = 'N';", "@ID", ID)
            ID_WV = CInt(Zeile(0))
            CheckBox_Wiedervorlage.Checked = True
            Dim Datum As Date
            If Date.TryParse(Convert.ToString(Zeile(1)), Datum) Then DateTimePicker1.Value = Datum
            If Date.TryParse(Convert.ToString(Zeile(2)), Datum) Then DateTimePicker2.Value = Datum
            TextBox_Grund.Text = Convert.ToString(Zeile(3))
            TextBox_Aktion.Text = Convert.ToString(Zeile(4))
        Next
        ButtonDMS_Speichern.Enabled = False
        ButtonDMS_Ändern.Enabled = True
        ButtonDMS_Doku_Archivieren.Enabled = True
    End Sub

    Private Sub Details_leeren()
        ID_WV = 0
        TextDMSTitel.Text = String.Empty
        DateTimePickerDMS.Value = Date.Today
        RichTextBoxDMS_Beschreibung.Text = String.Empty
        Wählen(ComboBoxDMS_Kat, Ordner)
        ' The category defaults to the category selected in the tree. If that ID is 0 or missing,
        ' the first category is used.
        If ComboBoxDMS_Kat.SelectedIndex < 0 AndAlso ComboBoxDMS_Kat.Items.Count > 0 Then ComboBoxDMS_Kat.SelectedIndex = 0
        ComboBoxDMS_Richtung.SelectedIndex = If(ComboBoxDMS_Richtung.Items.Count > 0, 0, -1)
        CheckBox_Wiedervorlage.Checked = False
        DateTimePicker1.Value = Date.Today
        DateTimePicker2.Value = Date.Today
        TextBox_Grund.Text = String.Empty
        TextBox_Aktion.Text = String.Empty
    End Sub

    Private Sub ButtonDMS_Neu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Neu.Click
        If Not Recht(75) Then Exit Sub
        ' With the ID cleared, Mappe_gewählt refuses changes, contacts and archiving until the
        ' folder is saved.
        ID_DMS = Nothing
        Details_leeren()
        ' Loads pages for ID 0, which empties the page grid for the new folder.
        LoadBlobToMinis(0)
        DMSKontakte()
        DataGridDokumentListe.ClearSelection()
        ButtonDMS_Speichern.Enabled = True
        ButtonDMS_Ändern.Enabled = False
        ButtonDMS_Doku_Archivieren.Enabled = False
        TextDMSTitel.Focus()
    End Sub

    ''' <summary>Die Werte der Details als Parameter; ohne Titel oder Kategorie eine Meldung und Nothing</summary>
    Private Function Details() As Object()
        ' Wert returns 0 when nothing is chosen, so an unselected category fails this check.
        If TextDMSTitel.Text.Trim = String.Empty OrElse Wert(ComboBoxDMS_Kat) = 0 Then
            MessageBox.Show("Bitte einen Titel eingeben und eine Kategorie wählen.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        ' Datum is stored as a short date string in the current culture, and UNIXTime as text, for
        ' the numeric sort and filter in LadeDokumentListe. Befehl drops @ID for the insert, whose
        ' SQL does not name it.
        Return {"@Datum", DateTimePickerDMS.Value.ToShortDateString, "@UNIXTime", CStr(GetTimestamp(DateTimePickerDMS.Value.Date)),
                "@Titel", TextDMSTitel.Text, "@Beschreibung", RichTextBoxDMS_Beschreibung.Text, "@ID_Art", Wert(ComboBoxDMS_Kat),
                "@ID_Richtung", If(Wert(ComboBoxDMS_Richtung) = 0, 1, Wert(ComboBoxDMS_Richtung)), "@EquusUser", MDI.Benutzer_ID,
                "@Last_Change", DateTime.Now.ToString, "@ID", ID_DMS}
    End Function

    Private Sub ButtonDMS_Speichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Speichern.Click
        If Not Recht(75) Then Exit Sub
        Dim Werte() As Object = Details()
        If Werte Is Nothing Then Exit Sub
        If Not Ausführen("Dokumentenmappe speichern", "insert into DMS (Datum, UNIXTime, Titel, Beschreibung, ID_Art, ID_Richtung, EquusUser, Last_Change) " &
                         "values (@Datum, @UNIXTime, @Titel, @Beschreibung, @ID_Art, @ID_Richtung, @EquusUser, @Last_Change);", Werte) Then Exit Sub
        ' The new folder's ID is taken as the highest ID_DMS. It must be set before
        ' Wiedervorlage_speichern, which stores it as WVTyp_ID.
        id(CInt(Lesen("Dokumentenmappe speichern", "SELECT max(ID_DMS) FROM DMS;")(0)(0)))
        Wiedervorlage_speichern()
        LadeDokumentListe(Listenauswahl)
        ' Reloading the details reads back the follow-up's ID_WV, so saving again updates that
        ' follow-up instead of inserting a second one.
        LoadDMS_Details(ID_DMS)
        LoadBlobToMinis(ID_DMS)
    End Sub

    Private Sub ButtonDMS_Ändern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Ändern.Click
        If Not Recht(76) OrElse Not Mappe_gewählt() Then Exit Sub
        Dim Werte() As Object = Details()
        If Werte Is Nothing Then Exit Sub
        If Not Ausführen("Dokumentenmappe ändern", "update DMS set Datum = @Datum, UNIXTime = @UNIXTime, Titel = @Titel, Beschreibung = @Beschreibung, ID_Art = @ID_Art, " &
                         "ID_Richtung = @ID_Richtung, EquusUser = @EquusUser, Last_Change = @Last_Change where ID_DMS = @ID;", Werte) Then Exit Sub
        Wiedervorlage_speichern()
        LadeDokumentListe(Listenauswahl)
        LoadDMS_Details(ID_DMS)
    End Sub

    ''' <summary>
    ''' Die Wiedervorlage der Mappe (Reiter Wiedervorlage): angehakt neu oder geändert, nicht angehakt gelöscht.
    ''' </summary>
    Private Sub Wiedervorlage_speichern()
        ' One array serves the insert, update and delete below. Befehl picks only the names each
        ' statement contains.
        Dim Werte() As Object = {"@Datum", DateTimePicker1.Value.ToShortDateString, "@DatumFaellig", DateTimePicker2.Value.ToShortDateString,
                                 "@DatumUNIX", CStr(GetTimestamp(DateTimePicker1.Value.Date)), "@Titel", TextDMSTitel.Text, "@Grund", TextBox_Grund.Text,
                                 "@Aktion", TextBox_Aktion.Text, "@ID", ID_DMS, "@EquusUser", MDI.Benutzer_ID, "@ID_WV", ID_WV}
        ' A checked box with no ID_WV loaded yet (0) means a new follow-up; with an ID it is an
        ' update. An unchecked box with an ID deletes it.
        If CheckBox_Wiedervorlage.Checked AndAlso ID_WV = 0 Then
            Ausführen("Wiedervorlage", "insert into WV (Datum, DatumFaellig, DatumUNIX, Titel, Grund, Aktion, WVTyp, WVTyp_ID, Erledigt, EquusUser) " &
                      "values (@Datum, @DatumFaellig, @DatumUNIX, @Titel, @Grund, @Aktion, '2', @ID, 'N', @EquusUser);", Werte)
        ElseIf CheckBox_Wiedervorlage.Checked Then
            Ausführen("Wiedervorlage", "update WV set Datum = @Datum, DatumFaellig = @DatumFaellig, DatumUNIX = @DatumUNIX, Titel = @Titel, Grund = @Grund, " &
                      "Aktion = @Aktion where ID_WV = @ID_WV;", Werte)
        ElseIf ID_WV <> 0 Then
            Ausführen("Wiedervorlage", "delete from WV where ID_WV = @ID_WV;", Werte)
        End If
    End Sub

    Private Sub ButtonDMS_Löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Löschen.Click
        If Not Recht(77) OrElse Not Mappe_gewählt() Then Exit Sub
        If MessageBox.Show("Soll die Dokumentenmappe """ & TextDMSTitel.Text & """ mit allen Dokumenten gelöscht werden?", "Löschen",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Pages, contacts and follow-ups are deleted before the folder row. Exit For stops at the
        ' first failure, so the folder row stays if its dependent rows could not be removed.
        For Each SQL As String In {"delete from Dokument where ID_DMS = @ID;", "delete from DMS_Kontakt where ID_DMS = @ID;",
                                   "delete from WV where WVTyp = '2' and WVTyp_ID = @ID;", "delete from DMS where ID_DMS = @ID;"}
            If Not Ausführen("Dokumentenmappe löschen", SQL, "@ID", ID_DMS) Then Exit For
        Next
        ' The form is reset after the loop whether or not every delete succeeded.
        ID_DMS = Nothing
        Details_leeren()
        LoadBlobToMinis(0)
        DMSKontakte()
        LadeDokumentListe(Listenauswahl)
        ButtonDMS_Ändern.Enabled = False
        ButtonDMS_Doku_Archivieren.Enabled = False
    End Sub

#End Region

#Region "Kontakte"

    ''' <summary>Die Kontakte der Mappe (Spalte 0 die ID) und die Auswahl der Kontakte zum Hinzufügen</summary>
    Public Sub DMSKontakte()
        ' The combo offers all contacts. The grid below shows only those linked to this folder,
        ' with the contact ID in hidden column 0.
        Füllen(ComboBoxDMS_Kontakt, "SELECT ID_Kontakt, Namen FROM Kontakt order by Namen;")
        With DataGridViewDMS_Kontakte
            .Rows.Clear()
            .ColumnCount = 2
            .Columns(0).Visible = False
            If Val(ID_DMS) > 0 Then
                For Each Zeile As Object() In Lesen("DMSKontakte", "SELECT Kontakt.ID_Kontakt, Kontakt.Namen FROM Kontakt JOIN DMS_Kontakt ON Kontakt.ID_Kontakt = DMS_Kontakt.ID_Kontakt " &
                                        "where DMS_Kontakt.ID_DMS = @ID order by Kontakt.Namen;", "@ID", ID_DMS)
                    .Rows.Add(Zeile)
                Next
            End If
            .ClearSelection()
        End With
    End Sub

    Private Sub Butt_DMS_Kon_Hinzu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Butt_DMS_Kon_Hinzu.Click
        If Not Mappe_gewählt() OrElse Wert(ComboBoxDMS_Kontakt) = 0 Then Exit Sub
        Using Zuweisung As New Kontakt_Zuweisung
            ' Passes the DMS table, link table and key column names with the folder ID, then the
            ' chosen contact, to Kontakt_Zuweisung.
            Zuweisung.Kontakttabelle("DMS", "DMS_Kontakt", "ID_DMS", "ID_DMS", CInt(ID_DMS))
            Zuweisung.Zuweisung(Wert(ComboBoxDMS_Kontakt))
        End Using
        DMSKontakte()
    End Sub

    Private Sub Butt_DMS_Kon_Entf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Butt_DMS_Kon_Entf.Click
        If DataGridViewDMS_Kontakte.CurrentRow Is Nothing Then Exit Sub
        Ausführen("Kontakt entfernen", "delete from DMS_Kontakt where ID_DMS = @ID and ID_Kontakt = @ID_Kontakt;",
                  "@ID", ID_DMS, "@ID_Kontakt", DataGridViewDMS_Kontakte.CurrentRow.Cells(0).Value)
        DMSKontakte()
    End Sub

#End Region

#Region "Seiten der Mappe"

    ''' <summary>
    ''' Any failure, such as DBNull or bytes that are not an image, gives Nothing. The stream is
    ''' left open because GDI+ needs it for as long as the image is used.
    ''' </summary>
    Private Shared Function Bild_aus(ByVal Daten As Object) As Image
        Try
            Return Image.FromStream(New IO.MemoryStream(CType(Daten, Byte())))
        Catch
            Return Nothing
        End Try
    End Function

    Private Shared Function Miniatur(ByVal Bild As Image) As Image
        If Bild Is Nothing Then Return Nothing
        ' The width is 90 pixels and the height keeps the aspect ratio. For example, 1200 x 1600
        ' gives 90 x 120 (1600 * 90 / 1200). A very wide page would round to 0, so the height is
        ' at least 1.
        Return New Bitmap(Bild, 90, Math.Max(1, CInt(Bild.Height * 90 / Bild.Width)))
    End Function

    ''' <summary>
    ''' Die Seiten der Mappe als Miniaturen (Spalte 0 ID_Doku, Tag der Zeile die Bilddatei); zeigt die erste groß.
    ''' </summary>
    Public Sub LoadBlobToMinis(ByVal ID As Integer)
        With DataGridDMS_Minis
            .Rows.Clear()
            ' The columns are built only on the first call; later calls just replace the rows.
            If .Columns.Count = 0 Then
                .Columns.Add("ID_Doku", "ID_Doku")
                .Columns(0).Visible = False
                .Columns.Add(New DataGridViewImageColumn With {.Name = "Seite", .ImageLayout = DataGridViewImageCellLayout.Zoom,
                                                               .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToResizeRows = False
            End If
            For Each Zeile As Object() In Lesen("LoadBlobToMinis", "SELECT ID_Doku, Doku FROM Dokument where ID_DMS = @ID order by ID_Doku;", "@ID", ID)
                Dim Mini As Image = Miniatur(Bild_aus(Zeile(1)))
                Dim Nr As Integer = .Rows.Add(Zeile(0), Mini)
                ' The raw bytes in the row's Tag let Seite_zeigen, rotation and Info show the full
                ' page without querying the database again.
                .Rows(Nr).Tag = Zeile(1)
                If Mini IsNot Nothing Then .Rows(Nr).Height = Mini.Height + 6
            Next
            ' Label2 shows the page count.
            Label2.Text = .Rows.Count.ToString
        End With
        Seite_zeigen()
    End Sub

    Private Function Seite() As DataGridViewRow
        If DataGridDMS_Minis.CurrentRow IsNot Nothing Then Return DataGridDMS_Minis.CurrentRow
        ' With no current row, for example right after a reload, the first page is used.
        If DataGridDMS_Minis.Rows.Count > 0 Then Return DataGridDMS_Minis.Rows(0)
        Return Nothing
    End Function

    Private Sub Seite_zeigen() Handles DataGridDMS_Minis.SelectionChanged
        Dim Zeile As DataGridViewRow = Seite()
        ' ID_Doku becomes "0" when there are no pages. Rotation and delete use this value as the
        ' page key.
        ID_Doku = If(Zeile Is Nothing, "0", CStr(Zeile.Cells(0).Value))
        PictureBoxDokument.Image = If(Zeile Is Nothing, Nothing, Bild_aus(Zeile.Tag))
    End Sub

    Private Sub Archiv_Datei(ByVal Datei As String)
        Dim Daten() As Byte = IO.File.ReadAllBytes(Datei)
        ' Only files that GDI+ can decode are accepted. Each page is stored as the file's original
        ' bytes.
        If Bild_aus(Daten) Is Nothing Then
            MessageBox.Show("Die Datei " & Datei & " ist kein Bild.", "Archivieren", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf Ausführen("Dokument archivieren", "insert into Dokument (ID_DMS, Doku) values (@ID, @Doku);", "@ID", ID_DMS, "@Doku", Daten) AndAlso CheckBox1.Checked Then
            IO.File.Delete(Datei)
        End If
    End Sub

    Private Sub Archiviert()
        LoadBlobToMinis(ID_DMS)
        ' Refreshes the pages and the database size shown in the MDI status bar.
        MDI.ToolStripStatusDatenbank.Text = "Datenbankgröße: " & GetFileSize(MDI.Datenbankpfad)
    End Sub

    ''' <summary>Bilddateien als Seiten in die Mappe; "Automatisch löschen" löscht die Dateien danach</summary>
    Private Sub ButtonDMS_Doku_Archivieren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Doku_Archivieren.Click
        If Not Recht(80) OrElse Not Mappe_gewählt() Then Exit Sub
        Using Auswahl As New OpenFileDialog With {.Multiselect = True, .Title = "Dokument archivieren",
                                                  .Filter = "Bilder|*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif;*.tiff|Alle Dateien|*.*"}
            If Auswahl.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Each file is checked and inserted on its own, so one non-image file does not stop
            ' the others.
            For Each Datei As String In Auswahl.FileNames
                Archiv_Datei(Datei)
            Next
        End Using
        Archiviert()
    End Sub

    ''' <summary>Eine PDF-Datei (jede Seite als Bild) oder ein Bild über DMS_Erweitert in die Mappe</summary>
    Private Sub ButtonDMS_Erweitert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Erweitert.Click
        If Not Recht(80) OrElse Not Mappe_gewählt() Then Exit Sub
        Using Erweitert As New DMS_Erweitert
            Erweitert.id(ID_DMS)
            Erweitert.ShowDialog()
        End Using
        ' Runs after the dialog closes, whether or not DMS_Erweitert archived anything.
        Archiviert()
    End Sub

    Private Sub ButtonScannen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonScannen.Click
        If Not Recht(80) OrElse Not Mappe_gewählt() Then Exit Sub
        ' A return value of 0 is treated as "no scanner source" and ends the scan.
        If EZTwain.SelectImageSource(Me.Handle) = 0 Then
            MessageBox.Show("Es wurde keine Scannerquelle gefunden.", "Scannen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "Scan_" & Guid.NewGuid.ToString("N") & ".bmp")
        ' The scan is archived only when AcquireToFilename returns 0. If Archiv_Datei has already
        ' deleted the temp file, File.Delete on a missing file does nothing.
        If EZTwain.AcquireToFilename(Me.Handle, Datei) = 0 Then
            Archiv_Datei(Datei)
            IO.File.Delete(Datei)
            Archiviert()
        End If
    End Sub

    Private Sub ButtonDMS_Einpassen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Einpassen.Click
        PictureBoxDokument.Dock = DockStyle.Fill
        PictureBoxDokument.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    Private Sub ButtonDMS_Orginal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Orginal.Click
        PictureBoxDokument.Dock = DockStyle.None
        ' At original size the picture is anchored at the top-left corner and grows to the image's
        ' own size.
        PictureBoxDokument.Location = Point.Empty
        PictureBoxDokument.SizeMode = PictureBoxSizeMode.AutoSize
    End Sub

    ''' <summary>Dreht die Seite um 90° im Uhrzeigersinn und speichert sie so</summary>
    Private Sub ButtDMS_Pic_drehen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtDMS_Pic_drehen.Click
        Dim Zeile As DataGridViewRow = Seite()
        Dim Bild As Image = PictureBoxDokument.Image
        If Zeile Is Nothing OrElse Bild Is Nothing Then Exit Sub
        Dim Format As Imaging.ImageFormat = Bild.RawFormat
        ' MemoryBmp marks an image with no file format behind it, which cannot be saved in that
        ' format, so PNG is used instead.
        If Format.Guid = Imaging.ImageFormat.MemoryBmp.Guid Then Format = Imaging.ImageFormat.Png
        ' RotateFlip changes the displayed image in place; the rotated bytes are then written back
        ' in the page's format.
        Bild.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Dim Daten As New IO.MemoryStream
        Bild.Save(Daten, Format)
        If Ausführen("Dokument drehen", "update Dokument set Doku = @Doku where ID_Doku = @ID;", "@Doku", Daten.ToArray, "@ID", ID_Doku) Then
            ' Only after a successful update are the row's bytes and thumbnail replaced, so the
            ' Tag matches the database.
            Zeile.Tag = Daten.ToArray
            Zeile.Cells(1).Value = Miniatur(Bild)
        End If
        PictureBoxDokument.Image = Bild
        PictureBoxDokument.Refresh()
    End Sub

    ''' <summary>Die gewählten Seiten in eine andere Mappe (DMS_Verschieben)</summary>
    Private Sub ButtonDMS_Move_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDMS_Move.Click
        If Not Mappe_gewählt() OrElse DataGridDMS_Minis.SelectedRows.Count = 0 Then Exit Sub
        Dim Verschieben As New DMS_Verschieben
        ' Collects the hidden page IDs (column 0) of every selected thumbnail.
        Verschieben.DMSverschienIDS = DataGridDMS_Minis.SelectedRows.Cast(Of DataGridViewRow).Select(Function(Zeile) CInt(Zeile.Cells(0).Value)).ToArray
        Verschieben.ID_DMS_Mappe(ID_DMS)
        Verschieben.ShowDialog()
        ' Reloads after the dialog, because pages may have left this folder.
        LoadBlobToMinis(ID_DMS)
    End Sub

    Private Sub Seite_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click
        If Not Recht(79) OrElse Seite() Is Nothing Then Exit Sub
        If MessageBox.Show("Soll das Dokument gelöscht werden?", "Löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Deletes the page whose ID Seite_zeigen last stored in ID_Doku.
        Ausführen("Dokument löschen", "delete from Dokument where ID_Doku = @ID;", "@ID", ID_Doku)
        LoadBlobToMinis(ID_DMS)
    End Sub

    Private Sub Seite_Info_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim Zeile As DataGridViewRow = Seite()
        Dim Bild As Image = PictureBoxDokument.Image
        If Zeile Is Nothing OrElse Bild Is Nothing Then Exit Sub
        ' The memory size is computed over the stored bytes in the row's Tag, not over the decoded
        ' image.
        MessageBox.Show("Größe: " & Bild.Width & " x " & Bild.Height & " Pixel" & vbCrLf & "Auflösung: " & CInt(Bild.HorizontalResolution) & " dpi" & vbCrLf &
                        "Speicher: " & GetStreamSize(New IO.MemoryStream(CType(Zeile.Tag, Byte()))), "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region "Drucken"

    Private Sub Vorschau(ByVal Report As ReportPrinting.IReportMaker)
        Dim Dokument As New ReportPrinting.ReportDocument
        Dokument.ReportMaker = Report
        Dim Vorschau_Form As New Drucken_Vorschau
        ' The print dialog and the preview share the same report document.
        Vorschau_Form.PrintDialog_Vorschau.Document = Dokument
        Vorschau_Form.PrintPreviewControl_Vorschau.Document = Dokument
        ' The preview opens as a docked document tab in the MDI window.
        Vorschau_Form.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Function Überschrift() As String
        ' An empty title falls back to the window caption.
        Return If(TextDMSTitel.Text <> String.Empty, TextDMSTitel.Text, Me.Text)
    End Function

    Private Sub Seite_drucken_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemDMS_PicBox_Drucken.Click
        If Not Recht(81) OrElse PictureBoxDokument.Image Is Nothing Then Exit Sub
        Dim Report As New Drucken_DMS_Dokument
        ' The report gets its own copy of the bitmap, not the picture box's image, which later
        ' rotation or page changes can alter.
        Report.dokument = New Bitmap(PictureBoxDokument.Image)
        Report.DocumentHeaderText = Überschrift()
        Vorschau(Report)
    End Sub

    Private Sub Mappe_drucken_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        If Not Recht(81) OrElse Not Mappe_gewählt() Then Exit Sub
        Dim Report As New Drucken_DMS_Mappe
        ' The folder report receives only the folder ID.
        Report.ID_DMS = ID_DMS
        Report.DocumentHeaderText = Überschrift()
        Vorschau(Report)
    End Sub

#End Region

End Class
