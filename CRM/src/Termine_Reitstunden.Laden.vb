Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class Termine_Reitstunden
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Gebunden is set by the first Vorbereiten call, so later calls from Load, NeuerTermin or
    ''' LadeTermindetails skip the connection setup and the list binding, whichever of them runs
    ''' first.
    ''' </summary>
    Dim Gebunden As Boolean = False

    ''' <summary>
    ''' DBconnect takes both connection/command/reader sets and the connection string from a new
    ''' DBinterface and stores them in the shared conn/cmd/reader and conn2/cmd2/reader2 members
    ''' that every query in this class reuses.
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
    End Function

    ''' <summary>
    ''' Load only delegates. If NeuerTermin or LadeTermindetails was called before the form was
    ''' shown, the lists are already bound and this call returns at once.
    ''' </summary>
    Private Sub Termine_Reitstunden_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Vorbereiten()
    End Sub

    ''' <summary>
    ''' Verbindung und Auswahllisten; einmal, beim Laden oder beim ersten Termin.
    ''' </summary>
    Private Sub Vorbereiten()
        ' The flag is set before any work, so a bind that fails here is not retried on a later
        ' call.
        If Gebunden Then Exit Sub
        Gebunden = True
        DBconnect()
        ' Termin_BindCombo adds @Typ to every query; this query and the next do not reference it,
        ' so the empty value has no effect on them.
        Termin_BindCombo("SELECT ID_User AS ID, Nachname, Vorname FROM EquusUser where RL='J' order by Nachname asc", ComboBox_Benutzer, "")
        ' Resources are Kontakt rows with Status '3'. The empty Vorname column makes
        ' Termin_BindCombo show the bare Namen without a trailing comma.
        Termin_BindCombo("SELECT ID_Kontakt AS ID, Namen AS Nachname, '' AS Vorname FROM Kontakt where Status = '3' order by Namen asc", ComboBox_Ressource, "")
        ' Typ "8" is the same value this class writes as Terminart for a riding lesson, so only
        ' templates of that type are offered.
        Termin_BindCombo("SELECT ID_RV AS ID, Bezeichnung AS Nachname, '' AS Vorname FROM Reitvorlage where Typ = @Typ order by Bezeichnung asc", ComboBox_Betreff, "8")
        ' DropDown allows free text. LadeTermindetails sets Text after SelectedValue, so a stored
        ' Betreff or Ort that matches no list entry is still shown.
        ComboBox_Betreff.DropDownStyle = ComboBoxStyle.DropDown
        ComboBox_Ressource.DropDownStyle = ComboBoxStyle.DropDown
        ComboTerminStatus.Items.Clear()
        ' The five entries have indexes 0 to 4, and that index is the number stored in
        ' Termine.Status; LadeTermindetails and Termin_Speichern use SelectedIndex directly as
        ' that value.
        For Status As Integer = 0 To 4
            ComboTerminStatus.Items.Add(GetTerminStatusString(Status))
        Next
        ComboTerminStatus.SelectedIndex = 0
        ' The index order (0 täglich, 1 wöchentlich, 2 monatlich, 3 jährlich) is what
        ' Serie_Festlegen receives and what S_Rythmus is read back into; the default is weekly.
        ComboBox_häufigkeit.Items.Clear()
        ComboBox_häufigkeit.Items.AddRange(New Object() {"täglich", "wöchentlich", "monatlich", "jährlich"})
        ComboBox_häufigkeit.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Füllt eine Auswahl mit ID und "Nachname, Vorname" und einem Leereintrag mit der ID 0 vorn.
    ''' </summary>
    Private Sub Termin_BindCombo(ByVal sql As String, ByVal Combo As ComboBox, ByVal Typ As String)
        ' The table and its blank row with ID 0 are created before the query, so the combo gets at
        ' least that one entry even if the query fails.
        Dim tbl As New DataTable
        tbl.Columns.Add("ID", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        tbl.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' cmd is shared, so leftover parameters from earlier queries are removed before @Typ
            ' is added.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Typ", Typ)
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            While reader.Read
                ' A row with Nachname "A" and Vorname "B" gives "A, B"; an empty Vorname gives
                ' just "A".
                Dim Name As String = reader("Nachname").ToString
                If reader("Vorname").ToString <> String.Empty Then Name = Name & ", " & reader("Vorname").ToString
                tbl.Rows.Add(CInt(reader("ID")), Name)
            End While
            reader.Close()
        Catch ex As Exception
            ' On an error the rows read so far stay in the table and are still bound below.
            MessageBox.Show(ex.Message, "Fehler: Termine_Reitstunden BindCombo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Binding happens after Finally, so it runs whether or not the query succeeded.
        Combo.DataSource = tbl
        Combo.DisplayMember = "Name"
        Combo.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' Legt eine offene Reitstunde des angemeldeten Benutzers für heute an und lädt sie; ohne
    ''' Speichern löscht das Schließen sie wieder.
    ''' </summary>
    Public Sub NeuerTermin()
        ' NeuerTermin may be called from outside before Load, so the lists are prepared here
        ' first.
        Vorbereiten()
        ' TerminStatus stays False and ID_Termine stays 0 until the insert succeeds, so Verwerfen
        ' has nothing to delete if it fails.
        TerminStatus = False
        ID_Termine = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The new row starts as today from 12:00 to 12:15, white (255,255,255), Terminart 8,
            ' status 0, Root 0 (no series), AZ 0, EH 1 and reminder on. Both timestamp columns
            ' take the same @UNIXTime value.
            cmd.CommandText = "insert into Termine (Root,R,G,B,Privat,EquusUser,Last_Change,Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Beschreibung,Ort,Datum,Zeit,Status,Reminder,RV,ID_Ressource,AZ,EH) values ('0','255','255','255','N',@EquusUser,@Last_Change,'8',@UNIXTime,'12:15',@Datum,@UNIXTime,'','','',@Datum,'12:00','0','J','0','0','0','1');"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            ' Last_Change is stored in the current culture's Date.ToString format.
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            cmd.Parameters.AddWithValue("@UNIXTime", CStr(GetTimestamp(Date.Today)))
            cmd.Parameters.AddWithValue("@Datum", Date.Today.ToShortDateString)
            ' Only when exactly one row was inserted is the new ID fetched, on the same still-open
            ' conn before Finally closes it.
            If cmd.ExecuteNonQuery = 1 Then
                cmd.Parameters.Clear()
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar()
                ' TerminStatus True marks the row as unsaved; Verwerfen deletes it on close or
                ' when Neu replaces it.
                TerminStatus = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Reitstunden NeuerTermin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ID_Termine = 0
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Delete and Copy stay off for a fresh, unsaved row.
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Kopieren.Enabled = False
        ' Reloading from the database fills the controls with the stored defaults; with ID 0 the
        ' SELECT finds no row, the controls keep their values and the grids are rebuilt for ID 0.
        LadeTermindetails(CInt(ID_Termine))
    End Sub

    Public Sub LadeTermindetails(ByVal ID_Termine As Integer)
        Vorbereiten()
        ' The parameter shadows the field, so it is copied into Me.ID_Termine, which
        ' TerminReitstunde and the save code read.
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
                ' Val turns an empty or non-numeric value into 0. ID_RV is later passed to the
                ' pairing dialog as ID_Vorlage.
                ID_RV = CInt(Val(reader("RV")))
                ' SelectedValue picks the list entry first; the Text assignment then shows the
                ' stored subject even when it is free text. Swapping the two would lose the stored
                ' text.
                ComboBox_Betreff.SelectedValue = ID_RV
                ComboBox_Betreff.Text = reader("Betreff").ToString
                ID_Ressource = CInt(Val(reader("ID_Ressource")))
                ComboBox_Ressource.SelectedValue = ID_Ressource
                ComboBox_Ressource.Text = reader("Ort").ToString
                ' Setting DateTermin fires DateTermin_ValueChanged, which copies the start into
                ' DateTerminEnde, so the stored end date must be set after it.
                DateTermin.Value = CDate(reader("Datum"))
                DateTerminEnde.Value = CDate(reader("DatumEnde"))
                ' A change of this box runs CheckBoxGanztags_CheckedChanged, which writes default
                ' times; the two lines after it overwrite them with the stored ones. For
                ' 09:00–10:00 the box becomes unchecked, the handler writes 12:00/12:15, then
                ' 09:00/10:00 replace them.
                CheckBoxGanztags.Checked = reader("Zeit").ToString = "00:00" And reader("ZeitEnde").ToString = "23:59"
                DateTimePicker_Zeit.Text = reader("Zeit").ToString
                DateTimePicker_ZeitEnde.Text = reader("ZeitEnde").ToString
                ' A Status outside 0–4 raises an exception here, and the Catch below reports it;
                ' the fields after this line are then not filled.
                ComboTerminStatus.SelectedIndex = CInt(Val(reader("Status")))
                CheckBoxTerminErinnerung.Checked = reader("Reminder").ToString = "J"
                CheckBox_Privat.Checked = reader("Privat").ToString = "J"
                ' The colour comes from the R, G and B columns; TextBox2 shows it as, for example,
                ' "255,255,255".
                ColorDialog1.Color = Color.FromArgb(CInt(Val(reader("R"))), CInt(Val(reader("G"))), CInt(Val(reader("B"))))
                ButtTemin_Farbe.BackColor = ColorDialog1.Color
                TextBox2.Text = ColorDialog1.Color.R & "," & ColorDialog1.Color.G & "," & ColorDialog1.Color.B
                ComboBox_Benutzer.SelectedValue = CInt(Val(reader("EquusUser")))
                NumericUpDown_Anzahl_Reiter.Value = CInt(Val(reader("AZ")))
                NumericUpDown_Einheiten.Value = CInt(Val(reader("EH")))
                RichTextTerminBeschreibung.Text = reader("Beschreibung").ToString
                ' A Root other than 0 marks the lesson as part of a series; only then is the
                ' rhythm index read.
                CheckBox_Serie.Checked = CInt(Val(reader("Root"))) <> 0
                If CheckBox_Serie.Checked Then ComboBox_häufigkeit.SelectedIndex = CInt(Val(reader("S_Rythmus")))
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Reitstunden LadeTermindetails", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The grids are rebuilt after Finally, so they refresh even when loading failed.
        TerminReitstunde()
    End Sub

    ''' <summary>
    ''' Füllt die Liste der Reitschüler (Personen) mit ihren Pferden und die Liste aller
    ''' Zuweisungen und zählt die Reitschüler in Reitstundenkontakte.
    ''' </summary>
    Public Sub TerminReitstunde()
        ' Both grids are cleared and their columns redefined on every call, so repeated calls do
        ' not add duplicate rows.
        DataGridView_Reitstunde.Rows.Clear()
        ' Columns 0, 1 and 5 (ID_Kontakt, Status, ID_Pferd) are hidden. The double-click handler
        ' reads cells 0 and 1, and Button_RS_Entfernen reads cell 0.
        DataGridView_Reitstunde.ColumnCount = 6
        With DataGridView_Reitstunde
            .Columns(0).Name = "ID_Kontakt"
            .Columns(1).Name = "Status"
            .Columns(2).Name = "Reitschüler"
            .Columns(3).Name = "Pferd"
            .Columns(4).Name = "Bemerkung"
            .Columns(5).Name = "ID_Pferd"
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(5).Visible = False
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
            ' The horse is itself a Kontakt row joined as Pferd by ID_Pferd. The LEFT JOIN keeps
            ' bookings without a horse, and their Pferdename comes out empty.
            cmd.CommandText = "SELECT Kontakt_Termine.ID_Kontakt, Kontakt_Termine.ID_Pferd, Kontakt_Termine.Bemerkung, Kontakt.Namen, Kontakt.Status, Pferd.Namen AS Pferdename FROM Kontakt_Termine JOIN Kontakt ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt LEFT JOIN Kontakt Pferd ON Pferd.ID_Kontakt = Kontakt_Termine.ID_Pferd where Kontakt_Termine.ID_Termine = @ID_Termine order by Kontakt.Namen"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            While reader.Read
                ' Only contacts with Status 0 or 1 count as riding pupils. Every row goes into the
                ' assignment list, so with two pupils and one Status 3 resource the first grid
                ' shows 2 rows, the second 3, and Anzahl is 2.
                If CInt(Val(reader("Status").ToString)) <= 1 Then
                    DataGridView_Reitstunde.Rows.Add(reader("ID_Kontakt"), reader("Status"), reader("Namen"), reader("Pferdename").ToString, reader("Bemerkung").ToString, reader("ID_Pferd"))
                    Anzahl += 1
                End If
                DataGridKontaktzuweisung.Rows.Add(reader("ID_Kontakt"), reader("Status"), reader("Namen"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Reitstunden TerminReitstunde", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Reitstundenkontakte is what ToolStripButton_Löschen_Click checks to block deleting a
        ' booked lesson.
        Reitstundenkontakte = Anzahl
        Label1.Text = "Reitschüler: " & Anzahl & " von " & NumericUpDown_Anzahl_Reiter.Value
        ' An AZ of 0 means no limit. With a limit of 4, adding is enabled at 3 pupils and disabled
        ' at 4; with 0 it stays enabled.
        Button_RS_Hinzufügen.Enabled = Anzahl < NumericUpDown_Anzahl_Reiter.Value Or NumericUpDown_Anzahl_Reiter.Value = 0
        Button_RS_Entfernen.Enabled = Anzahl > 0
        DataGridView_Reitstunde.ClearSelection()
        DataGridKontaktzuweisung.ClearSelection()
    End Sub

    ''' <summary>
    ''' Ersetzt die Ressource (Kontakt mit Status 3) des Termins durch die gewählte.
    ''' </summary>
    Public Sub Erstelle_Ressource()
        ' Nothing is written when the blank entry or free text is selected, because Ressource_ID
        ' then returns 0.
        If Ressource_ID() > 0 Then
            Dim t As New TerminInfo
            t.Erstelle_Ressource(ID_Termine, CStr(Ressource_ID()))
        End If
    End Sub

    Private Function Ressource_ID() As Integer
        ' A free text that matches no entry leaves SelectedIndex at -1, and the blank entry has
        ' value 0; both cases give 0.
        If ComboBox_Ressource.SelectedIndex < 0 OrElse ComboBox_Ressource.SelectedValue Is Nothing Then Return 0
        Return CInt(ComboBox_Ressource.SelectedValue)
    End Function

    Public Sub Erstelle_Serien(ByVal ID_Termine As String)
        Dim t As New TerminInfo
        t.Erstelle_Serie(CInt(ID_Termine))
    End Sub

    Public Sub RessourceSerie()
        Dim t As New TerminInfo
        t.Ressource_Serie(CInt(ID_Termine), Ressource_ID())
    End Sub

    ''' <summary>
    ''' The root ID is passed together with the current lesson's ID, and afterwards the chosen
    ''' resource is applied to the series as well.
    ''' </summary>
    Public Sub Update_Serie(ByVal ID_Termine As Integer)
        Dim t As New TerminInfo
        t.Aktualisiere_Serie(ID_Termine, CInt(Me.ID_Termine))
        RessourceSerie()
    End Sub

    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        ' Right 27 governs saving.
        If MDI.RechteString(27) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Termin_Speichern returns False only from its error path; after a successful save or an
        ' empty subject it returns Nothing, which is not equal to False, so the subject is checked
        ' again on the next line.
        If Object.Equals(Termin_Speichern(), False) Then Exit Sub
        If ComboBox_Betreff.Text = String.Empty Then Exit Sub
        Dim x As New TerminInfo
        ' For a series whose entries already exist, the user may apply the change to the following
        ' dates. Otherwise the series entries are created first and then given the resource and
        ' the contacts.
        If x.Termin_Serie(ID_Termine) Then
            If x.Termin_Serie_erstellt(x.Termin_Serie_Get_Root(ID_Termine)) Then
                If MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie ändern?", "Termine speichern ", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Update_Serie(x.Termin_Serie_Get_Root(ID_Termine))
                End If
            Else
                Erstelle_Serien(ID_Termine)
                RessourceSerie()
                x.Erstelle_Serie_Kontakte(ID_Termine)
            End If
        End If
        Übersicht_Termine.LadeÜbersicht()
        ' The overview, calendar and week views are reloaded before closing. Me.Close then runs
        ' Verwerfen, which deletes nothing because a successful save has cleared TerminStatus.
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Kalender.BoldedDates(Kalender.MonthCalendar_Auswahl)
        Kalender_neu.LadeWochentageListe(Kalender_neu.ChooseDisplay)
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        ' Right 26 governs both new and copy.
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Verwerfen runs first, so an unsaved row from an earlier NeuerTermin or KopiereTermin is
        ' removed before the new one is created.
        Verwerfen()
        NeuerTermin()
        ComboBox_Betreff.Focus()
    End Sub

    Private Sub ToolStripButton_Kopieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kopieren.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' KopiereTermin inserts the copy and switches ID_Termine to it, so the reload shows the
        ' copy as stored.
        KopiereTermin()
        LadeTermindetails(CInt(ID_Termine))
        ' Neu, Delete and Copy are disabled while the copy is open, and the title gets " (KOPIE)".
        ToolStripButton_Neu.Enabled = False
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Kopieren.Enabled = False
        Me.Text = Me.Text & " (KOPIE)"
    End Sub

    Private Sub ToolStripButton_Löschen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Löschen.Click
        ' Right 28 governs deletion.
        If MDI.RechteString(28) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The count comes from the last TerminReitstunde run, so it reflects the grid as last
        ' loaded.
        If Reitstundenkontakte > 0 Then
            MessageBox.Show("Die Reitstunde kann nur gelöscht werden, wenn kein Reitschüler darauf gebucht ist. Bitte entfernen Sie zuerst alle Reitschüler!", "Reitstunde löschen!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MsgBox("Wollen Sie den ausgewählten Termin wirklich löschen?", MsgBoxStyle.YesNo, "Termin löschen") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim t As New TerminInfo
        Dim Root As Integer = t.Termin_Serie_Get_Root(ID_Termine)
        Dim IDs As New List(Of Integer)
        ' Root 0 means the lesson is not in a series, so no follow-up question is asked.
        If Root <> 0 AndAlso t.Termin_Serie_erstellt(Root) Then
            If MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie löschen?", "Reitstunde löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                IDs = t.Serie_Folgetermine(Root, ID_Termine)
            End If
        End If
        ' The current lesson is placed first. With ID 40 and following dates 41 and 42 the list
        ' becomes 40, 41, 42; without the series answer it is just 40.
        IDs.Insert(0, CInt(ID_Termine))
        Lösche_Termine(IDs)
        Übersicht_Termine.LadeÜbersicht()
        ' The open views are refreshed before the form closes.
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Löscht Termine mit ihren Zuweisungen.
    ''' </summary>
    Private Sub Lösche_Termine(ByVal IDs As List(Of Integer))
        ' One connection serves all deletes. An exception stops the loop, and the deletes done
        ' before it remain.
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            For Each ID As Integer In IDs
                ' The parameter is set once per ID, and both deletes use it. Posten rows are not
                ' touched here.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Termine", ID)
                cmd.CommandText = "delete from Termine where ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Reitstunden Löschen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Löscht eine angelegte oder kopierte, nicht gespeicherte Reitstunde.
    ''' </summary>
    Private Sub Verwerfen()
        ' Only rows created by NeuerTermin or KopiereTermin and not yet saved have TerminStatus
        ' True, so an existing lesson opened through LadeTermindetails is not deleted here.
        If TerminStatus AndAlso CInt(ID_Termine) > 0 Then
            Lösche_Termine(New List(Of Integer) From {CInt(ID_Termine)})
        End If
        ' Resetting the flag keeps a second call, such as a later FormClosed, from deleting again.
        TerminStatus = False
    End Sub

    Private Sub Termine_Reitstunden_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close, including the Me.Close calls after saving, deleting or showing
        ' the calendar.
        Verwerfen()
    End Sub

    Private Sub ToolStripButton_Kalender_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kalender.Click
        ' The calendar is docked and set to the lesson's start date before this form closes.
        Kalender.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Kalender.MonthCalendar_Auswahl.SetSelectionRange(DateTermin.Value, DateTermin.Value)
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Druckt die Reitstunde mit Reitschülern und Pferden (Drucken_Termine_Details, Terminart 8).
    ''' </summary>
    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        Dim Details As New Drucken_Termine_Details
        Details.ID_Termine = ID_Termine
        Details.betreff = ComboBox_Betreff.Text
        Details.ort = ComboBox_Ressource.Text
        Details.beginn = DateTermin.Text
        Details.beginnzeit = DateTimePicker_Zeit.Text
        Details.ende = DateTerminEnde.Text
        Details.endezeit = DateTimePicker_ZeitEnde.Text
        ' Terminart is fixed at 8 for this form.
        Details.terminart = GetTerminArtString(8)
        Details.terminart_int = 8
        Details.status = ComboTerminStatus.Text
        Details.bemerkung = RichTextTerminBeschreibung.Text
        ReportDocument_Termin_Details.ReportMaker = Details
        Dim vorschau As New Drucken_Vorschau
        vorschau.PrintDialog_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub DataGridKontaktzuweisung_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKontaktzuweisung.CellDoubleClick, DataGridView_Reitstunde.CellDoubleClick
        ' One handler serves both grids; both keep the contact ID in cell 0 and the status in cell
        ' 1.
        Dim Liste As DataGridView = CType(sender, DataGridView)
        ' A row index of -1 is the header row.
        If e.RowIndex < 0 Then Exit Sub
        Dim ID As Integer = CInt(Liste.Rows(e.RowIndex).Cells(0).Value)
        ' Status "2" opens the horse form; any other status opens the contact form.
        If Liste.Rows(e.RowIndex).Cells(1).Value.ToString = "2" Then
            Pferde.id(ID)
            Pferde.Show(MDI.DockPanel_Standardansicht, DockState.Document)
            Pferde.PferdeDetails()
        Else
            Kontakt.id(ID)
            Kontakt.Show(MDI.DockPanel_Standardansicht, DockState.Document)
            Kontakt.KontaktDetails()
        End If
    End Sub

    Private Sub ButtTemin_Farbe_Click(sender As Object, e As EventArgs) Handles ButtTemin_Farbe.Click
        ' The chosen colour is only shown here; Termin_Speichern reads ColorDialog1.Color when
        ' saving.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ButtTemin_Farbe.BackColor = ColorDialog1.Color
            TextBox2.Text = ColorDialog1.Color.R & "," & ColorDialog1.Color.G & "," & ColorDialog1.Color.B
        End If
    End Sub

    Private Sub CheckBoxGanztags_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxGanztags.CheckedChanged
        ' While loading, LadeTermindetails overwrites the default times written here with the
        ' stored ones.
        DateTimePicker_Zeit.Enabled = Not CheckBoxGanztags.Checked
        DateTimePicker_ZeitEnde.Enabled = Not CheckBoxGanztags.Checked
        If CheckBoxGanztags.Checked Then
            DateTimePicker_Zeit.Text = "00:00"
            DateTimePicker_ZeitEnde.Text = "23:59"
        Else
            DateTimePicker_Zeit.Text = "12:00"
            DateTimePicker_ZeitEnde.Text = "12:15"
        End If
    End Sub

    Private Sub DateTermin_ValueChanged(sender As Object, e As EventArgs) Handles DateTermin.ValueChanged
        ' The end date follows every change of the start date, so a multi-day lesson needs its end
        ' date set after its start date.
        DateTerminEnde.Value = DateTermin.Value
    End Sub

    Private Sub CheckBox_Serie_Click(sender As Object, e As EventArgs) Handles CheckBox_Serie.Click, ComboBox_häufigkeit.SelectionChangeCommitted
        ' Both a checkbox click and a committed rhythm change come here; the checkbox takes
        ' whatever Serie_Festlegen returns, so it can stay unchecked even after a click.
        CheckBox_Serie.Checked = New TerminInfo().Serie_Festlegen(ID_Termine, CheckBox_Serie.Checked, ComboBox_häufigkeit.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Die gewählte Vorlage (Reitvorlage) gibt der Zuweisung die Preise vor.
    ''' </summary>
    Private Sub ComboBox_Betreff_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Betreff.SelectionChangeCommitted
        ' Only a list choice fires this. Typing free text leaves ID_RV at its previous value.
        ID_RV = CInt(ComboBox_Betreff.SelectedValue)
    End Sub

End Class
