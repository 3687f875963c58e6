' Loads one person's row from the Kontakt table into this form and wires the contact list, grids
' and buttons that lead to other views. LoadPersonenDetails reads the row, sets which fields can
' be edited, loads the related lists, then sets the checkboxes from "J" markers. The grid handlers
' either reload this form for the selected ID or open a new Kontakt, resource or appointment
' window. The class shares the fields conn, cmd, reader, ID_Kontakt and Kontakt_ID across its
' handlers. Each database handler points conn at DatenbankString, binds cmd to it, opens it, and
' closes it in Finally.
Imports CRM.My.Resources
Imports System.Timers

Partial Public Class Kontakt
    Inherits Kontakt_Basis

    ''' <summary>
    ''' Looks up the row by the current ID_Kontakt and replaces ID_Kontakt and Kontakt_ID with the
    ''' stored values, so the later loads use the row's IDs. The flag locals are filled while the
    ''' reader is open and applied only after the related lists are loaded. If the read fails they
    ''' stay Nothing, which never equals "J", so every flag checkbox ends up cleared.
    ''' </summary>
    Public Function LoadPersonenDetails()
        Dim Ermaessigt, Vereinsmitglied, Mailing_Flag, OutlookFlag As String
        Dim Anteil, Einsteller, Reitschüler As String

        KontaktStatusFlag = False
        ' Eigenschaften Bereich 
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        ' The form opens in view state: only Ändern is active, and saving and adding stay off
        ' until editing starts.
        CheckBoxPersonen.Enabled = False
        CheckBoxBG.Enabled = False
        ToolStripButton_Ändern.Enabled = True
        ToolStripButton_Speichern.Enabled = False
        ButtHinzufügenKontakt.Enabled = False

        ' Details zum Kontakt.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            ' cmd is shared by the whole form and may still hold parameters from an earlier query,
            ' so they are cleared before the ID is added and again after the reader opens.
            cmd.Parameters.Clear()
            Dim IDParameter As Object = cmd.CreateParameter()
            IDParameter.ParameterName = "@ID_Kontakt"
            IDParameter.Value = ID_Kontakt
            cmd.Parameters.Add(IDParameter)

            reader = cmd.ExecuteReader
            cmd.Parameters.Clear()
            ' With no matching row, Kontakt_ID is set to the person's own ID and the first column
            ' access below throws and the outer Catch shows the message.
            If Not reader.Read() Then Kontakt_ID = ID_Kontakt
            ' Allgemeine Kontaktinfos
            TextKontaktnummer.Text = String.Empty
            TextFirma1.Enabled = False
            TextFirma2.Enabled = False
            TextNachname.Enabled = True
            TextVorname.Enabled = True
            TextNachname.Text = String.Empty
            TextVorname.Text = String.Empty
            TextStrasse.Enabled = False
            TextPLZ.Enabled = False
            TextOrt.Enabled = False
            TextHandy.Text = String.Empty
            TextEmail.Text = String.Empty
            TextHomepage.Text = String.Empty
            TextGeburtstag.Text = String.Empty
            ComboBox_Kontakt_Kategorie.Enabled = False
            TextBriefanrede.Text = String.Empty
            TextTelefon.Text = String.Empty
            TextTelefon2.Text = String.Empty
            TextEmail2.Text = String.Empty
            TextEmail3.Text = String.Empty
            TextBox_Anteil.Text = String.Empty
            TextBox_UstID.Text = String.Empty
            ComboBox_Sprachcode.Text = String.Empty
            TextBox_Rabatt.Text = String.Empty

            ID_Kontakt = reader("ID_Kontakt")
            Kontakt_ID = reader("Kontakt_ID")
            ' SB5 = "J" marks a Bereitsteller with a business. It unlocks company and address,
            ' shows the share box and locks the discount. Any other value, including "N" or an
            ' empty column, hides the share box and unlocks the discount instead.
            Dim Sonderberechnung As String = reader("SB5").ToString
            If Sonderberechnung = "J" Then
                CheckBoxBG.Checked = True
                ' Spezifische Eigenschaften für Bereitstallung
                TextBox_Anteil.Visible = True
                TextBox_Rabatt.Enabled = False
                Button_Anteile_berechnen.Visible = False
                Label10.Visible = False
                ' Allgemeine Kontaktdaten zu eine Bereitsteller mit Betrieb
                TextFirma1.Enabled = True
                TextFirma2.Enabled = True
                TextNachname.Enabled = True
                TextVorname.Enabled = True
                TextStrasse.Enabled = True
                TextPLZ.Enabled = True
                TextOrt.Enabled = True
            Else
                TextFirma1.Enabled = False
                TextFirma2.Enabled = False
                TextNachname.Enabled = True
                TextVorname.Enabled = True
                TextStrasse.Enabled = False
                TextPLZ.Enabled = False
                TextOrt.Enabled = False
                CheckBoxBG.Checked = False
                ' Anteile und Rabatte    
                TextBox_Anteil.Visible = False
                TextBox_Rabatt.Enabled = True
            End If
            ' Both branches show the company and address stored with the person. An empty
            ' (NULL) column reads as "".
            TextFirma1.Text = reader("Firma1").ToString
            TextFirma2.Text = reader("Firma2").ToString
            TextStrasse.Text = reader("Strasse").ToString
            TextPLZ.Text = reader("PLZ").ToString
            TextOrt.Text = reader("Ort").ToString
            TextKontaktnummer.Text = reader("ID_Kontakt")
            TextNachname.Text = reader("Nachname").ToString
            TextVorname.Text = reader("Vorname").ToString
            TextTelefon.Text = reader("Telefon").ToString
            TextTelefon2.Text = reader("Telefon_2").ToString
            TextHandy.Text = reader("Handy").ToString
            TextEmail.Text = reader("Email").ToString
            TextEmail2.Text = reader("Email_2").ToString
            TextEmail3.Text = reader("Email_3").ToString
            TextHomepage.Text = reader("Homepage").ToString
            TextGeburtstag.Text = reader("Geburtstag").ToString
            RichTextKontaktBemerkung.Text = reader("Bemerkung").ToString
            TextBriefanrede.Text = reader("Briefanrede").ToString
            ' These values are kept in locals because the reader closes at the end of this block,
            ' and the checkboxes are only set after the related lists below have loaded.
            Mailing_Flag = reader("MailingFlag").ToString
            OutlookFlag = reader("Outlook").ToString
            Ermaessigt = reader("Ermaessigt").ToString
            Vereinsmitglied = reader("RV_Mitglied").ToString
            Einsteller = reader("SB3").ToString
            Reitschüler = reader("SB4").ToString
            Anteil = reader("SB8").ToString

            ' SB1 and SB2 are used directly as list indices. A NULL or out-of-range value throws,
            ' and the exception is ignored. The three assignments share one Try, so a failing SB1
            ' also skips SB2 and the share text, which then keeps the empty value set above.
            Try
                ComboBox_Abrechnung.SelectedIndex = reader("SB1")
                ComboBox_Zahlart.SelectedIndex = reader("SB2")
                TextBox_Anteil.Text = Anteil
            Catch ex As Exception
            End Try
            ' Same pattern for the language code index (SB6) and the discount text (SB7). A
            ' failure in SB6 leaves the discount box empty.
            Try
                ComboBox_Sprachcode.SelectedIndex = reader("SB6")
                TextBox_Rabatt.Text = reader("SB7")
            Catch ex As Exception
            End Try

            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LoadPersonenDetails", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()
            If reader IsNot Nothing Then reader.Close()
        End Try

        ' Termine laden
        Try
            ' Memo, appointments, documents, riding lessons and horse rental are loaded for the
            ' IDs just read. An exception in any loader skips the ones after it and clears the
            ' memo view.
            RadioButton2.Checked = True
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
            KontakteTermine()
            KontakteDMS()
            KontakteReitstunden()
            KontaktePferdeverleih()
        Catch ex As Exception
            ClearMemo()
        End Try
        conn.Close()

        ' Each marker checks its box only for exactly "J". Any other text, empty or Nothing clears
        ' it. The Outlook column drives the B2B checkbox.
        If Vereinsmitglied = "J" Then
            CheckBox_Mitglied_RV.Checked = True
        Else
            CheckBox_Mitglied_RV.Checked = False
        End If
        If Ermaessigt = "J" Then
            CheckBox_Ermäßigter_Preis.Checked = True
        Else
            CheckBox_Ermäßigter_Preis.Checked = False
        End If
        If Mailing_Flag = "J" Then
            CheckBoxKontakt_MailingFlag.Checked = True
        Else
            CheckBoxKontakt_MailingFlag.Checked = False
        End If
        If OutlookFlag = "J" Then
            CheckBox_B2B.Checked = True
        Else
            CheckBox_B2B.Checked = False
        End If
        ' Sonderberechnungs-Felder
        If Einsteller = "J" Then
            CheckBox_Einsteller.Checked = True
        Else
            CheckBox_Einsteller.Checked = False
        End If
        If Reitschüler = "J" Then
            CheckBox_Reitschüler.Checked = True
        Else
            CheckBox_Reitschüler.Checked = False
        End If

        ' Abrechnungen ermitteln
        Dim Buchung As New RechnungInfo
        If Buchung.Get_Kontakt_Buchung(ID_Kontakt) Then

            ' gefunden
        Else

            ' nicht gefunden
        End If

    End Function


    ''' <summary>
    ''' Opens the selected person in a separate Kontakt window. The ID is taken from column 0 and
    ''' the title from column 1. The ID is handed over before Show, and the window is docked as a
    ''' document in the MDI panel before it loads its details.
    ''' </summary>
    Private Sub DataPersonen_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataPersonen.CellDoubleClick
        Dim MyID As String
        Try
            ' With no current row or an empty cell, ToString throws. MyID is then still Nothing,
            ' so the Catch leaves the handler.
            MyID = DataPersonen.CurrentRow.Cells(0).Value.ToString
            If MyID = Nothing Then
                Exit Sub
            End If
        Catch
            If MyID = Nothing Then
                Exit Sub
            End If
        End Try

        Dim Kontakt As New Kontakt
        Kontakt.id(MyID)
        Kontakt.Text = DataPersonen.CurrentRow.Cells(1).Value.ToString

        Kontakt.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        Kontakt.KontaktDetails()
    End Sub

    ''' <summary>
    ''' Handles both single click and content double-click. Unlike the person grid, it reuses this
    ''' form: the shared ID_Kontakt is set to the selected row, so the details follow the list
    ''' selection.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktListe.CellContentDoubleClick, DataGridKontaktListe.CellClick
        ' Abfangen, wenn Cell nicht gesetzt ist
        ' bei Klick in Liste wird Detail-Ansicht des letzten Datensatzes angezeigt

        Try
            ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
            If ID_Kontakt = Nothing Then
                Exit Sub
            End If
            ' Eine Ressource (Status 3) zeigt ihre eigene Karte
            If New KontaktInfo().Get_Kontakt_Status(ID_Kontakt) = 3 Then
                Ressource.Zeigen(ID_Kontakt)
                Exit Sub
            End If
            RadioButton1.Checked = True
            KontaktDetails()


        Catch
            If ID_Kontakt = Nothing Then
                Exit Sub
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the row for the current ID_Kontakt after a Yes/No prompt. Answering No returns
    ''' before the connection is opened. The success message appears only if at least one row was
    ''' removed. The list is reloaded from 0 in every case that passes the prompt, including after
    ''' an error.
    ''' </summary>
    Private Sub ButLöschenKontakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        If MsgBox("Wollen Sie den ausgewählten Datensatz wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            conn.Open()
            cmd.CommandText = "delete from Kontakt where ID_Kontakt = @ID_Kontakt"
            cmd.Parameters.Clear()
            Dim IDParameter As Object = cmd.CreateParameter()
            IDParameter.ParameterName = "@ID_Kontakt"
            IDParameter.Value = ID_Kontakt
            cmd.Parameters.Add(IDParameter)
            Dim löschen As Integer
            löschen = cmd.ExecuteNonQuery
            cmd.Parameters.Clear()
            If löschen > 0 Then
                MsgBox("Datensatz wurde gelöscht")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LöschenKontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        LadeKontaktListe(0)
    End Sub
    ' die Abbruch funktion wird kursiert im Kontakt Bereich.
    Private Sub ButKontaktAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktAbbrechen.Click

        LadeKontaktListe(0)
    End Sub
    ''' <summary>
    ''' Checked means person mode: TabPage5 is removed, AddKontakt is False and both radio buttons
    ''' are hidden. Unchecked puts the page back at tab index 1, sets AddKontakt to True and shows
    ''' the buttons. Both branches select RadioButton2.
    ''' </summary>
    Private Sub CheckBoxPersonen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPersonen.CheckedChanged


        If CheckBoxPersonen.Checked = True Then
            TabControl1.TabPages.Remove(TabPage5)
            AddKontakt = False
            RadioButton2.Checked = True
            RadioButton2.Visible = False
            RadioButton1.Visible = False
        Else
            TabControl1.TabPages.Insert(1, TabPage5)
            AddKontakt = True
            RadioButton2.Checked = True
            RadioButton2.Visible = True
            RadioButton1.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' MyID is an Integer, so the cell text is converted on assignment. A non-numeric or missing
    ''' value throws, MyID stays 0, and the handler leaves. A cell holding "0" leaves as well.
    ''' </summary>
    Private Sub DataGridKontaktTermine_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktTermine.CellDoubleClick
        Dim MyID As Integer
        Try
            MyID = DataGridKontaktTermine.CurrentRow.Cells(0).Value.ToString
            If MyID = 0 Then
                Exit Sub
            End If
        Catch
            If MyID = 0 Then
                Exit Sub
            End If
        End Try

        ' anzeigen in neuen Formular.
        Dim TerminDetail As New Termine
        TerminDetail.Text = DataGridKontaktTermine.CurrentRow.Cells(3).Value
        TerminDetail.Dock = DockStyle.None
        TerminDetail.BringToFront()

        TerminDetail.Show()
        TerminDetail.LadeTermindetails(MyID)
        DataGridKontaktTermine.ClearSelection()
    End Sub
    ''' <summary>
    ''' The three mail buttons differ only in the address field used. Each prefills the new mail
    ''' with the letter salutation followed by two line breaks, so typing starts below it.
    ''' </summary>
    Private Sub ButKontaktEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktEmail.Click
        Dim KontaktMail As New Email_schreiben

        KontaktMail.BringToFront()
        KontaktMail.TextBox_An.Text = TextEmail.Text

        KontaktMail.Show()

        KontaktMail.RichTextBox_Mailtext.Focus()
        KontaktMail.RichTextBox_Mailtext.Text = TextBriefanrede.Text & vbCrLf & vbCrLf
    End Sub
    Private Sub ButKontaktEmail2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktEmail2.Click
        Dim KontaktMail As New Email_schreiben

        KontaktMail.BringToFront()
        KontaktMail.TextBox_An.Text = TextEmail2.Text

        KontaktMail.Show()

        KontaktMail.RichTextBox_Mailtext.Focus()
        KontaktMail.RichTextBox_Mailtext.Text = TextBriefanrede.Text & vbCrLf & vbCrLf
    End Sub
    Private Sub ButKontaktEmail3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktEmail3.Click
        Dim KontaktMail As New Email_schreiben

        KontaktMail.BringToFront()
        KontaktMail.TextBox_An.Text = TextEmail3.Text

        KontaktMail.Show()

        KontaktMail.RichTextBox_Mailtext.Focus()
        KontaktMail.RichTextBox_Mailtext.Text = TextBriefanrede.Text & vbCrLf & vbCrLf
    End Sub
    Private Sub ButKontaktHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktHomepage.Click
        Try
            ' Process.Start hands the text to the shell, which opens a URL or document path with
            ' its default program. Empty or unopenable text throws and shows the message.
            System.Diagnostics.Process.Start(TextHomepage.Text)
        Catch ex As Exception
            MsgBox("Beim Aufruf der URL/des Dokuments ist ein Fehler aufgetreten!", MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
