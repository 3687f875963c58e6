''' <summary>
''' Die Schaltflächen der Benutzerverwaltung (EquusUser): neu, speichern, ändern, löschen, schließen und die
''' Auswahl in der Benutzerliste; Felder und Steuerelemente stehen in EquusUser.vb und seinen Designer-Dateien.
''' </summary>
Partial Public Class EquusUser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ' #############################
    ' Neues Benutzerkonto
    Private Sub ToolStripButton_Neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Neu.Click

        ' Starts a blank entry. The tabs become editable and the toolbar switches from change mode
        ' to save mode, so Speichern (insert) handles the next save instead of Ändern (update).
        ' Löschen is disabled because no stored row is selected.
        TabControl1.Enabled = True
        ToolStripButton_Ändern.Visible = False
        ToolStripSeparator2.Visible = False
        ToolStripButton_Speichern.Visible = True
        ToolStripButton_Speichern.Enabled = True
        ToolStripSeparator1.Visible = True
        ToolStripButton_Löschen.Enabled = False

        ' Clears every text input so no data from the previously selected user carries into the
        ' new record. The checkboxes and date pickers keep their current values.
        TextBox_Vorname.Text = String.Empty
        Text_Username.Text = String.Empty
        Text_Nachname.Text = String.Empty
        TextBox_Passwort_1.Text = String.Empty
        TextBox_Passwort_2.Text = String.Empty
        TextBox_Email.Text = String.Empty
        TextBox_Telefon.Text = String.Empty

        ' Zero marks that no stored row is loaded. The insert leaves ID_User out of its column
        ' list, so this value is never written.
        ID_User = 0
        GroupBox1.Enabled = True
        ' Wie bei einem Benutzer ohne Adminrechte: nach dem Administratorkonto waren Gültigkeit und Rechte gesperrt
        DateTimePicker_von.Visible = True
        ' Both pickers must be visible because the insert always writes the start and end dates
        ' from them.
        DateTimePicker_bis.Visible = True
        Label_von.Visible = True
        Label_bis.Visible = True
        ' Every rights tab is enabled so all rights can be set before saving. The save handlers
        ' store the result of GetRechte in the Rechte column.
        For Each Seite As TabPage In TabControl_Rechte.TabPages
            Seite.Enabled = True
        Next
        TextBox_Vorname.Select()
    End Sub

    ' #############################
    ' Neues Benutzerkonto Speichern
    Private Sub ToolStripButton_Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Speichern.Click
        ' The checks run in a fixed order and report only the first problem found; nothing is
        ' written until all of them pass. Both password boxes are required here, unlike the change
        ' handler, where an empty pair keeps the stored password.
        If Text_Nachname.Text = String.Empty Then
            MsgBox("Bitte einen Namen eingeben.")
        ElseIf TextBox_Vorname.Text = String.Empty Then
            MsgBox("Bitte einen Vornamen eingeben.")
        ElseIf Text_Username.Text = String.Empty Then
            MsgBox("Bitte einen Benutzernamen eingeben.")
        ElseIf TextBox_Passwort_1.Text = String.Empty Then
            MsgBox("Bitte ein Passwort eingeben.")
        ElseIf TextBox_Passwort_2.Text = String.Empty Then
            MsgBox("Bitte ein Passwort eingeben.")
        ElseIf TextBox_Passwort_1.Text <> TextBox_Passwort_2.Text Then
            MsgBox("Bitte das Passwort korrekt bestätigen")
            ' On a mismatch both boxes are cleared so both must be typed again; all other fields
            ' keep their values.
            TextBox_Passwort_1.Text = String.Empty
            TextBox_Passwort_2.Text = String.Empty
        Else

            Dim RL As String
            ' Checkbox flags are stored as the strings "J" or "N". The trainer flag gets the same
            ' mapping inline when its parameter is added.
            If CheckBox_RL.Checked = True Then
                RL = "J"
            Else
                RL = "N"
            End If

            Dim obj As New AEScrypt
            ' conn and cmd are form-level objects shared by the insert, update and delete
            ' handlers. Each handler sets the connection string and rebinds the command before
            ' opening the connection.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            Try
                conn.Open()
                ' Values are bound by name through AddParameter rather than concatenated into the
                ' SQL text. LogInFlag is written as the literal 'N' for every new account.
                cmd.CommandText = "insert into EquusUser(Trainer,Email,Telefon,RL,Rechte,Nachname,Vorname,Kurzzeichen,Passwort,LogInFlag,DatumAnfang,DatumAnfangUNIX,DatumEnde,DatumEndeUNIX) " & _
                                  "values (@Trainer,@Email,@Telefon,@RL,@Rechte,@Nachname,@Vorname,@Kurzzeichen,@Passwort,'N',@DatumAnfang,@DatumAnfangUNIX,@DatumEnde,@DatumEndeUNIX)"
                ' cmd is reused across handlers, so without this the parameters from an earlier
                ' insert, update or delete would still be attached.
                cmd.Parameters.Clear()
                AddParameter("@Trainer", If(CheckBox_Trainer.Checked, "J", "N"))
                AddParameter("@Email", TextBox_Email.Text)
                AddParameter("@Telefon", TextBox_Telefon.Text)
                AddParameter("@RL", RL)
                AddParameter("@Rechte", CStr(Me.GetRechte()))
                AddParameter("@Nachname", Text_Nachname.Text)
                AddParameter("@Vorname", TextBox_Vorname.Text)
                AddParameter("@Kurzzeichen", Text_Username.Text)
                AddParameter("@Passwort", TextBox_Passwort_1.Text)
                ' Each date is stored twice: as short date text in the current culture and as a
                ' timestamp from Funktionen.GetTimestamp. The start timestamp uses only the date
                ' part, while the end timestamp uses the full picker value including its time of
                ' day.
                AddParameter("@DatumAnfang", DateTimePicker_von.Value.ToShortDateString)
                AddParameter("@DatumAnfangUNIX", CStr(Funktionen.GetTimestamp(DateTimePicker_von.Value.Date)))
                AddParameter("@DatumEnde", DateTimePicker_bis.Value.ToShortDateString)
                AddParameter("@DatumEndeUNIX", CStr(Funktionen.GetTimestamp(DateTimePicker_bis.Value)))

                cmd.ExecuteNonQuery()

                MessageBox.Show("Das ausgewählte Benutzerkonto wurde gespeichert", "Benutzerkonto Speichern", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "BrimeroUser:Benutzerkonto speichern", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Close Connection
                conn.Close()
            End Try

            ' This runs after the Try block whether or not the insert succeeded. The toolbar
            ' returns to change mode, Löschen stays disabled, the list is reloaded and the detail
            ' group is locked.
            ToolStripButton_Speichern.Visible = False
            ToolStripSeparator1.Visible = False
            ToolStripButton_Ändern.Visible = True
            ToolStripButton_Ändern.Enabled = True
            ToolStripSeparator2.Visible = True
            ToolStripButton_Löschen.Enabled = False

            ' UserListe aktualisieren
            LadeUserListe()
            GroupBox1.Enabled = False


        End If
    End Sub

    ' #############################
    ' Benutzer ändern
    Private Sub ToolStripButton_Ändern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Ändern.Click

        ' These are the same checks as in the save handler, except that empty passwords are
        ' accepted. Two empty boxes compare equal and lead to the update without a password column
        ' below.
        If Text_Nachname.Text = String.Empty Then
            MsgBox("Bitte einen Namen eingeben.")
        ElseIf TextBox_Vorname.Text = String.Empty Then
            MsgBox("Bitte einen Vornamen eingeben.")
        ElseIf Text_Username.Text = String.Empty Then
            MsgBox("Bitte einen Benutzernamen eingeben.")
        ElseIf TextBox_Passwort_1.Text <> TextBox_Passwort_2.Text Then
            MsgBox("Bitte das Passwort korrekt bestätigen")
            TextBox_Passwort_1.Text = String.Empty
            TextBox_Passwort_2.Text = String.Empty
        Else

            ' Both flags become "J" or "N", matching what the insert stores.
            Dim RL As String
            Dim Trainer As String
            If CheckBox_RL.Checked = True Then
                RL = "J"
            Else
                RL = "N"
            End If
            If CheckBox_Trainer.Checked = True Then
                Trainer = "J"
            Else
                Trainer = "N"
            End If

            Dim obj As New AEScrypt

            Dim strUpdatePW, strUpdateNoPW, strupdate As String
            ' The two statements differ only in the Passwort assignment. Choosing between them
            ' keeps the stored password when the boxes are left empty.
            strUpdatePW = "update EquusUser set " & _
                "Trainer = @Trainer, " & _
                "RL = @RL, " & _
                "DatumAnfang = @DatumAnfang, " & _
                "DatumAnfangUNIX = @DatumAnfangUNIX, " & _
                "DatumEnde = @DatumEnde, " & _
                "DatumEndeUNIX = @DatumEndeUNIX, " & _
                "Vorname = @Vorname, " & _
                "Nachname = @Nachname, " & _
                "Passwort = @Passwort, " & _
                "Email = @Email, " & _
                "Telefon = @Telefon, " & _
                "Rechte = @Rechte, " & _
                "Kurzzeichen = @Kurzzeichen " & _
                "WHERE ID_User = @ID_User ;"

            strUpdateNoPW = "update EquusUser set " & _
                "Trainer = @Trainer, " & _
                "RL = @RL, " & _
                "DatumAnfang = @DatumAnfang, " & _
                "DatumAnfangUNIX = @DatumAnfangUNIX, " & _
                "DatumEnde = @DatumEnde, " & _
                "DatumEndeUNIX = @DatumEndeUNIX, " & _
                "Vorname = @Vorname, " & _
                "Nachname = @Nachname, " & _
                "Email = @Email, " & _
                "Telefon = @Telefon, " & _
                "Rechte = @Rechte, " & _
                "Kurzzeichen = @Kurzzeichen " & _
                "WHERE ID_User = @ID_User ;"

            ' Validation has already ensured both boxes are equal, so testing the first box covers
            ' both. Example: both boxes are empty, so the length is 0 and strUpdateNoPW is chosen,
            ' and no @Passwort parameter is added below.
            If TextBox_Passwort_1.Text.Length = 0 Then
                strupdate = strUpdateNoPW
            Else : strupdate = strUpdatePW
            End If

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            Dim cnt As Integer
            Try
                conn.Open()
                cmd.CommandText = strupdate
                cmd.Parameters.Clear()
                AddParameter("@Trainer", Trainer)
                AddParameter("@RL", RL)
                AddParameter("@DatumAnfang", DateTimePicker_von.Value.ToShortDateString)
                AddParameter("@DatumAnfangUNIX", CStr(Funktionen.GetTimestamp(DateTimePicker_von.Value.Date)))
                AddParameter("@DatumEnde", DateTimePicker_bis.Value.ToShortDateString)
                AddParameter("@DatumEndeUNIX", CStr(Funktionen.GetTimestamp(DateTimePicker_bis.Value)))
                AddParameter("@Vorname", TextBox_Vorname.Text)
                AddParameter("@Nachname", Text_Nachname.Text)
                ' The parameter is added only when the chosen statement contains @Passwort. Box 2
                ' is read, which equals box 1 after validation.
                If TextBox_Passwort_1.Text.Length <> 0 Then
                    AddParameter("@Passwort", TextBox_Passwort_2.Text)
                End If
                AddParameter("@Email", TextBox_Email.Text)
                AddParameter("@Telefon", TextBox_Telefon.Text)
                AddParameter("@Rechte", CStr(Me.GetRechte()))
                AddParameter("@Kurzzeichen", Text_Username.Text)
                ' ID_User holds the value read from the grid, so the WHERE clause limits the
                ' update to that row.
                AddParameter("@ID_User", ID_User)


                ' cnt is the number of updated rows. When no row matches ID_User it is 0: no
                ' message appears and the handler continues as after a success.
                cnt = cmd.ExecuteNonQuery()
                If cnt > 0 Then
                    MessageBox.Show("Das ausgewählte Benutzerkonto wurde gespeichert", "Benutzerkonto Speichern", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                ' The change button is disabled here on failure and again after the Try block on
                ' every path, so it ends up disabled after each attempt.
                ToolStripButton_Ändern.Enabled = False
                MessageBox.Show(ex.Message, "BrimeroUser:Benutzerkonto ändern", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Close Connection
                conn.Close()
            End Try

            ToolStripButton_Ändern.Enabled = False

            ' UserListe aktualisieren
            LadeUserListe()
            ' The detail group is locked after every change attempt, the same as after an insert.
            GroupBox1.Enabled = False
        End If
    End Sub

    ' #############################
    ' Benutzerkonto löschen
    Private Sub ToolStripButton_Löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        ' This guard runs before the confirmation prompt. ID_User 1 is refused with a warning and
        ' nothing is sent to the database.
        If ID_User = 1 Then
            MessageBox.Show("Das Administratorkonto kann nicht gelöscht werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only Yes proceeds; No leaves both the database and the list untouched.
        Dim nResult As MsgBoxResult = MsgBox("Wollen Sie das ausgewählten Benutzerkonto wirklich löschen?", MsgBoxStyle.YesNo, "Benutzerkonto löschen")

        If nResult = MsgBoxResult.Yes Then
            Try
                conn.Open()
                cmd.CommandText = "delete FROM EquusUser where ID_User = @ID_User"
                cmd.Parameters.Clear()
                AddParameter("@ID_User", ID_User)

                ' When no row matches, cnt is 0 and no message appears, but the list is still
                ' reloaded.
                Dim cnt As Integer = cmd.ExecuteNonQuery()
                If cnt > 0 Then
                    MessageBox.Show("Das ausgewählte Benutzerkonto wurde gelöscht", "Benutzerkonto löschen", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "BrimeroUser:LöschenEmailKonto", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Close Connection
                conn.Close()
            End Try

            ' The list is reloaded after the Finally block whether or not the delete succeeded.
            ' ID_User still holds the id that was just deleted.
            LadeUserListe()
        End If
    End Sub

    ' #############################
    ' Parameter an den Befehl anhängen
    Private Sub AddParameter(ByVal name As String, ByVal value As Object)
        ' The parameter is created by the command itself, so this helper works with whatever
        ' provider cmd belongs to. Because param is typed Object, the property assignments are
        ' late-bound, which requires Option Strict Off.
        Dim param As Object = cmd.CreateParameter()
        param.ParameterName = name
        param.Value = value
        cmd.Parameters.Add(param)
    End Sub

    ' #############################
    ' Benutzerdaten aus DataGrid in Textboxen übertragen
    Private Sub DataGrid_User_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_User.CellClick

        Try
            ' The first cell of the current row is read as text and assigned to ID_User. Only when
            ' that succeeds are the details loaded into the form through LadeUserDetails.
            ID_User = DataGrid_User.CurrentRow.Cells(0).Value.ToString
            If ID_User = Nothing Then
                Exit Sub
            Else
                LadeUserDetails()

            End If
        Catch
            ' Any exception while reading the cell, for example when there is no current row or
            ' the cell value is empty, ends the handler without loading details.
            If ID_User = Nothing Then
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Closes the docked form; any unsaved input in the fields is discarded.
    ''' </summary>
    Private Sub ToolStripButton_Schliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Schliessen.Click
        Me.Close()
    End Sub
End Class
