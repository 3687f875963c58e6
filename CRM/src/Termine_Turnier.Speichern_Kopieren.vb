' Toolbar and button handlers of the tournament appointment form that save, create, copy and
' discard one appointment row in the Termine table, identified by the form field ID_Termine.
' Saving goes through Termin_Speichern, which writes every control value with one UPDATE. Copying
' inserts a new row with KopiereTermin, and the form is then reloaded onto that row. The shared
' conn and cmd objects are reused by every method, so each one sets the connection string, clears
' the parameters and closes the connection itself. TerminStatus links the methods: KopiereTermin
' sets it True for a row not yet saved, a successful save sets it False, and FormClosed deletes
' the row and its contact links while it is still True.
Imports Calendar
Imports System.Windows.Forms.Calendar
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Drawing
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Termine_Turnier
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        ' Each action checks one position of MDI.RechteString, where "N" denies it: 27 guards
        ' saving, 26 guards new and copy, and 30 guards both assignment buttons.
        If MDI.RechteString(27) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The row is written before any series work, so the series code below reads the values
        ' just saved. A False result (empty subject) leaves the form open.
        If Not CBool(Termin_Speichern()) Then Exit Sub
        Dim Termin As New TerminInfo
        ' If this appointment belongs to a series whose members already exist, future members
        ' change only when the user answers Yes, and the default is No. Otherwise the series
        ' members, their resources and their contacts are generated from this appointment.
        If Termin.Termin_Serie(ID_Termine) Then
            If Termin.Termin_Serie_erstellt(Termin.Termin_Serie_Get_Root(ID_Termine)) Then
                Dim Antwort As Windows.Forms.DialogResult = MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie ändern?", "Termine speichern ", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If Antwort = Windows.Forms.DialogResult.Yes Then
                    Update_Serie(Termin.Termin_Serie_Get_Root(ID_Termine))
                End If
            Else
                Erstelle_Serien(ID_Termine)
                RessourceSerie()
                Termin.Erstelle_Serie_Kontakte(ID_Termine)
            End If
        End If
        Übersicht_Termine.LadeÜbersicht()
        ' The other open views are reloaded before the form closes, so they show the saved values.
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Kalender.BoldedDates(Kalender.MonthCalendar_Auswahl)
        Kalender_neu.LadeWochentageListe(Kalender_neu.ChooseDisplay())
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The details group is enabled before NeuerTermin runs, because a disabled control cannot
        ' take the focus set afterwards.
        GroupBoxTerminDetails.Enabled = True
        NeuerTermin()
        ComboBox_Betreff.Focus()
    End Sub

    Private Sub ToolStripButton_Kopieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kopieren.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
            Exit Sub
        End If
        ' KopiereTermin switches ID_Termine to the new row, so LadeTermindetails loads the copy
        ' and not the original.
        KopiereTermin()
        LadeTermindetails(ID_Termine)
        ' New, delete and copy stay disabled while the copy is open, and the title suffix shows
        ' that a separate row is being edited.
        ToolStripButton_Neu.Enabled = False
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Kopieren.Enabled = False
        Me.Text = Me.Text & " (KOPIE)"
    End Sub

    Private Sub Termine_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' TerminStatus True means a row exists that the user never saved, such as a copy from
        ' KopiereTermin. Closing removes that row and its contact links in one batch, so no
        ' unsaved appointment stays behind.
        If TerminStatus = True Then
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            Try
                conn.Open()
                ' Both deletes share the single @ID_Termine parameter.
                cmd.CommandText = "delete from Termine where ID_Termine = @ID_Termine;delete from Kontakt_Termine where ID_Termine = @ID_Termine;"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
                Dim i As Integer = cmd.ExecuteNonQuery()
                If i > 0 Then
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Termine_Turnier Termine_FormClosed", MessageBoxButtons.OK, _
                MessageBoxIcon.Warning)
            Finally
                conn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The Boolean result travels through an untyped Object return, which is why callers wrap the
    ''' call in CBool.
    ''' </summary>
    Private Function Termin_Speichern()
        Dim iTrennzeichen As String = ";"
        Dim UNIXTermin As String
        Dim UNIXTerminEnde As String
        Dim Reminder As Boolean
        Dim Privat As String
        Dim InfoString As String

        ' The function returns False without saving when the subject is empty.
        If ComboBox_Betreff.Text = String.Empty Then
            MessageBox.Show("Bitte einen Betreff eingeben.", "Hinweis", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
            Return False
        End If

        '   ------------------------------------------------------------------
        '   Wenn TerminErinnerung gewählt ist, wird True zugewiesen, andernfalls false !
        '   ------------------------------------------------------------------
        If CheckBoxTerminErinnerung.Checked = True Then
            Reminder = True
        Else
            Reminder = False
        End If

        '   ------------------------------------------------------------------
        '   Wenn Privat gewählt ist, wird J zugewiesen, andernfalls N !
        '   ------------------------------------------------------------------
        If CheckBox_Privat.Checked = True Then
            Privat = "J"
        Else
            Privat = "N"
        End If

        ' The nine fields are joined with ";" in the order of their name suffixes _0 to _8, and
        ' readers split by that position. For example, with 50 entry fee, 1000 prize money, rank
        ' 3, distance 2000, ground "gut" and owner 12 the result is "50;1000;3;2000;;;gut;;12". A
        ' ";" typed into a box would add a field and shift every later one, so it is stored as ",".
        Dim Feld = Function(Eintrag As String) Eintrag.Replace(iTrennzeichen, ",")
        InfoString = Feld(TextBox_Nenngeld_0.Text) & iTrennzeichen & Feld(TextBox_Preisgeld_1.Text) & iTrennzeichen & Feld(TextBox_Rang_2.Text) & iTrennzeichen & Feld(TextBox_Distanz_3.Text) & iTrennzeichen & Feld(TextBox_Handicap_4.Text) & iTrennzeichen & Feld(TextBox_GAG_5.Text) & iTrennzeichen & Feld(TextBox_Boden_6.Text) & iTrennzeichen & Feld(TextBox_Reiter_7.Text) & iTrennzeichen & Besitzer_8
        ' Start and end dates are also stored as timestamps from Funktionen.GetTimestamp, next to
        ' the displayed date and time text.
        UNIXTermin = Funktionen.GetTimestamp(DateTermin.Text)
        UNIXTerminEnde = Funktionen.GetTimestamp(DateTerminEnde.Text)
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()
            ' Terminart is always written as '13', the same value KopiereTermin inserts.
            cmd.CommandText = "update Termine set InfoString=@InfoString, Lot=@Lot, ID_Ressource=@ID_Ressource, RV=@RV, AZ=@AZ,EH=@EH,Privat=@Privat,Last_Change=@Last_Change,EquusUser=@EquusUser,Terminart='13',R = @R,G = @G,B = @B,ZeitEnde = @ZeitEnde,"
            cmd.CommandText += "UNIXTimeEnde = @UNIXTimeEnde,"
            cmd.CommandText += "DatumEnde = @DatumEnde,"
            cmd.CommandText += "UNIXTime = @UNIXTime, "
            cmd.CommandText += "Betreff = @Betreff, "
            cmd.CommandText += "Ort = @Ort, "
            cmd.CommandText += "Datum = @Datum, "
            cmd.CommandText += "Zeit = @Zeit, "
            cmd.CommandText += "Status = @Status, "
            cmd.CommandText += "Reminder = @Reminder, "
            cmd.CommandText += "Beschreibung = @Beschreibung where ID_Termine = @ID_Termine ;"
            ' cmd is shared, so parameters left from an earlier command are cleared first.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@InfoString", InfoString)
            cmd.Parameters.AddWithValue("@Lot", ComboBox_Lot.Text)
            ' Appending "" turns a Nothing SelectedValue into an empty string, so these parameters
            ' never carry a null.
            cmd.Parameters.AddWithValue("@ID_Ressource", CStr(ComboBox_Ressource.SelectedValue) & "")
            cmd.Parameters.AddWithValue("@RV", CStr(ComboBox_Betreff.SelectedValue) & "")
            cmd.Parameters.AddWithValue("@AZ", CStr(NumericUpDown_Anzahl_Reiter.Value))
            cmd.Parameters.AddWithValue("@EH", CStr(NumericUpDown_Einheiten.Value))
            cmd.Parameters.AddWithValue("@Privat", Privat)
            cmd.Parameters.AddWithValue("@Last_Change", DateTime.Now.ToString)
            cmd.Parameters.AddWithValue("@EquusUser", CStr(ComboBox_Benutzer.SelectedValue) & "")
            ' The chosen colour is stored as three separate channel values taken from
            ' ColorDialog1.
            cmd.Parameters.AddWithValue("@R", CStr(ColorDialog1.Color.R))
            cmd.Parameters.AddWithValue("@G", CStr(ColorDialog1.Color.G))
            cmd.Parameters.AddWithValue("@B", CStr(ColorDialog1.Color.B))
            cmd.Parameters.AddWithValue("@ZeitEnde", DateTimePicker_ZeitEnde.Text)
            cmd.Parameters.AddWithValue("@UNIXTimeEnde", CStr(UNIXTerminEnde) & "")
            cmd.Parameters.AddWithValue("@DatumEnde", DateTerminEnde.Text)
            cmd.Parameters.AddWithValue("@UNIXTime", CStr(UNIXTermin) & "")
            cmd.Parameters.AddWithValue("@Betreff", ComboBox_Betreff.Text)
            cmd.Parameters.AddWithValue("@Ort", ComboBox_Ressource.Text)
            cmd.Parameters.AddWithValue("@Datum", DateTermin.Text)
            cmd.Parameters.AddWithValue("@Zeit", DateTimePicker_Zeit.Text)
            ' Status stores the selected index of ComboTerminStatus, not its text.
            cmd.Parameters.AddWithValue("@Status", CStr(ComboTerminStatus.SelectedIndex))
            cmd.Parameters.AddWithValue("@Reminder", If(Reminder, "J", "N"))
            cmd.Parameters.AddWithValue("@Beschreibung", RichTextTerminBeschreibung.Text)
            cmd.Parameters.AddWithValue("@ID_Termine", CStr(ID_Termine) & "")
            Dim i As Integer = cmd.ExecuteNonQuery()
            ' This runs only when the update hit a row. For status index 1, 3 or 4, the Posten
            ' rows of type '1' linked to this ID are removed. That DELETE reuses the @ID_Termine
            ' parameter still held in cmd from the update.
            If i > 0 Then
                Select Case ComboTerminStatus.SelectedIndex
                    Case 1, 3, 4
                        cmd.CommandText = "delete from Posten where (ID = @ID_Termine and Postentyp ='1')"
                        cmd.ExecuteNonQuery()
                End Select
                ' Clearing TerminStatus marks the row as kept, so Termine_FormClosed no longer
                ' deletes it.
                TerminStatus = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt Termin_Speichern", MessageBoxButtons.OK, _
            MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        conn.Close()
        ' Resource entries are rebuilt after every save that passed the subject check.
        Erstelle_Ressource()
        Return True
    End Function

    ''' <summary>
    ''' Creates a copy of the current appointment as a new database row and points the form at it;
    ''' the caller reloads the controls afterwards.
    ''' </summary>
    Function KopiereTermin()
        Dim Erinnerung As Boolean
        Dim Privat As String
        Dim UNIXTermin
        Dim UNIXTerminEnde
        Dim OrgTermin As Integer
        Dim Termin As New TerminInfo

        ' The original ID is kept so its contacts can be copied later. ID_Termine is zeroed so the
        ' form holds no row until the new ID arrives.
        OrgTermin = ID_Termine
        TerminStatus = False
        ID_Termine = 0
        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Löschen.Enabled = False
        Termin_Turnier()
        '   ------------------------------------------------------------------
        '   Wenn TerminErinnerung gewählt ist, wird True zugewiesen, andernfalls false !
        '   ------------------------------------------------------------------
        If CheckBoxTerminErinnerung.Checked = True Then
            Erinnerung = True
        Else
            Erinnerung = False
        End If

        '   ------------------------------------------------------------------
        '   Wenn Privat gewählt ist, wird J zugewiesen, andernfalls N !
        '   ------------------------------------------------------------------
        If CheckBox_Privat.Checked = True Then
            Privat = "J"
        Else
            Privat = "N"
        End If


        UNIXTerminEnde = Funktionen.GetTimestamp(DateTerminEnde.Text)
        UNIXTermin = Funktionen.GetTimestamp(DateTermin.Text)

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            ' Root is written as '0'. EquusUser takes the logged-in MDI.Benutzer_ID rather than
            ' the user combo used by Termin_Speichern.
            cmd.CommandText = "insert into Termine (Root,RV,ID_Ressource,R,G,B,Privat,EquusUser,Last_Change," & _
            "Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Lot,Beschreibung,Ort,Datum,Zeit,Status,Reminder,AZ,EH) values('0',@RV,@ID_Ressource,@R,@G,@B,@Privat,@EquusUser,@Last_Change,'13',@UNIXTimeEnde,@ZeitEnde,@DatumEnde,@UNIXTime,"
            cmd.CommandText += "@Betreff,@Lot,@Beschreibung,@Ort,@Datum,@Zeit,@Status,@Reminder,@AZ,@EH);"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@RV", CStr(ComboBox_Betreff.SelectedValue) & "")
            cmd.Parameters.AddWithValue("@ID_Ressource", CStr(ComboBox_Ressource.SelectedValue) & "")
            cmd.Parameters.AddWithValue("@R", CStr(ColorDialog1.Color.R))
            cmd.Parameters.AddWithValue("@G", CStr(ColorDialog1.Color.G))
            cmd.Parameters.AddWithValue("@B", CStr(ColorDialog1.Color.B))
            cmd.Parameters.AddWithValue("@Privat", Privat)
            cmd.Parameters.AddWithValue("@EquusUser", CStr(CRM.MDI.Benutzer_ID) & "")
            cmd.Parameters.AddWithValue("@Last_Change", DateTime.Now.ToString)
            cmd.Parameters.AddWithValue("@UNIXTimeEnde", CStr(UNIXTerminEnde) & "")
            cmd.Parameters.AddWithValue("@ZeitEnde", DateTimePicker_ZeitEnde.Text)
            cmd.Parameters.AddWithValue("@DatumEnde", DateTerminEnde.Text)
            cmd.Parameters.AddWithValue("@UNIXTime", CStr(UNIXTermin) & "")
            cmd.Parameters.AddWithValue("@Betreff", ComboBox_Betreff.Text)
            cmd.Parameters.AddWithValue("@Lot", ComboBox_Lot.Text)
            cmd.Parameters.AddWithValue("@Beschreibung", RichTextTerminBeschreibung.Text)
            cmd.Parameters.AddWithValue("@Ort", ComboBox_Ressource.Text)
            cmd.Parameters.AddWithValue("@Datum", DateTermin.Text)
            cmd.Parameters.AddWithValue("@Zeit", DateTimePicker_Zeit.Text)
            cmd.Parameters.AddWithValue("@Status", CStr(ComboTerminStatus.SelectedIndex))
            cmd.Parameters.AddWithValue("@Reminder", If(Erinnerung, "J", "N"))
            cmd.Parameters.AddWithValue("@AZ", CStr(NumericUpDown_Anzahl_Reiter.Value))
            cmd.Parameters.AddWithValue("@EH", NumericUpDown_Einheiten.Value.ToString)
            Dim rowAffected As Integer = cmd.ExecuteNonQuery()
            ' The new ID is fetched only when exactly one row was inserted.
            If rowAffected = 1 Then
                cmd.Parameters.Clear()
                ' ExecuteScalar returns the ID this connection has just inserted.
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar
            End If
            '-----------------------------------------------------
            ' Kopieren der Kontakte
            '-----------------------------------------------------
            Termin.Kopiere_Termin_Kontakte(OrgTermin, ID_Termine)
            ' TerminStatus True marks the copy as unsaved, so closing the form without saving
            ' deletes it again in Termine_FormClosed.
            TerminStatus = True
            ToolStripButton_Speichern.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt KopiereTermin", MessageBoxButtons.OK, _
            MessageBoxIcon.Warning)
            ' On any failure the form falls back to no row, so there is nothing to discard on
            ' close.
            ID_Termine = 0
            TerminStatus = False
        Finally
            conn.Close()
        End Try
    End Function

    Private Sub Button_Zuweisung_Click(sender As Object, e As EventArgs) Handles Button_Zuweisung.Click
        If MDI.RechteString(30) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, _
                                   MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Zuweisung As New Kontakt_Zuweisung
        ' The dialog receives the appointment table, the link table, the key column in each and
        ' the current ID. It is shown modally, and Termin_Turnier runs once it closes.
        Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", ID_Termine)
        Zuweisung.ShowDialog()
        Termin_Turnier()
    End Sub

    Private Sub Button_RS_Hinzufügen_Click(sender As Object, e As EventArgs) Handles Button_BP_Hinzufügen.Click
        If MDI.RechteString(30) = "N" Then
            ' Without right 30, this handler hides and closes the whole form, while the other
            ' checks only return.
            Me.Visible = False
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, _
                                   MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' Saving first makes the row under ID_Termine hold the current values before the dialog
        ' gets that ID through SetID.
        If Not CBool(Termin_Speichern()) Then Exit Sub
        Dim Zuweisung As New Reitstunden_Paarung_Zuweisung

        Zuweisung.Buchungstext = ComboBox_Betreff.Text
        Zuweisung.DatumAnfang = DateTermin.Text
        Zuweisung.DatumEnde = DateTerminEnde.Text
        Zuweisung.ZeitAnfang = DateTimePicker_Zeit.Text
        Zuweisung.ZeitEnde = DateTimePicker_ZeitEnde.Text
        Zuweisung.Dock = DockStyle.None
        Zuweisung.BringToFront()
        Zuweisung.SetID(CInt(ID_Termine))
        Zuweisung.ID_Vorlage = ID_RV
        Zuweisung.Datum(DateTermin.Value.ToShortDateString)
        Zuweisung.NumericUpDown_Einheiten.Value = NumericUpDown_Einheiten.Value
        Zuweisung.Paarung = True
        Zuweisung.Ausbildung = True
        Zuweisung.Turnier_Rennen = True

        ' The pairing dialog is narrowed for this use: the student selector becomes a disabled
        ' owner field, the school-horse filter and the amount and riding-card groups are hidden,
        ' and the height shrinks to 190.
        Zuweisung.Text = "Zuweisung von Pferden"
        Zuweisung.GroupBox_Paarungen.Text = ""
        Zuweisung.Label_AuwahlReitschüler.Text = "Besitzer"
        Zuweisung.ComboBox_Reitschüler.Enabled = False
        Zuweisung.RadioButton_Alle.Checked = True
        Zuweisung.RadioButton_Schulpferde.Visible = False
        Zuweisung.GroupBox_Betrag.Visible = False
        Zuweisung.GroupBox_Reitkarte.Visible = False
        Zuweisung.Pferde_Kat = 1
        Zuweisung.Height = 190
        Zuweisung.ShowDialog()
        Termin_Turnier()
        ' The owner for InfoString field 8 comes back through the shared MDI.temp_Texteingabe. The
        ' save ran before the dialog, so this value reaches the database only at the next
        ' Termin_Speichern.
        Besitzer_8 = MDI.temp_Texteingabe

    End Sub

End Class
