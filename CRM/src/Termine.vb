Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Allgemeines Terminfenster (Terminart 0 bis 7, 10, 12; die Terminarten 8, 11 und 13 haben eigene
''' Fenster). NeuerTermin legt den Termin sofort an und lädt ihn; ohne Speichern löscht das
''' Schließen ihn wieder. LadeTermindetails lädt einen vorhandenen Termin.
''' </summary>
Public Class Termine

    ''' <summary>
    ''' Every method of the form shares these late-bound objects. Each query block sets the
    ''' connection string, opens conn, runs its command and closes conn again in its own Finally, so
    ''' one method's connection is never held open across another call.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2
    Dim DatenbankString As String

    ''' <summary>
    ''' The current appointment's ID, kept as a String and converted with CInt where a number is
    ''' needed. 0 means no appointment is loaded, and LadeTermindetails then disables the detail
    ''' controls and toolbar buttons.
    ''' </summary>
    Dim ID_Termine As String = 0
    ''' <summary>
    ''' True, solange ein neu angelegter oder kopierter Termin nicht gespeichert ist; FormClosed löscht
    ''' ihn dann wieder.
    ''' </summary>
    Dim TerminStatus As Boolean = False
    ''' <summary>
    ''' Set once Vorbereiten has run, so later calls from NeuerTermin or LadeTermindetails do not
    ''' rebuild the lists or reset the selections.
    ''' </summary>
    Dim Gebunden As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each call builds a new DBinterface and replaces conn, cmd, the readers and DatenbankString
    ''' with its objects.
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

    Private Sub Termine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Callers may call NeuerTermin or LadeTermindetails before the form is shown, so those
        ' call Vorbereiten too. Whichever call comes first does the work.
        Vorbereiten()
    End Sub

    ''' <summary>
    ''' Verbindung und Auswahllisten; läuft einmal, beim Laden des Fensters oder beim ersten Termin.
    ''' </summary>
    Private Sub Vorbereiten()
        If Gebunden Then Exit Sub
        ' The flag is set before any query runs, so if BindCombo fails the lists are still not
        ' built a second time.
        Gebunden = True
        DBconnect()
        ' The kinds 8, 11 and 13 are listed as well, so that SelectedValue can match every stored
        ' Terminart value except 9.
        Dim Arten As New DataTable
        Arten.Columns.Add("ID", GetType(Integer))
        Arten.Columns.Add("Text", GetType(String))
        For Each Art As Integer In New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 11, 12, 13}
            Arten.Rows.Add(Art, GetTerminArtString(Art))
        Next
        ComboBox_Terminart.DataSource = Arten
        ComboBox_Terminart.DisplayMember = "Text"
        ComboBox_Terminart.ValueMember = "ID"
        ComboTerminStatus.Items.Clear()
        ' The items are added in status order 0 to 4, so SelectedIndex equals the stored Status
        ' number. LadeTermindetails reads the status this way and Termin_Speichern writes it back
        ' the same way.
        For Status As Integer = 0 To 4
            ComboTerminStatus.Items.Add(GetTerminStatusString(Status))
        Next
        ComboTerminStatus.SelectedIndex = 0
        ' Users get no blank entry. Resources are contacts with Status 3; their query aliases
        ' Namen as Nachname and returns an empty Vorname, so BindCombo can read both queries with
        ' the same columns and adds no comma for them.
        BindCombo("SELECT ID_User AS ID, Nachname, Vorname FROM EquusUser order by Nachname asc", ComboBox_Benutzer, False)
        BindCombo("SELECT ID_Kontakt AS ID, Namen AS Nachname, '' AS Vorname FROM Kontakt where Status = '3' order by Namen asc", ComboBox_Ressource, True)
    End Sub

    ''' <summary>
    ''' Füllt eine Auswahl mit ID und "Nachname, Vorname"; mit Leereintrag steht vorn die ID 0.
    ''' </summary>
    Private Sub BindCombo(ByVal sql As String, ByVal Combo As ComboBox, ByVal Leereintrag As Boolean)
        ' Each row pairs the ID with a display name: Nachname X with Vorname Y shows as "X, Y",
        ' and an empty Vorname shows just "X". The optional first row (0, "") lets the resource
        ' box hold a free-text location.
        Dim tbl As New DataTable
        tbl.Columns.Add("ID", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        If Leereintrag Then tbl.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Name As String = reader("Nachname").ToString
                If reader("Vorname").ToString <> String.Empty Then Name = Name & ", " & reader("Vorname").ToString
                tbl.Rows.Add(CInt(reader("ID")), Name)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine BindCombo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' The binding happens after Finally, so even after a failed query the box is bound,
        ' holding at most the blank row and the rows read so far.
        Combo.DataSource = tbl
        Combo.DisplayMember = "Name"
        Combo.ValueMember = "ID"
    End Sub

    Public Function Get_ID() As String
        Return ID_Termine
    End Function

    ''' <summary>
    ''' Legt einen offenen Termin des angemeldeten Benutzers für heute, 12:00 bis 12:15 Uhr, an und
    ''' lädt ihn. Der Termin bleibt nur, wenn er gespeichert wird.
    ''' </summary>
    Public Sub NeuerTermin()
        Vorbereiten()
        ' The draft flag stays False unless the insert and the ID lookup both succeed, so a failed
        ' insert leaves nothing for Verwerfen to delete.
        TerminStatus = False
        ID_Termine = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Besides the documented defaults, the new row gets Root 0 (no series), white colour,
            ' Privat N and Reminder J. Both Unix timestamps come from today's midnight, so start
            ' and end stamps are equal.
            cmd.CommandText = "insert into Termine (Root,R,G,B,Privat,EquusUser,Last_Change,Terminart,UNIXTimeEnde,ZeitEnde,DatumEnde,UNIXTime,Betreff,Beschreibung,Ort,Datum,Zeit,Status,Reminder,RV,ID_Ressource,AZ,EH) values ('0',@R,@G,@B,'N',@EquusUser,@Last_Change,'0',@UNIXTime,'12:15',@Datum,@UNIXTime,'','','',@Datum,'12:00','0','J','0','0','0','0');"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@R", "255")
            cmd.Parameters.AddWithValue("@G", "255")
            cmd.Parameters.AddWithValue("@B", "255")
            cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            cmd.Parameters.AddWithValue("@UNIXTime", CStr(GetTimestamp(Date.Today)))
            cmd.Parameters.AddWithValue("@Datum", Date.Today.ToShortDateString)
            ' LetzteID supplies the SQL that returns the ID of the last insert. It runs on the
            ' same open connection, before Finally closes it.
            If cmd.ExecuteNonQuery = 1 Then
                cmd.Parameters.Clear()
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar()
                TerminStatus = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine NeuerTermin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' With ID 0, the LadeTermindetails call below finds no row and disables the controls.
            ID_Termine = 0
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        LadeTermindetails(ID_Termine)
    End Sub

    Public Sub LadeTermindetails(ByVal MyID As Integer)
        Vorbereiten()
        ' The ID is stored before the query, so it stays set even when no row matches. Vorhanden
        ' below depends only on this value.
        ID_Termine = MyID
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Termine where ID_Termine = @ID_Termine"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", MyID)
            reader = cmd.ExecuteReader
            If reader.Read Then
                TextTerminBetreff.Text = reader("Betreff").ToString
                ' Val turns empty or non-numeric text into 0 instead of throwing.
                ComboBox_Terminart.SelectedValue = CInt(Val(reader("Terminart")))
                DateTermin.Value = CDate(reader("Datum"))
                DateTerminEnde.Value = CDate(reader("DatumEnde"))
                ' Setting Checked raises CheckedChanged when the value changes, and that handler
                ' writes default times. The stored times are therefore assigned on the next two
                ' lines, after this one.
                CheckBoxGanztags.Checked = reader("Zeit").ToString = "00:00" And reader("ZeitEnde").ToString = "23:59"
                DateTimePicker_Zeit.Text = reader("Zeit").ToString
                DateTimePicker_ZeitEnde.Text = reader("ZeitEnde").ToString
                ' A stored status outside 0 to 4 makes this assignment throw. The Catch shows the
                ' message, and the remaining fields are not loaded.
                ComboTerminStatus.SelectedIndex = CInt(Val(reader("Status")))
                ComboBox_Benutzer.SelectedValue = CInt(Val(reader("EquusUser")))
                CheckBoxTerminErinnerung.Checked = reader("Reminder").ToString = "J"
                CheckBox_Privat.Checked = reader("Privat").ToString = "J"
                ColorDialog1.Color = Color.FromArgb(CInt(Val(reader("R"))), CInt(Val(reader("G"))), CInt(Val(reader("B"))))
                ButtTemin_Farbe.BackColor = ColorDialog1.Color
                ' Checked for a series root (Root equals its own ID) and for its follow-up
                ' appointments (Root points to the root).
                CheckBox_Serie.Checked = CInt(Val(reader("Root"))) <> 0
                RichTextTerminBeschreibung.Text = reader("Beschreibung").ToString
                Dim Ressource As Integer = CInt(Val(reader("ID_Ressource")))
                Dim Ort As String = reader("Ort").ToString
                ComboBox_Ressource.SelectedValue = Ressource
                ' When the ID is 0 or not in the list, the selection is cleared. The stored Ort
                ' text is then written into the box, so a free-text location shows, and
                ' Ressource_ID returns 0 for it.
                If Ressource = 0 Or ComboBox_Ressource.SelectedIndex < 0 Then ComboBox_Ressource.SelectedIndex = -1
                ComboBox_Ressource.Text = Ort
                ' Only a blank or default "Termin" title is replaced by the subject. A copy gets
                ' its " (KOPIE)" suffix after this load.
                If Me.Text = String.Empty Or Me.Text = "Termin" Then Me.Text = reader("Betreff").ToString
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine LadeTermindetails", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Dim Vorhanden As Boolean = CInt(ID_Termine) > 0
        GroupBoxTerminDetails.Enabled = Vorhanden
        ToolStripButton_Speichern.Enabled = Vorhanden
        ' While the appointment is an unsaved draft, delete and copy are off. Closing the window
        ' already discards the draft, and a copy would start from the unsaved row.
        ToolStripButton_Löschen.Enabled = Vorhanden And Not TerminStatus
        ToolStripButton_Kopieren.Enabled = Vorhanden And Not TerminStatus
        ToolStripButton_Drucken.Enabled = Vorhanden
        ToolStripButton_Kalender.Enabled = Vorhanden
        Button_Zuweisung.Enabled = Vorhanden
        TerminKontakte()
    End Sub

    ''' <summary>
    ''' Zeigt die dem Termin zugewiesenen Kontakte, Pferde und Ressourcen.
    ''' </summary>
    Public Sub TerminKontakte()
        ' The columns are set up anew on every refresh. The hidden columns 0 and 1 hold the
        ' contact ID and Status that the double-click handler reads.
        DataGridKontaktzuweisung.Rows.Clear()
        DataGridKontaktzuweisung.ColumnCount = 4
        With DataGridKontaktzuweisung
            .Columns(0).Name = "ID_Kontakt"
            .Columns(1).Name = "Status"
            .Columns(2).Name = "Name"
            .Columns(3).Name = "Art"
            .Columns(0).Visible = False
            .Columns(1).Visible = False
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Kontakt.ID_Kontakt, Kontakt.Namen, Kontakt.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt where Kontakt_Termine.ID_Termine = @ID_Termine order by Kontakt.Status, Kontakt.Namen"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Art As String
                ' Status 2 marks a horse, 3 a resource, and anything else an ordinary contact. The
                ' query sorts by the same Status, so the groups appear together.
                Select Case reader("Status").ToString
                    Case "2" : Art = "Pferd"
                    Case "3" : Art = "Ressource"
                    Case Else : Art = "Kontakt"
                End Select
                DataGridKontaktzuweisung.Rows.Add(reader("ID_Kontakt"), reader("Status"), reader("Namen"), Art)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine TerminKontakte", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridKontaktzuweisung.ClearSelection()
    End Sub

    Private Function Termin_Speichern() As Boolean
        ' An empty subject stops saving before the database is touched, and the False return keeps
        ' the Save click from closing the window.
        If TextTerminBetreff.Text = String.Empty Then
            MessageBox.Show("Bitte einen Betreff eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Dim x As Integer
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "update Termine set Terminart=@Terminart, ID_Ressource=@ID_Ressource, Privat=@Privat, Last_Change=@Last_Change, EquusUser=@EquusUser, R=@R, G=@G, B=@B, ZeitEnde=@ZeitEnde, UNIXTimeEnde=@UNIXTimeEnde, DatumEnde=@DatumEnde, UNIXTime=@UNIXTime, Betreff=@Betreff, Ort=@Ort, Datum=@Datum, Zeit=@Zeit, Status=@Status, Reminder=@Reminder, Beschreibung=@Beschreibung where ID_Termine = @ID_Termine;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Terminart", CStr(ComboBox_Terminart.SelectedValue))
            cmd.Parameters.AddWithValue("@ID_Ressource", CStr(Ressource_ID()))
            cmd.Parameters.AddWithValue("@Privat", If(CheckBox_Privat.Checked, "J", "N"))
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            ' Appending "" turns a missing selection (Nothing) into an empty string.
            cmd.Parameters.AddWithValue("@EquusUser", CStr(ComboBox_Benutzer.SelectedValue) & "")
            cmd.Parameters.AddWithValue("@R", CStr(ColorDialog1.Color.R))
            cmd.Parameters.AddWithValue("@G", CStr(ColorDialog1.Color.G))
            cmd.Parameters.AddWithValue("@B", CStr(ColorDialog1.Color.B))
            cmd.Parameters.AddWithValue("@ZeitEnde", DateTimePicker_ZeitEnde.Text)
            ' Only the date part goes into the Unix stamps. Times of day are stored separately as
            ' the picker texts Zeit and ZeitEnde.
            cmd.Parameters.AddWithValue("@UNIXTimeEnde", CStr(GetTimestamp(DateTerminEnde.Value.Date)))
            cmd.Parameters.AddWithValue("@DatumEnde", DateTerminEnde.Text)
            cmd.Parameters.AddWithValue("@UNIXTime", CStr(GetTimestamp(DateTermin.Value.Date)))
            cmd.Parameters.AddWithValue("@Betreff", TextTerminBetreff.Text)
            ' Ort holds the visible box text: the chosen resource's name or the free-text
            ' location.
            cmd.Parameters.AddWithValue("@Ort", ComboBox_Ressource.Text)
            cmd.Parameters.AddWithValue("@Datum", DateTermin.Text)
            cmd.Parameters.AddWithValue("@Zeit", DateTimePicker_Zeit.Text)
            cmd.Parameters.AddWithValue("@Status", CStr(ComboTerminStatus.SelectedIndex))
            cmd.Parameters.AddWithValue("@Reminder", If(CheckBoxTerminErinnerung.Checked, "J", "N"))
            cmd.Parameters.AddWithValue("@Beschreibung", RichTextTerminBeschreibung.Text)
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            x = cmd.ExecuteNonQuery
            ' Clearing the draft flag here is what keeps FormClosed from deleting the appointment
            ' after a successful save.
            If x > 0 Then TerminStatus = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine Termin_Speichern", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        If Ressource_ID() > 0 Then
            Dim t As New TerminInfo
            ' With a resource selected, TerminInfo.Erstelle_Ressource records it for this
            ' appointment.
            t.Erstelle_Ressource(ID_Termine, CStr(Ressource_ID()))
        End If
        Return x > 0
    End Function

    ''' <summary>
    ''' Die gewählte Ressource, 0 wenn der Ort frei eingegeben ist.
    ''' </summary>
    Private Function Ressource_ID() As Integer
        ' With no selection (index -1) or a free-text entry, the result is 0. With the entry for
        ' resource ID 12 selected, it returns 12.
        If ComboBox_Ressource.SelectedIndex < 0 OrElse ComboBox_Ressource.SelectedValue Is Nothing Then Return 0
        Return CInt(ComboBox_Ressource.SelectedValue)
    End Function

    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        If MDI.RechteString(27) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The series step runs only after a successful save, because Erstelle_Serie and
        ' Aktualisiere_Serie read the row from the database, not from the form.
        If Not Termin_Speichern() Then Exit Sub
        Dim x As New TerminInfo
        ' For a series root whose follow-ups do not exist yet, they are created now.
        ' Serie_Festlegen stores S_Anzahl_Termine 100000000 with the interval from the series
        ' click, and Erstelle_Serie then creates copies up to one year ahead. A weekly root gets
        ' 52 copies, since 7*52 = 364 days fits in the year and 7*53 = 371 does not.
        If x.Termin_Serie(ID_Termine) Then
            If x.Termin_Serie_erstellt(x.Termin_Serie_Get_Root(ID_Termine)) Then
                If MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie ändern?", "Termine speichern ", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' Aktualisiere_Serie copies the listed columns, but not date or status, to the
                    ' rows of the same root with a higher ID. Ressource_Serie does nothing for
                    ' resource 0.
                    x.Aktualisiere_Serie(x.Termin_Serie_Get_Root(ID_Termine), ID_Termine)
                    x.Ressource_Serie(ID_Termine, Ressource_ID())
                End If
            Else
                x.Erstelle_Serie(ID_Termine)
                x.Erstelle_Serie_Kontakte(ID_Termine)
            End If
        End If
        Kalender_aktualisieren()
        ' Closing raises FormClosed, but TerminStatus is already False after the save, so nothing
        ' is deleted.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refreshes the overview and both calendar views so they show the changed appointments.
    ''' </summary>
    Private Sub Kalender_aktualisieren()
        Übersicht_Termine.LadeÜbersicht()
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Kalender.BoldedDates(Kalender.MonthCalendar_Auswahl)
        Kalender_neu.LadeWochentageListe(Kalender_neu.ChooseDisplay)
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Ein noch nicht gespeicherter Termin wird verworfen, bevor der nächste angelegt wird.
        Verwerfen()
        ' The default title lets LadeTermindetails replace it with the new appointment's subject.
        Me.Text = "Termin"
        NeuerTermin()
        TextTerminBetreff.Focus()
    End Sub

    Private Sub ToolStripButton_Kopieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kopieren.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The source ID is kept before ID_Termine is reset, because the copy's contacts are taken
        ' from it below.
        Dim Quelle As Integer = CInt(ID_Termine)
        TerminStatus = False
        ID_Termine = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The copy keeps status, dates and texts, but gets Root 0 and no S_ series values, so
            ' it is not part of a series. It is assigned to the logged-in user.
            cmd.CommandText = "INSERT INTO Termine (Terminart,Status,Datum,Zeit,DatumEnde,ZeitEnde,UNIXTime,UNIXTimeEnde,Betreff,Beschreibung,Ort,R,G,B,Privat,Reminder,RV,ID_Ressource,ID_Trainer,AZ,EH,Lot,Root,InfoString,EquusUser,Last_Change) " &
                              "SELECT Terminart,Status,Datum,Zeit,DatumEnde,ZeitEnde,UNIXTime,UNIXTimeEnde,Betreff,Beschreibung,Ort,R,G,B,Privat,Reminder,RV,ID_Ressource,ID_Trainer,AZ,EH,Lot,'0',InfoString,@EquusUser,@Last_Change FROM Termine WHERE ID_Termine = @ID_Termine"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            cmd.Parameters.AddWithValue("@ID_Termine", Quelle)
            If cmd.ExecuteNonQuery = 1 Then
                cmd.Parameters.Clear()
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Termine = cmd.ExecuteScalar
                TerminStatus = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine KopiereTermin", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ID_Termine = 0
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Contacts are copied only when the new row exists. As a draft, the copy and its
        ' Kontakt_Termine rows are deleted again if the window closes unsaved.
        If TerminStatus Then
            Dim t As New TerminInfo
            t.Kopiere_Termin_Kontakte(Quelle, CInt(ID_Termine))
        End If
        LadeTermindetails(ID_Termine)
        ' Neu stays disabled for the copy, and the suffix is appended because LadeTermindetails
        ' kept the existing title.
        ToolStripButton_Neu.Enabled = False
        Me.Text = Me.Text & " (KOPIE)"
    End Sub

    Private Sub ToolStripButton_Löschen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Löschen.Click
        If MDI.RechteString(28) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MsgBox("Wollen Sie den ausgewählten Termin wirklich löschen?", MsgBoxStyle.YesNo, "Termin löschen") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim t As New TerminInfo
        ' A root of 0 means the appointment is not in a series, and the follow-up question is
        ' skipped.
        Dim Root As Integer = t.Termin_Serie_Get_Root(ID_Termine)
        Dim Folgetermine As New List(Of Integer)
        If Root <> 0 AndAlso t.Termin_Serie_erstellt(Root) Then
            If MessageBox.Show("Möchten Sie auch alle künftigen Termine der Serie löschen?", "Termin löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Folgetermine = t.Serie_Folgetermine(Root, ID_Termine)
            End If
        End If
        ' The current appointment is put first, so it is deleted whether or not follow-ups were
        ' chosen. Follow-ups are the IDs above it with the same root.
        Folgetermine.Insert(0, CInt(ID_Termine))
        Lösche_Termine(Folgetermine)
        Kalender_aktualisieren()
        Me.Close()
    End Sub

    ''' <summary>
    ''' All IDs share one open connection. An exception leaves the loop, so IDs after the failing
    ''' one stay in the database.
    ''' </summary>
    Private Sub Lösche_Termine(ByVal IDs As List(Of Integer))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            For Each ID As Integer In IDs
                ' The ID parameter is rebuilt for each appointment and serves both statements,
                ' removing the appointment row and its contact links.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Termine", ID)
                cmd.CommandText = "delete from Termine where ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = @ID_Termine"
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine Löschen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Löscht einen angelegten oder kopierten, aber nicht gespeicherten Termin.
    ''' </summary>
    Private Sub Verwerfen()
        ' The flag is cleared even when nothing was deleted, so the later FormClosed call after
        ' Neu does not delete anything a second time.
        If TerminStatus AndAlso CInt(ID_Termine) > 0 Then
            Lösche_Termine(New List(Of Integer) From {CInt(ID_Termine)})
        End If
        TerminStatus = False
    End Sub

    Private Sub Termine_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Every way of closing ends here. Save and Delete leave TerminStatus False before closing,
        ' so only unsaved drafts are removed.
        Verwerfen()
    End Sub

    Private Sub ToolStripButton_Kalender_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kalender.Click
        ' Opens the calendar as a docked document on the appointment's date. Closing this window
        ' afterwards also discards an unsaved draft.
        Kalender.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Kalender.MonthCalendar_Auswahl.SetSelectionRange(DateTermin.Value, DateTermin.Value)
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        Dim Details As New Drucken_Termine_Details
        ' The report takes the values now shown in the form, not the stored row, so unsaved edits
        ' appear in the printout.
        Details.ID_Termine = ID_Termine
        Details.betreff = TextTerminBetreff.Text
        Details.ort = ComboBox_Ressource.Text
        Details.beginn = DateTermin.Text
        Details.beginnzeit = DateTimePicker_Zeit.Text
        Details.ende = DateTerminEnde.Text
        Details.endezeit = DateTimePicker_ZeitEnde.Text
        Details.terminart = ComboBox_Terminart.Text
        Details.terminart_int = CInt(ComboBox_Terminart.SelectedValue)
        Details.status = ComboTerminStatus.Text
        Details.bemerkung = RichTextTerminBeschreibung.Text
        ReportDocument_Termin_Details.ReportMaker = Details
        Dim vorschau As New Drucken_Vorschau
        vorschau.PrintDialog_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub Button_Zuweisung_Click(sender As Object, e As EventArgs) Handles Button_Zuweisung.Click
        If MDI.RechteString(30) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim x As New Kontakt_Zuweisung
        ' The dialog is modal, so the grid is refreshed only after the assignments are done.
        x.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", ID_Termine)
        x.ShowDialog()
        TerminKontakte()
    End Sub

    Private Sub DataGridKontaktzuweisung_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKontaktzuweisung.CellDoubleClick
        ' A header row has index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim ID_Kontakt As Integer = CInt(DataGridKontaktzuweisung.Rows(e.RowIndex).Cells(0).Value)
        ' Hidden column 1 holds the Status: 2 opens the horse window, and any other value,
        ' resources included, opens the contact window.
        If DataGridKontaktzuweisung.Rows(e.RowIndex).Cells(1).Value.ToString = "2" Then
            Pferde.id(ID_Kontakt)
            Pferde.Show(MDI.DockPanel_Standardansicht, DockState.Document)
            Pferde.PferdeDetails()
        Else
            Kontakt.id(ID_Kontakt)
            Kontakt.Show(MDI.DockPanel_Standardansicht, DockState.Document)
            Kontakt.KontaktDetails()
        End If
    End Sub

    Private Sub ButtTemin_Farbe_Click(sender As Object, e As EventArgs) Handles ButtTemin_Farbe.Click
        ' The chosen colour is kept only in ColorDialog1.Color, from which Termin_Speichern writes
        ' R, G and B.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then ButtTemin_Farbe.BackColor = ColorDialog1.Color
    End Sub

    Private Sub CheckBoxGanztags_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxGanztags.CheckedChanged
        DateTimePicker_Zeit.Enabled = Not CheckBoxGanztags.Checked
        DateTimePicker_ZeitEnde.Enabled = Not CheckBoxGanztags.Checked
        ' All-day sets 00:00 to 23:59. Unchecking does not restore the earlier times but sets the
        ' defaults 12:00 to 12:15.
        If CheckBoxGanztags.Checked Then
            DateTimePicker_Zeit.Text = "00:00"
            DateTimePicker_ZeitEnde.Text = "23:59"
        Else
            DateTimePicker_Zeit.Text = "12:00"
            DateTimePicker_ZeitEnde.Text = "12:15"
        End If
    End Sub

    Private Sub DateTermin_ValueChanged(sender As Object, e As EventArgs) Handles DateTermin.ValueChanged
        ' Moving the start past the end drags the end along: with start moved to the 10th and end
        ' on the 8th, the end becomes the 10th.
        If DateTerminEnde.Value < DateTermin.Value Then DateTerminEnde.Value = DateTermin.Value
    End Sub

    Private Sub CheckBox_Serie_Click(sender As Object, e As EventArgs) Handles CheckBox_Serie.Click
        ' The checkbox has already toggled when Click fires, so the new state is passed on with
        ' interval 1 (weeks). The database is written at once, not on save. For an appointment in
        ' an already created series, the function returns True and the box stays checked.
        CheckBox_Serie.Checked = New TerminInfo().Serie_Festlegen(ID_Termine, CheckBox_Serie.Checked, 1)
    End Sub

End Class
