Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class Termine_Beritt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Copies both connection, command and reader pairs and the connection string from a new
    ''' DBinterface into form fields. Every query in this class runs on conn, cmd and reader, so
    ''' this must run before any of them.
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

    Private Sub Termine_Beritt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Vorbereiten is guarded, so calling it here is harmless when LadeTermindetails already
        ' ran it before the form was shown.
        Vorbereiten()
    End Sub

    ''' <summary>
    ''' Set once the connection and lists are prepared; both Load and LadeTermindetails call
    ''' Vorbereiten, and whichever comes first does the work.
    ''' </summary>
    Dim Gebunden As Boolean = False

    ''' <summary>
    ''' Verbindung und Auswahllisten; einmal, beim Laden oder beim ersten Termin.
    ''' </summary>
    Private Sub Vorbereiten()
        If Gebunden Then Exit Sub
        ' The flag is set before any work, so a failing list query is not retried on the next
        ' call.
        Gebunden = True
        DBconnect()
        BindComboBenutzer()
        ' Each query renames its columns to ID, Nachname and Vorname, so Termin_BindCombo can read
        ' them the same way. An empty Vorname shows the name alone.
        Termin_BindCombo("SELECT ID_User AS ID, Nachname, Vorname FROM EquusUser where Trainer='J' order by Nachname asc", ComboBox_Trainer, "")
        Termin_BindCombo("SELECT ID_Kontakt AS ID, Namen AS Nachname, '' AS Vorname FROM Kontakt where Status = '3' order by Namen asc", ComboBox_Ressource, "")
        ' Only this query uses @Typ; the value "11" is the same Terminart number used for printing
        ' and written by NeuerTermin.
        Termin_BindCombo("SELECT ID_RV AS ID, Bezeichnung AS Nachname, '' AS Vorname FROM Reitvorlage where Typ = @Typ order by Bezeichnung asc", ComboBox_Betreff, "11")
        ' DropDown lets the user type a subject or place not in the list; LadeTermindetails sets
        ' Text after SelectedValue for this reason.
        ComboBox_Betreff.DropDownStyle = ComboBoxStyle.DropDown
        ComboBox_Ressource.DropDownStyle = ComboBoxStyle.DropDown
        ComboTerminStatus.Items.Clear()
        ' The index of each entry equals the stored Status number, so LadeTermindetails can set
        ' SelectedIndex straight from the column.
        For Status As Integer = 0 To 4
            ComboTerminStatus.Items.Add(GetTerminStatusString(Status))
        Next
        ComboTerminStatus.SelectedIndex = 0
        ComboBox_Lot.Items.Clear()
        ' Math.Max keeps at least one lot, so SelectedIndex = 0 below stays valid when the setting
        ' is 0 or negative. With Anzahl_Lots = 3 the list is "1", "2", "3".
        For Lot As Integer = 1 To Math.Max(1, My.Settings.Anzahl_Lots)
            ComboBox_Lot.Items.Add(CStr(Lot))
        Next
        ComboBox_Lot.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Füllt eine Auswahl mit ID und "Nachname, Vorname" und einem Leereintrag mit der ID 0 vorn.
    ''' </summary>
    Private Sub Termin_BindCombo(ByVal sql As String, ByVal Combo As ComboBox, ByVal Typ As String)
        Dim tbl As New DataTable
        tbl.Columns.Add("ID", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        ' The blank row with ID 0 is added before the query, so it is always first and is still
        ' there when the query fails.
        tbl.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' @Typ is added for every query; queries that don't refer to it just carry the extra
            ' parameter.
            cmd.Parameters.AddWithValue("@Typ", Typ)
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Name As String = reader("Nachname").ToString
                ' For example Nachname "Meier" and Vorname "Anna" give "Meier, Anna"; an empty
                ' Vorname leaves "Meier".
                If reader("Vorname").ToString <> String.Empty Then Name = Name & ", " & reader("Vorname").ToString
                tbl.Rows.Add(CInt(reader("ID")), Name)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt BindCombo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' cmd is shared across the form, so its parameters are removed here whether the query
            ' worked or not.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Binding sits outside the Try, so after a database error the list still holds the blank
        ' entry alone.
        Combo.DataSource = tbl
        Combo.DisplayMember = "Name"
        Combo.ValueMember = "ID"
    End Sub

    Public Sub LadeTermindetails(ByVal ID_Termine As String)
        Vorbereiten()
        ' The parameter shadows the field of the same name, so Me is needed. Termin_Ausbildung and
        ' the button handlers read this field.
        Me.ID_Termine = ID_Termine
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Termine where ID_Termine = @ID_Termine"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            If reader.Read Then
                ' Val turns numeric text into a number and non-numeric text into 0, so the blank
                ' entry of a list is chosen.
                ID_RV = CInt(Val(reader("RV")))
                ComboBox_Betreff.SelectedValue = ID_RV
                ' Text is set after SelectedValue so the stored subject is shown even when it is
                ' not in the list.
                ComboBox_Betreff.Text = reader("Betreff").ToString
                ID_Ressource = CInt(Val(reader("ID_Ressource")))
                ComboBox_Ressource.SelectedValue = ID_Ressource
                ComboBox_Ressource.Text = reader("Ort").ToString
                ' DateTermin's ValueChanged handler copies the start into the end date, so the
                ' start must be set first or the stored end would be overwritten.
                DateTermin.Value = CDate(reader("Datum"))
                DateTerminEnde.Value = CDate(reader("DatumEnde"))
                ' Ganztags is derived from the stored times. Setting it fires CheckStateChanged,
                ' which writes default times; the next two lines then put the stored times back.
                CheckBox_Ganztags.Checked = reader("Zeit").ToString = "00:00" And reader("ZeitEnde").ToString = "23:59"
                DateTimePicker_Zeit.Text = reader("Zeit").ToString
                DateTimePicker_ZeitEnde.Text = reader("ZeitEnde").ToString
                ' A status outside 0 to 4 throws here; the catch shows the message and the fields
                ' after this line stay as they were.
                ComboTerminStatus.SelectedIndex = CInt(Val(reader("Status")))
                CheckBoxTerminErinnerung.Checked = reader("Reminder").ToString = "J"
                CheckBox_Privat.Checked = reader("Privat").ToString = "J"
                ' Values outside 0 to 255 make FromArgb throw. The colour goes to the dialog, the
                ' button and TextBox2 as "R,G,B", the same format the colour button writes.
                ColorDialog1.Color = Color.FromArgb(CInt(Val(reader("R"))), CInt(Val(reader("G"))), CInt(Val(reader("B"))))
                ButtTemin_Farbe.BackColor = ColorDialog1.Color
                TextBox2.Text = ColorDialog1.Color.R & "," & ColorDialog1.Color.G & "," & ColorDialog1.Color.B
                ComboBox_Ausbilder.SelectedValue = CInt(Val(reader("EquusUser")))
                ComboBox_Trainer.SelectedValue = CInt(Val(reader("ID_Trainer")))
                ComboBox_Lot.Text = reader("Lot").ToString
                ' A value outside the control's Minimum and Maximum throws and ends the loading of
                ' later fields.
                NumericUpDown_Anzahl_Reiter.Value = CInt(Val(reader("AZ")))
                NumericUpDown_Einheiten.Value = CInt(Val(reader("EH")))
                RichTextTerminBeschreibung.Text = reader("Beschreibung").ToString
                ' A non-zero Root marks the appointment as part of a series.
                CheckBox_Serie.Checked = CInt(Val(reader("Root"))) <> 0
                S_Rythmus = reader("S_Rythmus").ToString
                S_Anzahl = reader("S_Anzahl").ToString
                S_Anzahl_Termine = reader("S_Anzahl_Termine").ToString
                S_Enddatum = reader("S_Enddatum").ToString
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt LadeTermindetails", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Runs after the connection is closed because Termin_Ausbildung opens it again; it uses
        ' the ID stored above.
        Termin_Ausbildung()
    End Sub

    ''' <summary>
    ''' Füllt die Liste der Pferde mit ihren Besitzern (Kontakt_Termine mit Pferd) und die Liste der
    ''' zugewiesenen Kontakte und zählt die Pferde in Reitstundenkontakte.
    ''' </summary>
    Public Sub Termin_Ausbildung()
        ' Rows are cleared before ColumnCount is set, so each reload starts from empty grids.
        DataGridView_Reitstunde.Rows.Clear()
        DataGridView_Reitstunde.ColumnCount = 5
        With DataGridView_Reitstunde
            .Columns(0).Name = "ID_Kontakt"
            .Columns(1).Name = "ID_Pferd"
            .Columns(2).Name = "Pferd"
            .Columns(3).Name = "Besitzer"
            .Columns(4).Name = "Bemerkung"
            .Columns(0).Visible = False
            .Columns(1).Visible = False
        End With
        DataGridKontaktzuweisung.Rows.Clear()
        DataGridKontaktzuweisung.ColumnCount = 3
        With DataGridKontaktzuweisung
            .Columns(0).Name = "ID_Kontakt"
            .Columns(1).Name = "Status"
            .Columns(2).Name = "Name"
            .Columns(0).Visible = False
            .Columns(1).Visible = False
        End With
        Dim Anzahl As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The LEFT JOIN reads the horse name from Kontakt again under the alias Pferd, so rows
            ' without a horse are still returned, with an empty Pferdename.
            cmd.CommandText = "SELECT Kontakt_Termine.ID_Kontakt, Kontakt_Termine.ID_Pferd, Kontakt_Termine.Bemerkung, Kontakt.Namen, Kontakt.Status, Pferd.Namen AS Pferdename FROM Kontakt_Termine JOIN Kontakt ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt LEFT JOIN Kontakt Pferd ON Pferd.ID_Kontakt = Kontakt_Termine.ID_Pferd where Kontakt_Termine.ID_Termine = @ID_Termine order by Kontakt.Namen"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            While reader.Read
                ' An empty or zero ID_Pferd gives 0 here, so that row goes to the contact list
                ' instead of the horse list.
                If CInt(Val(reader("ID_Pferd").ToString)) > 0 Then
                    DataGridView_Reitstunde.Rows.Add(reader("ID_Kontakt"), reader("ID_Pferd"), reader("Pferdename").ToString, reader("Namen"), reader("Bemerkung").ToString)
                    Anzahl += 1
                Else
                    DataGridKontaktzuweisung.Rows.Add(reader("ID_Kontakt"), reader("Status"), reader("Namen"))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt Termin_Ausbildung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Reitstundenkontakte is checked by the delete button, which refuses to delete while it is
        ' above 0.
        Reitstundenkontakte = Anzahl
        Label1.Text = "Pferde: " & Anzahl & " von " & NumericUpDown_Anzahl_Reiter.Value
        ' A rider count of 0 means no limit. With 4 riders and 3 horses the label reads "Pferde: 3
        ' von 4" and adding stays enabled; with 4 horses it is disabled.
        Button_BP_Hinzufügen.Enabled = Anzahl < NumericUpDown_Anzahl_Reiter.Value Or NumericUpDown_Anzahl_Reiter.Value = 0
        Button_RS_Entfernen.Enabled = Anzahl > 0
        DataGridView_Reitstunde.ClearSelection()
        DataGridKontaktzuweisung.ClearSelection()
    End Sub

    ''' <summary>
    ''' Ersetzt die Ressource (Kontakt mit Status 3) des Termins durch die gewählte.
    ''' </summary>
    Public Sub Erstelle_Ressource()
        Dim Ressource As Integer = 0
        ' The blank entry has ID 0, so choosing it leaves Ressource at 0 and nothing is written.
        If ComboBox_Ressource.SelectedIndex >= 0 AndAlso ComboBox_Ressource.SelectedValue IsNot Nothing Then Ressource = CInt(ComboBox_Ressource.SelectedValue)
        If Ressource > 0 Then
            Dim t As New TerminInfo
            t.Erstelle_Ressource(ID_Termine, CStr(Ressource))
        End If
    End Sub

    Public Sub Erstelle_Serien(ByVal ID_Termine As String)
        Dim t As New TerminInfo
        t.Erstelle_Serie(CInt(ID_Termine))
    End Sub

    Public Sub RessourceSerie()
        Dim t As New TerminInfo
        ' With the blank entry selected, 0 is passed as the resource.
        If ComboBox_Ressource.SelectedIndex >= 0 AndAlso ComboBox_Ressource.SelectedValue IsNot Nothing Then t.Ressource_Serie(CInt(ID_Termine), CInt(ComboBox_Ressource.SelectedValue))
    End Sub

    Public Sub Update_Serie(ByVal ID_Termine As Integer)
        Dim t As New TerminInfo
        ' The series is updated first and the selected resource is then applied to it.
        t.Aktualisiere_Serie(ID_Termine, CInt(Me.ID_Termine))
        RessourceSerie()
    End Sub

    Private Sub CheckBox_Serie_Click(sender As Object, e As EventArgs) Handles CheckBox_Serie.Click
        ' Click fires after the box has toggled, so Serie_Festlegen gets the new state, and its
        ' result decides what the box shows.
        CheckBox_Serie.Checked = New TerminInfo().Serie_Festlegen(ID_Termine, CheckBox_Serie.Checked, 1)
    End Sub

    ''' <summary>
    ''' Die gewählte Vorlage (Reitvorlage) gibt der Zuweisung die Preise vor.
    ''' </summary>
    Private Sub ComboBox_Betreff_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Betreff.SelectionChangeCommitted
        ' Only fires on a user choice, so setting SelectedValue in LadeTermindetails does not
        ' change ID_RV here.
        ID_RV = CInt(ComboBox_Betreff.SelectedValue)
    End Sub

    ''' <summary>
    ''' Entfernt das gewählte Pferd mit seiner Buchung, solange diese nicht in Rechnung gestellt ist.
    ''' </summary>
    Private Sub Button_RS_Entfernen_Click(sender As Object, e As EventArgs) Handles Button_RS_Entfernen.Click
        ' Right 30 set to "N" denies removing horses.
        If MDI.RechteString(30) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DataGridView_Reitstunde.CurrentRow Is Nothing Then Exit Sub
        ' Cells 0 and 1 are the hidden ID_Kontakt and ID_Pferd columns.
        Dim Kontakt_ID As String = DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString
        Dim Pferd_ID As String = DataGridView_Reitstunde.CurrentRow.Cells(1).Value.ToString
        Dim ID_Posten As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", Kontakt_ID)
            cmd.Parameters.AddWithValue("@ID_Pferd", Pferd_ID)
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            cmd.CommandText = "Select ID_Posten from Posten where (ID_Kontakt = @ID_Kontakt and ID_Pferd = @ID_Pferd and ID = @ID_Termine and Postentyp ='1')"
            reader = cmd.ExecuteReader
            ' With several matching postings the last one read is kept; with none, ID_Posten stays
            ' 0 for the invoice check.
            While reader.Read
                ID_Posten = CInt(reader("ID_Posten"))
            End While
            reader.Close()
            Dim p As New PostenInfo
            If p.Is_In_Rechnung_gebucht(ID_Posten) Then
                MessageBox.Show("Der Beritt wurde bereits in Rechnung gestellt." & vbNewLine & "Ein Löschen der Pferde ist nicht möglich.", "Wichtiger Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Both deletes reuse the three parameters added above, so they are not cleared
                ' between commands.
                cmd.CommandText = "delete from Kontakt_Termine where ID_Kontakt = @ID_Kontakt and ID_Pferd = @ID_Pferd and ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Posten where (ID_Kontakt = @ID_Kontakt and ID_Pferd = @ID_Pferd and ID = @ID_Termine and Postentyp ='1')"
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler - Termine_Beritt - Button_RS_Entfernen_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Reloading recounts the horses and resets the buttons, both after a delete and after a
        ' refusal.
        Termin_Ausbildung()
    End Sub

    Private Sub HinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HinzufügenToolStripMenuItem.Click
        If DataGridView_Reitstunde.CurrentRow Is Nothing Then Exit Sub
        Dim t As New TerminInfo
        ' Passes the current row's contact and horse with the appointment's date.
        t.Erstelle_Zuweisung_kommende_Termin(ID_Termine, DateTermin.Value.Date, DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString, DataGridView_Reitstunde.CurrentRow.Cells(1).Value.ToString)
    End Sub

    Private Sub LöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LöschenToolStripMenuItem.Click
        If DataGridView_Reitstunde.CurrentRow Is Nothing Then Exit Sub
        Dim t As New TerminInfo
        ' Passes the day after the appointment and the contact alone, without the horse.
        t.Lösche_Zuweisung_kommende_Termin(ID_Termine, DateTermin.Value.Date.AddDays(1), DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString)
    End Sub

    ''' <summary>
    ''' Druckt den Ausbildungstermin mit seinen Teilnehmern (Drucken_Beritt_Details).
    ''' </summary>
    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        Dim Details As New Drucken_Beritt_Details
        Details.betreff = ComboBox_Betreff.Text
        Details.ort = ComboBox_Ressource.Text
        Details.beginn = DateTermin.Text
        Details.ende = DateTerminEnde.Text
        Details.beginnzeit = DateTimePicker_Zeit.Text
        Details.endezeit = DateTimePicker_ZeitEnde.Text
        ' 11 is the appointment type used for this form, matching the Reitvorlage type and the
        ' value NeuerTermin inserts.
        Details.terminart = GetTerminArtString(11)
        Details.status = ComboTerminStatus.Text
        Details.bemerkung = RichTextTerminBeschreibung.Text
        Details.terminart_int = 11
        Details.ID_Termine = ID_Termine
        ReportDocument_Termin_Details.ReportMaker = Details
        Dim vorschau As New Drucken_Vorschau
        vorschau.PrintDialog_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Termin_Details
        ' The preview and its print dialog share the same report document and open as a tab in the
        ' main dock panel.
        vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
