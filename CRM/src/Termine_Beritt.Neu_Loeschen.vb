' Creates and deletes appointments on a docked form, and also wires several of its form event
' handlers. NeuerTermin resets the inputs to defaults, inserts a row right away, keeps the new key
' in ID_Termine, then reloads the details and the instructor combo. Deleting goes through
' ToolStripButton_Löschen_Click, which checks a permission flag and booked contacts. It then
' removes the single appointment and, on request, the later appointments that share its Root.
' Every database method reuses the form-level conn, cmd and reader objects and opens and closes
' the connection itself, so these calls must not run interleaved.
Imports Microsoft.Office.Interop
Imports System.Net.Mail
Imports LumiSoft.Net.SMTP.Client
Imports WeifenLuo.WinFormsUI.Docking
Partial Public Class Termine_Beritt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Fills ComboBox_Ausbilder from EquusUser rows whose RL column is 'J', sorted by surname. Each
    ''' item's value is ID_User and its text is built from the name columns.
    ''' </summary>
    Public Function BindComboBenutzer()
        'Bind Combo mit Benutzernamen
        Dim sql As String
        Dim ds As New DataSet("BindingCombo")
        Dim tbl As New DataTable("Bind")
        Dim colbindID As New DataColumn("ID_User")
        colbindID.DataType = System.Type.GetType("System.Int32")
        Dim colbindname As New DataColumn("Name")
        colbindname.DataType = System.Type.GetType("System.String")

        'Tabellen-Spalten deklarieren und dem DataSet zufügen.
        tbl.Columns.Add(colbindID)
        tbl.Columns.Add(colbindname)

        ds.Tables.Add(tbl)
        Dim Datensatzanzahl As Boolean
        Dim i As Integer = 0

        sql = "SELECT  * FROM EquusUser where RL='J' order by Nachname asc"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            Datensatzanzahl = reader.HasRows
            If Datensatzanzahl = True Then
                ' The placeholder row (ID 0, a single space) is added in both branches, so index 0
                ' exists for SelectedIndex = 0 whenever the query ran.
                tbl.Rows.Add(0, " ")
                While reader.Read
                    ' The display text joins the name columns as "Nachname, Vorname": Nachname
                    ' "Berg" and Vorname "Anna" show as "Berg, Anna".
                    tbl.Rows.Add(reader.Item("ID_User"), reader.Item("Nachname") & ", " & reader.Item("Vorname"))
                End While
            Else
                tbl.Rows.Add(0, " ")
            End If
            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Kalender: BindCombo_Benutzer()", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Closing here releases the shared connection for the next method that opens it.
            conn.Close()
        End Try


        With ComboBox_Ausbilder
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Name"
            .ValueMember = "ID_User"
            .SelectedIndex = 0
        End With


    End Function
    ''' <summary>
    ''' Copies the colour chosen in ColorDialog1 into TextBox2 as "R,G,B" text, so pure red gives
    ''' "255,0,0". The ShowDialog result is not checked, so Cancel keeps the dialog's previous
    ''' colour.
    ''' </summary>
    Private Sub ButtTermine_Farbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtTemin_Farbe.Click

        ColorDialog1.ShowDialog()
        Dim rot As String = ColorDialog1.Color.R
        Dim green As String = ColorDialog1.Color.G
        Dim blue As String = ColorDialog1.Color.B
        Dim gesamt As String = rot & "," & green & "," & blue
        TextBox2.Text = gesamt

        ' The components pass through String and are implicitly converted back to Integer for
        ' FromArgb.
        Me.ButtTemin_Farbe.BackColor = Color.FromArgb(rot, green, blue)

    End Sub
    ''' <summary>
    ''' Column 0 holds the record ID and column 1 a type code. The comparison converts the text to a
    ''' number: code 2 opens Pferde, and any other code opens Kontakt.
    ''' </summary>
    Private Sub DataGridKontaktzuweisung_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktzuweisung.CellContentDoubleClick

        ID_Kontakt = DataGridKontaktzuweisung.CurrentRow.Cells(0).Value.ToString
        Dim [String] As String = DataGridKontaktzuweisung.CurrentRow.Cells(1).Value.ToString

        If [String] <> 2 Then
            ' The ID is passed before Show and the details load, so the target form can load that
            ' record.
            Kontakt.id(ID_Kontakt)
            Kontakt.Show(MDI.DockPanel_Standardansicht, DockState.Document)
            Kontakt.KontaktDetails()
        Else
            Pferde.id(ID_Kontakt)
            Pferde.Show(MDI.DockPanel_Standardansicht, DockState.Document)
            Pferde.PferdeDetails()
        End If

    End Sub
    ''' <summary>
    ''' Checking sets 00:00–23:59 and locks both time pickers. Unchecking unlocks them and restores
    ''' the 12:00–12:15 default that NeuerTermin also uses.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Ganztags.CheckStateChanged


        If CheckBox_Ganztags.Checked = True Then
            DateTimePicker_Zeit.Enabled = False
            DateTimePicker_ZeitEnde.Enabled = False
            DateTimePicker_Zeit.Text = "00:00"
            DateTimePicker_ZeitEnde.Text = "23:59"
        Else
            DateTimePicker_Zeit.Enabled = True
            DateTimePicker_ZeitEnde.Enabled = True
            DateTimePicker_Zeit.Text = "12:00"
            DateTimePicker_ZeitEnde.Text = "12:15"
        End If

    End Sub
    Private Sub DateTermin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTermin.ValueChanged

        ' Every change of the start date moves the end date to the same day, so a later end date
        ' must be set after the start date.
        Me.DateTerminEnde.Value = Me.DateTermin.Value

    End Sub
    ''' <summary>
    ''' The appointment row is written at creation time, before the user saves anything.
    ''' TerminStatus and ID_Termine then hold the outcome: True and the new ID on success, False and
    ''' 0 after an exception.
    ''' </summary>
    Public Function NeuerTermin()
        Dim anzahl As Integer = 0
        TerminStatus = False
        ID_Termine = 0
        ' Only saving stays enabled until a row exists; delete, copy, calendar and print are
        ' switched off.
        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Kopieren.Enabled = False
        ToolStripButton_Kalender.Enabled = False
        ToolStripButton_Drucken.Enabled = False
        GroupBox7.Enabled = True

        ComboBox_Betreff.Text = String.Empty
        ComboBox_Ressource.Text = String.Empty
        RichTextTerminBeschreibung.Text = String.Empty

        CheckBoxTerminErinnerung.Checked = True
        Terminart = 0

        Me.DateTermin.Text = Date.Today.ToShortDateString
        Me.DateTerminEnde.Text = Date.Today.ToShortDateString
        Me.DateTimePicker_ZeitEnde.Text = "12:15"
        Me.DateTimePicker_Zeit.Text = "12:00"
        ' Setting False raises CheckStateChanged only if the box was checked, and the handler then
        ' writes the same 12:00/12:15 values.
        Me.CheckBox_Ganztags.Checked = False

        Me.ColorDialog1.Color = Color.FromArgb(255, 255, 255)
        Me.ButtTemin_Farbe.BackColor = Color.FromArgb(255, 255, 255)


        Termin_Ausbildung()

        Dim CheckReminder As Boolean
        Dim Reminder As Object
        Dim TerminEndeTimestamp As Object
        Dim TerminTimestamp As Object
        Dim Privat As String

        If CheckBoxTerminErinnerung.Checked = True Then
            ' The Boolean takes 1 as True and 0 as False; the INSERT later turns it into 'J' or
            ' 'N'.
            CheckReminder = 1
        Else
            CheckReminder = 0
        End If

        If Me.CheckBox_Privat.Checked = True Then
            Privat = "J"
        Else
            Privat = "N"
        End If

        ' Only the date texts are passed to GetTimestamp, not the picker times.
        TerminEndeTimestamp = Funktionen.GetTimestamp(Me.DateTerminEnde.Text)
        TerminTimestamp = Funktionen.GetTimestamp(Me.DateTermin.Text)

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Root '0' and Terminart '11' are fixed for rows created here. R, G and B come from
            ' ColorDialog1, which was just reset to white, so each is 255. Betreff, Beschreibung
            ' and Ort are bound as parameters, while every other value is concatenated into the
            ' text. RV takes ComboBox_Betreff.SelectedValue.
            cmd.CommandText = "insert into Termine (Root,R,G,B,Privat,EquusUser,Last_Change,Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Beschreibung,Ort,Datum,Zeit,Status,Reminder,RV,ID_Ressource,AZ,EH) values('0','" & ColorDialog1.Color.R & "','" & ColorDialog1.Color.G & "','" & ColorDialog1.Color.B & "','" & Privat & "','" & MDI.Benutzer_ID & "','" & System.DateTime.Now.ToString & "','" & "11" & "','" & TerminEndeTimestamp & "'," & "'" & DateTimePicker_ZeitEnde.Text & "'," & "'" & DateTerminEnde.Text & "'," & "'" & TerminTimestamp & "'," & "@Betreff," & "@Beschreibung," & "@Ort," & "'" & DateTermin.Text & "'," & "'" & DateTimePicker_Zeit.Text & "'," & "'" & ComboTerminStatus.SelectedIndex & "'," & "'" & If(CheckReminder, "J", "N") & "'," & "'" & ComboBox_Betreff.SelectedValue & "'," & "'" & ComboBox_Ressource.SelectedValue & "'," & "'" & NumericUpDown_Anzahl_Reiter.Value & "'," & "'" & NumericUpDown_Einheiten.Value & "');"
            ' Clears parameters left on the shared cmd by earlier commands before the three
            ' placeholders are bound.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Betreff", ComboBox_Betreff.Text)
            cmd.Parameters.AddWithValue("@Beschreibung", RichTextTerminBeschreibung.Text)
            cmd.Parameters.AddWithValue("@Ort", ComboBox_Ressource.Text)

            anzahl = cmd.ExecuteNonQuery

            ' ExecuteScalar returns the ID this connection has just inserted.
            If anzahl = 1 Then
                ' The follow-up query runs on the same connection before the Finally block closes
                ' it.
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar()
            End If
            ' Set whenever the INSERT finished without exception, whatever the row count. With a
            ' count other than 1, ID_Termine stays 0.
            TerminStatus = True
            Me.ToolStripButton_Speichern.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt Neuer_Termin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ID_Termine = 0
            TerminStatus = False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
            ' Runs in Finally, so the form reloads in both outcomes; after a failure it loads ID
            ' 0.
            Call LadeTermindetails(ID_Termine)
            BindComboBenutzer()

        End Try
    End Function
    ''' <summary>
    ''' Opens the calendar at this appointment's start date, reloads both calendar views, then
    ''' closes this form.
    ''' </summary>
    Private Sub ToolStripButton_Kalender_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Kalender.Click

        Kalender.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Kalender.MonthCalendar_Auswahl.SetSelectionRange(DateTermin.Value, DateTermin.Value)
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Kalender_neu.LadeWochentageListe(Kalender_neu.ChooseDisplay)
        Me.Close()

    End Sub
    Private Sub ToolStripButton_Löschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click
        Dim Ergebnis As DialogResult
        Dim Serie As Boolean
        Dim RootID As Integer

        ' Position 28 of MDI.RechteString gates deleting; "N" blocks it.
        If MDI.RechteString(28) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If Reitstundenkontakte > 0 Then
                MessageBox.Show("Der Termin kann nur gelöscht werden, wenn kein Pferd darauf gebucht ist. Bitte entfernen Sie zuerst alle Pferde!", "Termin löschen!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Dim Termin As New TerminInfo
                ' The series flag and root ID are read before the row is deleted.
                Serie = Termin.Termin_Serie(ID_Termine)
                RootID = Termin.Termin_Serie_Get_Root(ID_Termine)

                ' Lösche_Termin asks its own confirmation, and the series question below follows
                ' whatever the answer was.
                Call Lösche_Termin(ID_Termine)

                If Serie = True Then
                    Ergebnis = MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie löschen?", "Beritt löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If Ergebnis = System.Windows.Forms.DialogResult.Yes Then
                        ' Lösche_Termin_Serie selects IDs greater than the current ID_Termine
                        ' within the same Root, so only later-created appointments of the series
                        ' are removed.
                        Lösche_Termin_Serie(RootID)
                    End If
                End If

                Übersicht_Termine.LadeÜbersicht()
                Kalender.Lade_Termine(Kalender.Calendar_View)
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the appointment and, only if a row was removed, its Kontakt_Termine links. Answering
    ''' No leaves the database untouched.
    ''' </summary>
    Private Function Lösche_Termin(ByVal ID As Integer)
        Dim Termin As New TerminInfo
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        If MsgBox("Wollen Sie den ausgewählten Termin wirklich löschen?", MsgBoxStyle.YesNo, "Termin löschen") = MsgBoxResult.No Then
            Exit Function
        End If

        Try
            conn.Open()
            cmd.CommandText = "delete from Termine where ID_Termine = " & ID
            Dim anzahl As Integer = cmd.ExecuteNonQuery
            If anzahl > 0 Then
                cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = " & ID
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LöschenBeritt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Runs the same SELECT twice: the first pass counts the matching IDs to size TerminIDArray,
    ''' and the second pass fills it. Each appointment is deleted only when
    ''' Termin_Auflistung_Kontakte_zu_einem_Termin returns an empty string for it; otherwise a
    ''' message is shown for it. Kontakt_Termine rows are not touched here.
    ''' </summary>
    Private Function Lösche_Termin_Serie(ByVal RootID As Integer)
        Dim TS As Date = DateTermin.Value
        Dim Timestamp As String = Funktionen.GetTimestamp(TS)
        Dim i As Integer = 0
        Dim Termin As New TerminInfo
        Dim AnzahlTermineSerie As Integer = 0
        Dim sql As String = "SELECT ID_Termine from Termine where Root = '" & RootID & "' and ID_Termine >  '" & ID_Termine & "'"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            If reader.hasrows Then
                While (reader.Read())
                    AnzahlTermineSerie = AnzahlTermineSerie + 1
                End While
            End If
            reader.Close()
        Catch ex As Exception
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        ' A VB array bound is the highest index, so 3 matches give slots 0 to 3.
        Dim TerminIDArray(AnzahlTermineSerie) As String
        ' The count is reset and reused as the write index for the second pass.
        AnzahlTermineSerie = 0

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            If reader.hasrows Then
                While (reader.Read())
                    Dim TerminID As String = reader.Item("ID_Termine")
                    TerminIDArray(AnzahlTermineSerie) = TerminID
                    AnzahlTermineSerie = AnzahlTermineSerie + 1
                End While
            End If

            reader.Close()
        Catch ex As Exception
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Dim j As Integer = 0
        ' The upper bound is evaluated once, with j = 0, so it equals AnzahlTermineSerie and the
        ' loop visits every slot, the extra last one included.
        For j = 0 To AnzahlTermineSerie - j
            Try
                If Termin.Termin_Auflistung_Kontakte_zu_einem_Termin(TerminIDArray(j)) = String.Empty Then

                    ' Each deletion opens the shared connection, and the Finally below closes it
                    ' again on every iteration.
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    ' Here the ID is compared as quoted text, unlike the numeric comparison in
                    ' Lösche_Termin.
                    cmd.CommandText = "delete from Termine where ID_Termine = '" & TerminIDArray(j) & "';"
                    cmd.ExecuteNonQuery()

                Else
                    MessageBox.Show("Mindestens ein Termin konnte nicht gelöscht werden.", "Terminserie löschen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: LöschenTermineSerie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                conn.Close()
            End Try
        Next

    End Function

End Class
