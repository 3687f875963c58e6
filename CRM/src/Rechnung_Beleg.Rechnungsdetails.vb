Imports MySql.Data.MySqlClient
Partial Public Class Rechnung_Beleg
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Fills the form from the Rechnung row for ID_Rechnung. It also sets the shared fields
    ''' ID_Kontakt, Status, Briefanrede and Last_change_at_open, then enables or hides controls by
    ''' status. If no row matches, the form keeps whatever it showed before, but the closing calls
    ''' below still run.
    ''' </summary>
    Public Function Lade_Rechnungs_Details()
        DBconnect()
        ' The lists are bound before the row is read, so the SelectedValue assignments near the
        ' end have entries to match.
        BindComboZahlart()
        BindComboLieferart()
        BindComboMandant()
        Dim UserString, ZahlungsString, Mahnsstufe, MyLast_Change, RL As String
        Dim Zeile As Boolean
        Dim _Benutzer As New BenutzerInfo
        Dim _Rechnung As New RechnungInfo
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select * from Rechnung where ID_Rechnung = @ID_Rechnung;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Rechnung", ID_Rechnung)
            reader = cmd.ExecuteReader()
            ' With no row, the whole block is skipped and only the reader is closed.
            Zeile = reader.HasRows

            If Zeile = True Then
                reader.Read()
                ' ID_Kontakt and Status are shared fields; Status decides the Select Case below.
                ID_Kontakt = reader.Item("ID_Kontakt")
                Status = reader.Item("Status")
                Briefanrede = reader.Item("Briefanrede")
                TextBox_Briefanrede.Text = Briefanrede
                RichTextBox_Bemerkungen.Text = reader.Item("Bemerkung")
                RichTextBox_Einleitung.Text = reader.Item("Einleitung")
                Dim Nettotage As String = reader.Item("Nettotage")
                Dim Skontosatz As String = reader.Item("Skontosatz")
                Dim Skontotage As String = reader.Item("Skontotage")

                RL = reader.Item("RL")
                ' NumericUpDown.Value throws when the stored number lies outside the control's
                ' Minimum/Maximum. The Catch then shows the message, and the fields after this one
                ' are not loaded.
                NumericUpDownNetto_Tage.Value = reader.Item("Nettotage")
                NumericUpDownSkonto_Satz.Value = Skontosatz
                NumericUpDownSkonto_Tage.Value = Skontotage


                ' This text becomes Last_change_at_open, the baseline the concurrency checks
                ' compare for exact equality with the stored Last_Change.
                MyLast_Change = reader.Item("Last_Change")
                UserString = _Benutzer.Get_Benutzer_String(reader.Item("EquusUser"))
                Mahnsstufe = reader.Item("Mahnstufe")
                Dim Rechnungsdatum As Date = reader.Item("Rechnungsdatum")
                DateTimePicker_Rechnungsdatum.Value = Rechnungsdatum

                Me.Show_Kontakt_Data()
                ' Statuses 0 and 1 stay editable and differ only in the change-date label.
                ' Statuses 2 and 3 lock the input groups. Status 4 shows the cancellation date.
                ' Any other value leaves the controls as they are.
                Select Case Status
                    Case 0
                        GroupBox_Info.Visible = True
                        Label_Änd_Benutzer.Text = UserString
                        Label_Änd_Datum.Text = "Noch nicht gespeichert!!!"
                        Label_Buch_Datum.Text = "Noch nicht gebucht!"
                        Label_Mahnstufe.Text = Mahnsstufe
                        Panel_Filter.Visible = True
                        Panel2.Visible = True

                        DateTimePicker_Rechnungsdatum.Visible = True
                        Label_Rechnungsdatum.Visible = True

                    Case 1
                        GroupBox_Info.Visible = True
                        Label_Änd_Benutzer.Text = UserString
                        Label_Änd_Datum.Text = MyLast_Change
                        Label_Buch_Datum.Text = "Noch nicht gebucht!"
                        Label_Mahnstufe.Text = Mahnsstufe
                        Panel_Filter.Visible = True
                        Panel2.Visible = True

                        DateTimePicker_Rechnungsdatum.Visible = True
                        Label_Rechnungsdatum.Visible = True

                    Case 2, 3
                        GroupBox_Anreden.Enabled = False
                        GroupBox_Bemerkung.Enabled = False
                        GroupBox_Kontaktdaten.Enabled = False
                        GroupBox_Positionen.Enabled = False
                        GroupBox_Zahlungsbedingung.Enabled = False
                        GroupBox_Info.Enabled = False
                        Panel_Filter.Visible = False
                        Panel2.Visible = False

                        DateTimePicker_Rechnungsdatum.Visible = False
                        Label_Rechnungsdatum.Visible = False

                        Label_Änd_Benutzer.Text = UserString
                        Label_Änd_Datum.Text = MyLast_Change
                        ' For these statuses the label shows the invoice date rather than a "not
                        ' booked" text.
                        Label_Buch_Datum.Text = Rechnungsdatum
                        Label_Mahnstufe.Text = Mahnsstufe
                        ' The address comes from the Rech_ columns stored with the row at save
                        ' time, not from the contact's current data.
                        RichTextBox_Kontaktdaten.Text = reader.Item("Rech_Firma") & vbLf & reader.Item("Rech_Namen") & vbLf & reader.Item("Rech_Strasse") & vbLf & reader.Item("Rech_PLZ_Ort")
                    Case 4
                        GroupBox_Anreden.Enabled = False
                        GroupBox_Bemerkung.Enabled = False
                        GroupBox_Kontaktdaten.Enabled = False
                        GroupBox_Positionen.Enabled = False
                        GroupBox_Zahlungsbedingung.Enabled = False
                        GroupBox_Filter.Visible = False
                        GroupBox_Info.Visible = True
                        Label_Änd_Benutzer.Text = UserString
                        Label_Änd_Datum.Text = MyLast_Change
                        Label_Buch_Datum.Text = "Storniert am " & reader.Item("Bezahldatum")
                        Label_Mahnstufe.Text = Mahnsstufe
                        Panel_Filter.Visible = False
                        Panel2.Visible = False

                        DateTimePicker_Rechnungsdatum.Visible = False
                        Label_Rechnungsdatum.Visible = False
                End Select
                ' Only "J" checks the box; any other stored value unchecks it.
                If RL = "J" Then
                    CheckBox_Rechnung_Lieferschein.Checked = True
                Else
                    CheckBox_Rechnung_Lieferschein.Checked = False
                End If
                ' Set after the whole row has loaded, so later saves and item changes test against
                ' the state the user actually sees.
                Last_change_at_open = MyLast_Change
                ComboBox_Zahlart.SelectedValue = reader.Item("Zahlart")
                ComboBox_Lieferung.SelectedValue = reader.Item("Lieferart")
                ComboBox_Mandant.SelectedValue = CInt(reader.Item("ID_Mandant"))

                ' The VAT breakdown is fetched separately for this invoice ID.
                RichTextBox_MWST.Text = _Rechnung.Get_MwSt(ID_Rechnung)

            End If
            ' The reader is closed on both paths because it shares conn, which Finally closes.
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Funktion Lade Rechnungsdetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If reader IsNot Nothing Then
                reader.Close()
            End If
        Finally
            conn.Close()
        End Try

        ' These run after Finally, so they also run when loading failed or found no row.
        Zeige_zugewiesene_Posten()
        BindCombo_Pferde()
    End Function
    ''' <summary>
    ''' Creates a draft invoice row with the default discount and net terms from MDI, ID_Kontakt 0
    ''' and Status 0. It reads back the generated ID, then loads the new row into the form.
    ''' RechnungStatus = True marks the draft for deletion when the window closes unsaved.
    ''' </summary>
    Public Function NeueRechnung()
        DBconnect()
        BindComboLieferart()
        BindComboZahlart()
        Dim Anzahl As Integer
        Dim UserString As String
        Try
            Anzahl = 0
            RechnungStatus = False
            ' Reset before the insert, so the new row gets contact 0 and a failed insert leaves ID
            ' 0.
            ID_Rechnung = 0
            ID_Kontakt = 0
            ToolStripButton_Beleg_drucken.Visible = False
            TextBox_Briefanrede.Text = String.Empty
            RichTextBox_Bemerkungen.Text = String.Empty
            RichTextBox_Einleitung.Text = String.Empty
            RichTextBox_Kontaktdaten.Text = String.Empty
            NumericUpDownNetto_Tage.Value = 0
            NumericUpDownSkonto_Satz.Value = 0
            NumericUpDownSkonto_Tage.Value = 0
            'Füge die Rechnung in die Tabelle ein

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Dates are written as short date strings in the current culture. Status '0' makes the
            ' load below show "Noch nicht gespeichert".
            cmd.CommandText = "insert into Rechnung (Nummer,Index_Flag,ID_Mandant,RL,Rechnungsnummer,Rechnungsdatum,RechnungsdatumUNIX,Bezahldatum,BezahldatumUNIX,DatumFaellig,DatumFaelligUNIX,Zahlart,Status,Mahnstufe,Mahndatum,MahndatumUNIX,Gebucht,Skontosatz,Skontotage,Nettotage,Bemerkung,Einleitung,Briefanrede,Lieferart,ID_Kontakt,EquusUser,Last_Change) values('0','0','1','N','0','" & Date.Today.ToShortDateString & "','0','" & Date.Today.ToShortDateString & "','0','" & Date.Today.ToShortDateString & "','0','0','0','0','" & Date.Today.ToShortDateString & "','0','0','" & MDI.Skonto_Satz & "','" & MDI.Skonto_Tage & "','" & MDI.Netto_Tage & "','','" & RichTextBox_Einleitung.Text & "','','0','" & ID_Kontakt & "','" & MDI.Benutzer_ID & "','" & DateTime.Now.ToString & "')"
            Anzahl = cmd.ExecuteNonQuery()
            ' The last inserted ID is per connection in MySQL, so it is queried on the same
            ' still-open connection, and only when exactly one row was inserted.
            If Anzahl = 1 Then
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Rechnung = cmd.ExecuteScalar()
            End If
            ' Stays True until a save updates the row, which sets it back to False.
            RechnungStatus = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Funktion Neue Rechnung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' After a failed insert, ID 0 and False keep the closing handler from deleting
            ' anything.
            ID_Rechnung = 0
            RechnungStatus = False
        Finally
            conn.Close()
        End Try
        ' Runs after either outcome, so the form shows the new row's defaults or is cleared as far
        ' as the reset above went.
        Lade_Rechnungs_Details()
    End Function
    ''' <summary>
    ''' Stamps the row with a new Last_Change and the current user, through conn2/cmd2 rather than
    ''' the conn/cmd used by loading.
    ''' </summary>
    Public Function Update_Beleg()
        DBconnect()
        Try
            Dim MyNow As String = DateTime.Now.ToString
            ' Stored locally before the update. If the update fails, the local value no longer
            ' matches the database, and the next check reports a change by another user.
            Last_change_at_open = MyNow
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            cmd2.CommandText = "update Rechnung set Last_Change='" & MyNow & "',EquusUser='" & MDI.Benutzer_ID & "' where ID_Rechnung = @ID_Rechnung ;"
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@ID_Rechnung", ID_Rechnung)
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn2.Close()
        End Try
    End Function

    ''' <summary>
    ''' While RechnungStatus is still True, the draft and its items are removed, since a successful
    ''' save sets it to False. The start date of the item filter is saved either way.
    ''' </summary>
    Private Sub Rechnung_Beleg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DBconnect()
        If RechnungStatus = True Then
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            Try
                conn.Open()
                ' Two statements in one command share the single @ID_Rechnung parameter. Items go
                ' with the invoice so no orphaned Rechnung_Posten rows remain.
                cmd.CommandText = "delete from Rechnung where ID_Rechnung = @ID_Rechnung;" & "delete from Rechnung_Posten where ID_Rechnung = @ID_Rechnung;"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Rechnung", ID_Rechnung)
                Dim Anzahl As Integer
                Anzahl = cmd.ExecuteNonQuery()
                If Anzahl > 0 Then
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Funktion Form Schließen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                conn.Close()
            End Try
        End If
        ' The date filter handler reads this setting back to build its month range the next time
        ' the window opens.
        My.Settings.Datum_Rechnung_Postenfilter_von = DateTimePicker_Posten_Von.Value
        My.Settings.Save()
    End Sub
End Class
