Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Laden der Kontaktkarte, Personen, Pferde, Filter und Summe der Posten, Anteile der Besitzergemeinschaft und
''' die Handler der Reiter, die in Kontakt.Kontaktdetails/.Personendetails/.Memos/.Werkzeugleiste.vb fehlen.
''' </summary>
Partial Public Class Kontakt
    Inherits Kontakt_Basis

    ''' <summary>
    ''' Fills the payment types first, then presets the post filters. Kurzwahl index 4 means no date
    ''' filter.
    ''' </summary>
    Private Sub Kontakt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zahlarten in der Reihenfolge ihrer ID: SB2 speichert den Index (wie Rechnung_Beleg ihn liest)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Zahlart FROM Rechnung_Zahlart order by ID_Zahlart;"
            reader = cmd.ExecuteReader
            ' The list is cleared before filling, so a second load does not duplicate entries.
            ComboBox_Zahlart.Items.Clear()
            While reader.Read
                ComboBox_Zahlart.Items.Add(reader("Zahlart"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Zahlarten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Setting these indices raises their SelectedIndexChanged handlers, which lead to
        ' Posten_Filter_geändert. That handler loads nothing while ID_Kontakt still equals
        ' Nothing.
        Comboox_Auswahl.SelectedIndex = 0
        ComboBox_Kurzwahl.SelectedIndex = 4
        ' The calendar-year range takes effect only once Kurzwahl picks day, week, month or year,
        ' since index 4 skips the date filter.
        DateTimePicker_Von.Value = New Date(Date.Today.Year, 1, 1)
        DateTimePicker_Bis.Value = New Date(Date.Today.Year, 12, 31)
    End Sub

    ''' <summary>
    ''' Callers set the contact this way before KontaktDetails loads the card.
    ''' </summary>
    Public Sub id(ByVal ID_Kontakt1 As Integer)
        ID_Kontakt = ID_Kontakt1
    End Sub

    ''' <summary>
    ''' Lädt die Karte für ID_Kontakt: ein Kontakt (Status 1) mit allen Reitern, sonst eine Person. Die Reiter sind
    ''' gesperrt, bis ein Kontakt geladen ist.
    ''' </summary>
    Public Overridable Sub KontaktDetails()
        TabControl1.Enabled = True
        TabControl2.Enabled = True
        Dim Info As New KontaktInfo
        ' Status 1 marks a main contact; every other status takes the person path.
        If Info.Get_Kontakt_Status(ID_Kontakt) = 1 Then
            LoadKontaktDetails()
        Else
            ' LoadPersonenDetails lädt Posten und Pferde nicht; sonst blieben die des vorigen Kontakts stehen
            LoadPersonenDetails()
            ' This is the class's own KontaktePosten override, so a person's posts also pass
            ' through the filters and the total.
            KontaktePosten()
            LadeKontakt_Pferde(ID_Kontakt)
        End If
        ' Anteile und Rabatt nach der Besitzergemeinschaft, auch wenn CheckBoxBG sich beim Laden nicht ändert
        CheckBoxBG_CheckedChanged(CheckBoxBG, EventArgs.Empty)
        ' Eine Person kann ihre offenen Posten auf ihren Hauptkontakt umbuchen
        Button_Posten_Umbuchen.Visible = ID_Kontakt <> Kontakt_ID
        ' Val maps a non-numeric Kontakt_ID to 0, and the name lookup then runs for ID 0.
        Button_Posten_Umbuchen.Text = "Auf " & Info.Get_Kontakt_Namen(CInt(Val(Kontakt_ID))) & " umbuchen"
    End Sub

    ''' <summary>
    ''' Die Personen eines Kontakts (Kontakt_ID, Status 0) mit ihrem Anteil; Label10 zeigt die Summe der Anteile.
    ''' </summary>
    Public Sub LadePersonenListe(ByVal Kontakt_ID As String)
        ' The columns are rebuilt on every call, so the grid can be reused when another contact is
        ' loaded.
        DataPersonen.Rows.Clear()
        DataPersonen.ColumnCount = 6
        With DataPersonen
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(2).Name = "Telefon"
            .Columns(3).Name = "Handy"
            .Columns(4).Name = "Email"
            .Columns(5).Name = "Anteil %"
            .Columns(0).Visible = False
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The parameter Kontakt_ID hides the class field, so the query uses the value passed
            ' in. SB8 holds each person's share in percent.
            cmd.CommandText = "SELECT ID_Kontakt,Namen,Telefon,Handy,Email,SB8 FROM Kontakt WHERE Kontakt_ID = @Kontakt_ID and Status ='0' order by Namen;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Kontakt_ID", Kontakt_ID)
            reader = cmd.ExecuteReader
            While reader.Read
                DataPersonen.Rows.Add(reader("ID_Kontakt"), reader("Namen"), reader("Telefon"), reader("Handy"), reader("Email"), reader("SB8"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LadePersonenListe", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The parameters are also cleared in Finally, so the shared command carries none into
            ' the next query, even after an error.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The total is computed by KontaktInfo from the database, not summed from the grid rows.
        Label10.Text = New KontaktInfo().Get_Personen_Anteile(CInt(Val(Kontakt_ID))) & " %"
        DataPersonen.ClearSelection()
    End Sub

    ''' <summary>
    ''' Die Pferde des Kontakts: Kontakt-Zeilen mit Status 2, deren Besitzer (Spalte Handy) er ist.
    ''' </summary>
    Public Sub LadeKontakt_Pferde(ByVal ID_Kontakt As String)
        DataGridView_Pferd.Rows.Clear()
        DataGridView_Pferd.ColumnCount = 3
        With DataGridView_Pferd
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Pferd"
            .Columns(2).Name = "Geschlecht"
            .Columns(0).Visible = False
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Horses are Kontakt rows with Status 2. Their Handy column holds the owner's ID, and
            ' Strasse holds a sex code that GetPferdeGeschlechtString turns into text.
            cmd.CommandText = "SELECT ID_Kontakt,Namen,Strasse FROM Kontakt WHERE Status ='2' and Handy = @Besitzer order by Namen;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Besitzer", ID_Kontakt)
            reader = cmd.ExecuteReader
            While reader.Read
                DataGridView_Pferd.Rows.Add(reader("ID_Kontakt"), reader("Namen"), GetPferdeGeschlechtString(reader("Strasse")))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LadeKontakt_Pferde", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridView_Pferd.ClearSelection()
    End Sub

    ''' <summary>
    ''' Der Kategorienbaum der Kontaktliste: "Alle Kontakte" (0) mit den festen Gruppen und den Kategorien.
    ''' </summary>
    Public Sub LadeKategorieBaum()
        TreeViewKontakte.Nodes.Clear()
        Dim Alle As TreeNode = TreeViewKontakte.Nodes.Add("Alle Kontakte")
        ' The tags drive TreeViewKontakte_AfterSelect: 0 lists all contacts, the negative values
        ' select the fixed groups, and category nodes carry their own ID.
        Alle.Tag = 0
        Alle.Nodes.Add("Einsteller").Tag = -3
        Alle.Nodes.Add("Reitschüler").Tag = -4
        Alle.Nodes.Add("Besitzergemeinschaften").Tag = -5
        Alle.Nodes.Add("Ressourcen").Tag = -1
        ' Die an Kontakt_Kat gebundene Kategorienauswahl enthält die Kategorien und "Archiv" (-2)
        For Each Kategorie As DataRowView In ComboBox_Kontakt_Kategorie.Items
            ' Every item must be a DataRowView, so the combo has to be data-bound before this
            ' runs. ImageIndex 1 sets category nodes apart from the fixed groups.
            Dim Knoten As TreeNode = Alle.Nodes.Add(CStr(Kategorie("Wert")))
            Knoten.Tag = Kategorie("ID")
            Knoten.ImageIndex = 1
            Knoten.SelectedImageIndex = 1
        Next
        Alle.Expand()
    End Sub

    Private Sub TreeViewKontakte_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewKontakte.AfterSelect
        ' CInt needs a numeric Tag on every node, and LadeKategorieBaum sets one on each node it
        ' adds.
        Kontaktkategorie = CInt(e.Node.Tag)
        LadeKontaktListe(Kontaktkategorie)
    End Sub

    Protected Overrides Function Nur_offene_Posten() As Boolean
        Return CheckBox_nur_offene_Posten.Checked
    End Function

    ''' <summary>
    ''' Die Posten (Kontakt_Basis) nach Einnahmen/Ausgaben (Comboox_Auswahl) und, außer bei Kurzwahl "Alle", nach dem
    ''' Zeitraum Von–Bis gefiltert. Label_Gesamt zeigt Einnahmen minus Ausgaben ohne stornierte Posten.
    ''' </summary>
    Public Overrides Function KontaktePosten()
        ' The base class fills DataGridView_Postenliste; the loop below then filters and sums
        ' those rows.
        MyBase.KontaktePosten()
        ' Only Kurzwahl 0 to 3 (day, week, month, year) filter by date. Index 4 ("Alle") or no
        ' selection keeps every date.
        Dim Zeitraum As Boolean = ComboBox_Kurzwahl.SelectedIndex >= 0 And ComboBox_Kurzwahl.SelectedIndex < 4
        Dim Gesamt As Double = 0
        ' The loop runs backwards so that RemoveAt does not shift the rows still to be visited.
        For i As Integer = DataGridView_Postenliste.Rows.Count - 1 To 0 Step -1
            Dim Zeile As DataGridViewRow = DataGridView_Postenliste.Rows(i)
            Dim Art As String = CStr(Zeile.Cells(2).Value)
            Dim Datum As Date
            ' A date cell that does not parse leaves the row counted as inside the range.
            Dim Ausserhalb As Boolean = Zeitraum AndAlso Date.TryParse(CStr(Zeile.Cells(1).Value), Datum) AndAlso
                (Datum < DateTimePicker_Von.Value.Date Or Datum > DateTimePicker_Bis.Value.Date)
            ' Auswahl 1 keeps only Buchungsart 0 (income), and Auswahl 2 keeps only Buchungsart 1
            ' (expense).
            If Ausserhalb Or (Comboox_Auswahl.SelectedIndex = 1 And Art <> GetBuchungsartString(0)) Or (Comboox_Auswahl.SelectedIndex = 2 And Art <> GetBuchungsartString(1)) Then
                DataGridView_Postenliste.Rows.RemoveAt(i)
            ElseIf CStr(Zeile.Cells(4).Value) <> GetPostenStatusString(2) Then
                ' The amount cell holds text such as "100,00 €", which CDbl parses with the
                ' current culture once the euro sign is stripped. For example, an income of 100,
                ' an expense of 30 and a cancelled income of 50 give a total of 70.
                Dim Betrag As Double = CDbl(Trim(Replace(CStr(Zeile.Cells(7).Value), "€", "")))
                If Art = GetBuchungsartString(1) Then Gesamt -= Betrag Else Gesamt += Betrag
            End If
        Next
        ' The format adds group separators and two decimals, so 1234.5 shows as 1.234,50 under a
        ' German culture.
        Label_Gesamt.Text = Gesamt.ToString("#,##0.00")
        ' The count is taken after filtering, so it matches the rows left in the grid.
        TabPage_Posten.Text = "Posten (" & DataGridView_Postenliste.Rows.Count & ")"
    End Function

    ''' <summary>
    ''' Setzt Von–Bis auf den Tag, die Woche (Montag–Sonntag), den Monat oder das Jahr der Kurzwahl um Bezug, um
    ''' Schritt solche Zeiträume verschoben ("Alle" lässt die Daten), und lädt die Posten neu.
    ''' </summary>
    Private Sub Zeitraum_setzen(ByVal Bezug As Date, ByVal Schritt As Integer)
        ' Bis starts as the picker's value, so the Else case leaves both dates as they are.
        Dim Von As Date = Bezug.Date
        Dim Bis As Date = DateTimePicker_Bis.Value
        Select Case ComboBox_Kurzwahl.SelectedIndex
            Case 0 : Von = Von.AddDays(Schritt) : Bis = Von
            ' The start moves back Wochentagindex(DayOfWeek) minus one days to the first day of
            ' the week, then seven days per step. Bis is six days later.
            Case 1 : Von = Von.AddDays(1 - Wochentagindex(Von.DayOfWeek) + 7 * Schritt) : Bis = Von.AddDays(6)
            ' For example, Bezug 15 February with Schritt 1 gives 1 March to 31 March, because the
            ' end is one month after the start, minus one day.
            Case 2 : Von = New Date(Von.Year, Von.Month, 1).AddMonths(Schritt) : Bis = Von.AddMonths(1).AddDays(-1)
            ' Only the year of Bezug counts: Schritt -1 from any day of a year gives 1 January to
            ' 31 December of the previous year.
            Case 3 : Von = New Date(Von.Year + Schritt, 1, 1) : Bis = Von.AddYears(1).AddDays(-1)
            Case Else : Von = DateTimePicker_Von.Value
        End Select
        DateTimePicker_Von.Value = Von
        DateTimePicker_Bis.Value = Bis
        ' The posts for the new range are reloaded through the shared filter handler.
        Posten_Filter_geändert(Nothing, Nothing)
    End Sub

    Private Sub ComboBox_Kurzwahl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Kurzwahl.SelectedIndexChanged
        ' Picking a period jumps to the one that contains today.
        Zeitraum_setzen(Date.Today, 0)
    End Sub

    Private Sub Button_vor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_vor.Click
        ' Each step is taken from the current start date, so repeated clicks walk period by
        ' period. In month mode, 1 March goes to 1 April to 30 April.
        Zeitraum_setzen(DateTimePicker_Von.Value, 1)
    End Sub

    Private Sub Button_zurück_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_zurück.Click
        Zeitraum_setzen(DateTimePicker_Von.Value, -1)
    End Sub

    Private Sub Posten_Filter_geändert(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_nur_offene_Posten.CheckedChanged, Comboox_Auswahl.SelectedIndexChanged, Button_Bestand_Aktualisieren.Click
        ' This handler is shared by three controls. Nothing loads before a contact ID is set, for
        ' example during Kontakt_Load.
        If ID_Kontakt <> Nothing Then KontaktePosten()
    End Sub

    Private Sub PostenBezahlenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PostenBezahlenToolStripMenuItem.Click
        Posten_Status_setzen(68, "1")
    End Sub

    Private Sub PostenStornierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PostenStornierenToolStripMenuItem.Click
        ' Only cancelling asks for confirmation; paying runs at once.
        If MsgBox("Wollen Sie den ausgewählten Posten wirklich stornieren?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Posten_Status_setzen(67, "2")
    End Sub

    ''' <summary>
    ''' Setzt den markierten Posten, wenn er offen ist (Status 0), auf bezahlt (1) oder storniert (2) mit dem Datum von
    ''' heute, wenn das Recht (68 Zahlung buchen, 67 Posten stornieren) nicht "N" ist.
    ''' </summary>
    Private Sub Posten_Status_setzen(ByVal Recht As Integer, ByVal Status As String)
        If MDI.RechteString(Recht) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DataGridView_Postenliste.CurrentRow Is Nothing Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The Status = '0' condition leaves paid or cancelled posts untouched, and no message
            ' appears in that case.
            cmd.CommandText = "update Posten set Status = @Status, Bezahldatum = @Bezahldatum, BezahldatumUNIX = @BezahldatumUNIX, EquusUser = @EquusUser, Last_Change = @Last_Change where ID_Posten = @ID_Posten and Status = '0';"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Status", Status)
            ' The paid date is written both as text and as the timestamp that the cash book
            ' filters on. Cancelling writes both as well.
            cmd.Parameters.AddWithValue("@Bezahldatum", Date.Today.ToShortDateString)
            cmd.Parameters.AddWithValue("@BezahldatumUNIX", CStr(GetTimestamp(Date.Today)))
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID)
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            ' Cell 0 of the post grid holds ID_Posten.
            cmd.Parameters.AddWithValue("@ID_Posten", CStr(DataGridView_Postenliste.CurrentRow.Cells(0).Value))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Posten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The reload also runs after an error, so the grid shows the current database state.
        KontaktePosten()
    End Sub

    Private Sub ToolStripButton_NeuerPosten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_NeuerPosten.Click
        If MDI.RechteString(66) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim NeuerPosten As New Posten_neu
        NeuerPosten.DBconnect()
        NeuerPosten.BindCombo_MWST()
        NeuerPosten.BindCombo_Kontakte()
        ' The dialog is preset for this contact with the first booking type and the first due
        ' option. ShowDialog is modal, so the reload below sees the new post.
        NeuerPosten.ComboBox_Kontakt.SelectedValue = CInt(ID_Kontakt)
        NeuerPosten.ComboBox_Buchungsart.SelectedIndex = 0
        NeuerPosten.ComboBox_Fälligkeit.SelectedIndex = 0
        NeuerPosten.ShowDialog()
        KontaktePosten()
    End Sub

    ''' <summary>
    ''' Neue Rechnung an diesen Kontakt mit allen seinen offenen Posten.
    ''' </summary>
    Private Sub ToolStripButton_AllePostenBerechnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_AllePostenBerechnen.Click
        Dim Beleg As New Rechnung_Beleg
        ' A new invoice is started first. Show_Kontakt_Data and Alle_Posten_Rechnung_zuweisen are
        ' called only after both contact IDs are set.
        Beleg.NeueRechnung()
        Beleg.ID_Kontakt = ID_Kontakt
        Beleg.Kontakt_ID = Kontakt_ID
        Beleg.Show_Kontakt_Data()
        Beleg.Alle_Posten_Rechnung_zuweisen()
        Beleg.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub CheckBoxBG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxBG.CheckedChanged
        ' Eine Besitzergemeinschaft bekommt keinen Rabatt; nur der Kontakt selbst verteilt die Anteile
        TextBox_Anteil.Visible = CheckBoxBG.Checked
        TextBox_Rabatt.Enabled = Not CheckBoxBG.Checked
        ' The share button and the total label need both the community check box and
        ' KontaktStatusFlag.
        Button_Anteile_berechnen.Visible = CheckBoxBG.Checked And KontaktStatusFlag
        Label10.Visible = CheckBoxBG.Checked And KontaktStatusFlag
    End Sub

    ''' <summary>
    ''' Teilt die Besitzergemeinschaft zu gleichen Anteilen (SB8, Prozent) auf ihre Personen auf; die letzte Person
    ''' bekommt den Rest, so dass die Anteile zusammen 100 ergeben.
    ''' </summary>
    Private Sub Button_Anteile_berechnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Anteile_berechnen.Click
        If MDI.RechteString(19) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Personen holds the IDs of this contact's persons; if there are none, there is nothing to
        ' split.
        Dim Personen() As String = New KontaktInfo().Get_Personen_IDs(CInt(ID_Kontakt))
        If Personen.Length = 0 Then Exit Sub
        ' With three persons, Anteil is 33.33. The first two get 33.33 and the last gets Round(100
        ' - 66.66, 2) = 33.34, for a total of 100.
        Dim Anteil As Double = Math.Round(100 / Personen.Length, 2)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' One open connection and one command serve every update. An error stops the loop, and
            ' the shares written before it stay written.
            cmd.CommandText = "update Kontakt set SB8 = @SB8 where ID_Kontakt = @ID_Kontakt;"
            For i As Integer = 0 To Personen.Length - 1
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@SB8", CStr(If(i = Personen.Length - 1, Math.Round(100 - Anteil * i, 2), Anteil)))
                cmd.Parameters.AddWithValue("@ID_Kontakt", Personen(i))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Anteile berechnen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' This reloads the persons grid and, through it, the share total in Label10.
        LadePersonenListe(ID_Kontakt)
    End Sub

    ''' <summary>
    ''' Ein leerer Ort wird aus einem Kontakt mit derselben PLZ übernommen.
    ''' </summary>
    Private Sub TextPLZ_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPLZ.TextChanged
        ' Once TextOrt has text, further PLZ edits leave it alone. An empty lookup result keeps it
        ' empty, so later keystrokes try again.
        If TextOrt.Text = String.Empty AndAlso TextPLZ.Text <> String.Empty Then TextOrt.Text = New KontaktInfo().Get_Ort_zur_PLZ(TextPLZ.Text)
    End Sub

    Private Sub DataGridView3_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        ' Right 21 guards both opening and deleting memos.
        If MDI.RechteString(21) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DataGridView3.CurrentRow Is Nothing Then Exit Sub
        Dim Memo As New Memos
        Memo.ID_Kontakt = ID_Kontakt
        Memo.Kontakt_ID = Kontakt_ID
        ' Cell 0 holds ID_Memo. The modal dialog closes before LoadMemo refreshes the list with
        ' the current Memoauswahl.
        Memo.ID_Memo = CStr(DataGridView3.CurrentRow.Cells(0).Value)
        Memo.ShowDialog()
        LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
    End Sub

    Private Sub LöschenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LöschenToolStripMenuItem1.Click
        If MDI.RechteString(21) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DataGridView3.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Wollen Sie das ausgewählte Memo wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "delete from Memo where ID_Memo = @ID_Memo;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Memo", CStr(DataGridView3.CurrentRow.Cells(0).Value))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Memo löschen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
    End Sub

    Private Sub DataGridView_Pferd_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Pferd.CellContentDoubleClick
        If DataGridView_Pferd.CurrentRow Is Nothing Then Exit Sub
        Dim Pferd As New Pferde
        ' Cell 0 holds the horse's ID_Kontakt and cell 1 its name, which becomes the tab text of
        ' the docked, non-modal horse form.
        Pferd.id(CStr(DataGridView_Pferd.CurrentRow.Cells(0).Value))
        Pferd.TabText = CStr(DataGridView_Pferd.CurrentRow.Cells(1).Value)
        Pferd.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
