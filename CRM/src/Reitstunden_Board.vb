' Builds a weekly board of riding lessons for the week around the date in DateTimePicker1,
' optionally narrowed to the instructor picked in ComboBox_Trainer, and rebuilds it when the date,
' instructor, edit checkbox or board configuration changes. Raster_erstellen_neu is the central
' rebuild: it disposes and clears the grid panels, writes a header row of weekdays, stacks one
' lesson control per appointment under its weekday column, and lists favourite contacts without an
' appointment that week in a spare panel. Depending on saved settings it also fills the
' Führmaschine panel and the Schmiedtermine panel. Every query uses the untyped conn/cmd/reader
' fields (and conn2/cmd2/reader2), which DBconnect reassigns from a new DBinterface before each
' use; each query opens the connection, reads, and closes in a Finally block. X_index and Y_index
' are form fields shared between passes and between Raster_erstellen_neu and Führmaschine.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports ReportPrinting
Imports WeifenLuo.WinFormsUI.Docking

Public Class Reitstunden_Board
    ''' <summary>
    ''' Führmaschine overwrites this with ID_Termine for every row it places, so after a pass it
    ''' holds the last one read.
    ''' </summary>
    Public TerminID As Integer = 0
    Public TerminLot As Integer = 0
    Public TerminReiter As Integer = 0
    Public TerminPferdID As Integer = 0
    ''' <summary>
    ''' Grid cursor used by Raster_erstellen_neu and Führmaschine. Both set it back to 0, which the
    ''' header loop of the next pass depends on.
    ''' </summary>
    Private X_index As Integer = 0
    Private Y_index As Integer = 0
    ''' <summary>
    ''' Stays True until the first timer tick with editing off. While it is True, trainer selection
    ''' changes neither save the setting nor rebuild, so binding and restoring the combo in
    ''' main_Load trigger nothing.
    ''' </summary>
    Private Erster_Start As Boolean = True
    ''' <summary>
    ''' Startdatum is the first and Enddatum the last day of the shown week; both are set by
    ''' Raster_erstellen_neu and read by its queries.
    ''' </summary>
    Private Startdatum As Date
    Private Enddatum As Date
    ''' <summary>
    ''' Declared without a type, so every member access on these fields is late bound. DBconnect
    ''' replaces all six on each call.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String
	Public Datenbank As String
	Private DatenbankStatus As String
	''' <summary>
	''' Declares the kernel32 Sleep function, which blocks the calling thread for the given number
	''' of milliseconds.
	''' </summary>
	Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Creates a new DBinterface on every call and copies both connection/command/reader sets and
    ''' the connection string into the form fields. Each loading method calls it first, so each
    ''' works on objects from a fresh instance. As a Function without Return it yields Nothing.
    ''' </summary>
    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        conn2 = dbi.Connection_2
        cmd2 = dbi.Command_2
        reader2 = dbi.DataReader_2
        DatenbankString = dbi.Datenbankstring()
	End Function
    Private Sub main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Character 118 of the user's rights string decides whether the edit checkbox is visible.
        If MDI.RechteString(118) = "J" Then
            CheckBox_Editieren.Visible = True
        Else
            CheckBox_Editieren.Visible = False
        End If
        ' Order matters: the connection string must exist before the combo is bound. The combo
        ' must be bound before the saved trainer text can select an item. Only then does the first
        ' rebuild read the selection.
        DBconnect()
		Datenbank = DatenbankString
        BindComboTrainer()
        ' Selecting by display text raises SelectedIndexChanged, which is ignored here because
        ' Erster_Start is still True.
        ComboBox_Trainer.Text = My.Settings.Lot_Board_Trainer
        Raster_erstellen_neu()
        Timer_Refresh.Start()
    End Sub

    ''' <summary>
    ''' Fills ComboBox_Trainer from a DataTable with ID_User and Name. Row 0 is always the
    ''' placeholder with ID 0, followed by each user with RL = 'J' shown as "Nachname, Vorname".
    ''' Raster_erstellen_neu treats index 0 as "all instructors".
    ''' </summary>
    Public Function BindComboTrainer()
        DBconnect()
        Dim sql As String
        Dim DatensetBind As New DataSet("BindingCombo")
        Dim tableTrainer As New DataTable("Bind")
        Dim columnID_Trainer As New DataColumn("ID_User")
        columnID_Trainer.DataType = System.Type.GetType("System.Int32")
        Dim columnName As New DataColumn("Name")
        columnName.DataType = System.Type.GetType("System.String")

        '###############################################################################################################################
        'Bindings zuweisen
        tableTrainer.Columns.Add(columnID_Trainer)
        tableTrainer.Columns.Add(columnName)

        DatensetBind.Tables.Add(tableTrainer)

        Dim i As Integer = 0
        Dim hatZeilen As Boolean
        '################################################################################################################################
        'Reitlehrer
        sql = "SELECT  * FROM EquusUser where RL ='J' order by Nachname asc"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            hatZeilen = reader.HasRows
            ' The placeholder is added before the HasRows check, so it is present even when no
            ' instructor matches. The string "0" is converted to Int32 by the column type.
            tableTrainer.Rows.Add("0", "Bitte wählen...")
            If hatZeilen = True Then
                Do While reader.Read = True
                    tableTrainer.Rows.Add(reader("ID_User"), reader("Nachname") & ", " & reader("Vorname"))
                Loop
            End If
            reader.Close()
        Catch ex As Common.DbException
            ' Only database exceptions are caught. If the open fails, the table stays empty and
            ' the combo is bound with no items.
            MessageBox.Show(ex.Message, "Fehler: Lotboard: BindCombo_Reitlehrer()", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try


        With ComboBox_Trainer
            ' Binding sets ValueMember last, so SelectedValue yields the ID_User integer only
            ' after this block.
            .DataSource = DatensetBind.Tables("Bind")
            .DisplayMember = "Name"
            .ValueMember = "ID_User"
        End With
    End Function

    ''' <summary>
    ''' Rebuilds the whole board for the week containing the picked date: optional side panels
    ''' first, then the header row, the lesson grid and the spare list. Any exception that escapes
    ''' the inner Try blocks lands in the outer Catch, which empties the grid.
    ''' </summary>
    Public Function Raster_erstellen_neu()

        Dim i As Integer = 1
        Dim oControl As Control
        Dim Benutzer As New BenutzerInfo
        Dim Status_Neu, Status_geaendert, Status_ok, Status_zugesagt As String
        Dim Reitstunden As New ReitstundenInfo
        Dim Trainer_id As Integer
        Dim Termine_Info As New TerminInfo
        Dim Pferde_Info As New PferdeInfo
        Dim Benutzer_ID As Integer = MDI.Benutzer_ID
        Dim UserListe As Array
        Dim Futterpläne_pro_Woche As Integer
        ' The date is parsed from the picker's displayed text, not its Value.
        Dim _Datum_string As Date = DateTimePicker1.Text
        Startdatum = _Datum_string
        Dim Wochentag As Integer = Startdatum.DayOfWeek
        Dim datum_differenz As Integer = Funktionen.Wochentagindex(Wochentag)
        ' Startdatum moves back datum_differenz - 1 days. For example, an index of 1 leaves the
        ' date unchanged and an index of 7 moves it back six days. Enddatum is six days later at
        ' the same time of day.
        Startdatum = Startdatum.AddDays(1 - datum_differenz)
        Enddatum = Startdatum.AddDays(6)

        Dim Counter_reiter As Integer
        Dim Pferde_counter As Integer

        DBconnect()

        For Each oControl In Me.TableLayoutPanel_Belegungen.Controls
            If (TypeOf oControl Is Stallplan_Control_Box) Then
            End If
        Next
        
        ' Führmaschine sets Panel2Collapsed itself from its row count, but the assignment here
        ' overrides it. The panel therefore shows whenever the setting is on, even with no rows.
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

        Try
            ' A Nothing SelectedValue converts to 0; a value that cannot convert is caught and
            ' also gives 0.
            Trainer_id = ComboBox_Trainer.SelectedValue
        Catch ex As Exception
            Trainer_id = 0
        End Try


        ' The old controls are disposed before Clear detaches them.
        For idx As Integer = TableLayoutPanel_Spare.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_Spare.Controls(idx).Dispose()
        Next
        TableLayoutPanel_Spare.Controls.Clear()
        TableLayoutPanel_Spare.RowCount = 20
        TableLayoutPanel_Belegungen.ColumnCount = 7
        TableLayoutPanel_Belegungen.RowCount = 7
        For idx As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_Belegungen.Controls(idx).Dispose()
        Next
        TableLayoutPanel_Belegungen.Controls.Clear()
        GC.Collect()

        Try
            Y_index = 0
            ' Columns 0-5 of header row 0 show Monday to Saturday, Startdatum + 0 to + 5. This relies
            ' on X_index being 0 on entry, which the end of the previous pass leaves it at.
            Do Until i > 6 'Wochentage und Datum erstellen

                Dim Training_namen As New Training_Board_Control
                Training_namen.Pferdename = (Funktionen.Wochentag(i))
                Training_namen.Bemerkung = Startdatum.AddDays(i - 1).ToShortDateString
                Training_namen.Enabled = False
                ' The same index that set Startdatum picks which header is drawn light. The picked
                ' weekday stands out, and all others are dark.
                If datum_differenz = i Then
                    Training_namen.BackColor = System.Drawing.SystemColors.ControlLightLight
                Else
                    Training_namen.BackColor = System.Drawing.SystemColors.ControlDark
                End If
                Training_namen.Dock = DockStyle.Fill
                TableLayoutPanel_Belegungen.Controls.Add(Training_namen, X_index, Y_index)
                X_index += 1
                i += 1
            Loop
            ' The seventh header uses Wochentag(0) and Startdatum + 6 (Sunday) and goes in column 6,
            ' where Sunday lessons are placed.
            Dim Training_namen_2 As New Training_Board_Control
            Training_namen_2.Pferdename = (Funktionen.Wochentag(0))
            Training_namen_2.Bemerkung = Startdatum.AddDays(6).ToShortDateString
            Training_namen_2.Enabled = False
            ' An index of 7 marks Sunday, the seventh column.
            If datum_differenz = 7 Then
                Training_namen_2.BackColor = System.Drawing.SystemColors.ControlLightLight
            Else
                Training_namen_2.BackColor = System.Drawing.SystemColors.ControlDark
            End If
            TableLayoutPanel_Belegungen.Controls.Add(Training_namen_2, X_index, Y_index)
            ' Lesson rows start at row 1, under the headers.
            Y_index += 1

            Dim sql As String
            ' Placeholder selected means lessons of all instructors; otherwise only rows whose
            ' EquusUser equals the selected ID. Both queries take Terminart 8 rows that either
            ' span Startdatum or start between Startdatum and Enddatum. They are sorted newest
            ' first, so each day's lessons arrive together.
            If ComboBox_Trainer.SelectedIndex = 0 Then
                '################ Lots belegt #########################################################################################################################################################################################################################################################################
                sql = "SELECT * FROM Termine where ((UNIXTimeEnde >= '" & GetTimestamp(Startdatum) & "' and UNIXTime <= '" & GetTimestamp(Startdatum) & "' or UNIXTime between '" & GetTimestamp(Startdatum) & "' and '" & GetTimestamp(Enddatum) & "')and (Terminart ='8')) order by UNIXTime desc;"
            Else
                '################ Lots belegt #########################################################################################################################################################################################################################################################################
                sql = "SELECT * FROM Termine where ((UNIXTimeEnde >= '" & GetTimestamp(Startdatum) & "' and UNIXTime <= '" & GetTimestamp(Startdatum) & "' or UNIXTime between '" & GetTimestamp(Startdatum) & "' and '" & GetTimestamp(Enddatum) & "')and (Terminart ='8')) and EquusUser='" & Trainer_id & "' order by UNIXTime desc;"
            End If

            Dim lastRow As Integer = 0
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                cmd.CommandText = sql
                reader = cmd.ExecuteReader
                Do While reader.Read

#Region "Termine"
                    Dim ID_Termine As String = reader("ID_Termine")
                    Dim R As String = reader("R")
                    Dim G As String = reader("G")
                    Dim B As String = reader("B")

                    ' DayOfWeek gives Sunday 0 and Monday to Saturday 1 to 6, which becomes column
                    ' DayOfWeek - 1, or column 6 for Sunday.
                    Dim Datum As Date = reader("Datum")
                    Dim neueReihe As Integer = Datum.DayOfWeek

                    ' A change of weekday from the previous row restarts stacking at row 1. For
                    ' rows Saturday 10:00, Saturday 09:00 and Friday 16:00, the placements are
                    ' (5,1), (5,2), then (4,1). lastRow starts at 0, the Sunday value, but Y_index
                    ' is already 1 then.
                    If neueReihe <> lastRow Then
                        Y_index = 1
                    End If

                    ' Termin and DragDropEnabled are set before the control's own
                    ' Raster_erstellen_neu, which runs with those values in place.
                    Dim k As New Reitstunden_Board_Control
                    k.Termin = ID_Termine
                    k.DragDropEnabled = CheckBox_Editieren.Checked
                    k.BackColor = Color.AliceBlue
                    k.Raster_erstellen_neu()
                    If neueReihe <> 0 Then
                        TableLayoutPanel_Belegungen.Controls.Add(k, neueReihe - 1, Y_index)
                    Else
                        TableLayoutPanel_Belegungen.Controls.Add(k, 6, Y_index)
                    End If
                    lastRow = neueReihe
                    Y_index += 1
#End Region
                Loop
                reader.Close()
            Catch ex As Exception
                ' The caption includes the grid row reached when the read failed.
                MessageBox.Show(ex.Message, "Reitstunden_Board Fehler 1: " & Y_index, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                reader.Close()
                conn.Close()
            Finally
                conn.Close()
            End Try


            ' Resets X_index to 0 so the next pass's header loop starts in column 0.
            Y_index += 1
            X_index = 0
             '#############################################################################
            'Alle Eigenen Kontakte Wochentermin Pferden zuweisen
            Dim sql_Favoriten_keine_Termine As String = "Select * from Kontakt where Status ='2' and Favorit ='J';"
            Dim Abstand_ListBox As Integer = 0
            Dim Kein_Termin As Boolean = False

            Try

                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                cmd.CommandText = sql_Favoriten_keine_Termine
                reader = cmd.ExecuteReader
                Dim hatZeilen = reader.HasRows
                If hatZeilen = True Then
                    Do While reader.Read
                        Dim ID_Kontakt As String = reader("ID_Kontakt")
                        ' The contact ID is passed as the contact to check; the result decides
                        ' whether an entry is added.
                        Kein_Termin = Termine_Info.Termin_Is_Free(Startdatum, Enddatum, "00:00", "23:59", ID_Kontakt, True)
                        If Kein_Termin = True Then
                            Dim Pferdename As String = Pferde_Info.Get_Pferd_Namen_String(ID_Kontakt)
                            Dim Bemerkung As String = Pferde_Info.Get_Pferd_Lotboard_Info_String(ID_Kontakt)

                            #Region "buttonfüllen"
                            Dim btn_legend As New Training_Board_Control
                            btn_legend.Pferdename = Pferdename
                            btn_legend.Bemerkung = Bemerkung
                            btn_legend.DragDropEnabled = CheckBox_Editieren.Checked
                            ' Spare entries carry Termin 0, LotNummer 0 and ReiterID 0, with only
                            ' PferdID set to the contact.
                            btn_legend.Termin = 0
                            btn_legend.LotNummer = 0
                            btn_legend.BackColor = Color.Aqua
                            btn_legend.ReiterID = 0
                            btn_legend.PferdID = ID_Kontakt
                            btn_legend.ContextMenuStrip_Zuweisung_Serie.Dispose()
                            ' Entries go down column 1, one row per free contact, starting at row
                            ' 0.
                            TableLayoutPanel_Spare.Controls.Add(btn_legend, 1, Abstand_ListBox)
                            Abstand_ListBox += 1

                            #End Region
                        End If
                    Loop
                End If
                reader.Close()
                Y_index += 1
                Counter_reiter = 0
                '#############################################################################
                '#############################################################################
            Catch ex As Exception
                ' Errors here are shown and stop the spare list; lessons already placed stay on
                ' the board.
                MessageBox.Show(ex.Message, "Fehler 2: " , MessageBoxButtons.OK, MessageBoxIcon.Warning)
                reader.Close()
                conn.Close()

            Finally
                conn.Close()
            End Try


            GC.Collect()
        Catch
            For idx As Integer = Me.TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
                oControl = Me.TableLayoutPanel_Belegungen.Controls(idx)
                If (TypeOf oControl Is Training_Board_Control) Then
                    oControl.Dispose()
                End If
            Next
            TableLayoutPanel_Belegungen.Controls.Clear()
            GC.Collect()
            MessageBox.Show("Die max. Anzahl(" & i & ") zum anzeigen der Labels ist erreicht.", "Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

#Region "Button + Datum"

    ''' <summary>
    ''' Manual refresh runs a full rebuild with the current date and trainer.
    ''' </summary>
    Private Sub Button_Bestand_Aktualisieren_Click(sender As System.Object, e As System.EventArgs) Handles Button_Bestand_Aktualisieren.Click
        Raster_erstellen_neu()
    End Sub

#End Region

    ''' <summary>
    ''' Saving here persists the last selected trainer text that main_Load restores. Only
    ''' Stallplan_Control_Box children of the grid are disposed explicitly.
    ''' </summary>
    Private Sub Pferde_Bestand_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.Save()
        My.Settings.Reload()

        For i As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = TableLayoutPanel_Belegungen.Controls(i)
            If TypeOf ctrl Is Stallplan_Control_Box Then
                DirectCast(ctrl, Stallplan_Control_Box).Dispose()
            End If

        Next
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Toggling editing rebuilds every control so each one picks up the new DragDropEnabled value.
    ''' </summary>
    Private Sub CheckBox_Editieren_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Editieren.CheckedChanged
        Raster_erstellen_neu()
    End Sub

   
    ''' <summary>
    ''' Stallplan_drucken receives the board panel, is sized to 1400 by 880, refreshed and hidden.
    ''' Its panel is then rendered into a bitmap of the panel's own size, handed to
    ''' Drucken_Kalender, and shown through ReportDocument_Futterplan in a preview docked as a
    ''' document tab.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button_Drucken.Click
        Dim Belegungen_printen As New Drucken_Kalender

        Stallplan_drucken.TableLayoutPanel1 = TableLayoutPanel_Belegungen
        Stallplan_drucken.Height = 880
        Stallplan_drucken.Width = 1400

        Stallplan_drucken.Refresh()
        Stallplan_drucken.Visible = False

        ' The bitmap size is read after the form was resized, so it follows the panel's layout at
        ' that size.
        Dim docBitmap1 As New Bitmap(Stallplan_drucken.TableLayoutPanel1.Width, Stallplan_drucken.TableLayoutPanel1.Height)
        Stallplan_drucken.TableLayoutPanel1.DrawToBitmap(docBitmap1, _
         New Rectangle(0, 0, Stallplan_drucken.TableLayoutPanel1.Width, Stallplan_drucken.TableLayoutPanel1.Height))

        Belegungen_printen.dokument = docBitmap1
        Stallplan_drucken.Close()

        GC.Collect()


        Belegungen_printen.DocumentHeaderText = "Trainingsplan"
        ReportDocument_Futterplan.ReportMaker = Belegungen_printen

        Dim p As New Drucken_Vorschau
        p.PrintPreviewControl_Vorschau.Document = ReportDocument_Futterplan
        ' The page total is taken from the report document after its ReportMaker is assigned.
        p.TotalSeiten = ReportDocument_Futterplan.TotalPages
        p.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

#Region "navi top"

    ''' <summary>
    ''' Opens Pferde_Training_Lot_Board as a new document tab in the MDI dock panel.
    ''' </summary>
    Private Sub Button3_Click_2(sender As System.Object, e As System.EventArgs) Handles Button_Trainingsplan.Click

        Dim win2 As New Pferde_Training_Lot_Board()
        win2.TabText = "Trainingdplan"
        win2.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' Value is reassigned from the parsed display text before the rebuild, which reads the
        ' Text again.
        Dim _dayNow As Date = DateTimePicker1.Text
        DateTimePicker1.Value = _dayNow
        Raster_erstellen_neu()

    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel_Belegungen.DragDrop
        ' Setting Copy in DragEnter, DragOver and DragDrop shows a copy cursor over the grid.
        ' These handlers only set the effect and place nothing themselves.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel_Belegungen.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragLeave(sender As Object, e As System.EventArgs) Handles TableLayoutPanel_Belegungen.DragLeave

    End Sub

    Private Sub TableLayoutPanel_Belegungen_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel_Belegungen.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub


    ''' <summary>
    ''' Steps the picked date back one day. Assigning Value raises ValueChanged, whose handler also
    ''' rebuilds, so the board is rebuilt there and again here.
    ''' </summary>
    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim _dayNow As Date = DateTimePicker1.Text
        _dayNow = _dayNow.AddDays(-1)
        DateTimePicker1.Value = _dayNow
        Raster_erstellen_neu()
    End Sub

    ''' <summary>
    ''' Steps forward one day; the same double rebuild applies as for stepping back.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim _dayNow As Date = DateTimePicker1.Text
        _dayNow = _dayNow.AddDays(1)
        DateTimePicker1.Value = _dayNow
        Raster_erstellen_neu()
    End Sub
#End Region

    ''' <summary>
    ''' Runs the same query twice. The first pass on conn only counts rows to size
    ''' TableLayoutPanel_FM and show or collapse its split panel. The second pass on conn2 places
    ''' one Training_Board_Fuehrmaschine_Control per row in column Lot - 1.
    ''' </summary>
    Public Function Führmaschine()
        DBconnect()
        For idx As Integer = TableLayoutPanel_FM.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_FM.Controls(idx).Dispose()
        Next
        TableLayoutPanel_FM.Controls.Clear()
        Dim Lot_for As String
        Dim Lot_next As String
        Dim x_index_str As String
        Dim y_index_str As String
        Dim _DatumStart As Date
        Dim _DatumEND As Date
        Dim Lot_FM_max As Integer
        Try
            ' ToShortDateString drops the time, so the range runs from midnight of the picked day
            ' to 23:59:59 the same day.
            _DatumStart = DateTimePicker1.Value.ToShortDateString
            _DatumEND = _DatumStart.AddDays(1).AddSeconds(-1)
            Dim Trainer_id As Integer
            Try
                Trainer_id = ComboBox_Trainer.SelectedValue
            Catch ex As Exception
                Trainer_id = 0
            End Try

            X_index = 0
            '################ Lots belegt #########################################################################################################################################################################################################################################################################
            X_index = 0
            ' Lot_next and Lot_for are strings, so lot changes are detected by string comparison.
            ' The first row's Lot never equals "0" unless it is 0.
            Lot_next = 0
            ' This covers the picked day from midnight to _DatumEND at 23:59:59, with Terminart
            ' 11, EquusUser 0 and the selected instructor. The results are ordered by Lot so that
            ' slots of one lot arrive together.
            Dim sql As String = "SELECT * FROM Termine where ((UNIXTimeEnde >= '" & GetTimestamp(_DatumStart) & "' and UNIXTime <= '" & GetTimestamp(_DatumStart) & "' or UNIXTime between '" & GetTimestamp(_DatumStart) & "' and '" & GetTimestamp(_DatumEND) & "') and (Terminart ='11')) and EquusUser = '0' and ID_Trainer='" & Trainer_id & "'order by Lot asc;"
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                cmd.CommandText = sql
                reader = cmd.ExecuteReader
                Dim hatZeilen = reader.HasRows
                If hatZeilen = True Then

                    SplitContainer_Lots_FM.Panel2Collapsed = False

                    Do While reader.Read
                        Lot_FM_max += 1
                    Loop
                    
                Else

                    SplitContainer_Lots_FM.Panel2Collapsed = True

                End If
            Catch ex As Exception
            Finally
                reader.Close()
                conn.Close()
            End Try


            ' Two rows per layout, with the column count rounded up from half the slot count. For
            ' example, 3 slots give 2 columns, and the splitter leaves 360 pixels for the panel.
            ' Counts of 0 or above 10 leave the previous column and row counts in place.
            Select Case Lot_FM_max
                Case = 1, 2
                    TableLayoutPanel_FM.ColumnCount = 1
                    TableLayoutPanel_FM.RowCount = 2
                    SplitContainer_Lots_FM.SplitterDistance = SplitContainer_Lots_FM.Width - 180
                Case = 3, 4
                    TableLayoutPanel_FM.ColumnCount = 2
                    TableLayoutPanel_FM.RowCount = 2
                    SplitContainer_Lots_FM.SplitterDistance = SplitContainer_Lots_FM.Width - 360
                Case = 5, 6
                    TableLayoutPanel_FM.ColumnCount = 3
                    TableLayoutPanel_FM.RowCount = 2
                Case = 7, 8
                    TableLayoutPanel_FM.ColumnCount = 4
                    TableLayoutPanel_FM.RowCount = 2
                Case = 9, 10
                    TableLayoutPanel_FM.ColumnCount = 5
                    TableLayoutPanel_FM.RowCount = 2
            End Select

            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            cmd2.CommandText = sql
            reader2 = cmd2.ExecuteReader
            Dim hatZeilen_2 = reader2.HasRows
            If hatZeilen_2 = True Then

                ' y_index_str and x_index_str hold row numbers as strings and are converted
                ' implicitly when passed as cell positions.
                Y_index = 0
                x_index_str = Y_index
                y_index_str = Y_index

                ' The first slot of a new lot goes in the starting row, and later slots of that
                ' lot continue from x_index_str. Y_index starts at 0: lot 1 slots land in rows 0
                ' and 1, then the first lot 2 slot is in row 0 and its second in row 1, directly
                ' below it.
                Do While reader2.Read
                    TerminID = reader2("ID_Termine")
                    Lot_for = reader2("Lot")
                    If Not Lot_next = Lot_for Then

                        Dim Train_FM As New Training_Board_Fuehrmaschine_Control
                        Train_FM.Termin = TerminID
                        Train_FM.DragDropEnabled = CheckBox_Editieren.Checked
                        Train_FM.Raster_erstellen_neu()
                        ' Lot values are converted implicitly for the column. A non-numeric Lot or
                        ' a Lot of 0 throws and ends the pass in the outer Catch.
                        TableLayoutPanel_FM.Controls.Add(Train_FM, Lot_for - 1, y_index_str)
                        Y_index += 1
                        x_index_str = CInt(y_index_str) + 1

                    Else
                        Dim Train_FM As New Training_Board_Fuehrmaschine_Control
                        Train_FM.Termin = TerminID
                        Train_FM.DragDropEnabled = CheckBox_Editieren.Checked
                        Train_FM.Raster_erstellen_neu()
                        TableLayoutPanel_FM.Controls.Add(Train_FM, Lot_for - 1, x_index_str)
                        x_index_str = x_index_str + 1
                    End If
                    Lot_next = Lot_for
                Loop
            End If
            reader2.Close()
            conn2.Close()

            '################ END Lots belegt ########################################################################################################################################################################################################################################################################
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Lot_Board - Führmaschinetermine ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' On error both reader sets are closed. Controls already added to TableLayoutPanel_FM
            ' stay visible.
            reader.Close()
            conn.Close()

        Finally
            conn.Close()
            If reader2 IsNot Nothing Then reader2.Close()
            conn2.Close()
        End Try
    End Function

    ''' <summary>
    ''' Lists open Terminart 2 appointments (Status below 2) of Status 2 contacts whose ID_Trainer
    ''' matches the selected instructor, joined through Kontakt_Termine and sorted by time. There is
    ''' no date bound, so the shown week does not limit the list. A fixed "Hufschmied" entry always
    ''' fills row 0.
    ''' </summary>
    Public Function Schmiedtermine()
        DBconnect()
        For idx As Integer = TableLayoutPanel_Schmied.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_Schmied.Controls(idx).Dispose()
        Next
        TableLayoutPanel_Schmied.Controls.Clear()
        ' RowCount is set to 30, while up to 100 entries plus the header can be added below.
        TableLayoutPanel_Schmied.RowCount = 30
        Dim sql As String
        Dim reader2 As MySqlDataReader
        Dim Pferdename As String
        Dim Pferde_ID As String
        Dim Index_Y As Integer = 0
        Dim hatZeilen As Boolean
        Dim Pferde_Info As New PferdeInfo
        Dim Bemerkung As String
        Dim sql_bemerkung As String
        Dim reader_bemerkung As MySqlDataReader

        Dim Schmied As New Training_Board_Control

        Dim Anzahl_Schmied As Integer = 0

        Schmied.Pferdename = "Hufschmied"
        Schmied.Bemerkung = ""
        Schmied.Termin = 0
        Schmied.Termin_Art = 0
        Schmied.LotNummer = 0
        Schmied.BackColor = System.Drawing.SystemColors.Control
        Schmied.BorderStyle = BorderStyle.None
        Schmied.ReiterID = 0
        Schmied.PferdID = Pferde_ID
        TableLayoutPanel_Schmied.Controls.Add(Schmied, 1, Index_Y)
        Index_Y += 1
        Dim _Trainer_id As Integer
        Try
            _Trainer_id = ComboBox_Trainer.SelectedValue
        Catch ex As Exception
            _Trainer_id = 0
        End Try
        Try 'Pferd und Kontakt Schmied
            sql = "SELECT Termine.UNIXTime,Termine.R,Termine.G,Termine.B,Termine.Terminart,Termine.Status,Termine.ID_Termine,Kontakt.ID_Trainer,Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status as Kontaktstatus, Kontakt.Firma1, Kontakt_Termine.Bemerkung FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Termine.Terminart = '2' and Termine.Status < '2') and (Kontakt.Status = '2' and Kontakt.ID_Trainer = '" & _Trainer_id & "') order by Termine.UNIXTime;"
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            hatZeilen = reader.HasRows
            If hatZeilen = True Then
                Do While reader.Read
                    ' After 100 entries the loop still reads the remaining rows but adds nothing.
                    If Anzahl_Schmied < 100 Then
                        Pferde_ID = reader("ID_Kontakt") 'ID_Pferde
                        Try
                            ' A DBNull Bemerkung cannot convert to String; the exception is caught
                            ' and an empty remark is used.
                            Bemerkung = reader("Bemerkung")
                        Catch ex As Exception
                            Bemerkung = ""
                        End Try

                        Pferdename = Pferde_Info.Get_Pferd_Namen_String(Pferde_ID)
                        Dim Schmied_Pferd As New Training_Board_Control
                        Schmied_Pferd.Pferdename = Pferdename
                        Schmied_Pferd.Bemerkung = Bemerkung
                        Schmied_Pferd.Termin = reader("ID_Termine")
                        Schmied_Pferd.Termin_Art = 2
                        Schmied_Pferd.LotNummer = 0
                        ' Each entry is coloured from the appointment's R, G and B columns. Values
                        ' outside 0 to 255 make FromArgb throw, which ends the list in the Catch
                        ' below.
                        Schmied_Pferd.BackColor = Color.FromArgb(reader("R"), reader("G"), reader("B"))
                        Schmied_Pferd.ReiterID = 0
                        Schmied_Pferd.PferdID = Pferde_ID
                        TableLayoutPanel_Schmied.Controls.Add(Schmied_Pferd, 1, Index_Y)
                        Index_Y += 1
                        Anzahl_Schmied += 1
                    End If
                Loop
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Lot_Board - Schmiedtermine ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()

        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' The first tick with editing off ends the startup phase and sets the interval to 1,800,000 ms
    ''' (30 minutes). The tick itself never rebuilds the board.
    ''' </summary>
    Private Sub Timer_Refreh_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_Refresh.Tick
        If CheckBox_Editieren.Checked = False Then
            Erster_Start = False
            Timer_Refresh.Interval = 1800000
        End If
    End Sub

    Private Sub ComboBox_Benutzer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Trainer.SelectedIndexChanged
        ' After startup, each selection change stores the trainer's display text, which main_Load
        ' uses to restore it, and rebuilds.
        If Erster_Start <> True Then
            Dim _Trainer_id As Integer
            Try
                _Trainer_id = ComboBox_Trainer.SelectedValue
            Catch ex As Exception
                _Trainer_id = 0
            End Try
            My.Settings.Lot_Board_Trainer = ComboBox_Trainer.Text
            My.Settings.Save()
            My.Settings.Reload()

            Raster_erstellen_neu()
        End If
    End Sub

    Private Sub Button_Editieren_Click(sender As Object, e As EventArgs) Handles Button_Editieren.Click
        ' Raster_erstellen_neu rereads Board_Fuehrmaschine and Board_Schmied from My.Settings, so
        ' any change to them appears once the modal dialog closes.
        Board_Config.ShowDialog()
        Raster_erstellen_neu()
    End Sub




End Class
