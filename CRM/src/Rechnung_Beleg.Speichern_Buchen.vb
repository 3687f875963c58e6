' Handles the toolbar and button actions of the invoice document window: saving the header,
' booking, printing, removing items, filtering items by date and opening payment entry. Saving
' writes the form's fields into the Rechnung row with status 1. When a row is updated, it
' refreshes the unbooked-invoice list and closes the window. Booking and draft printing reach that
' save through PerformClick, and booking reads Beleg_gespeichert to learn whether it stored
' anything. The handlers that change data first compare Last_change_at_open with the stored
' Last_Change to detect an edit by someone else, and reload the details on a mismatch. Saving and
' booking load the selected mandant's variables while they work and set mandant 1 back afterwards.
Partial Public Class Rechnung_Beleg
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub ToolStripButton_Beleg_speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Beleg_speichern.Click
        ' Each guarded action reads its own position of MDI.RechteString, and "N" there refuses
        ' it. Saving, refreshing items and removing items use position 99.
        If MDI.RechteString(99) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'Eine Parallelbarbeitung ist nicht auszuschliessen
        If Last_change_at_open = rInfo.Get_Last_Change(ID_Rechnung) Then
        Else
            ' The stamp read when the invoice was opened no longer matches the stored one.
            ' Answering No drops the local edits by reloading from the database. Yes overwrites
            ' the other user's change with this form's values.
            If MessageBox.Show("Der Beleg wurde bereits von einem anderen Benutzer geändert." & vbLf & " Möchten Sie denoch speichern!", "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                Lade_Rechnungs_Details()
                Exit Sub
            End If
        End If


        ' Index 0 is treated as "nothing chosen" in both combo boxes. The same checks are repeated
        ' in booking so it stops before triggering this save.
        If ComboBox_Lieferung.SelectedIndex = 0 Then
            MessageBox.Show("Bitte eine Lieferart auswählen!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If ComboBox_Zahlart.SelectedIndex = 0 Then
            MessageBox.Show("Bitte eine Zahlart auswählen!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' The tag of Button_Kontakt carries the ID of the chosen billing contact, and 0 means none
        ' has been picked.
        If Button_Kontakt.Tag = 0 Then
            MessageBox.Show("Bitte einen Kontakt für die Rechnungsadresse auswählen!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Dim Lieferschein As String

        Dim c As Integer
        Dim cinfo As New KontaktInfo
        Dim rinfo2 As New RechnungInfo

        ' The selected mandant's variables are active for the whole save, and both exits below set
        ' mandant 1 back.
        MDI.LadeMandantVariablen(ComboBox_Mandant.SelectedValue)

        ' The header gets the "AB-" prefix plus the internal ID. Booking later replaces this
        ' number with one from Set_Rechnungsnummer.
        Dim Rechnungsnummer As String = "AB-" & ID_Rechnung


        ' The checkbox is stored as the single letter "J" or "N" in the RL column.
        If CheckBox_Rechnung_Lieferschein.Checked Then
            Lieferschein = "J"
        Else
            Lieferschein = "N"
        End If

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try

            conn.Open()
            ' Every save writes Status and RechnungTyp as the fixed value '1'. The other handlers
            ' treat a status of 1 or lower as an unbooked draft.
            cmd.CommandText = "update Rechnung set ID_Kontakt=@ID_Kontakt," _
                                                    & "Rech_Firma=@Rech_Firma," _
                                                    & "Rech_Namen=@Rech_Namen," _
                                                    & "Rech_Strasse=@Rech_Strasse," _
                                                    & "Rech_PLZ_Ort=@Rech_PLZ_Ort," _
                                                    & "Rechnungsnummer=@Rechnungsnummer," _
                                                    & "Rechnungsdatum=@Rechnungsdatum," _
                                                    & "RechnungsdatumUNIX=@RechnungsdatumUNIX," _
                                                    & "Skontosatz=@Skontosatz," _
                                                    & "Skontotage=@Skontotage," _
                                                    & "Nettotage=@Nettotage," _
                                                    & "Briefanrede=@Briefanrede," _
                                                    & "Einleitung=@Einleitung," _
                                                    & "Bemerkung=@Bemerkung," _
                                                    & "Zahlart=@Zahlart," _
                                                    & "ID_Mandant=@ID_Mandant," _
                                                    & "Lieferart=@Lieferart," _
                                                    & "Status='1'," _
                                                    & "RL=@RL," _
                                                    & "RechnungTyp='1'," _
                                                    & "Last_Change=@Last_Change," _
                                                    & "EquusUser=@EquusUser" _
                & " where ID_Rechnung = @ID_Rechnung ;"
            cmd.Parameters.Clear()
            ' The address columns are copied from the contact at save time, so later changes to
            ' the contact do not alter this invoice.
            cmd.Parameters.AddWithValue("@ID_Kontakt", CStr(Button_Kontakt.Tag))
            cmd.Parameters.AddWithValue("@Rech_Firma", CStr(cinfo.Get_Kontakt_Firma(Button_Kontakt.Tag)))
            cmd.Parameters.AddWithValue("@Rech_Namen", CStr(cinfo.Get_Kontakt_Namen(Button_Kontakt.Tag)))
            cmd.Parameters.AddWithValue("@Rech_Strasse", CStr(cinfo.Get_Kontakt_Strasse(Button_Kontakt.Tag)))
            ' The postcode/town column holds three lines: the town line, an empty line, and the
            ' value of Get_Kontakt_USTID.
            cmd.Parameters.AddWithValue("@Rech_PLZ_Ort", cinfo.Get_Kontakt_PLZ_Ort(Button_Kontakt.Tag) & vbNewLine _
                                                    & vbNewLine & cinfo.Get_Kontakt_USTID(Button_Kontakt.Tag))
            cmd.Parameters.AddWithValue("@Rechnungsnummer", Rechnungsnummer)
            cmd.Parameters.AddWithValue("@Rechnungsdatum", DateTimePicker_Rechnungsdatum.Value.ToShortDateString)
            ' Both date columns are built from ToShortDateString, so the picker's time of day is
            ' dropped before GetTimestamp runs.
            cmd.Parameters.AddWithValue("@RechnungsdatumUNIX", CStr(GetTimestamp(DateTimePicker_Rechnungsdatum.Value.ToShortDateString)))
            cmd.Parameters.AddWithValue("@Skontosatz", CStr(NumericUpDownSkonto_Satz.Value))
            cmd.Parameters.AddWithValue("@Skontotage", CStr(NumericUpDownSkonto_Tage.Value))
            cmd.Parameters.AddWithValue("@Nettotage", CStr(NumericUpDownNetto_Tage.Value))
            cmd.Parameters.AddWithValue("@Briefanrede", TextBox_Briefanrede.Text)
            cmd.Parameters.AddWithValue("@Einleitung", RichTextBox_Einleitung.Text)
            cmd.Parameters.AddWithValue("@Bemerkung", RichTextBox_Bemerkungen.Text)
            cmd.Parameters.AddWithValue("@Zahlart", CStr(ComboBox_Zahlart.SelectedValue))
            cmd.Parameters.AddWithValue("@ID_Mandant", CStr(ComboBox_Mandant.SelectedValue))
            cmd.Parameters.AddWithValue("@Lieferart", CStr(ComboBox_Lieferung.SelectedValue))
            cmd.Parameters.AddWithValue("@RL", Lieferschein)
            ' This stamp is not copied into Last_change_at_open. A successful save closes the
            ' window, so no later comparison needs it.
            cmd.Parameters.AddWithValue("@Last_Change", DateTime.Now.ToString)
            cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd.Parameters.AddWithValue("@ID_Rechnung", CStr(ID_Rechnung))


            c = cmd.ExecuteNonQuery()
            ' Only an update that reached a row clears RechnungStatus and marks the header as
            ' stored. If no invoice has this ID, c is 0 and the window stays open.
            If c > 0 Then RechnungStatus = False
            Beleg_gespeichert = c > 0
        Catch p As Exception
            MessageBox.Show(p.Message, "Fehler: Funktion Rechnung speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        conn.Close()
        ' A header that was not stored keeps the window open with its edits.
        If Not Beleg_gespeichert Then
            MDI.LadeMandantVariablen(1) 'Vorgabemandant setzen
            Exit Sub
        End If

        ' The unbooked-invoice list is reloaded so it shows the new header values before this
        ' window closes.
        Rechnungen_ungebucht.LadeRechnungenliste()
        MDI.LadeMandantVariablen(1) 'Vorgabemandant setzen
        Me.Close()
    End Sub


    ''' <summary>
    ''' The same handler also runs whenever either date picker changes, so moving a date reassigns
    ''' and redisplays the items at once.
    ''' </summary>
    Private Sub Button_Pos_aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Pos_aktualisieren.Click, DateTimePicker_Posten_Bis.ValueChanged, DateTimePicker_Posten_Von.ValueChanged
        If MDI.RechteString(99) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Ändert sich der Rechnngsbeleg während der Bearbeitung durch einen anderen Nutzer
        'wird neu geladen

        'Eine Parallelbarbeitung ist nicht auszuschliessen

        If Last_change_at_open = rInfo.Get_Last_Change(ID_Rechnung) Then
        Else
            ' Unlike saving, a conflict here offers no override: the details are reloaded and the
            ' items are left as they were.
            MessageBox.Show("Der Beleg wurde zwischenzeitlich von einem anderen Benutzer geändert." & vbLf & " Bitte prüfen Sie den Rechnungsbeleg auf Veränderungen!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Lade_Rechnungs_Details()
            Exit Sub
        End If

        ' Items are assigned first so that the grid shown next already contains them.
        Alle_Posten_Rechnung_zuweisen()
        Zeige_zugewiesene_Posten()
    End Sub


    Private Sub ToolStripButton_Rechnung_buchen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Rechnung_buchen.Click
        ' Booking uses rights position 92. The save it triggers also checks position 99.
        If MDI.RechteString(92) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A status above 1 means the invoice is already booked. Reloading shows the stored state
        ' instead of booking a second time.
        If rInfo.Get_Status_Int(ID_Rechnung) > 1 Then
            MessageBox.Show("Die Rechnung wurde bereits gebucht!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Lade_Rechnungs_Details()
            Exit Sub
        End If

        If Last_change_at_open = rInfo.Get_Last_Change(ID_Rechnung) Then
        Else
            MessageBox.Show("Der Beleg wurde zwischenzeitlich von einem anderen Benutzer geändert." & vbLf & " Bitte prüfen Sie den Rechnungsbeleg auf Veränderungen!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Lade_Rechnungs_Details()
            Exit Sub
        End If

        If ComboBox_Lieferung.SelectedIndex = 0 Then
            MessageBox.Show("Bitte eine Lieferart auswählen!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If ComboBox_Zahlart.SelectedIndex = 0 Then
            MessageBox.Show("Bitte eine Zahlart auswählen!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If Button_Kontakt.Tag = 0 Then
            MessageBox.Show("Bitte einen Kontakt für die Rechnungsadresse auswählen!", "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Alle Positionen Speichern
        ToolStripButton_Beleg_speichern.PerformClick()
        ' Only a stored header is booked.
        If Not Beleg_gespeichert Then Exit Sub

        'Rechnung buchen und ID-Rechnung ändern

        Dim rinfo3 As New RechnungInfo
        ' tmpRechnung receives the final invoice number, which both the booking and Set_WV are
        ' given.
        Dim tmpRechnung As String

        ' The mandant's variables are loaded before Rech_Format is read, so the number follows the
        ' selected mandant's format.
        MDI.LadeMandantVariablen(ComboBox_Mandant.SelectedValue)

        'Rechnungsnummer definieren
        tmpRechnung = rinfo3.Set_Rechnungsnummer(ID_Rechnung, ComboBox_Mandant.SelectedValue, MDI.Rech_Format)

        Dim ainfo As New ArtikelInfo

        ' Status 2 is what the check near the top of this handler reads as booked, so a second
        ' booking attempt is refused.
        rinfo3.Set_Buchung(ID_Rechnung, tmpRechnung, DateTimePicker_Rechnungsdatum.Value, 2, 1)
        rinfo3.Set_WV(ID_Rechnung, tmpRechnung)
        ' All article bookings linked to this invoice get the same status values as the invoice
        ' itself.
        ainfo.Set_Artikel_Buchung_Status_alle_in_Rechnung(ID_Rechnung, 2, 1)

        Dim ausgabe As DialogResult
        ' Button2 makes No the default answer, so pressing Enter skips printing.
        ausgabe = MessageBox.Show("Möchten Sie die Rechnung drucken?", "Rechnung drucken", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If ausgabe = Windows.Forms.DialogResult.Yes Then
            'offene Rechung_drucken
            Dim plugins As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(7999)  'Rechungsdruck als Plugin laden
            If plugins.Count > 0 Then
                PluginManager.Instance.SetIdentID(ID_Rechnung)
                PluginManager.Instance.StartSelectedPlugin(7999)
            Else
                Dim dr As New Drucken_Rechnung_Beleg
                ' The report maker is attached before the ID is set. Nothing is rendered until the
                ' preview window asks for pages.
                ReportDocument_Rechnung_Beleg.ReportMaker = dr
                dr.ID_Rechnung = ID_Rechnung

                Dim drucken As New Drucken_Vorschau
                drucken.PrintDialog_Vorschau.Document = ReportDocument_Rechnung_Beleg
                drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Rechnung_Beleg
                ' The preview opens as a tabbed document in the main dock panel, not as a separate
                ' dialog.
                drucken.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

            End If


        End If
        ' Mandant 1 is set back whether or not the invoice was printed.
        MDI.LadeMandantVariablen(1) 'Vorgabemandant setzen
        Me.Close()

    End Sub

    Private Sub Button_Pos_Entfernen_Click(sender As Object, e As EventArgs) Handles Button_Pos_Entfernen.Click
        If MDI.RechteString(99) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'Eine Parallelbarbeitung ist nicht auszuschliessen

        If Last_change_at_open = rInfo.Get_Last_Change(ID_Rechnung) Then
        Else
            MessageBox.Show("Der Beleg wurde zwischenzeitlich von einem anderen Benutzer geändert." & vbLf & " Bitte prüfen Sie den Rechnungsbeleg auf Veränderungen!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Lade_Rechnungs_Details()
            Exit Sub
        End If

        'Hole die ID des markierten Eintrages
        DBconnect()

        Try
            ' The first grid column holds the item ID. If no row is selected, CurrentRow is
            ' Nothing, the exception is caught, and none of the three statements run.
            Dim ID_Posten As String = DataGrid_Positionen.CurrentRow.Cells(0).Value.ToString
            Dim Zeit As String

            Zeit = Date.Now.ToString
            ' The window's own stamp is set to the value written into the invoice row below. That
            ' keeps later conflict checks in this window matching its own change.
            Last_change_at_open = Zeit

            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2

            conn2.Open()

            ' The three statements run one after another on the same connection. Deleting the item
            ' row comes first, then its article booking is reset by the same ID_Posten.
            cmd2.CommandText = "delete from Rechnung_Posten where ID_Posten = @ID_Posten;"
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@ID_Posten", ID_Posten)
            cmd2.ExecuteNonQuery()

            ' The article booking linked to the removed item gets status '1', while booking writes
            ' 2 for the items of an invoice.
            cmd2.CommandText = "Update Artikel_Buchung set Buchungsstatus ='1', Last_Change = @Last_Change, EquusUser = @EquusUser where ID_Posten = @ID_Posten ;"
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@Last_Change", DateTime.Now.ToString)
            cmd2.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd2.Parameters.AddWithValue("@ID_Posten", ID_Posten)
            cmd2.ExecuteNonQuery()

            cmd2.CommandText = "update Rechnung set Last_Change=@Last_Change,EquusUser=@EquusUser where ID_Rechnung = @ID_Rechnung ;"
            cmd2.Parameters.Clear()
            ' Zeit is used here rather than a fresh DateTime.Now. The stored stamp must equal
            ' Last_change_at_open exactly for the string comparison to match.
            cmd2.Parameters.AddWithValue("@Last_Change", Zeit)
            cmd2.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd2.Parameters.AddWithValue("@ID_Rechnung", CStr(ID_Rechnung))
            cmd2.ExecuteNonQuery()

        Catch ex As Exception
        Finally
            conn2.Close()
        End Try
        ' The grid is redrawn even when the removal failed, so it always reflects the database.
        Zeige_zugewiesene_Posten()
    End Sub

    Private Sub ToolStripButton_Beleg_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Beleg_drucken.Click
        ' Printing uses rights position 96.
        If MDI.RechteString(96) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A draft is saved first, so the printout reads the values now on screen. A booked, paid
        ' or cancelled invoice is printed as stored.
        If rInfo.Get_Status_Int(ID_Rechnung) <= 1 Then ToolStripButton_Beleg_speichern.PerformClick()
        'offene Rechung_drucken
        Dim plugins As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(7999)  'Rechungsdruck als Plugin laden
        ' The plugin and built-in paths are the same as in booking: a registered plugin in group
        ' 7999 takes precedence over the built-in preview.
        If plugins.Count > 0 Then
            PluginManager.Instance.SetIdentID(ID_Rechnung)
            PluginManager.Instance.StartSelectedPlugin(7999)
        Else
            Dim dr As New Drucken_Rechnung_Beleg
            ReportDocument_Rechnung_Beleg.ReportMaker = dr
            dr.ID_Rechnung = ID_Rechnung

            Dim drucken As New Drucken_Vorschau
            drucken.PrintDialog_Vorschau.Document = ReportDocument_Rechnung_Beleg
            drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Rechnung_Beleg
            drucken.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

        End If

    End Sub

    Private Sub Button_Pos_Hinzufügen_Click(sender As Object, e As EventArgs) Handles Button_Pos_Hinzufügen.Click
    End Sub

    Private Sub CheckBox_Datumsfilter_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Datumsfilter.CheckedChanged
        ' With the filter on, the range is widened to the whole month of the stored start date.
        ' For example, a start on the 14th gives Tag = 14, and the 14th of the next month minus 14
        ' days is the last day of the start month. Subtracting 13 days gives day 1.
        If CheckBox_Datumsfilter.Checked Then
            GroupBox_Posten_Datum.Enabled = True
            Dim dt1 As DateTime                         'für den ersten Tag des Monats
            Dim dt2 As DateTime                         'für den Monat
            Dim dt2s As DateTime                        'Kopie für durchlauf

            dt1 = My.Settings.Datum_Rechnung_Postenfilter_von
            Dim temp As Integer = dt1.DayOfWeek

            Dim Tagindex As Integer = Wochentagindex(temp)
            Dim Tag As Integer = dt1.Day

            dt2 = dt1.AddMonths(1)
            dt2 = dt2.AddDays(-1 * Tag)
            dt1 = dt1.AddDays(-1 * Tag + 1)

            ' Assigning each picker raises ValueChanged, which runs Button_Pos_aktualisieren_Click
            ' with its rights and conflict checks before the explicit call below.
            DateTimePicker_Posten_Von.Value = dt1
            DateTimePicker_Posten_Bis.Value = dt2

            Alle_Posten_Rechnung_zuweisen()
        Else
            ' With the filter off, the pickers are disabled and the items are reassigned without
            ' touching their values.
            GroupBox_Posten_Datum.Enabled = False
            Alle_Posten_Rechnung_zuweisen()
        End If
    End Sub


    Private Sub ToolStripDropDownButton_Drucken_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButton_Drucken.DropDownOpening
        PluginManager.Instance.IdentID = ID_Rechnung  'Ganz wichtig: Setzen der KundenID um die Daten nach der Benutzung abzuholen
        Dim plugins As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(7999)  'Rechungsdruck als Plugin laden
        ToolStripDropDownButton_Drucken.DropDownItems.Clear()               'Wichtig: Liste immer löschen, wenn sie aufgerufen wird
        ToolStripDropDownButton_Drucken.DropDownItems.AddRange(plugins.ToArray)

        ' Opening this menu runs the whole save for a draft. Unless one of its checks stops it, the
        ' save also closes this window.
        If rInfo.Get_Status_Int(ID_Rechnung) <= 1 Then ToolStripButton_Beleg_speichern.PerformClick()
    End Sub

    Private Sub ToolStripDropDownButton_Erweitert_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButton_Erweitert.DropDownOpening
        PluginManager.Instance.IdentID = ID_Rechnung  'Ganz wichtig: Setzen der KundenID um die Daten nach der Benutzung abzuholen
        ' This menu lists the plugins registered for this form's FormID, while the print menu
        ' lists group 7999.
        Dim plugins As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(FormID)
        ToolStripDropDownButton_Erweitert.DropDownItems.Clear()               'Wichtig: Liste immer löschen, wenn sie aufgerufen wird
        ToolStripDropDownButton_Erweitert.DropDownItems.AddRange(plugins.ToArray)

        ' Opening this menu runs the whole save for a draft. Unless one of its checks stops it, the
        ' save also closes this window.
        If rInfo.Get_Status_Int(ID_Rechnung) <= 1 Then ToolStripButton_Beleg_speichern.PerformClick()
    End Sub


    'Zahlung dieser Rechnung zuordnen
    Private Sub ToolStripButton_Bezahlt_buchen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Bezahlt_buchen.Click
        ' Assigning payments uses rights position 94.
        If MDI.RechteString(94) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim var As Double
        Try
            ' An ID of 0 means no invoice is loaded, so the payment dialog is not opened.
            var = ID_Rechnung    'Zuweisung nur zum Test ob eine Rechnungsnummer geladen ist
            If var = 0 Then Exit Sub
        Catch
            If var = 0 Then
                Exit Sub
            End If
        End Try

        Dim rzahlung As New Rechnung_Zahlung
        ' The ID is passed before ShowDialog, so the dialog opens for this invoice. It is disposed
        ' once it closes because ShowDialog does not free the form.
        rzahlung.SetID(ID_Rechnung)
        rzahlung.ShowDialog()
        rzahlung.Dispose()

    End Sub

    'Anrede kopieren und einsetzen
    Private Sub Button_Anrede_Click(sender As Object, e As EventArgs) Handles Button_Anrede.Click
        Dim kinfo As New KontaktInfo
        ' The salutation comes from the form's ID_Kontakt field, not from the contact held in
        ' Button_Kontakt.Tag.
        TextBox_Briefanrede.Text = kinfo.Get_Kontakt_Briefanrede(ID_Kontakt)
        ' The stored salutation "Ohne" is turned into an empty text instead of being printed.
        If TextBox_Briefanrede.Text = "Ohne" Then
            TextBox_Briefanrede.Text = ""
        End If
    End Sub

    Private Sub Button_Verweis_Click(sender As Object, e As EventArgs) Handles Button_Verweis.Click
        ' Only the introduction text is cleared; nothing is stored until the invoice is saved.
        RichTextBox_Einleitung.Text = ""
    End Sub

    Private Sub Button_Rech_Nummer_Click(sender As Object, e As EventArgs) Handles Button_Rech_Nummer.Click
        Dim rinfo As New RechnungInfo
        ' The number is built with whatever Rech_Format is currently loaded. Unlike booking, this
        ' handler does not load the selected mandant's variables first.
        MessageBox.Show(rinfo.Set_Rechnungsnummer(ID_Rechnung, ComboBox_Mandant.SelectedValue.ToString, MDI.Rech_Format), "Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub


End Class
