Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class Termine_Turnier
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Gebunden makes Vorbereiten do its work only once per form instance, whichever caller reaches
    ''' it first.
    ''' </summary>
    Dim Gebunden As Boolean = False

    ''' <summary>
    ''' Copies the connection, command and reader objects of a new DBinterface into the fields that
    ''' every database method of this form shares, so only one of these methods may use cmd and conn
    ''' at a time.
    ''' </summary>
    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        conn2 = DB.Connection_2
        cmd2 = DB.Command_2
        reader2 = DB.DataReader_2
        DatenbankString = DB.Datenbankstring
        Datenbank = DatenbankString
    End Function

    ''' <summary>
    ''' If NeuerTermin or LadeTermindetails already ran Vorbereiten before Load, this call does
    ''' nothing.
    ''' </summary>
    Private Sub Termine_Turnier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Vorbereiten()
    End Sub

    ''' <summary>
    ''' Verbindung und Auswahllisten; einmal, beim Laden oder beim ersten Termin.
    ''' </summary>
    Private Sub Vorbereiten()
        If Gebunden Then Exit Sub
        ' The flag is set before any work, so a later call skips everything even if a binding
        ' below showed an error.
        Gebunden = True
        DBconnect()
        ' Only the third query contains @Typ; for the first two the empty Typ passed in is added
        ' as a parameter but not used.
        Termin_BindCombo("SELECT ID_User AS ID, Nachname, Vorname FROM EquusUser order by Nachname asc", ComboBox_Benutzer, "")
        Termin_BindCombo("SELECT ID_Kontakt AS ID, Namen AS Nachname, '' AS Vorname FROM Kontakt where Status = '3' order by Namen asc", ComboBox_Ressource, "")
        ' The "13" filter matches the Terminart '13' that NeuerTermin and Termin_Speichern write.
        Termin_BindCombo("SELECT ID_RV AS ID, Bezeichnung AS Nachname, '' AS Vorname FROM Reitvorlage where Typ = @Typ order by Bezeichnung asc", ComboBox_Betreff, "13")
        ' DropDown lets the user type free text; Termin_Speichern stores the Text of these two
        ' boxes as Betreff and Ort, apart from their SelectedValue.
        ComboBox_Betreff.DropDownStyle = ComboBoxStyle.DropDown
        ComboBox_Ressource.DropDownStyle = ComboBoxStyle.DropDown
        ComboTerminStatus.Items.Clear()
        ' The list index 0 to 4 is what is stored in Status and restored through SelectedIndex in
        ' LadeTermindetails.
        For Status As Integer = 0 To 4
            ComboTerminStatus.Items.Add(GetTerminStatusString(Status))
        Next
        ComboTerminStatus.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Füllt eine Auswahl mit ID und "Nachname, Vorname" und einem Leereintrag mit der ID 0 vorn.
    ''' </summary>
    Private Sub Termin_BindCombo(ByVal sql As String, ByVal Combo As ComboBox, ByVal Typ As String)
        Dim tbl As New DataTable
        tbl.Columns.Add("ID", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        ' The empty row with ID 0 comes first, so a stored RV, ID_Ressource or EquusUser of 0
        ' selects the blank entry.
        tbl.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Parameters are cleared both before and in Finally, so no parameter stays on the
            ' shared cmd for the next method.
            cmd.Parameters.AddWithValue("@Typ", Typ)
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Name As String = reader("Nachname").ToString
                ' Example: Nachname "Muster" and Vorname "Anna" give "Muster, Anna"; the Kontakt
                ' and Reitvorlage queries return '' as Vorname, so only the name is shown.
                If reader("Vorname").ToString <> String.Empty Then Name = Name & ", " & reader("Vorname").ToString
                tbl.Rows.Add(CInt(reader("ID")), Name)
            End While
            reader.Close()
        Catch ex As Exception
            ' After an error the table still holds the blank row and any rows read so far, and it
            ' is bound below all the same.
            MessageBox.Show(ex.Message, "Fehler: Termine_Turnier BindCombo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Binding happens after Finally, so the combo gets a data source even when the query
        ' failed.
        Combo.DataSource = tbl
        Combo.DisplayMember = "Name"
        Combo.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' Legt einen offenen Turnier-/Renntermin für heute an und lädt ihn; ohne Speichern löscht das
    ''' Schließen ihn wieder.
    ''' </summary>
    Public Sub NeuerTermin()
        Vorbereiten()
        ' Termine_FormClosed deletes the row while TerminStatus is True, so the flag is set only
        ' once the insert has produced an ID.
        TerminStatus = False
        ID_Termine = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The new row is white (255,255,255), runs 12:00 to 12:15 today with Terminart 13 and
            ' status 0, and its InfoString already has nine fields with owner 0.
            cmd.CommandText = "insert into Termine (Root,R,G,B,Privat,EquusUser,Last_Change,Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Beschreibung,Ort,Datum,Zeit,Status,Reminder,RV,ID_Ressource,AZ,EH,InfoString) values ('0','255','255','255','N',@EquusUser,@Last_Change,'13',@UNIXTime,'12:15',@Datum,@UNIXTime,'','','',@Datum,'12:00','0','J','0','0','0','0',';;;;;;;;0');"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            ' Start and end share one timestamp and date because both fall on today.
            cmd.Parameters.AddWithValue("@UNIXTime", CStr(GetTimestamp(Date.Today)))
            cmd.Parameters.AddWithValue("@Datum", Date.Today.ToShortDateString)
            If cmd.ExecuteNonQuery = 1 Then
                cmd.Parameters.Clear()
                ' The LetzteID query runs on the same open connection as the insert, so
                ' ExecuteScalar returns the ID of this row.
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar()
                TerminStatus = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Turnier NeuerTermin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On error the form goes on to load ID 0 with nothing pending for deletion.
            ID_Termine = 0
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' A new appointment cannot be deleted or copied from here; closing without saving removes
        ' it instead.
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Kopieren.Enabled = False
        LadeTermindetails(ID_Termine)
    End Sub

    Public Sub LadeTermindetails(ByVal ID_Termine As String)
        Vorbereiten()
        ' The parameter hides the field of the same name, so Me is needed to store it.
        Me.ID_Termine = ID_Termine
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Termine where ID_Termine = @ID_Termine"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            ' When no row matches, the controls keep their previous values and Termin_Turnier
            ' still runs below.
            If reader.Read Then
                ' Val yields 0 for empty or non-numeric text, which selects the blank combo entry.
                ID_RV = CInt(Val(reader("RV")))
                ComboBox_Betreff.SelectedValue = ID_RV
                ' Text is set after SelectedValue so the stored subject wins even if it differs
                ' from the template name.
                ComboBox_Betreff.Text = reader("Betreff").ToString
                ID_Ressource = CInt(Val(reader("ID_Ressource")))
                ComboBox_Ressource.SelectedValue = ID_Ressource
                ComboBox_Ressource.Text = reader("Ort").ToString
                ' CDate throws on text it cannot parse; the catch then leaves all later fields
                ' unloaded.
                DateTermin.Value = CDate(reader("Datum"))
                DateTerminEnde.Value = CDate(reader("DatumEnde"))
                ' All-day is recognised only by the exact pair "00:00" and "23:59" that
                ' CheckBox_Ganztags_CheckedChanged writes; the next two lines then set the stored
                ' times again after that handler ran.
                CheckBox_Ganztags.Checked = reader("Zeit").ToString = "00:00" And reader("ZeitEnde").ToString = "23:59"
                DateTimePicker_Zeit.Text = reader("Zeit").ToString
                DateTimePicker_ZeitEnde.Text = reader("ZeitEnde").ToString
                ' A stored "-1" clears the selection, while a value above 4 throws into the catch.
                ComboTerminStatus.SelectedIndex = CInt(Val(reader("Status")))
                CheckBoxTerminErinnerung.Checked = reader("Reminder").ToString = "J"
                CheckBox_Privat.Checked = reader("Privat").ToString = "J"
                ' FromArgb throws if a stored component lies outside 0 to 255.
                ColorDialog1.Color = Color.FromArgb(CInt(Val(reader("R"))), CInt(Val(reader("G"))), CInt(Val(reader("B"))))
                ButtTemin_Farbe.BackColor = ColorDialog1.Color
                ' A new appointment shows "255,255,255" here.
                TextBox2.Text = ColorDialog1.Color.R & "," & ColorDialog1.Color.G & "," & ColorDialog1.Color.B
                ComboBox_Benutzer.SelectedValue = CInt(Val(reader("EquusUser")))
                ComboBox_Lot.Text = reader("Lot").ToString
                NumericUpDown_Anzahl_Reiter.Value = CInt(Val(reader("AZ")))
                NumericUpDown_Einheiten.Value = CInt(Val(reader("EH")))
                RichTextTerminBeschreibung.Text = reader("Beschreibung").ToString
                CheckBox_Serie.Checked = CInt(Val(reader("Root"))) <> 0
                ' InfoString: Nenngeld;Preisgeld;Rang;Distanz;Handicap;GAG;Boden;Reiter;Besitzer
                Dim Info() As String = (reader("InfoString").ToString & ";;;;;;;;").Split(";"c)
                ' The eight appended separators guarantee at least nine elements: "50;1000" gives
                ' Info(0)="50", Info(1)="1000" and empty strings for the rest.
                TextBox_Nenngeld_0.Text = Info(0)
                TextBox_Preisgeld_1.Text = Info(1)
                TextBox_Rang_2.Text = Info(2)
                TextBox_Distanz_3.Text = Info(3)
                TextBox_Handicap_4.Text = Info(4)
                TextBox_GAG_5.Text = Info(5)
                TextBox_Boden_6.Text = Info(6)
                TextBox_Reiter_7.Text = Info(7)
                ' The owner is kept as a number; an empty ninth field gives 0.
                Besitzer_8 = CInt(Val(Info(8)))
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Turnier LadeTermindetails", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' This runs after the connection is closed, also when loading failed.
        Termin_Turnier()
    End Sub

    Private Function Ressource_ID() As Integer
        ' No selection and the blank entry both give 0.
        If ComboBox_Ressource.SelectedIndex < 0 OrElse ComboBox_Ressource.SelectedValue Is Nothing Then Return 0
        Return CInt(ComboBox_Ressource.SelectedValue)
    End Function

    ''' <summary>
    ''' CInt throws if the ID text is not a number.
    ''' </summary>
    Public Sub Erstelle_Serien(ByVal ID_Termine As String)
        Dim t As New TerminInfo
        t.Erstelle_Serie(CInt(ID_Termine))
    End Sub

    Public Sub RessourceSerie()
        Dim t As New TerminInfo
        t.Ressource_Serie(CInt(ID_Termine), Ressource_ID())
    End Sub

    Public Sub Update_Serie(ByVal ID_Termine As Integer)
        Dim t As New TerminInfo
        ' The series root comes first and this appointment second; the resource is then applied to
        ' the series as well.
        t.Aktualisiere_Serie(ID_Termine, CInt(Me.ID_Termine))
        RessourceSerie()
    End Sub

    Private Sub ToolStripButton_Löschen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Löschen.Click
        ' An "N" at position 28 of the rights string denies deleting.
        If MDI.RechteString(28) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Reitstundenkontakte > 0 Then
            MessageBox.Show("Der Termin kann nur gelöscht werden, wenn kein Pferd darauf gebucht ist. Bitte entfernen Sie zuerst alle Pferde!", "Termin löschen!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MsgBox("Wollen Sie den ausgewählten Termin wirklich löschen?", MsgBoxStyle.YesNo, "Termin löschen") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim t As New TerminInfo
        Dim Root As Integer = t.Termin_Serie_Get_Root(ID_Termine)
        Dim IDs As New List(Of Integer)
        ' Later appointments are added only when a created series exists and the user answers Yes;
        ' the default button is No.
        If Root <> 0 AndAlso t.Termin_Serie_erstellt(Root) Then
            If MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie löschen?", "Termin löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                IDs = t.Serie_Folgetermine(Root, ID_Termine)
            End If
        End If
        ' The current appointment is always first in the list, so it is deleted with or without
        ' its series.
        IDs.Insert(0, CInt(ID_Termine))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Each ID removes its Termine row and its Kontakt_Termine links on one open
            ' connection; an error ends the loop, and earlier deletions remain.
            For Each ID As Integer In IDs
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Termine", ID)
                cmd.CommandText = "delete from Termine where ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Turnier Löschen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Übersicht_Termine.LadeÜbersicht()
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Kalender_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kalender.Click
        ' The calendar opens on the appointment's start date.
        Kalender.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Kalender.MonthCalendar_Auswahl.SetSelectionRange(DateTermin.Value, DateTermin.Value)
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Me.Close()
    End Sub

    Private Sub ButtTemin_Farbe_Click(sender As Object, e As EventArgs) Handles ButtTemin_Farbe.Click
        ' The colour changes only on OK; Termin_Speichern reads it from ColorDialog1.Color.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ButtTemin_Farbe.BackColor = ColorDialog1.Color
            TextBox2.Text = ColorDialog1.Color.R & "," & ColorDialog1.Color.G & "," & ColorDialog1.Color.B
        End If
    End Sub

    Private Sub CheckBox_Ganztags_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Ganztags.CheckedChanged
        DateTimePicker_Zeit.Enabled = Not CheckBox_Ganztags.Checked
        DateTimePicker_ZeitEnde.Enabled = Not CheckBox_Ganztags.Checked
        If CheckBox_Ganztags.Checked Then
            DateTimePicker_Zeit.Text = "00:00"
            DateTimePicker_ZeitEnde.Text = "23:59"
        Else
            ' Unchecking restores the same 12:00 to 12:15 default that NeuerTermin inserts.
            DateTimePicker_Zeit.Text = "12:00"
            DateTimePicker_ZeitEnde.Text = "12:15"
        End If
    End Sub

    Private Sub DateTermin_ValueChanged(sender As Object, e As EventArgs) Handles DateTermin.ValueChanged
        ' Example: with an end on the 4th, moving the start to the 5th moves the end to the 5th,
        ' so the end never precedes the start.
        If DateTerminEnde.Value < DateTermin.Value Then DateTerminEnde.Value = DateTermin.Value
    End Sub

    Private Sub CheckBox_Serie_Click(sender As Object, e As EventArgs) Handles CheckBox_Serie.Click
        ' The checkbox shows what Serie_Festlegen returns, not simply the state the click
        ' produced.
        CheckBox_Serie.Checked = New TerminInfo().Serie_Festlegen(ID_Termine, CheckBox_Serie.Checked, 1)
    End Sub

    Private Sub DataGridView_Reitstunde_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Reitstunde.CellDoubleClick
        ' A row index of -1 means the header was clicked.
        If e.RowIndex < 0 Then Exit Sub
        ' The first column holds the contact ID passed to Kontakt.
        Dim ID As Integer = CInt(DataGridView_Reitstunde.Rows(e.RowIndex).Cells(0).Value)
        Kontakt.id(ID)
        Kontakt.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Kontakt.KontaktDetails()
    End Sub

End Class
