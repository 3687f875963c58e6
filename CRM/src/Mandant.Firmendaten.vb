Imports System.IO

''' <summary>
''' Datei > Mandant verwalten: lädt die Firmendaten (Tabelle Mandant, Zeile 1) in die Felder und
''' speichert sie zurück, samt der Grafiken für Dokumentenkopf, -fuß und Boxenschild; dazu die
''' Auswahllisten Lieferarten, MwSt Sätze, Zahlarten und Einstreuarten. Mehrere Mandanten
''' (ComboBox_Mandant, Button_M_neu) gibt es nur mit dem Plugin 902 (MDI.Multimandant).
''' </summary>
Partial Public Class Mandant

    ''' <summary>Tabelle, ID-Spalte und Wertspalte der Auswahllisten in der Reihenfolge von ComboBox_Auswahl</summary>
    Private ReadOnly Auswahllisten(,) As String = {{"Rechnung_Lieferart", "ID_Lieferart", "Lieferart"},
        {"Rechnung_MWST", "ID_MWST", "MWST_Satz"}, {"Rechnung_Zahlart", "ID_Zahlart", "Zahlart"}, {"Boxen_Einstreuart", "ID", "Wert"}}

    ''' <summary>Die mit "Suchen" gewählten Grafiken je Spalte, gespeichert mit den Firmendaten</summary>
    Private ReadOnly Bilder As New Dictionary(Of String, Byte())

    ''' <summary>Spalte der Tabelle Mandant und ihr Feld (TextBox, NumericUpDown, CheckBox J/N, ComboBox)</summary>
    Private Function Felder() As Dictionary(Of String, Control)
        ' Each key is both the column LadeMandant reads and the column and parameter name
        ' ButÄndern writes, and the control's type picks the conversion. A key with no matching
        ' column makes reader(Key) throw, which aborts loading of every field after it.
        Return New Dictionary(Of String, Control) From {
            {"Firma", TextBox_Firma}, {"Name1", Text_Name1}, {"Name2", Text_Name2}, {"Strasse", Text_Strasse},
            {"PLZ", Text_PLZ}, {"Ort", Text_Ort}, {"Telefon", TextBox_Telefon}, {"Fax", TextBox_Fax},
            {"Handy", TextBox_Mobile}, {"Email", TextBox_Email}, {"Internet", TextBox_Internet},
            {"StNr", TextBox_Steuer_Nr}, {"UsID", TextBox_UsID}, {"Bank", TextBox_Bank}, {"BLZ", TextBox_BLZ},
            {"Konto", TextBox_Konto}, {"IBAN", TextBox_IBAN}, {"SWIFT", TextBox_SWIFT}, {"Absender", TextBox_Absender},
            {"RegNr", TextBox_RegNr}, {"HIT", TextBox_HIT}, {"Preis_RK", TextBox_Preis_Reitkarte},
            {"Preis_RS", TextBox_Preis_Reitstunde}, {"SK_Reitstunde", TextBox_SK_Reitstunde},
            {"SK_Ausbildung", TextBox_SK_Ausbildung}, {"Rech_Format", TextBox_Format_Rech},
            {"Email_Intervall", NumericUpDown_Email_Intervall}, {"Posten_Faellig", NumericUpDown_Posten_faellig},
            {"Skonto_Satz", NumericUpDown_Skonto_Satz}, {"Skonto_Tage", NumericUpDown_Skonto_Tage},
            {"Netto_Tage", NumericUpDown_Netto_Tage}, {"Onlineupdate", CheckBox_OnlineUpdate},
            {"BlankoHeader", CheckBox_Blanko_Print_Header}, {"BlankoFooter", CheckBox_Blanko_Print_Footer},
            {"MWST_RK", ComboBox_RK_MwSt}, {"MWST_RS", ComboBox_RS_MwSt},
            {"ID_Reit", ComboBox_Mandant_Reit}, {"ID_Aus", ComboBox_Mandant_Ausb}}
    End Function

    ''' <summary>
    ''' Copies the connection, command, reader and connection string of a new DBinterface into the
    ''' form's fields, which every query below reuses. It returns no value.
    ''' </summary>
    Public Function DBconnect()
        Dim DBaccess As New DBinterface
        conn = DBaccess.Connection_1
        cmd = DBaccess.Command_1
        reader = DBaccess.DataReader_1
        DatenbankString = DBaccess.Datenbankstring
    End Function

    Private Sub Mandant_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This must run before BindCombos and LadeMandant, which both use conn and cmd.
        DBconnect()
        ComboBox_Mandant.Visible = MDI.Multimandant
        Button_M_neu.Visible = MDI.Multimandant
        ' The lists must be bound before MandantWählen, which reads the ComboBox DataSource as a
        ' DataTable.
        BindCombos()
        ' ID_Mandant is the row that LadeMandant loads and that ButÄndern and the
        ' Einstellervertrag button update.
        ID_Mandant = "1"
        MandantWählen(ComboBox_Mandant, 1)
        LadeMandant()
        ' Changing the index raises SelectedIndexChanged, which loads the first list, Lieferarten,
        ' into DataGridView_Auswahl.
        ComboBox_Auswahl.SelectedIndex = 0
    End Sub

    ''' <summary>Liest eine Abfrage in eine Tabelle (jede Auswahl bekommt ihre eigene)</summary>
    Private Function Tabelle(ByVal SQL As String) As DataTable
        ' A new table per call matters for the three mandant lists. ComboBoxes bound to one shared
        ' DataTable share a position through the form's BindingContext, so choosing in one would
        ' move the others.
        Dim t As New DataTable
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            ' cmd is shared by every query, so parameters left from an earlier call are removed
            ' first.
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader()
            t.Load(reader)
            reader.Close()
        Catch ex As Exception
            ' On failure the message shows the SQL, and the table returned is empty or holds the
            ' rows read so far.
            MessageBox.Show(ex.Message, "Mandant: " & SQL, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closing in Finally keeps the connection closed even after an error, so the next
            ' conn.Open does not fail on an already open connection.
            conn.Close()
        End Try
        Return t
    End Function

    ''' <summary>Mandanten (Auswahl, Reitstunden, Ausbildung) und MwSt-Sätze</summary>
    Private Sub BindCombos()
        For Each Auswahl As ComboBox In {ComboBox_Mandant, ComboBox_Mandant_Reit, ComboBox_Mandant_Ausb}
            Auswahl.DisplayMember = "Firma"
            Auswahl.ValueMember = "ID_Mandant"
            Auswahl.DataSource = Tabelle("SELECT ID_Mandant, Firma FROM Mandant order by ID_Mandant;")
        Next
        For Each Auswahl As ComboBox In {ComboBox_RK_MwSt, ComboBox_RS_MwSt}
            Auswahl.DisplayMember = "MWST_Satz"
            ' No ValueMember is set, so only the displayed rate text counts. LadeMandant writes
            ' and ButÄndern reads it through Text.
            Auswahl.DataSource = Tabelle("SELECT MWST_Satz FROM Rechnung_MWST order by ID_MWST;")
        Next
    End Sub

    ''' <summary>Wählt in einer Mandantenauswahl den Mandanten mit der ID</summary>
    Private Sub MandantWählen(ByVal Auswahl As ComboBox, ByVal ID As Integer)
        Dim Liste As DataTable = Auswahl.DataSource
        ' Select returns the matching rows, and FirstOrDefault gives Nothing when none matches.
        ' Rows.IndexOf(Nothing) is -1, which clears the selection. With IDs 1, 2 and 5, ID 5 gives
        ' index 2, because the table is ordered by ID_Mandant and its row order is the ComboBox
        ' order.
        Auswahl.SelectedIndex = Liste.Rows.IndexOf(Liste.Select("ID_Mandant = " & ID).FirstOrDefault())
    End Sub

    Private Sub LadeMandant()
        ' Clearing prevents a graphic chosen while another mandant was shown from being saved into
        ' this one.
        Bilder.Clear()
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM Mandant where ID_Mandant = @ID_Mandant;"
            cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
            reader = cmd.ExecuteReader()
            ' With no matching row the fields keep the values shown before.
            If reader.Read() Then
                For Each Feld In Felder()
                    ' A NULL column gives DBNull, whose ToString is an empty string.
                    Dim Wert As String = reader(Feld.Key).ToString
                    If TypeOf Feld.Value Is NumericUpDown Then
                        Dim Zahl As NumericUpDown = Feld.Value
                        ' Val reads the leading number with '.' as decimal separator and yields 0
                        ' for empty text. Clamping to Minimum and Maximum keeps the Value setter
                        ' from throwing ArgumentOutOfRangeException on a stored value outside the
                        ' control's range.
                        Zahl.Value = Math.Min(Zahl.Maximum, Math.Max(Zahl.Minimum, CDec(Val(Wert))))
                    ElseIf TypeOf Feld.Value Is CheckBox Then
                        ' Only exactly "J" checks the box, and "j", "N" or empty leave it
                        ' unchecked.
                        CType(Feld.Value, CheckBox).Checked = (Wert = "J")
                    ElseIf Feld.Value Is ComboBox_Mandant_Reit Or Feld.Value Is ComboBox_Mandant_Ausb Then
                        ' An empty column gives 0, which matches no mandant, so the selection is
                        ' cleared.
                        MandantWählen(Feld.Value, CInt(Val(Wert)))
                    Else
                        Feld.Value.Text = Wert
                    End If
                Next
                For Each Bild In New Dictionary(Of String, PictureBox) From {
                        {"Bild_Header", PictureBox_header}, {"Bild_Footer", PictureBox_footer}, {"Bild_Boxenschild", PictureBox_Boxenschild}}
                    If TypeOf reader(Bild.Key) Is Byte() Then
                        ' The MemoryStream is left open on purpose, since an Image from FromStream
                        ' needs its stream for as long as the image lives.
                        Bild.Value.Image = Image.FromStream(New MemoryStream(CType(reader(Bild.Key), Byte())))
                    Else
                        ' Columns that are NULL come back as DBNull rather than Byte(), so the
                        ' blank resource is shown.
                        Bild.Value.Image = My.Resources.blank
                    End If
                Next
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mandant: Firmendaten laden", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Parameters are cleared here as well, so they are gone even when the query failed.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    ''' <summary>Speichert alle Felder und die neu gewählten Grafiken in die Zeile des Mandanten</summary>
    Private Sub ButÄndern_Click(sender As Object, e As EventArgs) Handles ButÄndern.Click
        ' The keys become the SET columns and the parameter names of the update built below.
        Dim Werte As New Dictionary(Of String, Object)
        For Each Feld In Felder()
            If TypeOf Feld.Value Is NumericUpDown Then
                ' CStr uses the current culture, so 2.5 becomes "2,5" on a German system.
                Werte(Feld.Key) = CStr(CType(Feld.Value, NumericUpDown).Value)
            ElseIf TypeOf Feld.Value Is CheckBox Then
                ' "J" and "N" are the pair LadeMandant reads back.
                Werte(Feld.Key) = If(CType(Feld.Value, CheckBox).Checked, "J", "N")
            ElseIf Feld.Value Is ComboBox_Mandant_Reit Or Feld.Value Is ComboBox_Mandant_Ausb Then
                ' When no mandant is selected, SelectedValue is Nothing and 1 is stored.
                Werte(Feld.Key) = If(CType(Feld.Value, ComboBox).SelectedValue, 1)
            Else
                Werte(Feld.Key) = Feld.Value.Text
            End If
        Next
        ' Only graphics chosen since the last LadeMandant are written. The other graphic columns
        ' are not in the SET list and keep their stored bytes.
        For Each Bild In Bilder
            Werte(Bild.Key) = Bild.Value
        Next
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            ' For the keys Firma and Name1 this gives "update Mandant set Firma = @Firma, Name1 =
            ' @Name1 where ID_Mandant = @ID_Mandant;". Column names come only from Felder and the
            ' three Bild keys.
            cmd.CommandText = "update Mandant set " & String.Join(", ", Werte.Keys.Select(Function(s) s & " = @" & s)) & " where ID_Mandant = @ID_Mandant;"
            For Each Wert In Werte
                cmd.Parameters.AddWithValue("@" & Wert.Key, Wert.Value)
            Next
            cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
            cmd.ExecuteNonQuery()
            ' The message appears once ExecuteNonQuery returns, even if no row had that ID.
            MessageBox.Show("Die Firmendaten wurden gespeichert.", "Mandant", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mandant: Firmendaten speichern", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Butt_Schließen_Click(sender As Object, e As EventArgs) Handles Butt_Schließen.Click
        Me.Close()
    End Sub

    ''' <summary>Mehrere Mandanten: die Auswahl lädt den gewählten Mandanten</summary>
    Private Sub ComboBox_Mandant_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Mandant.SelectionChangeCommitted
        ' ValueMember makes SelectedValue the ID_Mandant. Unsaved edits and chosen graphics of the
        ' shown mandant are dropped by the reload.
        ID_Mandant = CStr(ComboBox_Mandant.SelectedValue)
        LadeMandant()
    End Sub

    ''' <summary>Mehrere Mandanten: legt einen neuen Mandanten an und lädt ihn</summary>
    Private Sub Button_M_neu_Click(sender As Object, e As EventArgs) Handles Button_M_neu.Click
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into Mandant (Firma) values (@Firma);"
            cmd.Parameters.AddWithValue("@Firma", "Neuer Mandant")
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The largest ID in the table is taken as the new mandant's ID.
            cmd.CommandText = "SELECT max(ID_Mandant) FROM Mandant;"
            ID_Mandant = CStr(cmd.ExecuteScalar())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mandant: Neuer Mandant", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try
        ' Rebinding makes the new row appear in all three mandant lists before it is selected.
        BindCombos()
        ' If the insert failed, ID_Mandant still holds the previous mandant, which is then
        ' selected and reloaded.
        MandantWählen(ComboBox_Mandant, CInt(ID_Mandant))
        LadeMandant()
    End Sub

#Region "Grafiken"

    ''' <summary>Wählt eine Grafik, zeigt sie und merkt ihren Inhalt für das Speichern</summary>
    Private Sub BildWählen(ByVal Spalte As String, ByVal Pfad As TextBox, ByVal Vorschau As PictureBox)
        Using Auswahl As New OpenFileDialog With {.Filter = "Grafiken|*.jpg;*.jpeg;*.png;*.bmp;*.gif|Alle Dateien|*.*"}
            If Auswahl.ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                ' Reading the whole file gives the exact bytes to store and keeps the preview
                ' stream from locking the file.
                Dim Inhalt As Byte() = File.ReadAllBytes(Auswahl.FileName)
                ' A file that is not an image throws here, so Bilder and the path box stay
                ' unchanged.
                Vorschau.Image = Image.FromStream(New MemoryStream(Inhalt))
                ' Keyed by column, so choosing again replaces the earlier choice. Nothing is
                ' written until ButÄndern.
                Bilder(Spalte) = Inhalt
                Pfad.Text = Auswahl.FileName
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Mandant: Grafik", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    Private Sub Button_Dokument_Header_Click(sender As Object, e As EventArgs) Handles Button_Dokument_Header.Click
        ' The column name must match the key LadeMandant reads and the column ButÄndern writes.
        BildWählen("Bild_Header", TextBox_Dokument_Header, PictureBox_header)
    End Sub

    Private Sub Button_Dokument_Footer_Click(sender As Object, e As EventArgs) Handles Button_Dokument_Footer.Click
        BildWählen("Bild_Footer", TextBox_Dokument_Footer, PictureBox_footer)
    End Sub

    Private Sub Button_Boxenschild_Click(sender As Object, e As EventArgs) Handles Button_Boxenschild.Click
        BildWählen("Bild_Boxenschild", TextBox_Boxenschild, PictureBox_Boxenschild)
    End Sub

#End Region

#Region "Textvorlagen"

    ''' <summary>
    ''' Der Einstellervertrag (Spalte einstellervertrag), den Pferdekarte und Pferdeliste mit den Daten
    ''' des Pferdes drucken: Platzhalter wie [Pferdename] füllt TextParser, Angaben wie [H1]…# und [END]
    ''' setzt Drucken_Textvorlage_Standard.
    ''' </summary>
    Private Sub Button_Textvorlage_Einstellervertrag_Click(sender As Object, e As EventArgs) Handles Button_Textvorlage_Einstellervertrag.Click
        ' InputBox returns an empty string on Cancel, so Cancel and cleared text both leave the
        ' stored template unchanged.
        Dim Vorlage As String = InputBox("Text des Einstellervertrags:", "Einstellervertrag", MDI.Einstellervertrag)
        If Vorlage = String.Empty Then Exit Sub
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "update Mandant set einstellervertrag = @einstellervertrag where ID_Mandant = @ID_Mandant;"
            cmd.Parameters.AddWithValue("@einstellervertrag", Vorlage)
            cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
            cmd.ExecuteNonQuery()
            ' The copy in MDI changes only after the update succeeded, so it matches the database.
            MDI.Einstellervertrag = Vorlage
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mandant: Einstellervertrag", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

#End Region

#Region "Auswahllisten"

    Private Sub ComboBox_Auswahl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Auswahl.SelectedIndexChanged
        LadeAuswahl()
    End Sub

    ''' <summary>Zeigt die gewählte Liste: Spalte 0 die (verborgene) ID, Spalte 1 den Wert</summary>
    Private Sub LadeAuswahl()
        ' With no list chosen the index is -1, and Auswahllisten(-1, …) would throw.
        If ComboBox_Auswahl.SelectedIndex < 0 Then Exit Sub
        Dim i As Integer = ComboBox_Auswahl.SelectedIndex
        ' For index 1 this gives "SELECT ID_MWST, MWST_Satz FROM Rechnung_MWST order by ID_MWST;".
        ' Table and column names come only from the fixed array.
        Dim Liste As DataTable = Tabelle("SELECT " & Auswahllisten(i, 1) & ", " & Auswahllisten(i, 2) & " FROM " & Auswahllisten(i, 0) & " order by " & Auswahllisten(i, 1) & ";")
        With DataGridView_Auswahl
            ' Turning off the new-row line keeps the grid to database rows, so CurrentRow always
            ' holds an ID in cell 0.
            .AllowUserToAddRows = False
            .Rows.Clear()
            ' Column 0 holds the hidden ID that Umbenennen and Löschen pass as @ID.
            .ColumnCount = 2
            .Columns(0).Visible = False
            .Columns(1).HeaderText = ComboBox_Auswahl.Text
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            For Each Zeile As DataRow In Liste.Rows
                .Rows.Add(Zeile(0), Zeile(1))
            Next
        End With
    End Sub

    ''' <summary>Führt einen Befehl der gewählten Liste mit @Wert und @ID aus und lädt sie neu</summary>
    Private Sub AuswahlÄndern(ByVal SQL As String, ByVal Wert As String, ByVal ID As Object)
        ' The index read here must be the list shown in the grid, since the row ID came from that
        ' list.
        Dim i As Integer = ComboBox_Auswahl.SelectedIndex
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            ' {0} is the table, {1} the ID column and {2} the value column. For Zahlart the rename
            ' gives "update Rechnung_Zahlart set Zahlart = @Wert where ID_Zahlart = @ID;".
            cmd.CommandText = String.Format(SQL, Auswahllisten(i, 0), Auswahllisten(i, 1), Auswahllisten(i, 2))
            cmd.Parameters.AddWithValue("@Wert", Wert)
            ' Both parameters are always added, and insert uses only @Wert while delete uses only
            ' @ID.
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mandant: " & ComboBox_Auswahl.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The list is reloaded even after an error, so the grid shows what the table holds.
        LadeAuswahl()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        If ComboBox_Auswahl.SelectedIndex < 0 Then Exit Sub
        Dim Wert As String = InputBox("Neuer Eintrag:", ComboBox_Auswahl.Text).Trim()
        ' The 0 passed as ID is not used by the insert text, so the new row's ID comes from the
        ' database.
        If Wert <> String.Empty Then AuswahlÄndern("insert into {0} ({2}) values (@Wert);", Wert, 0)
    End Sub

    Private Sub UmbenennenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UmbenennenToolStripMenuItem.Click
        If DataGridView_Auswahl.CurrentRow Is Nothing Then Exit Sub
        ' The dialog starts with the current value, and Cancel or blank text leaves the entry
        ' unchanged.
        Dim Wert As String = InputBox("Eintrag umbenennen:", ComboBox_Auswahl.Text, DataGridView_Auswahl.CurrentRow.Cells(1).Value.ToString).Trim()
        If Wert <> String.Empty Then AuswahlÄndern("update {0} set {2} = @Wert where {1} = @ID;", Wert, DataGridView_Auswahl.CurrentRow.Cells(0).Value)
    End Sub

    Private Sub LöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LöschenToolStripMenuItem.Click
        If DataGridView_Auswahl.CurrentRow Is Nothing Then Exit Sub
        If MessageBox.Show("Eintrag """ & DataGridView_Auswahl.CurrentRow.Cells(1).Value.ToString & """ wirklich löschen?", ComboBox_Auswahl.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Delete uses only @ID, so an empty value is passed.
            AuswahlÄndern("delete from {0} where {1} = @ID;", String.Empty, DataGridView_Auswahl.CurrentRow.Cells(0).Value)
        End If
    End Sub

#End Region

End Class
