' Builds a one-day training board for the trainer chosen in the combo box. The main grid has one
' row per rider and one column per lot, with a horse tile for each type-11 appointment. A spare
' column lists the trainer's horses that are still free that day, and optional side panels show
' walker appointments and farrier appointments. Load, the date buttons, the edit checkbox, the
' trainer combo, the config button and a timer all lead to Raster_erstellen_neu, which rebuilds
' everything. Each query method first calls DBconnect to refresh two shared
' connection/command/reader sets, so an outer reader on the first set can stay open while per-row
' queries run on the second.
Imports System.Data.SqlClient
Imports CRM.Funktionen
Imports WeifenLuo.WinFormsUI.Docking

Public Class Pferde_Training_Lot_Board
    ''' <summary>
    ''' Declares the Win32 Sleep function from kernel32, which blocks the calling thread for the
    ''' given number of milliseconds.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Führmaschine overwrites this with the ID of each walker appointment it reads, so afterwards
    ''' it holds the last one placed.
    ''' </summary>
    Public TerminID As Integer = 0
    Public TerminLot As Integer = 0
    Public TerminReiter As Integer = 0
    Public TerminPferdID As Integer = 0
    ''' <summary>
    ''' Column and row cursors shared by Raster_erstellen_neu and Führmaschine; both methods reset
    ''' and advance them, so the header loop starts from whatever X_index the previous call left
    ''' behind.
    ''' </summary>
    Private X_index As Integer = 0
    Private Y_index As Integer = 0
    ''' <summary>
    ''' Stays True until the first timer tick, so the trainer combo handler ignores the selection
    ''' changes caused by binding and restoring the saved trainer during load.
    ''' </summary>
    Private Erster_Start As Boolean = True

    ''' <summary>
    ''' Declared without a type, so these hold the DBinterface objects as Object and every call on
    ''' them is late-bound.
    ''' </summary>
    Private conn
    Private conn2
    Private cmd
    Private cmd2
    Private reader
    Private reader2

    Private DatenbankString As String
    ''' <summary>
    ''' Public copy of the connection string, filled once during load from the value DBconnect
    ''' fetched.
    ''' </summary>
    Public Datenbank As String

    Private DatenbankStatus As String

    ''' <summary>
    ''' Creates a new DBinterface and copies both of its connection/command/reader sets and its
    ''' connection string into the fields; query methods call it first so each one works on the
    ''' objects it just fetched.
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
    ''' Order matters: the connection string must exist before the combo is filled, and the combo
    ''' must be bound before its Text is set to the saved trainer name so that name can match an
    ''' item before the grid reads SelectedValue.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only users whose rights string holds "J" at index 118 see the checkbox that switches
        ' tiles into edit mode.
        If MDI.RechteString(118) = "J" Then
            CheckBox_Editieren.Visible = True
        Else
            CheckBox_Editieren.Visible = False
        End If

        DBconnect()
        Datenbank = Me.DatenbankString
        BindComboTrainer()
        ComboBox_Trainer.Text = My.Settings.Lot_Board_Trainer
        Raster_erstellen_neu()
        Timer_Refresh.Start()
    End Sub
    Private Sub Button_Bestand_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Bestand_Aktualisieren.Click
        Raster_erstellen_neu()
    End Sub
    ''' <summary>
    ''' Saves settings, including the last chosen trainer, then disposes the matching child controls
    ''' of the grid panel.
    ''' </summary>
    Private Sub Pferde_Bestand_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.Save()
        My.Settings.Reload()
        ' Walks backwards because disposing a child removes it from the collection, which would
        ' shift the indices of the controls still ahead in a forward loop.
        For i As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
            Dim c As Control = TableLayoutPanel_Belegungen.Controls(i)
            If TypeOf c Is Stallplan_Control_Box Then
                CType(c, IDisposable).Dispose()
            End If
        Next
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' Builds an in-memory table with ID_User and Name columns, adds a placeholder row, then one
    ''' row per user flagged Trainer = 'J' shown as "Nachname, Vorname" in surname order, and binds
    ''' the combo to it. On a database error it shows a message and binds whatever rows were added
    ''' before the failure.
    ''' </summary>
    Public Function BindComboTrainer()
        DBconnect()
        Dim SQLCommand2 As String

        Dim ds As Data.DataSet = New DataSet("BindingCombo")  'Create the new dataset
        Dim dt As Data.DataTable = New Data.DataTable("Bind")  'Create a new datatable

        Dim dc As DataColumn
        dc = New DataColumn("ID_User")
        dc.DataType = GetType(Integer)
        Dim dc2 As DataColumn
        dc2 = New DataColumn("Name")
        dc2.DataType = GetType(String)

        dt.Columns.Add(dc)  'Add the new column to dt
        dt.Columns.Add(dc2)

        ds.Tables.Add(dt)  'Add the newly created datatable to DS

        Dim PferdeListRows As Boolean
        Dim PferdeCounting As Integer = 0

        SQLCommand2 = "SELECT  * FROM EquusUser where Trainer ='J' order by Nachname asc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLCommand2
            reader = cmd.ExecuteReader()
            PferdeListRows = reader.HasRows()

            ' The placeholder carries value 0, the same value the board methods fall back to when
            ' no trainer can be read.
            dt.Rows.Add(New Object() {"0", "Bitte wählen..."})
            If PferdeListRows = True Then
                While reader.Read()
                    dt.Rows.Add(New Object() {reader("ID_User"), reader("Nachname") & ", " & reader("Vorname")})
                End While
            End If
            reader.Close()

        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Lotboard: BindCombo_Trainer()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs whether or not the query failed, so the shared connection is closed before the
            ' next method reuses it.
            conn.Close()
        End Try

        With ComboBox_Trainer
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Name"
            .ValueMember = "ID_User"
        End With

    End Function
    ''' <summary>
    ''' Rebuilds the whole board for the picker date. It refreshes the optional walker and farrier
    ''' panels, reads the trainer ID, disposes and clears both grids, and then resizes the main
    ''' grid. It then fills a header row of lot labels, one row per rider with appointment tiles,
    ''' and the spare column of free horses. Any failure that escapes the inner handlers is reported
    ''' as the label limit being reached: all tiles are disposed, the grid is cleared and the
    ''' message shows the column count Spalten.
    ''' </summary>
    Public Function Raster_erstellen_neu()
        Dim comboBase As Integer
        Dim KundeID As Integer = 0
        Dim Kundenname As String
        ' The round trip through a short date string drops the time, so a picker value of 14:35
        ' becomes 00:00 of the same day.
        Dim Von As Date = CDate(DateTimePicker1.Value.ToShortDateString)
        ' With Bis equal to Von, both the range test and the BETWEEN test in the rider query
        ' compare against the single timestamp of that midnight.
        Dim Bis As Date = Von
        Dim Benutzer As New BenutzerInfo
        Dim Reitstunde As New ReitstundenInfo
        Dim Termin As New TerminInfo
        Dim Pferd As New PferdeInfo
        Dim LID As Integer = CInt(MDI.Benutzer_ID)

        DBconnect()

        For Each c As Control In TableLayoutPanel_Belegungen.Controls
            If TypeOf c Is Stallplan_Control_Box Then
            End If
        Next

        ' Settings decide whether the walker and farrier panels are refilled and shown or just
        ' collapsed.
        If My.Settings.Board_Fuehrmaschine = True Then
            Führmaschine()
            SplitContainer_Lots_FM.Panel2Collapsed = False
        Else
            SplitContainer_Lots_FM.Panel2Collapsed = True
        End If

        If My.Settings.Board_Schmied = True Then
            Schmiedtermine()
            SplitContainer2.Panel2Collapsed = False
        Else
            SplitContainer2.Panel2Collapsed = True
        End If
        ' If SelectedValue cannot be converted to an Integer, the trainer becomes 0, the
        ' placeholder value, and the queries filter on ID_Trainer = '0'.
        Try
            comboBase = ComboBox_Trainer.SelectedValue
        Catch ex As Exception
            comboBase = 0
        End Try

        If My.Settings.Anzahl_Lots = 0 Then
            SplitContainer_Lots_FM.Panel1Collapsed = True
        End If
        'Löschen der von vorherigen angelegten Raster'
        For i As Integer = TableLayoutPanel_Spare.Controls.Count - 1 To 0 Step -1
            ' Disposes from the end for the same index-shift reason as in FormClosing; the Clear
            ' that follows empties anything left.
            TableLayoutPanel_Spare.Controls(i).Dispose()
        Next
        TableLayoutPanel_Spare.Controls.Clear()
        ' The spare column always gets 20 rows, regardless of how many free horses are found.
        TableLayoutPanel_Spare.RowCount = 20
        For i As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_Belegungen.Controls(i).Dispose()
        Next
        TableLayoutPanel_Belegungen.Controls.Clear()
        ' Column 0 holds rider names and columns 1 to Anzahl_Lots hold lots; for example,
        ' Anzahl_Lots = 4 gives 7 columns. Row 0 is the header and the rider rows follow.
        TableLayoutPanel_Belegungen.ColumnCount = My.Settings.Anzahl_Lots + 3
        TableLayoutPanel_Belegungen.RowCount = My.Settings.Anzahl_Reiter + 3

        System.GC.Collect()
        Dim Spalten As Integer = 0
        Try
            Y_index = 0
            ' Header pass: cell 0 stays empty, and each later column gets a disabled grey "Lot n"
            ' tile. Starting from X_index 0 with Anzahl_Lots = 3, it places Lot 1 to Lot 3 in
            ' columns 1–3 and ends with Spalten = 4.
            While X_index < My.Settings.Anzahl_Lots + 1
                If X_index > 0 Then
                    Dim T As New Training_Board_Control
                    T.Pferdename = "Lot " & X_index
                    T.Enabled = False
                    T.BackColor = SystemColors.ControlDark
                    TableLayoutPanel_Belegungen.Controls.Add(T, X_index, Y_index)
                End If
                X_index += 1
                Spalten += 1
            End While
            Y_index += 1

            ' Riders are users flagged RL = 'J'; each one read takes the next grid row in reader
            ' order.
            Dim SQLCommandEquusUser As String = "Select * from EquusUser where RL ='J';"
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                cmd.CommandText = SQLCommandEquusUser
                reader = cmd.ExecuteReader()
                While reader.Read()
                    KundeID = reader("ID_User")
                    ' The display name comes from BenutzerInfo, not from this reader's columns.
                    Kundenname = Benutzer.Get_Benutzer_String(KundeID)

                    'Zuordnung der Termine zum Reiter, welche in dem angegebenen anzeigezeitraum liegen
                    'zunächst alle Termine laden mit dem Reiter
                    Dim SQLCommand22 As String = "SELECT * FROM Termine where ((UNIXTimeEnde >= '" & Funktionen.GetTimestamp(Von) & "' and UNIXTime <= '" & Funktionen.GetTimestamp(Von) & "' or UNIXTime between '" & Funktionen.GetTimestamp(Von) & "' and '" & Funktionen.GetTimestamp(Bis) & "')and (Terminart ='11')) and EquusUser='" & KundeID & "' and ID_Trainer='" & comboBase & "' order by UNIXTime desc;"

                    ' The per-rider appointment query runs on the second connection because the
                    ' rider reader still holds the first one open.
                    conn2.ConnectionString = DatenbankString
                    cmd2.Connection = conn2
                    conn2.Open()
                    cmd2.CommandText = SQLCommand22
                    reader2 = cmd2.ExecuteReader()
                    Dim TerminRows As Boolean = reader2.HasRows()
                    If TerminRows = True Then
                        Dim Lot As String
                        Dim ID As String
                        Dim R As String
                        Dim G As String
                        Dim B As String
                        Dim Pferd_namen As String
                        Dim Pferd_Info_Bemerkung As String

                        While reader2.Read()
                            ' The stored lot number becomes the tile's grid column, and the R, G
                            ' and B columns give the tile's colour.
                            Lot = reader2("Lot")
                            ID = reader2("ID_Termine")
                            R = reader2("R")
                            G = reader2("G")
                            B = reader2("B")
                            ' One appointment can list several horses; each horse with an ID above
                            ' 0 gets its own tile, and all of them are placed in the same lot
                            ' column of this rider's row.
                            Dim PPferdID() As String = Termin.Termin_ID_Pferde(CInt(ID))
                            Dim PferdeTrue As Boolean = False

                            For Each PferdID As String In PPferdID
                                Pferd_namen = Pferd.Get_Pferd_Namen_String(CInt(PferdID))
                                Pferd_Info_Bemerkung = Pferd.Get_Pferd_Lotboard_Info_String(CInt(PferdID))
                                If PferdID > 0 Then
                                    Dim T As New Training_Board_Control
                                    T.Pferdename = Pferd_namen
                                    ' Edit-mode state is copied into each tile only when it is
                                    ' created, which is why toggling the checkbox triggers a
                                    ' rebuild.
                                    T.DragDropEnabled = CheckBox_Editieren.Checked
                                    T.Button_Entfernen.Visible = CheckBox_Editieren.Checked
                                    T.Bemerkung = Pferd_Info_Bemerkung
                                    T.Termin = CInt(ID)
                                    T.LotNummer = CInt(Lot)
                                    T.Termin_Art = 11
                                    T.BackColor = Color.FromArgb(CInt(R), CInt(G), CInt(B))
                                    T.ReiterID = KundeID
                                    T.PferdID = CInt(PferdID)
                                    TableLayoutPanel_Belegungen.Controls.Add(T, CInt(Lot), Y_index)
                                    PferdeTrue = True
                                End If
                            Next
                            'Leeres Label: sonst verrutscht die Zuordnung bei leerem Termin'
                            If PferdeTrue = False Then
                                ' This placeholder still carries the appointment ID, lot and
                                ' rider, with PferdID 0 and a neutral colour.
                                Dim T As New Training_Board_Control
                                T.Pferdename = ""
                                T.DragDropEnabled = CheckBox_Editieren.Checked
                                T.Termin = CInt(ID)
                                T.LotNummer = CInt(Lot)
                                T.Termin_Art = 11
                                T.BackColor = SystemColors.Control
                                T.ReiterID = KundeID
                                T.PferdID = 0
                                TableLayoutPanel_Belegungen.Controls.Add(T, CInt(Lot), Y_index)
                            End If

                        End While
                        'Zuordnung des Kundenlabels
                        Dim T2 As New Training_Board_Control
                        ' The rider name tile in column 0 is added only when the rider has
                        ' appointments, so a rider without any leaves a blank row.
                        T2.Pferdename = Kundenname
                        T2.BorderStyle = BorderStyle.None
                        T2.Enabled = False
                        T2.BackColor = SystemColors.ControlDark
                        TableLayoutPanel_Belegungen.Controls.Add(T2, 0, Y_index)
                    End If
                    ' The second connection is closed after every rider so it can be reopened for
                    ' the next one.
                    reader2.Close()
                    conn2.Close()
                    ' The row advances for every rider, with or without appointments, which keeps
                    ' rows in the same order as the rider query.
                    Y_index += 1
                    KundeID = 0
                End While
                reader.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler 1: ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                reader.Close()
                conn.Close()
            Finally
                ' Closes both connections even after an error, because the spare-list query below
                ' reopens the first one.
                conn.Close()
                If reader2 IsNot Nothing Then reader2.Close()
                conn2.Close()
            End Try
            Y_index += 1
            ' Resets the column cursor so the header loop of the next rebuild starts at column 0.
            X_index = 0
            Dim SQLCommand2 As String
            ' Candidate spare horses are contacts with Status '2' and Briefanrede 'J' that belong
            ' to the selected trainer.
            SQLCommand2 = "Select * from Kontakt where Status ='2' and (Briefanrede ='J' and ID_Trainer ='" & comboBase & "');"
            Dim Y_Bestand As Integer = 0
            Dim KundenTerminJa As Boolean = False
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                cmd.CommandText = SQLCommand2
                reader = cmd.ExecuteReader()
                Dim TerminRows As Boolean = reader.HasRows()

                If TerminRows = True Then
                    While reader.Read()
                        Dim Pferd_ID As String = reader("ID_Kontakt")
                        ' Checks the whole day from 00:00 to 23:59 for the horse; only horses for
                        ' which this returns True go into the spare list.
                        KundenTerminJa = Termin.Termin_Is_Free(CStr(Von), CStr(Bis), "00:00", "23:59", CInt(Pferd_ID), True)
                        If KundenTerminJa = True Then
                            Dim Pferd_namen As String = Pferd.Get_Pferd_Namen_String(CInt(Pferd_ID))
                            Dim Pferd_Info_Bemerkung As String = Pferd.Get_Pferd_Lotboard_Info_String(CInt(Pferd_ID))
                            ' Spare tiles have no appointment, lot or rider (all 0), are coloured
                            ' aqua and are stacked down column 1 one row per horse.
                            Dim T As New Training_Board_Control
                            T.Pferdename = Pferd_namen
                            T.Bemerkung = Pferd_Info_Bemerkung
                            T.DragDropEnabled = CheckBox_Editieren.Checked
                            T.Termin = 0
                            T.LotNummer = 0
                            T.BackColor = Color.Aqua
                            T.ReiterID = 0
                            T.PferdID = CInt(Pferd_ID)
                            ' Disposes the series-assignment context menu on spare tiles, so it is
                            ' unavailable on them.
                            T.ContextMenuStrip_Zuweisung_Serie.Dispose()
                            TableLayoutPanel_Spare.Controls.Add(T, 1, Y_Bestand)
                            Y_Bestand += 1
                        End If
                    End While
                End If
                reader.Close()
                Y_index += 1
                KundeID = 0
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler 1: ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                reader.Close()
                conn.Close()
            Finally
                conn.Close()
            End Try
            System.GC.Collect()
        Catch ex As Exception
            ' Only Training_Board_Control tiles are disposed here; the Clear that follows removes
            ' any remaining children from the panel.
            For i As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
                Dim c As Control = TableLayoutPanel_Belegungen.Controls(i)
                If TypeOf c Is Training_Board_Control Then
                    CType(c, IDisposable).Dispose()
                End If
            Next
            TableLayoutPanel_Belegungen.Controls.Clear()
            System.GC.Collect()
            MessageBox.Show("Die max. Anzahl(" & Spalten & ") zum anzeigen der Labels ist erreicht.", "Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' Both branches are empty, so every toggle just rebuilds the board to apply the new edit state
    ''' to freshly created tiles.
    ''' </summary>
    Private Sub CheckBox_Editieren_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Editieren.CheckedChanged
        If CheckBox_Editieren.Checked = True Then
        Else
        End If
        Raster_erstellen_neu()
    End Sub
    ''' <summary>
    ''' Sets the grid panel as the print form's TableLayoutPanel1, sizes that form to 1400×880 and
    ''' renders the panel to a bitmap with DrawToBitmap. The bitmap goes to a Drucken_Kalender
    ''' report maker titled "Trainingsplan", which is shown in a docked preview window with its page
    ''' count.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drucken.Click
        Dim printdocument As New Drucken_Kalender
        Stallplan_drucken.TableLayoutPanel1 = Me.TableLayoutPanel_Belegungen
        Stallplan_drucken.Height = 880
        Stallplan_drucken.Width = 1400
        Stallplan_drucken.Refresh()
        Stallplan_drucken.Visible = False
        Dim tableBitmap = New Bitmap(Stallplan_drucken.TableLayoutPanel1.Width, Stallplan_drucken.TableLayoutPanel1.Height)
        Stallplan_drucken.TableLayoutPanel1.DrawToBitmap(tableBitmap, New Rectangle(0, 0, Stallplan_drucken.TableLayoutPanel1.Width, Stallplan_drucken.TableLayoutPanel1.Height))
        printdocument.dokument = tableBitmap
        Stallplan_drucken.Close()
        System.GC.Collect()

        printdocument.DocumentHeaderText = "Trainingsplan"
        ReportDocument_Futterplan.ReportMaker = printdocument

        Dim obj As Drucken_Vorschau = New Drucken_Vorschau()
        obj.PrintPreviewControl_Vorschau.Document = ReportDocument_Futterplan
        obj.TotalSeiten = ReportDocument_Futterplan.TotalPages
        obj.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub
    ''' <summary>
    ''' Opens a separate board instance as a new docked document; it has its own fields, trainer
    ''' selection and timer.
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Trainingsplan.Click
        Dim Fenster_Neu As New Pferde_Training_Lot_Board
        Fenster_Neu.TabText = "Trainingdplan"
        Fenster_Neu.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Raster_erstellen_neu()
    End Sub

    ''' <summary>
    ''' The panel only signals a copy effect while a tile is dragged over or dropped on it; these
    ''' handlers change no data.
    ''' </summary>
    Private Sub TableLayoutPanel_Belegungen_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel_Belegungen.DragDrop
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel_Belegungen.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel_Belegungen.DragLeave
    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel_Belegungen.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Moves the picker back one day; setting Value raises ValueChanged, which rebuilds the board.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Y As Date = DateTimePicker1.Value
        Y = Y.AddDays(-1)
        DateTimePicker1.Value = Y
    End Sub
    ''' <summary>
    ''' Moves the picker forward one day, which also rebuilds the board through ValueChanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Y As Date = DateTimePicker1.Value
        Y = Y.AddDays(1)
        DateTimePicker1.Value = Y
    End Sub
    ''' <summary>
    ''' Fills the walker panel with type-11 appointments that have no rider (EquusUser '0') for the
    ''' selected trainer and day. A first pass on the first connection only counts them, to size the
    ''' panel and show or collapse it. A second pass runs the same query on the second connection
    ''' and places one walker control per appointment.
    ''' </summary>
    Public Function Führmaschine()
        DBconnect()
        For i As Integer = TableLayoutPanel_FM.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_FM.Controls(i).Dispose()
        Next
        TableLayoutPanel_FM.Controls.Clear()
        Try
            Dim Lot As String
            Dim Von As Date = CDate(DateTimePicker1.Value.ToShortDateString)
            ' The day runs from midnight to the last second, for example 00:00:00 to 23:59:59 of
            ' the picked date.
            Dim Bis As Date = Von.AddDays(1).AddSeconds(-1)
            Dim comboBase As Integer
            Try
                comboBase = ComboBox_Trainer.SelectedValue
            Catch ex As Exception
                comboBase = 0
            End Try

            Dim reihe As String
            Dim Zeile As String
            Dim Lot_vorher As String
            Dim count_Führpferde As Integer
            X_index = 0
            X_index = 0
            Lot_vorher = 0

            ' Ordering by lot keeps appointments of the same lot next to each other, which the
            ' placement loop below depends on.
            Dim SQLCommand22 As String = "SELECT * FROM Termine where ((UNIXTimeEnde >= '" & Funktionen.GetTimestamp(Von) & "' and UNIXTime <= '" & Funktionen.GetTimestamp(Von) & "' or UNIXTime between '" & Funktionen.GetTimestamp(Von) & "' and '" & Funktionen.GetTimestamp(Bis) & "') and (Terminart ='11')) and EquusUser = '0' and ID_Trainer='" & comboBase & "'order by Lot asc;"
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                cmd.CommandText = SQLCommand22
                reader = cmd.ExecuteReader()
                Dim TerminRows As Boolean = reader.HasRows()
                If TerminRows = True Then
                    SplitContainer_Lots_FM.Panel2Collapsed = False
                    While reader.Read()
                        count_Führpferde += 1
                    End While
                Else
                    SplitContainer_Lots_FM.Panel2Collapsed = True
                End If
            Catch ex As Exception
            Finally
                reader.Close()
                conn.Close()
            End Try
            ' Counts 1–10 give ceil(n/2) columns in two rows; for example, 5 appointments give 3
            ' columns. Only counts 1–4 move the splitter, leaving 180 px per column. A count of 0
            ' or above 10 keeps the previous layout.
            Select Case count_Führpferde
                Case 1, 2
                    TableLayoutPanel_FM.ColumnCount = 1
                    TableLayoutPanel_FM.RowCount = 2
                    SplitContainer_Lots_FM.SplitterDistance = SplitContainer_Lots_FM.Width - 180
                Case 3, 4
                    TableLayoutPanel_FM.ColumnCount = 2
                    TableLayoutPanel_FM.RowCount = 2
                    SplitContainer_Lots_FM.SplitterDistance = SplitContainer_Lots_FM.Width - 360
                Case 5, 6
                    TableLayoutPanel_FM.ColumnCount = 3
                    TableLayoutPanel_FM.RowCount = 2
                Case 7, 8
                    TableLayoutPanel_FM.ColumnCount = 4
                    TableLayoutPanel_FM.RowCount = 2
                Case 9, 10
                    TableLayoutPanel_FM.ColumnCount = 5
                    TableLayoutPanel_FM.RowCount = 2
            End Select

            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            cmd2.CommandText = SQLCommand22
            reader2 = cmd2.ExecuteReader()
            Dim TerminRows2 As Boolean = reader2.HasRows()
            If TerminRows2 = True Then
                Y_index = 0
                Zeile = Y_index
                reihe = Y_index

                While reader2.Read()
                    TerminID = reader2("ID_Termine")

                    Lot = reader2("Lot")

                    ' The first appointment of a lot goes to row reihe (set to 0) in column Lot −
                    ' 1, and later ones of the same lot go to the rows below it. Lots 1, 1, 2 are
                    ' placed at (0,0), (0,1) and (1,0).
                    If Lot_vorher <> Lot Then

                        Dim T As New Training_Board_Fuehrmaschine_Control
                        T.Termin = TerminID
                        T.DragDropEnabled = CheckBox_Editieren.Checked
                        ' The control builds its own content after Termin and DragDropEnabled have
                        ' been set on it.
                        T.Raster_erstellen_neu()
                        TableLayoutPanel_FM.Controls.Add(T, Lot - 1, reihe)
                        Y_index += 1
                        Zeile = CInt(reihe) + 1
                    Else
                        Dim T2 As New Training_Board_Fuehrmaschine_Control
                        T2.Termin = TerminID
                        T2.DragDropEnabled = CheckBox_Editieren.Checked
                        T2.Raster_erstellen_neu()
                        TableLayoutPanel_FM.Controls.Add(T2, Lot - 1, Zeile)
                        Zeile = Zeile + 1
                    End If
                    Lot_vorher = Lot
                End While
            End If
            reader2.Close()
            conn2.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Lot_Board - Führmaschinetermine ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
            If reader2 IsNot Nothing Then reader2.Close()
            conn2.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills the farrier panel: a "Hufschmied" header tile in row 0, then one tile per type-2
    ''' appointment with Status below 2 for horses of the selected trainer, linked through
    ''' Kontakt_Termine and ordered by time. Tiles go down column 1 in their appointment colour.
    ''' </summary>
    Public Function Schmiedtermine()
        DBconnect()
        For i As Integer = TableLayoutPanel_Schmied.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_Schmied.Controls(i).Dispose()
        Next
        TableLayoutPanel_Schmied.Controls.Clear()
        ' The panel always gets 30 rows, regardless of how many appointments follow.
        TableLayoutPanel_Schmied.RowCount = 30
        Dim Pferd_namen As String
        Dim Pferd As New PferdeInfo
        Dim Y As Integer = 0

        'Hufschmiedzeile auflisten'
        Dim T3 As New Training_Board_Control
        T3.Pferdename = "Hufschmied"
        T3.Bemerkung = ""
        T3.Termin = 0
        T3.Termin_Art = 0
        T3.LotNummer = 0
        T3.BackColor = SystemColors.Control
        T3.BorderStyle = BorderStyle.None
        T3.ReiterID = 0
        T3.PferdID = CInt(Pferd_namen)
        TableLayoutPanel_Schmied.Controls.Add(T3, 1, Y)
        Y += 1

        Dim comboBase As Integer
        Try
            comboBase = ComboBox_Trainer.SelectedValue
        Catch ex As Exception
            comboBase = 0
        End Try

        'Terminart 2 laden'
        Try
            Dim SQLCommand2 As String = "SELECT Termine.UNIXTime," & _
                                               "Termine.R," & _
                                               "Termine.G," & _
                                               "Termine.B," & _
                                               "Termine.Terminart," & _
                                                "Termine.Status," & _
                                               "Termine.ID_Termine," & _
                                               "Kontakt.ID_Trainer," & _
                                               "Kontakt.ID_Kontakt, " & _
                                                "Kontakt.Namen AS Name, " & _
                                                "Kontakt.Status as Kontaktstatus, " & _
                                                "Kontakt.Firma1, " & _
                                                "Kontakt_Termine.Bemerkung " & _
                                                "FROM Kontakt " & _
                                                "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                                                "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                                                "where " & _
                                                "(Termine.Terminart = '2'" & _
                                                " and Termine.Status < '2') " & _
                                                "and (Kontakt.Status = '2'" & _
                                                " and Kontakt.ID_Trainer = '" & comboBase & "') " & _
                                                "order by Termine.UNIXTime;"

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLCommand2
            reader = cmd.ExecuteReader()
            Dim TerminRows As Boolean = reader.HasRows()
            Dim Zähler As Integer = 0
            If TerminRows = True Then
                While reader.Read()
                    ' At most 100 tiles are created; any rows after that are still read from the
                    ' reader but skipped.
                    If Zähler < 100 Then
                        Pferd_namen = reader("ID_Kontakt")
                        Dim Bemerkung As String
                        ' A missing or null Bemerkung from the join raises an exception when
                        ' assigned and is replaced by an empty string.
                        Try
                            Bemerkung = reader("Bemerkung")
                        Catch ex As Exception
                            Bemerkung = ""
                        End Try

                        Dim Anzeigename As String = Pferd.Get_Pferd_Namen_String(CInt(Pferd_namen))
                        Dim T As New Training_Board_Control
                        T.Pferdename = Anzeigename
                        T.Bemerkung = Bemerkung
                        T.Termin = reader("ID_Termine")
                        T.Termin_Art = 2
                        T.LotNummer = 0

                        T.BackColor = Color.FromArgb(CInt(reader("R")), CInt(reader("G")), CInt(reader("B")))

                        T.ReiterID = 0
                        T.PferdID = CInt(Pferd_namen)
                        TableLayoutPanel_Schmied.Controls.Add(T, 1, Y)
                        Y += 1
                        Zähler += 1
                    End If
                End While

            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Lot_Board - Schmiedtermine ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Ticks are ignored while edit mode is on, so tiles being edited are not rebuilt. The first
    ''' rebuilding tick clears Erster_Start, which enables the trainer combo handler, and sets the
    ''' interval to 1,800,000 ms, which is 30 minutes.
    ''' </summary>
    Private Sub Timer_Refreh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Refresh.Tick
        If CheckBox_Editieren.Checked = True Then
        Else
            Raster_erstellen_neu()
            Erster_Start = False
            Timer_Refresh.Interval = 1800000
        End If

    End Sub

    ''' <summary>
    ''' After the first tick, a new trainer choice is saved to settings by its display text, so load
    ''' can restore it, and then the board is rebuilt.
    ''' </summary>
    Private Sub ComboBox_Benutzer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Trainer.SelectedIndexChanged
        If Erster_Start = False Then
            Dim comboBase As Integer
            Try
                comboBase = ComboBox_Trainer.SelectedValue
            Catch ex As Exception
                comboBase = 0
            End Try

            My.Settings.Lot_Board_Trainer = ComboBox_Trainer.Text
            My.Settings.Save()
            My.Settings.Reload()
            Raster_erstellen_neu()
        End If
    End Sub

    ''' <summary>
    ''' Shows the configuration dialog modally and rebuilds once it closes, so the grid is redrawn
    ''' from the current settings.
    ''' </summary>
    Private Sub Button_Editieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Editieren.Click
        Board_Config.ShowDialog()
        Raster_erstellen_neu()
    End Sub
End Class
