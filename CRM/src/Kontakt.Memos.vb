' Handles the memo tab and the save and dial actions of the contact form. LoadMemo reads memos
' through the shared conn, cmd and reader fields into DataGridView3 and writes their count into
' the tab caption. ClearMemo instead binds the grid to a DataSet, and the radio button handler
' falls back to it when loading throws. Saving either inserts a business contact and then, in a
' second statement, sets its Kontakt_ID to its own new ID, or inserts a person whose Kontakt_ID is
' the current contact's ID_Kontakt. Dialling writes the number into the main window's toolbar and
' clicks its button, and only while the phone is idle.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SA_Tools

Partial Public Class Kontakt
    Inherits Kontakt_Basis



    ''' <summary>
    ''' Builds the grid by hand instead of binding it: three fixed columns with the ID hidden, then
    ''' one row per memo, newest UNIXTime first. Database errors inside the Try are shown in a
    ''' message box and not rethrown, so a caller's Catch only sees exceptions from the grid setup
    ''' before the Try.
    ''' </summary>
    Public Function LoadMemo(idKontakt As Integer, kontaktId As Integer, auswahl As Integer)

        Dim strSQL As String
        ' Example: auswahl 1, idKontakt 12 and kontaktId 7 give WHERE ID_Kontakt = 12 or
        ' Kontakt_ID = 7. Any other auswahl, including 0 from ChooseMemo when neither radio button
        ' is checked, drops the Kontakt_ID condition.
        If auswahl = 1 Then strSQL = "SELECT  * FROM Memo where ID_Kontakt = " & idKontakt & " or Kontakt_ID = " & kontaktId & " order by UNIXTime desc;" Else strSQL = "SELECT  * FROM Memo where ID_Kontakt = " & idKontakt & " order by UNIXTime desc;"

        ' ClearMemo may have bound the grid to a DataSet, whose rows cannot be cleared.
        DataGridView3.DataSource = Nothing
        DataGridView3.Rows.Clear()
        ' The Columns(0) to Columns(2) settings below rely on exactly these three unbound columns
        ' existing.
        DataGridView3.ColumnCount = 3 'Spalten der Tabelle
        With DataGridView3
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = 0

            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Memotext"

            ' Column 0 still receives ID_Memo for every row but is not shown; Visible = 0 converts
            ' to False.
            .Columns(0).Visible = 0
            .Columns(1).Width = 90
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            ' Sorting is off on all three columns, so the rows keep the UNIXTime order of the
            ' query and the alternating colours set per index below stay in step with them.
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        'Anzahl Zeilen im Grid, Anzahl
        Dim x As Integer = 0
        ' i starts at 1 and grows with x for every row, so it ends one above the row count and is
        ' reduced by one after the Try before it is shown.
        Dim i As Integer = 1
        Try

            ' conn, cmd and reader are shared with ClearMemo and the save handler; each use sets
            ' the connection string, opens conn and closes it in Finally, so every call leaves it
            ' closed for the next.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = strSQL
            reader = cmd.ExecuteReader
            Dim dovalues As Boolean

            ' HasRows only guards the loop. On an empty result the grid stays empty, i stays 1 and
            ' the caption becomes Memo (0).
            dovalues = reader.HasRows
            With DataGridView3.Rows

                If dovalues = True Then

                    Do While reader.Read = True

                        'HintergrundfarbZeile, Mod 2=0 = jede 2. Zeile
                        .Add(reader("ID_Memo"), reader("Datum"), reader("Memotext"))
                        ' x is the index of the row just added, because the grid was emptied above
                        ' and rows are only appended. Even indices get light grey 245,245,245 and
                        ' odd ones white, e.g. rows 0 and 2 grey, row 1 white.
                        DataGridView3.Rows(x).Height = 30
                        If x Mod 2 = 0 Then
                            DataGridView3.Rows(x).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
                        Else
                            DataGridView3.Rows(x).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                        End If
                        x = x + 1
                        i = i + 1
                    Loop
                End If
                reader.Close()

            End With

        Catch ex As Exception
            ' The caption and selection below still run after an error, counting only the rows
            ' read before it.
            MessageBox.Show(ex.Message, "Fehler: LoadMemo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try

        ' Example: three memos read make i 4, so the tab reads Memo (3).
        i = i - 1
        TabPage_Notizen.Text = "Memo (" & i.ToString & ")"
        ' Leaves no row selected after the reload.
        DataGridView3.ClearSelection()

    End Function

    ''' <summary>
    ''' Replaces the hand-built grid with a binding to a DataSet table named Memo that holds the
    ''' rows whose ID_Kontakt is 0, with one column per Memo column from SELECT *. Only
    ''' SQLiteException is caught here; other exceptions reach the caller, and the tab caption is
    ''' left unchanged.
    ''' </summary>
    Public Function ClearMemo()

        Dim strSQL As String

        strSQL = "SELECT  * FROM Memo where ID_Kontakt = 0;"
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        ' The adapter is built on cmd, but its SelectCommand is replaced below by a new
        ' SQLiteCommand on the same conn, so Fill runs the ID_Kontakt = 0 query.
        Dim da As New SQLiteDataAdapter(cmd)
        Dim ds As New DataSet()

        da.SelectCommand = New SQLiteCommand(strSQL, conn)

        Try
            conn.open()
            ' Fill uses the connection already opened above; the Finally closes it.
            da.Fill(ds, "Memo")
            DataGridView3.DataSource = ds
            ' DataMember selects the table that Fill created under the name Memo.
            DataGridView3.DataMember = ("Memo")
            DataGridView3.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        Catch myerror As SQLiteException
            MessageBox.Show(myerror.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Maps the radio buttons to the auswahl value LoadMemo expects: RadioButton1 gives 1,
    ''' RadioButton2 gives 2, neither gives 0. If both were checked, the later test wins and 2 is
    ''' returned.
    ''' </summary>
    Public Function ChooseMemo()

        Dim Wahl As Integer
        If RadioButton1.Checked Then Wahl = 1
        If RadioButton2.Checked Then Wahl = 2
        Return Wahl

    End Function

    ''' <summary>
    ''' CheckedChanged fires both when RadioButton2 becomes checked and when it becomes unchecked,
    ''' so either change reloads with the value ChooseMemo reads at that moment.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Memoauswahl = ChooseMemo()

        Try
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
        Catch ex As Exception
            ' Runs only when LoadMemo throws outside its own Try, since its database errors are
            ' caught and shown there.
            ClearMemo()
        End Try

    End Sub

    Private Sub Butt_Kontakt_Telefon_Click(sender As System.Object, e As System.EventArgs) Handles Butt_Kontakt_Telefon.Click
        ' The raw field text is passed on; Wählen does no formatting.
        Wählen(TextTelefon.Text)
    End Sub

    Private Sub Button_Telefon2_Click(sender As System.Object, e As System.EventArgs) Handles Button_Telefon2.Click
        Wählen(TextTelefon2.Text)
    End Sub

    ''' <summary>
    ''' Wählt die Nummer mit dem Softphone des Hauptfensters, über das Nummernfeld und den Knopf Wählen seiner
    ''' Telefonleiste; nur in Ruhe, denn während es klingelt, nimmt derselbe Knopf den Anruf an.
    ''' </summary>
    Private Sub Wählen(ByVal Nummer As String)
        ' OrElse skips the status test when myPhoner is Nothing; either case returns without any
        ' message to the user.
        If MDI.myPhoner Is Nothing OrElse MDI.PhonerStatus <> Phoner.TCallState.csIdle Then Exit Sub
        MDI.ToolStripTextBox_Nummer.Text = Nummer
        ' The number is written into the toolbar field before PerformClick, which runs that
        ' button's own click handler in the main window.
        MDI.ToolStripButton_Telefon_Annehmen.PerformClick()
    End Sub

    ''' <summary>
    ''' Die Wahlknöpfe neben Telefon und Telefon 2 (im Designer verborgen) erscheinen, wenn das Hauptfenster ein
    ''' Softphone hat (Anmelden mit Plugin 901).
    ''' </summary>
    Private Sub Telefon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Visibility is set only once, on Load, so a phone created or removed in the main window
        ' later does not change the buttons until the form loads again.
        Butt_Kontakt_Telefon.Visible = MDI.myPhoner IsNot Nothing
        Button_Telefon2.Visible = MDI.myPhoner IsNot Nothing
    End Sub


    Private Sub Butt_Kontakt_Handy_Click(sender As System.Object, e As System.EventArgs)

    End Sub


    Private Sub ToolStripButton_Neu_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Neu.Click
        ' Only the value "N" in entry 17 of MDI.RechteString blocks creating; any other value
        ' allows it.
        If MDI.RechteString(17) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' In der Kategorie Ressourcen legt "Neu" eine Ressource an
        If Kontaktkategorie = -1 Then
            Ressource.Zeigen(Nothing)
            Exit Sub
        End If
        Dim NewKontakt As New Kontakt_neu_anlegen
        NewKontakt.ShowDialog()

    End Sub


    ''' <summary>
    ''' Requires Nachname, then Vorname, with one message each. KontaktStatusFlag chooses between
    ''' inserting a business contact (Status 1) and a person under the current contact (Status 0).
    ''' Either branch reloads the lists and hides the save button and its separator afterwards, even
    ''' when the insert failed.
    ''' </summary>
    Private Sub ToolStripButton_Speichern_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Speichern.Click
        If TextNachname.Text = String.Empty Then
            MsgBox("Bitte einen Nachnamen eingeben.")
        ElseIf TextVorname.Text = String.Empty Then
            MsgBox("Bitte einen Vornamen eingeben.")

        Else

            Dim Rows As Integer
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            Dim LastIDPerson As String
            Dim Kontaktart As String = "1" 'ID 1 = Geschäftlich
            'testen ob ein kontakt oder eine person angelegt werden soll

            If KontaktStatusFlag = True Then

                Dim Kategorie As Integer
                Dim MailingFlag As String
                Dim B2bKunde As String
                Dim Lieferant As String

                ' An empty combo text stores category 0; otherwise SelectedValue is converted to
                ' Integer and later written as a string.
                If ComboBox_Kontakt_Kategorie.Text = String.Empty Then Kategorie = 0 Else Kategorie = ComboBox_Kontakt_Kategorie.SelectedValue

                ' AddKontakt is a field, not a local; it goes into SK and is set to "N" by the
                ' person branch.
                If CheckBoxPersonen.Checked = True Then AddKontakt = "J" Else AddKontakt = "N"
                If CheckBoxKontakt_MailingFlag.Checked = True Then MailingFlag = "J" Else MailingFlag = "N"
                If CheckBox_B2B.Checked = True Then B2bKunde = "J" Else B2bKunde = "N"
                If CheckBox_Lieferant.Checked = True Then Lieferant = "J" Else Lieferant = "N"

                Try

                    conn.Open()
                    cmd.Parameters.Clear()
                    ' Columns and values pair up by position: @BrimeroUser fills EquusUser,
                    ' @Outlook carries the B2B flag, and @Status carries Kontaktart.
                    cmd.CommandText = "insert into Kontakt(EquusUser,Last_Change,MailingFlag,Lieferant,Briefanrede,Kategorie,Bemerkung,SK,Namen,Geburtstag,Firma1,Firma2,Nachname,Vorname,Strasse,PLZ,Ort,Telefon,Telefon_2,Handy,Email,Email_2,Email_3,Homepage,Status,Outlook) values (@BrimeroUser,@Last_Change,@MailingFlag,@Lieferant,@Briefanrede,@Kategorie,@Bemerkung,@SK,@Namen,@Geburtstag,@Firma1,@Firma2,@Nachname,@Vorname,@Strasse,@PLZ,@Ort,@Telefon,@Telefon_2,@Handy,@Email,@Email_2,@Email_3,@Homepage,@Status,@Outlook)"
                    cmd.Parameters.AddWithValue("@BrimeroUser", MDI.Benutzer_ID)
                    ' Date.Now.ToString writes the time in the current culture's format.
                    cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
                    cmd.Parameters.AddWithValue("@MailingFlag", MailingFlag)
                    cmd.Parameters.AddWithValue("@Lieferant", Lieferant)
                    cmd.Parameters.AddWithValue("@Briefanrede", TextBriefanrede.Text)
                    cmd.Parameters.AddWithValue("@Kategorie", CStr(Kategorie))
                    cmd.Parameters.AddWithValue("@Bemerkung", RichTextKontaktBemerkung.Text)
                    cmd.Parameters.AddWithValue("@SK", AddKontakt)
                    ' Namen is built as "Nachname, Vorname" from the two fields checked above.
                    cmd.Parameters.AddWithValue("@Namen", TextNachname.Text & ", " & TextVorname.Text)
                    cmd.Parameters.AddWithValue("@Geburtstag", TextGeburtstag.Text)
                    cmd.Parameters.AddWithValue("@Firma1", TextFirma1.Text)
                    cmd.Parameters.AddWithValue("@Firma2", TextFirma2.Text)
                    cmd.Parameters.AddWithValue("@Nachname", TextNachname.Text)
                    cmd.Parameters.AddWithValue("@Vorname", TextVorname.Text)
                    cmd.Parameters.AddWithValue("@Strasse", TextStrasse.Text)
                    cmd.Parameters.AddWithValue("@PLZ", TextPLZ.Text)
                    cmd.Parameters.AddWithValue("@Ort", TextOrt.Text)
                    cmd.Parameters.AddWithValue("@Telefon", TextTelefon.Text)
                    cmd.Parameters.AddWithValue("@Telefon_2", TextTelefon2.Text)
                    cmd.Parameters.AddWithValue("@Handy", TextHandy.Text)
                    cmd.Parameters.AddWithValue("@Email", TextEmail.Text)
                    cmd.Parameters.AddWithValue("@Email_2", TextEmail2.Text)
                    cmd.Parameters.AddWithValue("@Email_3", TextEmail3.Text)
                    cmd.Parameters.AddWithValue("@Homepage", TextHomepage.Text)
                    cmd.Parameters.AddWithValue("@Status", Kontaktart)
                    cmd.Parameters.AddWithValue("@Outlook", B2bKunde)
                    Rows = cmd.ExecuteNonQuery
                    cmd.Parameters.Clear()

                    If Rows = 1 Then
                        ' ExecuteScalar returns the ID this connection has just inserted. If the
                        ' insert fails or affects a row count other than 1, LastIDPerson stays
                        ' Nothing, and the update below then compares ID_Kontakt with ''.
                        cmd.CommandText = New DBinterface().LetzteID()
                        LastIDPerson = cmd.ExecuteScalar
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    cmd.Parameters.Clear()
                    conn.Close()
                End Try

                '#############################################################################################################################
                'zuweisung der fortlaufenden ID des Kontaktes als Kontaktperson ID

                Sleep(500)

                ' Persons saved in the other branch get Kontakt_ID = ID_Kontakt of their contact,
                ' so after this update a contact and its persons share one Kontakt_ID value, which
                ' LoadMemo's auswahl 1 query matches.
                Try

                    conn.Open()
                    ' cmd holds no parameters after the Finally above, so the statement runs as
                    ' built; e.g. a new ID 42 gives set Kontakt_ID = '42' WHERE ID_Kontakt = '42'.
                    cmd.CommandText = "update Kontakt set Kontakt_ID = '" & LastIDPerson & "' WHERE ID_Kontakt = '" & LastIDPerson & "' ;"
                    Rows = cmd.ExecuteNonQuery

                    ' The confirmation appears only when this update changes exactly one row, so
                    ' an insert whose update fails shows none.
                    If Rows = 1 Then
                        MessageBox.Show("Ein neuer Kontakt wurde gespeichert!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    conn.Close()
                End Try

                '#############################################################################################################################

                KontaktListe.LadeKontaktListe(ComboBox_Kontakt_Kategorie.SelectedValue)

                ' The button stays hidden whatever the outcome, so this form offers no second save
                ' until it is shown again.
                ToolStripButton_Speichern.Visible = False
                ToolStripSeparator1.Visible = False

            Else

                Dim MailingFlag As String
                Dim B2bKunde As String

                Dim ExternNummer As String

                ' Persons always get SK "N" and Status "0", and this insert leaves out Lieferant,
                ' Firma1, Firma2, Strasse, PLZ and Ort.
                AddKontakt = "N"
                If CheckBoxKontakt_MailingFlag.Checked = True Then MailingFlag = "J" Else MailingFlag = "N"
                If CheckBox_B2B.Checked = True Then B2bKunde = "J" Else B2bKunde = "N"

                ' The current contact's ID_Kontakt, converted to a string, becomes the new
                ' person's Kontakt_ID.
                ExternNummer = ID_Kontakt
                Kontaktart = "0"

                Try
                    conn.Open()
                    cmd.Parameters.Clear()
                    cmd.CommandText = "insert into Kontakt(EquusUser,Last_Change,MailingFlag,Briefanrede,Kategorie,Bemerkung,SK,Namen,Geburtstag,Nachname,Vorname,Telefon,Telefon_2,Handy,Email,Email_2,Email_3,Homepage,Kontakt_ID,Status,Outlook)" & "values (@BrimeroUser,@Last_Change,@MailingFlag,@Briefanrede,@Kategorie,@Bemerkung,@SK,@Namen,@Geburtstag,@Nachname,@Vorname,@Telefon,@Telefon_2,@Handy,@Email,@Email_2,@Email_3,@Homepage,@Kontakt_ID,@Status,@Outlook)"
                    cmd.Parameters.AddWithValue("@BrimeroUser", MDI.Benutzer_ID)
                    cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
                    cmd.Parameters.AddWithValue("@MailingFlag", MailingFlag)
                    cmd.Parameters.AddWithValue("@Briefanrede", TextBriefanrede.Text)
                    ' Unlike the contact branch, an empty selection is not mapped to 0;
                    ' Convert.ToString turns a Nothing SelectedValue into an empty string.
                    cmd.Parameters.AddWithValue("@Kategorie", Convert.ToString(ComboBox_Kontakt_Kategorie.SelectedValue))
                    cmd.Parameters.AddWithValue("@Bemerkung", RichTextKontaktBemerkung.Text)
                    cmd.Parameters.AddWithValue("@SK", AddKontakt)
                    cmd.Parameters.AddWithValue("@Namen", TextNachname.Text & ", " & TextVorname.Text)
                    cmd.Parameters.AddWithValue("@Geburtstag", TextGeburtstag.Text)
                    cmd.Parameters.AddWithValue("@Nachname", TextNachname.Text)
                    cmd.Parameters.AddWithValue("@Vorname", TextVorname.Text)
                    cmd.Parameters.AddWithValue("@Telefon", TextTelefon.Text)
                    cmd.Parameters.AddWithValue("@Telefon_2", TextTelefon2.Text)
                    cmd.Parameters.AddWithValue("@Handy", TextHandy.Text)
                    cmd.Parameters.AddWithValue("@Email", TextEmail.Text)
                    cmd.Parameters.AddWithValue("@Email_2", TextEmail2.Text)
                    cmd.Parameters.AddWithValue("@Email_3", TextEmail3.Text)
                    cmd.Parameters.AddWithValue("@Homepage", TextHomepage.Text)
                    cmd.Parameters.AddWithValue("@Kontakt_ID", ExternNummer)
                    cmd.Parameters.AddWithValue("@Status", Kontaktart)
                    cmd.Parameters.AddWithValue("@Outlook", B2bKunde)
                    Rows = cmd.ExecuteNonQuery
                    ' Any positive row count confirms here, while the contact branch demands
                    ' exactly one changed row.
                    If Rows > 0 Then
                        MessageBox.Show("Eine neue Person wurde gespeichert!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    cmd.Parameters.Clear()
                    conn.Close()
                End Try

                ' The person list is reloaded for ExternNummer, then the contact list for the
                ' selected category, whether or not the insert succeeded.
                LadePersonenListe(ExternNummer)
                KontaktListe.LadeKontaktListe(ComboBox_Kontakt_Kategorie.SelectedValue)

                ToolStripButton_Speichern.Visible = False
                ToolStripSeparator1.Visible = False

            End If
        End If
    End Sub
End Class
