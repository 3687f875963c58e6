' Toolbar and menu handlers for the contact form. They save the edited contact with one of two
' UPDATE statements, delete it after an invoice check, and open dialogs for memos, linked persons,
' follow-ups, lending appointments and report previews. Save and delete share the form's conn and
' cmd objects. Each of them sets the connection string, opens, clears parameters, runs one
' statement, and clears and closes again in Finally. Several actions first check a position in
' MDI.RechteString, where "N" refuses the action. After a dialog or a database change, the
' affected lists are reloaded. The Drucken and Erweitert drop-downs are rebuilt each time they
' open, with plugin menu items fetched from PluginManager by a numeric code.
Imports System.Math
Imports Microsoft.Office.Interop
Imports CRM.Declarations

Partial Public Class Kontakt
    Inherits Kontakt_Basis
    ''' <summary>
    ''' Save handler, gated by position 19 of the rights string. An empty surname or first name
    ''' stops it before any database work. Checkbox states are turned into "J"/"N" strings because
    ''' the flag columns store them that way. KontaktStatusFlag then picks one of two updates. The
    ''' full update also writes company, address, Lieferant, SK and SB9. The short update leaves
    ''' those columns unchanged.
    ''' </summary>
    Private Sub ToolStripButton_Ändern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Ändern.Click
        ' Only the exact value "N" at this position refuses the save; any other value lets it
        ' proceed.
        If MDI.RechteString(19) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' The check compares with String.Empty only, so a name made of spaces passes
            ' validation.
            If TextNachname.Text = String.Empty Then
                MessageBox.Show("Bitte einen Nachnamen eingeben eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If TextVorname.Text = String.Empty Then
                MessageBox.Show("Bitte einen Vornamen eingeben eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' AddKontakt is assigned here without a declaration, so it is a member of the form.
            ' Only the full update writes it, into the SK column.
            If CheckBoxPersonen.Checked = True Then
                AddKontakt = "J"
            Else
                AddKontakt = "N"
            End If

            Dim Einsteller As String

            ' The same checkbox-to-"J"/"N" pattern repeats for each flag below. Each string goes
            ' into one parameter of the update.
            If CheckBox_Einsteller.Checked = True Then
                Einsteller = "J"
            Else
                Einsteller = "N"
            End If

            Dim Reitschüler As String

            If CheckBox_Reitschüler.Checked = True Then
                Reitschüler = "J"
            Else
                Reitschüler = "N"
            End If

            ' Belegungsgruppe speichern
            Dim Belegungsgruppe As String

            ' Belegungsgruppe is written to SB5 in both updates. On the full-update path it is
            ' also passed to Set_Kontakt_BG after the statement succeeds.
            If CheckBoxBG.Checked = True Then
                Belegungsgruppe = "J"
            Else
                Belegungsgruppe = "N"
            End If

            Dim MailingFlag As String

            If CheckBoxKontakt_MailingFlag.Checked = True Then
                MailingFlag = "J"
            Else
                MailingFlag = "N"
            End If

            Dim Index_Kategorie As Integer

            ' An empty combo text gives category 0; otherwise SelectedValue is converted to an
            ' integer. Example: no category chosen writes "0" to Kategorie on the full path. The
            ' short path does not use this value; it writes Convert.ToString(SelectedValue)
            ' instead.
            If ComboBox_Kontakt_Kategorie.Text = String.Empty Then
                Index_Kategorie = 0
            Else
                Index_Kategorie = CInt(ComboBox_Kontakt_Kategorie.SelectedValue)
            End If

            Dim b2b As String
            If CheckBox_B2B.Checked = True Then
                b2b = "J"
            Else
                b2b = "N"
            End If

            Dim Lieferant As String
            If CheckBox_Lieferant.Checked = True Then
                Lieferant = "J"
            Else
                Lieferant = "N"
            End If

            Dim Mitglied As String
            If CheckBox_Mitglied_RV.Checked = True Then
                Mitglied = "J"
            Else
                Mitglied = "N"
            End If

            Dim Ermäßigt As String
            If CheckBox_Ermäßigter_Preis.Checked = True Then
                Ermäßigt = "J"
            Else
                Ermäßigt = "N"
            End If

            Dim Meldung As Integer

            ' The shared connection and command are re-pointed at the database string on every
            ' save, so they carry nothing from earlier calls except what is cleared below.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            ' True selects the full update, which covers company and address columns and the UstID
            ' field in SB9.
            If KontaktStatusFlag = True Then

                Try
                    conn.Open()
                    cmd.Parameters.Clear()
                    ' The AddWithValue calls below follow the same order as the placeholders in
                    ' this statement. Keep both in step when adding a column, since providers that
                    ' bind positionally ignore the parameter names.
                    cmd.CommandText = "update Kontakt set " &
                            "EquusUser = @EquusUser, " &
                            "Last_Change = @Last_Change, " &
                            "RV_Mitglied = @RV_Mitglied, " &
                            "Ermaessigt = @Ermaessigt, " &
                            "MailingFlag = @MailingFlag, " &
                            "Lieferant = @Lieferant, " &
                            "Briefanrede = @Briefanrede," &
                            "Kategorie = @Kategorie," &
                            "Bemerkung = @Bemerkung," &
                            "SK = @SK, " &
                            "Namen = @Namen, " &
                            "Firma1 = @Firma1, " &
                            "Firma2 = @Firma2, " &
                            "Nachname = @Nachname, " &
                            "Vorname = @Vorname, " &
                            "Strasse = @Strasse, " &
                            "PLZ = @PLZ, " &
                            "Ort = @Ort, " &
                            "Telefon = @Telefon, " &
                            "Telefon_2 = @Telefon_2, " &
                            "Handy = @Handy, " &
                            "Email = @Email, " &
                            "Email_2 = @Email_2, " &
                            "Email_3 = @Email_3, " &
                            "Homepage = @Homepage," &
                            "Geburtstag = @Geburtstag, " &
                            "Outlook = @Outlook, " &
                            "SB1 = @SB1, " &
                            "SB2 = @SB2, " &
                            "SB3 = @SB3, " &
                            "SB4 = @SB4, " &
                            "SB5 = @SB5, " &
                            "SB6 = @SB6, " &
                            "SB7 = @SB7, " &
                            "SB8 = @SB8, " &
                            "SB9 = @SB9 " &
                            "WHERE ID_Kontakt = @ID_Kontakt ;"
                    cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID)
                    ' Last_Change receives the current local time as text from Date.Now.ToString,
                    ' so its format follows the machine's culture settings.
                    cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
                    cmd.Parameters.AddWithValue("@RV_Mitglied", Mitglied)
                    cmd.Parameters.AddWithValue("@Ermaessigt", Ermäßigt)
                    cmd.Parameters.AddWithValue("@MailingFlag", MailingFlag)
                    cmd.Parameters.AddWithValue("@Lieferant", Lieferant)
                    cmd.Parameters.AddWithValue("@Briefanrede", TextBriefanrede.Text)
                    cmd.Parameters.AddWithValue("@Kategorie", CStr(Index_Kategorie))
                    cmd.Parameters.AddWithValue("@Bemerkung", RichTextKontaktBemerkung.Text)
                    cmd.Parameters.AddWithValue("@SK", AddKontakt)
                    ' Namen is built as "Nachname, Vorname". For example, surname A and first name
                    ' B give "A, B", the combined form stored alongside the separate fields.
                    cmd.Parameters.AddWithValue("@Namen", TextNachname.Text & ", " & TextVorname.Text)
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
                    cmd.Parameters.AddWithValue("@Geburtstag", TextGeburtstag.Text)
                    ' The B2B checkbox flag is stored in the Outlook column.
                    cmd.Parameters.AddWithValue("@Outlook", b2b)
                    ' SB1 and SB2 hold the selected combo indices as text. With nothing selected,
                    ' SelectedIndex is -1, so "-1" is stored.
                    cmd.Parameters.AddWithValue("@SB1", CStr(ComboBox_Abrechnung.SelectedIndex))
                    cmd.Parameters.AddWithValue("@SB2", CStr(ComboBox_Zahlart.SelectedIndex))
                    cmd.Parameters.AddWithValue("@SB3", Einsteller)
                    cmd.Parameters.AddWithValue("@SB4", Reitschüler)
                    cmd.Parameters.AddWithValue("@SB5", Belegungsgruppe)
                    ' On this path SB6 stores the combo's text. The short update stores the
                    ' combo's SelectedIndex instead.
                    cmd.Parameters.AddWithValue("@SB6", ComboBox_Sprachcode.Text)
                    cmd.Parameters.AddWithValue("@SB7", TextBox_Rabatt.Text)
                    cmd.Parameters.AddWithValue("@SB8", TextBox_Anteil.Text)
                    cmd.Parameters.AddWithValue("@SB9", TextBox_UstID.Text)
                    cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)

                    ' ExecuteNonQuery returns the number of affected rows. If ID_Kontakt matches
                    ' no row, it returns 0 and no confirmation is shown.
                    Meldung = cmd.ExecuteNonQuery
                    If Meldung > 0 Then

                        MessageBox.Show("Der Kontaktdatensatz wurde geändert!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                Catch ex As Exception
                    ' Errors are shown and the handler stops, so the BG update and list reloads
                    ' are skipped when this update failed.
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' Finally also runs after the Exit Sub in Catch. This clears the parameters
                    ' and closes the shared connection on both success and failure.
                    cmd.Parameters.Clear()
                    conn.Close()

                End Try

                ' BG Update
                Dim Belegungsgruppe_2 As New KontaktInfo

                ' A separate KontaktInfo call stores the Belegungsgruppe flag for this contact
                ' once the main update has gone through.
                Belegungsgruppe_2.Set_Kontakt_BG(ID_Kontakt, Belegungsgruppe)

                ' aktualisieren KontaktListe
                KontaktListe.LadeKontaktListe(CInt(ComboBox_Kontakt_Kategorie.SelectedValue))
                ' The person list is reloaded by ID_Kontakt so the rows linked to this contact
                ' show the saved data.
                LadePersonenListe(ID_Kontakt)

            Else
                ' The short update omits Lieferant, SK, Firma1, Firma2, Strasse, PLZ, Ort and SB9.
                ' Those columns keep their stored values.
                Try
                    conn.Open()

                    cmd.Parameters.Clear()
                    cmd.CommandText = "update Kontakt set " &
                            "EquusUser = @EquusUser, " &
                            "Last_Change = @Last_Change, " &
                            "RV_Mitglied = @RV_Mitglied, " &
                            "Ermaessigt = @Ermaessigt, " &
                            "MailingFlag = @MailingFlag, " &
                            "Briefanrede = @Briefanrede," &
                            "Kategorie = @Kategorie," &
                            "Bemerkung = @Bemerkung," &
                            "Namen = @Namen, " &
                            "Nachname = @Nachname, " &
                            "Vorname = @Vorname, " &
                            "Telefon = @Telefon, " &
                            "Telefon_2 = @Telefon_2, " &
                            "Handy = @Handy, " &
                            "Email = @Email, " &
                            "Email_2 = @Email_2, " &
                            "Email_3 = @Email_3, " &
                            "Homepage = @Homepage," &
                            "Geburtstag = @Geburtstag," &
                            "Outlook = @Outlook, " &
                            "SB1 = @SB1, " &
                            "SB2 = @SB2, " &
                            "SB3 = @SB3, " &
                            "SB4 = @SB4, " &
                            "SB5 = @SB5, " &
                            "SB6 = @SB6, " &
                            "SB7 = @SB7, " &
                            "SB8 = @SB8 " &
                            "WHERE ID_Kontakt = @ID_Kontakt ;"
                    cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID)
                    cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
                    cmd.Parameters.AddWithValue("@RV_Mitglied", Mitglied)
                    cmd.Parameters.AddWithValue("@Ermaessigt", Ermäßigt)
                    cmd.Parameters.AddWithValue("@MailingFlag", MailingFlag)
                    cmd.Parameters.AddWithValue("@Briefanrede", TextBriefanrede.Text)
                    cmd.Parameters.AddWithValue("@Kategorie", Convert.ToString(ComboBox_Kontakt_Kategorie.SelectedValue))
                    cmd.Parameters.AddWithValue("@Bemerkung", RichTextKontaktBemerkung.Text)
                    cmd.Parameters.AddWithValue("@Namen", TextNachname.Text & ", " & TextVorname.Text)
                    cmd.Parameters.AddWithValue("@Nachname", TextNachname.Text)
                    cmd.Parameters.AddWithValue("@Vorname", TextVorname.Text)
                    cmd.Parameters.AddWithValue("@Telefon", TextTelefon.Text)
                    cmd.Parameters.AddWithValue("@Telefon_2", TextTelefon2.Text)
                    cmd.Parameters.AddWithValue("@Handy", TextHandy.Text)
                    cmd.Parameters.AddWithValue("@Email", TextEmail.Text)
                    cmd.Parameters.AddWithValue("@Email_2", TextEmail2.Text)
                    cmd.Parameters.AddWithValue("@Email_3", TextEmail3.Text)
                    cmd.Parameters.AddWithValue("@Homepage", TextHomepage.Text)
                    cmd.Parameters.AddWithValue("@Geburtstag", TextGeburtstag.Text)
                    cmd.Parameters.AddWithValue("@Outlook", b2b)
                    cmd.Parameters.AddWithValue("@SB1", CStr(ComboBox_Abrechnung.SelectedIndex))
                    cmd.Parameters.AddWithValue("@SB2", CStr(ComboBox_Zahlart.SelectedIndex))
                    cmd.Parameters.AddWithValue("@SB3", Einsteller)
                    cmd.Parameters.AddWithValue("@SB4", Reitschüler)
                    cmd.Parameters.AddWithValue("@SB5", Belegungsgruppe)
                    cmd.Parameters.AddWithValue("@SB6", CStr(ComboBox_Sprachcode.SelectedIndex))
                    cmd.Parameters.AddWithValue("@SB7", TextBox_Rabatt.Text)
                    cmd.Parameters.AddWithValue("@SB8", TextBox_Anteil.Text)
                    cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)

                    Meldung = cmd.ExecuteNonQuery
                    If Meldung > 0 Then

                        MessageBox.Show("Der Personendatensatz wurde geändert!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                Catch ex As Exception
                    ' This Catch has no Exit Sub. After an error message the list reloads below
                    ' still run.
                    MsgBox(ex.Message)
                Finally
                    cmd.Parameters.Clear()
                    conn.Close()

                End Try

                ' aktualisieren KontaktListe
                KontaktListe.LadeKontaktListe(CInt(ComboBox_Kontakt_Kategorie.SelectedValue))
                LadePersonenListe(Kontakt_ID)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Delete handler, gated by position 20 of the rights string. It refuses a contact for which
    ''' Get_Kontakt_Buchung reports booked invoices. Only after the user confirms does it run the
    ''' DELETE on the shared connection.
    ''' </summary>
    Private Sub ToolStripButton_Löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click

        If MDI.RechteString(20) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            Dim Rechnung_geprueft As New RechnungInfo
            ' The invoice check runs before the connection is set up. A contact with bookings
            ' therefore never reaches the confirmation prompt.
            If Rechnung_geprueft.Get_Kontakt_Buchung(ID_Kontakt) = True Then
                MessageBox.Show("Der Kontakt kann nicht gelöscht werden, da bereits Rechnungen darauf gebucht wurden!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            ' Answering No leaves before the connection is opened, so nothing needs to be closed.
            If MsgBox("Wollen Sie den ausgewählten Datensatz wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            Dim Meldung As Integer

            Try
                conn.Open()
                cmd.Parameters.Clear()
                cmd.CommandText = "delete from Kontakt where ID_Kontakt = @ID_Kontakt"
                cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
                Meldung = cmd.ExecuteNonQuery
                ' A count of 0 means no row had this ID. No message is shown, but the list reload
                ' and form close below still run.
                If Meldung > 0 Then


                    MessageBox.Show("Datensatz wurde gelöscht!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: LöschenKontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Finally
                cmd.Parameters.Clear()
                conn.Close()

            End Try

            ' The list reload and closing the window run only if the delete did not throw. An
            ' error is displayed above and ends the handler.
            KontaktListe.LadeKontaktListe(0) ' aktualisieren KontaktListe
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' New-memo handler, gated by position 21 of the rights string. The notes tab is selected first
    ''' so the reloaded memos are in view. Because the Memos dialog is modal, LoadMemo runs only
    ''' after it closes, with both contact IDs and the current Memoauswahl filter.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Memo_neu.Click

        If MDI.RechteString(21) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' aufrufen Neues Memo
            TabControl2.SelectedTab = TabPage_Notizen

            Dim ERN As New Memos
            ' The dialog receives both ID_Kontakt and Kontakt_ID, the same pair that LoadMemo uses
            ' afterwards.
            ERN.ID_Kontakt = ID_Kontakt
            ERN.Kontakt_ID = Kontakt_ID
            ERN.ShowDialog()

            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
        End If

    End Sub

    ''' <summary>
    ''' Add-person handler, gated by position 18 of the rights string. It opens Kontakt_neu_anlegen
    ''' for this contact modally and reloads the person list when the dialog closes.
    ''' </summary>
    Private Sub ButtHinzufügenKontakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtHinzufügenKontakt.Click
        If MDI.RechteString(18) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Aufrufen Neuer Kontakt
            Dim AnlegenPerson As New Kontakt_neu_anlegen
            AnlegenPerson.ID_Kontakt = ID_Kontakt

            ' When this contact belongs to a Belegungsgruppe, the new person is forced into it.
            ' The BG checkbox is checked and locked, and the discount box is disabled.
            If CheckBoxBG.Checked = True Then
                ' für BG oder WBG keinen Rabatt geben
                AnlegenPerson.CheckBoxBG.Enabled = False
                AnlegenPerson.CheckBoxBG.Checked = True

                AnlegenPerson.TextBox_Rabatt.Enabled = False
            End If

            ' NeuePerson is called before ShowDialog, so the dialog is prepared before it appears.
            ' The flags set just above are already in place at that point.
            AnlegenPerson.NeuePerson()
            AnlegenPerson.ShowDialog()

            LadePersonenListe(ID_Kontakt)
        End If
    End Sub


    Private Sub SplitContainer2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        ' This runs once the drag has set the new position, so the value saved is the final
        ' SplitterDistance.
        My.Settings.Kontakt_Splitter = CStr(SplitContainer2.SplitterDistance)
        ' The distance is stored as text in the setting. Save writes it to the user settings right
        ' away instead of waiting for application exit.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Creates a follow-up for this contact without a rights check. DBconnect and NeueWV run before
    ''' the title and type fields are set. WVTyp is set to 1 and WVTyp_ID to this contact's ID. The
    ''' dialog is modal, so the follow-up overview is reloaded only after it closes.
    ''' </summary>
    Private Sub ToolStripButton_Widervorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Widervorlage.Click
        ' Aufruf von Wiedervorlage_neue_wiedervorlage
        ' neue Wiedervorlage erstellen
        Dim NewWV As New Wiedervorlage_Neu

        NewWV.DBconnect()
        ' The title and window caption are both built as "Vorname Nachname" from the current text
        ' boxes, including unsaved edits.
        NewWV.NeueWV()

        ' Wiedervorlage mit Termin versehen
        NewWV.WV_Titel = TextVorname.Text & " " & TextNachname.Text
        NewWV.WVTyp = 1
        NewWV.WVTyp_ID = ID_Kontakt
        NewWV.Text = "Neue Wiedervorlage von " & TextVorname.Text & " " & TextNachname.Text
        NewWV.ShowDialog()
        Übersicht_Wiedervorlage.LadeWiedevorlageÜbersicht()
    End Sub

#Region "Drucken Menü"
    ''' <summary>
    ''' Each print handler follows the same pattern. It builds a report-maker object, gives it the
    ''' contact data it needs, and assigns it to the form's print document. It then shows a preview
    ''' form docked as a document in the main DockPanel. The print dialog and preview control share
    ''' that one document, so printing from the preview outputs the report being shown.
    ''' </summary>
    Private Sub OffenePostenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffenePostenToolStripMenuItem.Click

        Dim ReportObj As New Drucken_Kontakte_offene_Posten

        ReportObj.ID_Kontakt = CInt(ID_Kontakt)

        ReportDocument_offene_Posten.ReportMaker = ReportObj

        Dim Vorschau_Form As New Drucken_Vorschau
        Vorschau_Form.PrintDialog_Vorschau.Document = ReportDocument_offene_Posten
        Vorschau_Form.PrintPreviewControl_Vorschau.Document = ReportDocument_offene_Posten
        ' Show is non-modal. The handler returns at once, and several preview windows can be open
        ' side by side.
        Vorschau_Form.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

    End Sub
    ''' <summary>
    ''' The settled-items report is limited to the range set in the two date pickers on the form,
    ''' read at the moment the menu item is clicked.
    ''' </summary>
    Private Sub ErledigtePostenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErledigtePostenToolStripMenuItem.Click
        Dim ReportObj As New Drucken_Kontakte_erledigte_Posten

        ReportObj.Startdatum = DateTimePicker_Von.Value
        ReportObj.Enddatum = DateTimePicker_Bis.Value
        ReportObj.ID_Kontakt = CInt(ID_Kontakt)

        ReportDocument_erledigte_Posten.ReportMaker = ReportObj
        Dim Vorschau_Form As New Drucken_Vorschau
        Vorschau_Form.PrintDialog_Vorschau.Document = ReportDocument_erledigte_Posten
        Vorschau_Form.PrintPreviewControl_Vorschau.Document = ReportDocument_erledigte_Posten
        Vorschau_Form.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub KontaktkarteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KontaktkarteToolStripMenuItem.Click

        Dim ReportObj As New Drucken_Kontaktkarte

        ReportObj.ID_Kontakt = CInt(ID_Kontakt)

        ReportDocument_Kontaktkarte.ReportMaker = ReportObj
        Dim Vorschau_Form As New Drucken_Vorschau
        Vorschau_Form.PrintDialog_Vorschau.Document = ReportDocument_Kontaktkarte
        Vorschau_Form.PrintPreviewControl_Vorschau.Document = ReportDocument_Kontaktkarte
        Vorschau_Form.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub
    ''' <summary>
    ''' No contact ID is passed to this report maker. The phone list is the one report in this group
    ''' that gets no data about the current contact.
    ''' </summary>
    Private Sub TelefonlisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelefonlisteToolStripMenuItem.Click
        Dim ReportObj As New Drucken_Kontakt_Telefonliste
        ReportDocument_Telefonliste.ReportMaker = ReportObj
        Dim Vorschau_Form As New Drucken_Vorschau
        Vorschau_Form.PrintDialog_Vorschau.Document = ReportDocument_Telefonliste
        Vorschau_Form.PrintPreviewControl_Vorschau.Document = ReportDocument_Telefonliste
        Vorschau_Form.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub
#End Region

    Private Sub Kontakt_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Double-click on the lending-horse grid. Cell 0 of the current row is read as the appointment
    ''' ID. An empty cell or one that cannot be converted throws, is caught, and leaves ID_Termin at
    ''' 0, so the handler exits. A valid ID opens the appointment window with cell 3 as its caption.
    ''' </summary>
    Private Sub DataGridView_Leihpferde_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Leihpferde.CellDoubleClick

        Dim ID_Termin As Integer
        Try
            ID_Termin = CInt(DataGridView_Leihpferde.CurrentRow.Cells(0).Value.ToString)
            If ID_Termin = 0 Then Exit Sub
        Catch
            If ID_Termin = 0 Then Exit Sub
        End Try

        Dim AddTermin As New Termine_Pferde_Verleih

        AddTermin.Text = CStr(DataGridView_Leihpferde.CurrentRow.Cells(3).Value)
        AddTermin.Dock = DockStyle.None
        AddTermin.BringToFront()
        AddTermin.Show()
        ' The window is shown first and then filled by LadeTermindetails. Showing is non-modal, so
        ' the grid selection is cleared while the window stays open.
        AddTermin.LadeTermindetails(ID_Termin)
        DataGridView_Leihpferde.ClearSelection()
    End Sub

    ''' <summary>
    ''' Disables the company, name and address fields, the same set that only the full update
    ''' writes.
    ''' </summary>
    Private Function Rechnungsfelder_sperren()

        ' Felder sperren
        TextFirma1.Enabled = False
        TextFirma2.Enabled = False
        TextNachname.Enabled = False
        TextVorname.Enabled = False
        TextStrasse.Enabled = False
        TextPLZ.Enabled = False
        TextOrt.Enabled = False

    End Function

    Private Sub ToolStripButton_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Aktualisieren.Click
        KontaktDetails()
    End Sub


    ''' <summary>
    ''' Rebooks items using both contact IDs, then reloads the items view with KontaktePosten so the
    ''' change is visible.
    ''' </summary>
    Private Sub Button_Posten_Umbuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Posten_Umbuchen.Click
        Dim Posten_umbuchen As New PostenInfo
        Posten_umbuchen.Set_Posten_Umbuchung(ID_Kontakt, Kontakt_ID)

        KontaktePosten()
    End Sub

    Private Sub GuthabenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The Drucken menu is rebuilt on every opening. IdentID is set first so the plugin manager
    ''' knows the current contact. Clearing the list before re-adding the fixed report items keeps
    ''' plugin items for code 1200 from piling up across openings. The fixed items always come
    ''' first, in this order.
    ''' </summary>
    Private Sub ToolStripDropDownButton_Drucken_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDropDownButton_Drucken.DropDownOpening
        PluginManager.Instance.IdentID = ID_Kontakt
        Dim PM As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(1200)
        ToolStripDropDownButton_Drucken.DropDownItems.Clear()
        ToolStripDropDownButton_Drucken.DropDownItems.Add(TelefonlisteToolStripMenuItem)
        ToolStripDropDownButton_Drucken.DropDownItems.Add(KontaktkarteToolStripMenuItem)
        ToolStripDropDownButton_Drucken.DropDownItems.Add(ToolStripSeparator7)
        ToolStripDropDownButton_Drucken.DropDownItems.Add(OffenePostenToolStripMenuItem)
        ToolStripDropDownButton_Drucken.DropDownItems.Add(ErledigtePostenToolStripMenuItem)
        ToolStripDropDownButton_Drucken.DropDownItems.Add(ToolStripSeparator9)
        ToolStripDropDownButton_Drucken.DropDownItems.AddRange(PM.ToArray)
    End Sub

    ''' <summary>
    ''' Same rebuild as the Drucken menu, but this drop-down holds only the plugin items for code
    ''' 1201, again cleared first so they appear once.
    ''' </summary>
    Private Sub ToolStripDropDownButton_Erweitert_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDropDownButton_Erweitert.DropDownOpening
        PluginManager.Instance.IdentID = ID_Kontakt
        Dim PM As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(1201)
        ToolStripDropDownButton_Erweitert.DropDownItems.Clear()
        ToolStripDropDownButton_Erweitert.DropDownItems.AddRange(PM.ToArray)
    End Sub

End Class
