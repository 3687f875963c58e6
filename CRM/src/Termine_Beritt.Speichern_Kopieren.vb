' Handles the toolbar and assignment buttons of the riding-appointment editor. Saving writes the
' form fields onto the existing Termine row, copying inserts a duplicate row and switches the form
' onto it, and the assignment buttons save or reload around modal dialogs. Each button handler
' first checks one character of MDI.RechteString against "N". The shared conn and cmd are opened,
' given parameters and closed for each operation, and parameters are cleared around every
' statement. TerminStatus links copy, save and close: a copy sets it True, a successful update
' clears it, and closing the form while it is still True deletes the copied row and its contact
' links.
Partial Public Class Termine_Beritt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        If MDI.RechteString(27) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Termin_Speichern returns False only when the subject is empty. Every other path,
        ' including a failed update, ends without a return value, so this check lets the save
        ' continue.
        If Object.Equals(Termin_Speichern(), False) Then Exit Sub

        'Serie prüfen
        Dim x As New TerminInfo
        ' Series handling only applies to appointments in a series. If the root already has
        ' generated appointments, the user may push the change to future ones (default answer No).
        ' Otherwise the series, its resources and its contact links are generated now.
        If x.Termin_Serie(ID_Termine) Then
            If x.Termin_Serie_erstellt(x.Termin_Serie_Get_Root(ID_Termine)) Then
                Dim res = MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie ändern?", "Termine speichern ", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If res = Windows.Forms.DialogResult.Yes Then
                    Update_Serie(x.Termin_Serie_Get_Root(ID_Termine))
                End If
            Else
                Erstelle_Serien(ID_Termine)
                RessourceSerie()
                x.Erstelle_Serie_Kontakte(ID_Termine)
            End If
        End If

        Übersicht_Termine.LadeÜbersicht()

        ' Refresh the open calendar views before closing so they show the saved data.
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Kalender.BoldedDates(Kalender.MonthCalendar_Auswahl)
        Kalender_neu.LadeWochentageListe(Kalender_neu.ChooseDisplay)
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The detail fields must be enabled before NeuerTermin fills them, or the subject box
        ' could not take focus.
        GroupBoxTerminDetails.Enabled = True
        NeuerTermin()

        ComboBox_Betreff.Focus()
    End Sub


    Private Sub ToolStripButton_Kopieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kopieren.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' KopiereTermin replaces ID_Termine with the new row's ID, so the reload shows the copy.
        ' New, Delete and Copy are then disabled, so the provisional copy can only be saved or
        ' dropped by closing.
        KopiereTermin()
        LadeTermindetails(ID_Termine)
        ToolStripButton_Neu.Enabled = False
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Kopieren.Enabled = False
        Me.Text = Me.Text & " (KOPIE)"
    End Sub


    Private Sub Termine_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' True means a copy was inserted but never saved through Termin_Speichern, so closing
        ' removes it together with its Kontakt_Termine rows. Errors are swallowed so closing
        ' cannot fail. If the insert produced no row, ID_Termine is 0 here.
        If (TerminStatus) Then
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            Try
                conn.Open()
                cmd.CommandText = "delete from Termine where ID_Termine = " & ID_Termine & ";delete from Kontakt_Termine where ID_Termine = " & ID_Termine & ";"
                Dim x As Integer
                x = cmd.ExecuteNonQuery
                If x > 0 Then
                End If

            Catch ex As Exception

            Finally
                conn.Close()
            End Try
        End If
    End Sub

    Private Function Termin_Speichern()
        ' The empty subject is the only validation and the only case that returns False.
        If ComboBox_Betreff.Text = String.Empty Then
            MessageBox.Show("Bitte einen Betreff eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Dim x As Integer
        Dim reminder As Boolean
        If CheckBoxTerminErinnerung.Checked = True Then
            reminder = True
        Else
            reminder = False
        End If

        Dim Privat As String
        If CheckBox_Privat.Checked Then
            Privat = "J"
        Else
            Privat = "N"
        End If

        'To datetime
        '========================================================
        Dim datetimestamp As String = Funktionen.GetTimestamp(CDate(DateTermin.Text))
        Dim datetimestampEnde As String = Funktionen.GetTimestamp(CDate(DateTerminEnde.Text))
        '========================================================

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            ' Terminart is fixed to '11'. Only the ID is concatenated into the WHERE clause; all
            ' field values go through parameters.
            cmd.CommandText = "update Termine set ID_Trainer=@ID_Trainer,Lot=@Lot, ID_Ressource=@ID_Ressource, RV=@RV, AZ=@AZ,EH=@EH,Privat=@Privat,Last_Change=@Last_Change,EquusUser=@EquusUser,Terminart='11',R = @R,G = @G,B = @B,ZeitEnde = @ZeitEnde,UNIXTimeEnde = @UNIXTimeEnde,DatumEnde = @DatumEnde,UNIXTime = @UNIXTime, Betreff = @Betreff, Ort = @Ort, Datum = @Datum, Zeit = @Zeit, Status = @Status, Reminder = @Reminder, Beschreibung = @Beschreibung where ID_Termine = '" & ID_Termine & "' ;"
            SetzeParameter("@ID_Trainer", ComboBox_Trainer.SelectedValue)
            SetzeParameter("@Lot", ComboBox_Lot.Text)
            SetzeParameter("@ID_Ressource", ComboBox_Ressource.SelectedValue)
            SetzeParameter("@RV", ComboBox_Betreff.SelectedValue)
            SetzeParameter("@AZ", NumericUpDown_Anzahl_Reiter.Value)
            SetzeParameter("@EH", NumericUpDown_Einheiten.Value)
            SetzeParameter("@Privat", Privat)
            SetzeParameter("@Last_Change", Date.Now.ToString)
            SetzeParameter("@EquusUser", ComboBox_Ausbilder.SelectedValue)
            SetzeParameter("@R", ColorDialog1.Color.R)
            SetzeParameter("@G", ColorDialog1.Color.G)
            SetzeParameter("@B", ColorDialog1.Color.B)
            SetzeParameter("@ZeitEnde", DateTimePicker_ZeitEnde.Text)
            SetzeParameter("@UNIXTimeEnde", datetimestampEnde)
            SetzeParameter("@DatumEnde", DateTerminEnde.Text)
            SetzeParameter("@UNIXTime", datetimestamp)
            SetzeParameter("@Betreff", ComboBox_Betreff.Text)
            SetzeParameter("@Ort", ComboBox_Ressource.Text)
            SetzeParameter("@Datum", DateTermin.Text)
            SetzeParameter("@Zeit", DateTimePicker_Zeit.Text)
            ' Status stores the combo's SelectedIndex, so nothing selected is stored as -1.
            SetzeParameter("@Status", ComboTerminStatus.SelectedIndex)
            SetzeParameter("@Reminder", If(reminder, "J", "N"))
            SetzeParameter("@Beschreibung", RichTextTerminBeschreibung.Text)
            x = cmd.ExecuteNonQuery
            cmd.Parameters.Clear()
            If x > 0 Then
                ' For status indexes 1, 3 and 4, the posting of type '1' for this appointment is
                ' deleted; any other status keeps it.
                Select Case ComboTerminStatus.SelectedIndex
                    Case 1, 3, 4
                        '========================================================
                        'Delete Buchung=========================================
                        cmd.CommandText = "delete from Posten where (ID = " & ID_Termine & " and Postentyp ='1')"
                        cmd.ExecuteNonQuery()
                        '========================================================
                    Case Else
                End Select
                ' A successful update marks the row as saved, so FormClosed no longer deletes it.
                TerminStatus = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt Termin_Speichern", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try

        conn.Close()
        ' Erstelle_Ressource runs after the connection is closed, whether or not the update
        ' succeeded.
        Erstelle_Ressource()
    End Function

    Private Sub SetzeParameter(name As String, wert As String)
        Dim p = cmd.CreateParameter()
        p.ParameterName = name
        ' Nothing, such as an empty SelectedValue, becomes an empty string. Decimal and byte
        ' values arrive already converted to String by the call.
        p.Value = If(wert, String.Empty)
        cmd.Parameters.Add(p)
    End Sub
    Function KopiereTermin()
        Dim x As Integer = 0
        Dim reminder As Boolean
        Dim Privat As String
        Dim termenstamp As Object
        Dim termstamp As Object
        Dim IDCopy As Integer
        Dim k As New TerminInfo


        ' The source ID is kept for copying contacts. Until the insert succeeds, the form holds ID
        ' 0 and TerminStatus False.
        IDCopy = ID_Termine
        TerminStatus = False
        ID_Termine = 0

        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Löschen.Enabled = False
        GroupBox7.Enabled = True
        Termin_Ausbildung()

        If CheckBoxTerminErinnerung.Checked = True Then
            reminder = True
        Else
            reminder = False
        End If

        If CheckBox_Privat.Checked Then
            Privat = "J"
        Else
            Privat = "N"
        End If

        'To datetime
        '========================================================
        termenstamp = Funktionen.GetTimestamp(CDate(DateTerminEnde.Text))
        termstamp = Funktionen.GetTimestamp(CDate(DateTermin.Text))
        '========================================================
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.Parameters.Clear()
            ' Root '0' leaves the copy outside any series unless the series block below rewrites
            ' it.
            cmd.CommandText = "insert into Termine (Root,RV,ID_Ressource,R,G,B,Privat,ID_Trainer,Lot,EquusUser,Last_Change,Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Beschreibung,Ort,Datum,Zeit,Status,Reminder,AZ,EH) values('0',@RV,@ID_Ressource,@R,@G,@B,@Privat,@ID_Trainer,@Lot,@EquusUser,@Last_Change,'11',@UNIXTimeEnde,@ZeitEnde,@DatumEnde,@UNIXTime,@Betreff,@Beschreibung,@Ort,@Datum,@Zeit,@Status,@Reminder,@AZ,@EH);"
            SetzeParameter("@RV", ComboBox_Betreff.SelectedValue)
            SetzeParameter("@ID_Ressource", ComboBox_Ressource.SelectedValue)
            SetzeParameter("@R", ColorDialog1.Color.R)
            SetzeParameter("@G", ColorDialog1.Color.G)
            SetzeParameter("@B", ColorDialog1.Color.B)
            SetzeParameter("@Privat", Privat)
            SetzeParameter("@ID_Trainer", ComboBox_Trainer.SelectedValue)
            SetzeParameter("@Lot", ComboBox_Lot.Text)
            SetzeParameter("@EquusUser", ComboBox_Ausbilder.SelectedValue)
            SetzeParameter("@Last_Change", Date.Now.ToString)
            SetzeParameter("@UNIXTimeEnde", termenstamp)
            SetzeParameter("@ZeitEnde", DateTimePicker_ZeitEnde.Text)
            SetzeParameter("@DatumEnde", DateTerminEnde.Text)
            SetzeParameter("@UNIXTime", termstamp)
            SetzeParameter("@Betreff", ComboBox_Betreff.Text)
            SetzeParameter("@Beschreibung", RichTextTerminBeschreibung.Text)
            SetzeParameter("@Ort", ComboBox_Ressource.Text)
            SetzeParameter("@Datum", DateTermin.Text)
            SetzeParameter("@Zeit", DateTimePicker_Zeit.Text)
            SetzeParameter("@Status", ComboTerminStatus.SelectedIndex)
            SetzeParameter("@Reminder", If(reminder, "J", "N"))
            SetzeParameter("@AZ", NumericUpDown_Anzahl_Reiter.Value)
            SetzeParameter("@EH", NumericUpDown_Einheiten.Value.ToString)
            x = cmd.ExecuteNonQuery
            cmd.Parameters.Clear()
            ' Exactly one affected row counts as success.
            If x = 1 Then
                ' ExecuteScalar returns the ID this connection has just inserted.
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar
                If CheckBox_Serie.Checked = True Then
                    Try
                        ' A series copy becomes its own root, with Root set to its new ID. "" &
                        ' turns the S_ fields into strings, so Nothing becomes "". Failures in
                        ' this update are ignored.
                        cmd.CommandText = "Update Termine set S_Enddatum =  @S_Enddatum, S_Anzahl_Termine =  @S_Anzahl_Termine, S_Anzahl =  @S_Anzahl, S_Rythmus =  @S_Rythmus, Root =  '" & ID_Termine & "' WHERE ID_Termine = '" & ID_Termine & "' ;"
                        SetzeParameter("@S_Enddatum", "" & S_Enddatum)
                        SetzeParameter("@S_Anzahl_Termine", "" & S_Anzahl_Termine)
                        SetzeParameter("@S_Anzahl", "" & S_Anzahl)
                        SetzeParameter("@S_Rythmus", "" & S_Rythmus)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    cmd.Parameters.Clear()

                End If
            Else
                ' When no row was inserted, the ID becomes 0, yet the contact copy is still
                ' attempted and TerminStatus is still set True below.
                ID_Termine = 0
            End If
            Try
                ' The original's contact links are duplicated onto the new ID, and failures are
                ' ignored.
                k.Kopiere_Termin_Kontakte(IDCopy, ID_Termine)
            Catch ex As Exception
            End Try

            ' Marks the inserted row as provisional until Termin_Speichern succeeds.
            TerminStatus = True
            ToolStripButton_Speichern.Enabled = True
        Catch ex As Exception
            ' On failure the form drops the copy: ID 0 and no provisional flag, so closing deletes
            ' nothing.
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt KopiereTermin", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ID_Termine = 0
            TerminStatus = False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try

    End Function

    Private Sub Button_Zuweisung_Click(sender As Object, e As EventArgs) Handles Button_Zuweisung.Click
        If MDI.RechteString(30) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim x As New Kontakt_Zuweisung
        ' The generic dialog receives the table and key column names, so it edits Kontakt_Termine
        ' rows for this appointment. Termin_Ausbildung reloads afterwards.
        x.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", ID_Termine)

        x.ShowDialog()
        Termin_Ausbildung()
    End Sub

    Private Sub Button_RS_Hinzufügen_Click(sender As Object, e As EventArgs) Handles Button_BP_Hinzufügen.Click
        If MDI.RechteString(30) = "N" Then
            ' Unlike the other handlers, a missing right here hides and closes the whole editor.
            ' Closing runs FormClosed, which deletes an unsaved copy.
            Me.Visible = False
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        ' Saving first makes the dialog work on the stored row and clears the provisional flag of
        ' a copy.
        If Object.Equals(Termin_Speichern(), False) Then Exit Sub
        Dim y As New Reitstunden_Paarung_Zuweisung

        y.Buchungstext = ComboBox_Betreff.Text
        y.DatumAnfang = DateTermin.Text
        y.DatumEnde = DateTerminEnde.Text
        y.ZeitAnfang = DateTimePicker_Zeit.Text
        y.ZeitEnde = DateTimePicker_ZeitEnde.Text

        ' The dialog is set up to assign horses: pairing and training modes on, the rider box
        ' disabled and relabelled, the "all" filter chosen, the school-horse option hidden, and
        ' horse category 3.
        y.Dock = DockStyle.None
        y.BringToFront()
        y.SetID(ID_Termine)
        y.ID_Vorlage = ID_RV
        y.Datum(DateTermin.Value.ToShortDateString)
        y.NumericUpDown_Einheiten.Value = NumericUpDown_Einheiten.Value
        y.Paarung = True

        y.Ausbildung = True
        y.Text = "Zuweisung von Pferden"
        y.GroupBox_Paarungen.Text = ""
        y.Label_AuwahlReitschüler.Text = "Besitzer"
        y.ComboBox_Reitschüler.Enabled = False
        y.RadioButton_Alle.Checked = True
        y.RadioButton_Schulpferde.Visible = False
        y.Pferde_Kat = 3
        y.ShowDialog()
        Termin_Ausbildung()
    End Sub
End Class
