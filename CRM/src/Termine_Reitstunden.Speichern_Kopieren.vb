Imports MySql.Data.MySqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports System.Math
Partial Public Class Termine_Reitstunden
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'DB-Zugriffsvariablen

    Private Function Termin_Speichern()
        ' This exit returns Nothing, not False, so callers comparing the result with False do not
        ' stop on it.
        If ComboBox_Betreff.Text = String.Empty Then
            MessageBox.Show("Bitte einen Betreff eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        Dim retVal As Integer
        Dim erinnerung As Boolean
        Dim Privat As String

        If CheckBoxTerminErinnerung.Checked = True Then
            erinnerung = True
        Else
            erinnerung = False
        End If

        If CheckBox_Privat.Checked = True Then
            Privat = "J"
        Else
            Privat = "N"
        End If

        Dim ux As String
        Dim uxe As String


        ux = GetTimestamp(DateTermin.Text)
        uxe = GetTimestamp(DateTerminEnde.Text)


        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            'Update Termin
            conn.Open()
            cmd.Parameters.Clear()
            ' The blank combo entry has value 0, so an unselected resource or template is stored
            ' as '0'. Ort takes the resource combo's text, so free text is stored even when no
            ' entry matches. Status is the combo index 0–4.
            cmd.CommandText = "update Termine set ID_Ressource='" & ComboBox_Ressource.SelectedValue & "', RV='" & ComboBox_Betreff.SelectedValue & "', AZ='" & NumericUpDown_Anzahl_Reiter.Value & "',EH='" & NumericUpDown_Einheiten.Value & "',Privat='" & Privat & "',Last_Change='" & Date.Now.ToString & "',EquusUser='" & ComboBox_Benutzer.SelectedValue & "',Terminart='8',R = '" & ColorDialog1.Color.R & "',G = '" & ColorDialog1.Color.G & "',B = '" & ColorDialog1.Color.B & "',ZeitEnde = '" & DateTimePicker_ZeitEnde.Text & "'," & "UNIXTimeEnde = '" & uxe & "'," & "DatumEnde = '" & DateTerminEnde.Text & "'," & "UNIXTime = '" & ux & "', " & "Betreff = @Betreff, " & "Ort = @Ort, " & "Datum = '" & DateTermin.Text & "', " & "Zeit = '" & DateTimePicker_Zeit.Text & "', " & "Status = '" & ComboTerminStatus.SelectedIndex & "', " & "Reminder = '" & If(erinnerung, "J", "N") & "', " & "Beschreibung = @Beschreibung where ID_Termine = '" & ID_Termine & "' ;"
            cmd.Parameters.AddWithValue("@Betreff", ComboBox_Betreff.Text)
            cmd.Parameters.AddWithValue("@Ort", ComboBox_Ressource.Text)
            cmd.Parameters.AddWithValue("@Beschreibung", RichTextTerminBeschreibung.Text)

            retVal = cmd.ExecuteNonQuery()
            ' Parameters are cleared so the Posten delete runs without the three text parameters.
            cmd.Parameters.Clear()
            If retVal > 0 Then
                'Update Posten
                Select Case ComboTerminStatus.SelectedIndex
                    ' Statuses 1, 3 and 4 remove this lesson's Postentyp '1' rows; statuses 0 and
                    ' 2 keep them.
                    Case 1, 3, 4
                        cmd.CommandText = "delete from Posten where (ID = " & ID_Termine & " and Postentyp ='1')"
                        cmd.ExecuteNonQuery()
                End Select


                ' Clearing TerminStatus marks the lesson as saved, so Verwerfen no longer deletes
                ' it on close.
                TerminStatus = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' This is the only path that returns False.
            Termin_Speichern = False

        Finally
            conn.Close()
        End Try

        conn.Close()
        ' Erstelle_Ressource runs even after a failed update; it acts only when a resource with an
        ' ID above 0 is selected.
        Erstelle_Ressource()
    End Function

    Public Function KopiereTermin()
        Dim retval As Integer = 0
        Dim uxe
        Dim ux
        Dim erin As Boolean
        Dim priv As String
        Dim t As New TerminInfo
        Dim ID_Termin_Kopel As Integer

        ' The source ID is kept so its contacts can be copied after ID_Termine switches to the new
        ' row.
        ID_Termin_Kopel = CInt(ID_Termine)


        ' Flag and ID are reset first, so if the insert fails, Verwerfen has nothing to delete.
        TerminStatus = False

        ID_Termine = 0
        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Löschen.Enabled = False
        GroupBox7.Enabled = True

        ' The lists are rebuilt for ID 0 before the copy exists; the Kopieren handler reloads
        ' everything for the copy afterwards.
        TerminReitstunde()

        If CheckBoxTerminErinnerung.Checked = True Then
            erin = True
        Else
            erin = False
        End If

        If CheckBox_Privat.Checked = True Then
            priv = "J"
        Else
            priv = "N"
        End If
        uxe = GetTimestamp(DateTerminEnde.Text)
        ux = GetTimestamp(DateTermin.Text)

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.Parameters.Clear()
            ' The copy takes the current form values, not the stored ones. Root '0' keeps it out
            ' of any series, and EquusUser is the logged-in user rather than the combo selection.
            cmd.CommandText = "insert into Termine (Root,RV,ID_Ressource,R,G,B,Privat,EquusUser,Last_Change,Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Beschreibung,Ort,Datum,Zeit,Status,Reminder,AZ,EH) values('0','" & ComboBox_Betreff.SelectedValue & "','" & ComboBox_Ressource.SelectedValue & "','" & ColorDialog1.Color.R & "','" & ColorDialog1.Color.G & "','" & ColorDialog1.Color.B & "'," & "'" & priv & "'," & "'" & MDI.Benutzer_ID & "'," & "'" & Date.Now.ToString & "'," & "'8'," & "'" & uxe & "'," & "'" & DateTimePicker_ZeitEnde.Text & "'," & "'" & DateTerminEnde.Text & "'," & "'" & ux & "'," & "@Betreff," & "@Beschreibung," & "@Ort," & "'" & DateTermin.Text & "'," & "'" & DateTimePicker_Zeit.Text & "'," & "'" & ComboTerminStatus.SelectedIndex & "'," & "'" & If(erin, "J", "N") & "'," & "'" & NumericUpDown_Anzahl_Reiter.Value & "'," & "'" & NumericUpDown_Einheiten.Value.ToString & "');"
            cmd.Parameters.AddWithValue("@Betreff", ComboBox_Betreff.Text)
            cmd.Parameters.AddWithValue("@Beschreibung", RichTextTerminBeschreibung.Text)
            cmd.Parameters.AddWithValue("@Ort", ComboBox_Ressource.Text)

            retval = cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The new ID is fetched only when exactly one row was inserted; otherwise ID_Termine
            ' stays 0.
            If retval = 1 Then
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar
            End If

            ' The source lesson's Kontakt_Termine bookings are copied to the new ID.
            t.Kopiere_Termin_Kontakte(ID_Termin_Kopel, CInt(ID_Termine))

            ' TerminStatus True lets Verwerfen delete the copy if it is closed without saving.
            TerminStatus = True
            ToolStripButton_Speichern.Enabled = True


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Reitstunden KopiereTermin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Resetting on error leaves Verwerfen nothing to delete.
            ID_Termine = 0
            TerminStatus = False
        Finally
            conn.Close()
        End Try
    End Function

    Private Sub Button_Zuweisung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zuweisung.Click


        ' Right 30 governs all contact assignments in this form.
        If MDI.RechteString(30) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else

            Dim Kontakt_Zuweisung_Form As New Kontakt_Zuweisung

            ' The dialog works on Kontakt_Termine rows for this lesson's ID; it is modal, so the
            ' lists reload only after it closes.
            Kontakt_Zuweisung_Form.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", ID_Termine)

            Kontakt_Zuweisung_Form.ShowDialog()

            TerminReitstunde()
            Return
        End If

    End Sub

    Private Sub Button_RS_Hinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RS_Hinzufügen.Click

        ' Without the right, the whole form is hidden and closed, and closing runs Verwerfen.
        If MDI.RechteString(30) = "N" Then
            Me.Visible = False
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' The lesson is saved first so the dialog sees the current values in the database; it
        ' stops only when saving raised an error.
        If Object.Equals(Termin_Speichern(), False) Then Exit Sub
        Dim R As New Reitstunden_Paarung_Zuweisung


        R.Buchungstext = ComboBox_Betreff.Text
        R.DatumAnfang = DateTermin.Text
        R.DatumEnde = DateTerminEnde.Text
        R.ZeitAnfang = DateTimePicker_Zeit.Text
        R.ZeitEnde = DateTimePicker_ZeitEnde.Text
        R.Dock = DockStyle.None
        R.BringToFront()
        ' ID_RV, set from the template choice, is passed as ID_Vorlage.
        R.ID_Vorlage = ID_RV
        R.SetID(CInt(ID_Termine))
        R.Datum(DateTermin.Value.ToShortDateString)
        R.NumericUpDown_Einheiten.Value = NumericUpDown_Einheiten.Value
        R.Paarung = True
        R.Text = "Zuweisung von Reitschüler und Pferden"

        ' Modal, so the lists are reloaded only after the dialog closes.
        R.ShowDialog()


        TerminReitstunde()


    End Sub
    Private Sub Button_RS_Entfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RS_Entfernen.Click

        If MDI.RechteString(30) = "N" Then
            Me.Visible = False
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        Dim retval As Integer
        Dim ID_Posten As Integer
        ' DBconnect replaces the shared connection objects with new ones from DBinterface before
        ' they are used.
        DBconnect()

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            'Reitschüler-Paarung vom Termin entfernen
            cmd.CommandText = "Select * from Posten where (ID_Kontakt = " & DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString & " and ID = " & ID_Termine & " and Postentyp ='1')"
            reader = cmd.ExecuteReader()

            ' If several Posten match, the last one read wins; if none match, ID_Posten stays 0
            ' for the invoice check.
            While reader.Read
                ID_Posten = reader("ID_Posten")
            End While
            reader.Close()
            Dim PInfo As New PostenInfo


            ' An invoiced Posten blocks removing both the booking and the Posten.
            If PInfo.Is_In_Rechnung_gebucht(ID_Posten) = True Then

                MessageBox.Show("Die Reistunde wurde bereits in Rechnung gestellt." + vbCrLf + "Ein Löschen der Paarung ist nicht möglich.", "Wichtiger Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

                ' The booking is deleted first, then its Postentyp '1' Posten, on the same open
                ' connection.
                cmd.CommandText = "delete from Kontakt_Termine where ID_Kontakt = " & DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString & " and ID_Termine = " & ID_Termine
                retval = cmd.ExecuteNonQuery()

                'Benutzerzuweisung vom Termin entfernen
                cmd.CommandText = "delete from Posten where (ID_Kontakt = " & DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString & " and ID = " & ID_Termine & " and Postentyp ='1')"
                retval = cmd.ExecuteNonQuery()


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler - Termine_Reitstunden - Button_RS_Entfernen_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            conn.Close()
        End Try
        ' The refresh runs after Finally, even after an error, so the grid and buttons match the
        ' database again.
        TerminReitstunde()
    End Sub

End Class
