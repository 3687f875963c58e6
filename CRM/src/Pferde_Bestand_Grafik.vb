' Draws a stable floor plan for the building category chosen in a combo box as a grid of
' Stallplan_Control_Box controls inside TableLayoutPanel_Belegungen, and prints that plan or
' feeding plans. On load the form gets its connection objects from DBconnect, fills the combo from
' Boxen_Kat, restores the last chosen name from My.Settings and builds the grid with
' Raster_erstellen. Raster_erstellen reads the category's X/Y size into the two NumericUpDowns and
' creates one box per cell. Changing the category, toggling edit mode or pressing refresh rebuilds
' the grid, and in edit mode Button2 saves the size via Raster_save first. Every method shares the
' conn, cmd and reader fields, so queries open and close the same connection one after another.
Imports WeifenLuo.WinFormsUI.Docking

Public Class Pferde_Bestand_Grafik
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Dim ErsterStart As Boolean = True
    Dim ID_Kontakt As String = 0
    Dim ID_Boxen As String = 0
    Dim firststart As Boolean = True
    Dim Status As String = 2
    Dim Belegungsanzahl As String
    ''' <summary>
    ''' Cell counters of the fill loop in Raster_erstellen, kept as fields; both its success and
    ''' failure paths reset them to 0 so the next build starts at cell (0,0).
    ''' </summary>
    Dim X_index As Integer = 0
    Dim Y_index As Integer = 0
    ''' <summary>
    ''' These objects are declared without a type, so calls on them are late-bound; DBconnect fills
    ''' them and the query methods reuse them.
    ''' </summary>
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String
    ''' <summary>
    ''' Copied from DatenbankString in main_Load after DBconnect has run.
    ''' </summary>
    Public Datenbank As String
    Dim DatenbankStatus As String

    ''' <summary>
    ''' Creates a fresh DBinterface on every call and points all six shared connection, command and
    ''' reader fields, plus the connection string, at its objects; Raster_save and Raster_erstellen
    ''' call it first, while the other query methods reuse whatever the last call set up.
    ''' </summary>
    Public Function DBconnect()
        Dim DBconnectX = New DBinterface

        conn = DBconnectX.Connection_1
        cmd = DBconnectX.Command_1
        reader = DBconnectX.DataReader_1

        conn2 = DBconnectX.Connection_2
        cmd2 = DBconnectX.Command_2
        reader2 = DBconnectX.DataReader_2

        DatenbankString = DBconnectX.Datenbankstring
    End Function

    Private Sub main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Entry 118 of MDI.RechteString must be "J" to show the edit checkbox; any other value
        ' hides it, so edit mode cannot be switched on from this form.
        If MDI.RechteString(118) = "J" Then
            CheckBox_Editieren.Visible = True
        Else
            CheckBox_Editieren.Visible = False
        End If

        ' The size inputs and the save button stay hidden until CheckBox_Editieren_CheckedChanged
        ' shows them.
        Label1.Visible = False
        Label3.Visible = False
        NumericUpDown_X.Visible = False
        NumericUpDown_Y.Visible = False
        Button2.Visible = False

        ' Must come before BindCombo_Kategorie, which uses conn and cmd without calling DBconnect
        ' itself.
        DBconnect()
        Datenbank = DatenbankString

        BindCombo_Kategorie()

        ' Selects the category by its saved display name; any SelectedIndexChanged this raises
        ' skips the rebuild because firststart is still True, so the grid is built once by the
        ' call below.
        ComboBox_Auswahl_Kathegorie.Text = My.Settings.Auswahl_Belegung

        Raster_erstellen()

        ' From here on, every category change rebuilds the grid.
        firststart = False
    End Sub
    ''' <summary>
    ''' Builds an in-memory table with ID and Wert columns from Boxen_Kat, sorted by Wert, and binds
    ''' it to the category combo with Wert shown and ID as value.
    ''' </summary>
    Private Function BindCombo_Kategorie()
        Dim SQL_String As String
        Dim dsSubs = New DataSet("BindingCombo")
        Dim dtSubs = New DataTable("Bind")
        Dim myColInstitut = New DataColumn("ID")
        myColInstitut.DataType = GetType(Integer)

        Dim myColSubKey = New DataColumn("Wert")
        myColSubKey.DataType = GetType(String)

        dtSubs.Columns.Add(myColInstitut)
        dtSubs.Columns.Add(myColSubKey)
        dsSubs.Tables.Add(dtSubs)

        Dim Kategorien_vorhanden As Boolean
        Dim i As Integer = 0

        SQL_String = "SELECT * FROM Boxen_Kat order by Wert asc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL_String
            reader = cmd.ExecuteReader

            Kategorien_vorhanden = reader.HasRows

            ' The placeholder row with ID 0 always comes first, so with three categories the combo
            ' holds four items.
            dtSubs.Rows.Add("0", "Bitte auswählen...")
            If Kategorien_vorhanden = True Then
                While reader.Read
                    dtSubs.Rows.Add(reader("ID"), reader("Wert"))
                End While
            Else
                ' With no categories a second, empty row with ID 0 is added after the placeholder.
                dtSubs.Rows.Add("0", "")
            End If
            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Funktion BindCombo_Kategorie()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The connection is closed even when the query fails; the reader is closed only on the
            ' success path.
            conn.Close()
        End Try

        ' Binding runs even after a database error, using whatever rows were added before it;
        ' clearing Text afterwards leaves the combo showing no choice until main_Load sets the
        ' saved name.
        With ComboBox_Auswahl_Kathegorie
            .DataSource = dsSubs.Tables("Bind")
            .DisplayMember = "Wert"
            .ValueMember = "ID"
            .Text = String.Empty
        End With


    End Function

    Private Sub Button_Bestand_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Bestand_Aktualisieren.Click
        Raster_erstellen()
    End Sub
    Private Sub ComboBox_Auswahl_Kathegorie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Auswahl_Kathegorie.SelectedIndexChanged
        ' Keeps the load sequence from building the grid twice.
        If firststart = False Then
            Raster_erstellen()
        End If
        ' The tab title follows the combo text, including during load.
        Me.TabText = "Stallplan - " & ComboBox_Auswahl_Kathegorie.Text
    End Sub


    Private Sub Pferde_Bestand_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The category is saved by its display text, not its ID, and main_Load restores it by
        ' text.
        My.Settings.Auswahl_Belegung = ComboBox_Auswahl_Kathegorie.Text
        My.Settings.Save()
        My.Settings.Reload()

        ' Disposing a child control also removes it from the panel's Controls collection, so the
        ' loop runs from the last index down; counting up would skip every second box as the
        ' indexes shift.
        For idx As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
            Dim ctlControl As Control = TableLayoutPanel_Belegungen.Controls(idx)

            If TypeOf ctlControl Is Stallplan_Control_Box Then
                DirectCast(ctlControl, Stallplan_Control_Box).Dispose()

            End If
        Next idx
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Writes the two NumericUpDown values into X and Y of the Boxen_Kat row whose ID is the
    ''' selected combo value; the affected row count goes into i and is not used further.
    ''' </summary>
    Function Raster_save()
        DBconnect()
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Dim SQLSting As String
        Dim i As Integer = 0

        conn.Open()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@X", CStr(NumericUpDown_X.Value))
        cmd.Parameters.AddWithValue("@Y", CStr(NumericUpDown_Y.Value))
        ' CStr of a missing SelectedValue gives Nothing, so If substitutes an empty string; the
        ' placeholder selection passes ID 0 instead.
        cmd.Parameters.AddWithValue("@ID", If(CStr(ComboBox_Auswahl_Kathegorie.SelectedValue), ""))
        SQLSting = "update Boxen_Kat set X = @X, Y = @Y where ID = @ID;"

        cmd.CommandText = SQLSting
        i = cmd.ExecuteNonQuery
        conn.close()
    End Function

    ''' <summary>
    ''' Works in three steps: it reads the grid size of the selected category, disposes the old
    ''' boxes and then fills every cell of the new size row by row.
    ''' </summary>
    Function Raster_erstellen()
        '#########################################################################
        ' Grösse des Stalls holen_______________________________________________
        '#########################################################################
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.Parameters.Clear()
            ' Same Nothing-to-empty-string handling as in Raster_save.
            cmd.Parameters.AddWithValue("@ID", If(CStr(ComboBox_Auswahl_Kathegorie.SelectedValue), ""))
            cmd.CommandText = "SELECT * FROM Boxen_Kat where ID = @ID;"
            reader = cmd.ExecuteReader
            Dim Kategorien_vorhanden As Boolean = reader.HasRows
            ' When no row matches, for example with the placeholder ID 0, the NumericUpDowns keep
            ' their previous values, so the grid is rebuilt with the last size shown.
            If Kategorien_vorhanden = True Then
                While reader.Read
                    ' Setting Value outside the control's Minimum/Maximum throws
                    ' ArgumentOutOfRangeException, which the general Catch below handles by
                    ' closing the reader and connection without a message.
                    NumericUpDown_X.Value = reader("X")
                    NumericUpDown_Y.Value = reader("Y")
                End While
            End If
            reader.Close()
            conn.close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Funktion Raster_erstellen()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
            conn.close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            conn.close()
        End Try

        '#########################################################################
        ' Raster ggf. löschen
        '#########################################################################
        For idx As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
            Dim ctlControl As Control = TableLayoutPanel_Belegungen.Controls(idx)

            If TypeOf ctlControl Is Stallplan_Control_Box Then
                DirectCast(ctlControl, Stallplan_Control_Box).Dispose()

            End If
        Next idx
        ' Clear also removes any controls in the panel that are not boxes, so the panel is empty
        ' before filling.
        TableLayoutPanel_Belegungen.Controls.Clear()
        GC.Collect()

        '#########################################################################
        ' Raster mit Controls füllen
        '#########################################################################
        TableLayoutPanel_Belegungen.ColumnCount = NumericUpDown_X.Value
        TableLayoutPanel_Belegungen.RowCount = NumericUpDown_Y.Value
        Dim z As Integer = 0
        Try
            ' The outer loop walks rows and the inner one columns; with X=4, Y=3 the boxes are
            ' made for (0,0) through (3,0), then (0,1) onward, ending at (3,2) with z = 12.
            While Y_index < NumericUpDown_Y.Value
                While X_index < NumericUpDown_X.Value
                    Dim Stallplan_Control_Box As New Stallplan_Control_Box
                    Stallplan_Control_Box.X = X_index
                    Stallplan_Control_Box.Y = Y_index
                    Stallplan_Control_Box.Boxen_Kat_ID = ComboBox_Auswahl_Kathegorie.SelectedValue
                    ' X, Y and the category ID are set before Get_Control_ID runs; the read-only
                    ' branch below then tests Control_ID.
                    Stallplan_Control_Box.Get_Control_ID()

                    '#########################################################################
                    'Wenn der Bearbeitungsmodus an steht
                    '#########################################################################
                    If CheckBox_Editieren.Checked = True Then
                        ' In edit mode every cell gets a box, including cells whose Control_ID is
                        ' 0, so empty places can be edited.
                        Stallplan_Control_Box.EditMode = True
                        Stallplan_Control_Box.ContextMenuBoxen.Enabled = CheckBox_Editieren.Checked
                        TableLayoutPanel_Belegungen.Controls.Add(Stallplan_Control_Box, X_index, Y_index)

                        '#########################################################################
                        'Wenn der Bearbeitungsmodus aus ist, werden ohne Eintrag (ID = 0 ),
                        'die Felder nicht mit einer control_box gefüllt.
                        '#########################################################################
                    Else
                        ' Outside edit mode only boxes with Control_ID above 0 are shown; the
                        ' others are disposed at once, since no panel holds them.
                        If Stallplan_Control_Box.Control_ID > 0 Then
                            Stallplan_Control_Box.ContextMenuBoxen.Enabled = CheckBox_Editieren.Checked
                            TableLayoutPanel_Belegungen.Controls.Add(Stallplan_Control_Box, X_index, Y_index)
                        Else
                            Stallplan_Control_Box.Dispose()
                        End If
                    End If

                    X_index = X_index + 1
                    ' z counts every box created, whether shown or disposed, and is the number
                    ' shown in the message below.
                    z = z + 1
                End While
                X_index = 0
                Y_index = Y_index + 1
            End While
            ' Reset so the next call starts again at the first cell.
            X_index = 0
            Y_index = 0
            GC.Collect()
        Catch ex As Exception
            ' Any exception while filling resets the counters, disposes and clears every box
            ' already placed, and reports z, the number of boxes created before the failure, as
            ' the maximum.
            X_index = 0
            Y_index = 0
            For idx As Integer = TableLayoutPanel_Belegungen.Controls.Count - 1 To 0 Step -1
                Dim ctlControl As Control = TableLayoutPanel_Belegungen.Controls(idx)

                If TypeOf ctlControl Is Stallplan_Control_Box Then
                    DirectCast(ctlControl, Stallplan_Control_Box).Dispose()

                End If
            Next idx
            TableLayoutPanel_Belegungen.Controls.Clear()
            GC.Collect()
            MessageBox.Show("Die max. Anzahl(" & z & ") zum anzeigen der Boxen ist erreicht.", "Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Function
    ''' <summary>
    ''' Saves the new size first so that Raster_erstellen reads it back from Boxen_Kat when it
    ''' rebuilds the grid.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Raster_save()
        Raster_erstellen()
    End Sub

    ''' <summary>
    ''' Shows the size inputs and cell borders in edit mode and hides them otherwise, then rebuilds,
    ''' because edit mode decides which cells get boxes and whether their context menus are enabled.
    ''' </summary>
    Private Sub CheckBox_Editieren_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Editieren.CheckedChanged
        If CheckBox_Editieren.Checked = True Then
            Label1.Visible = True
            Label3.Visible = True
            NumericUpDown_X.Visible = True
            NumericUpDown_Y.Visible = True
            Button2.Visible = True
            TableLayoutPanel_Belegungen.CellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]

        Else
            Label1.Visible = False
            Label3.Visible = False
            NumericUpDown_X.Visible = False
            NumericUpDown_Y.Visible = False
            Button2.Visible = False
            TableLayoutPanel_Belegungen.CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        End If
        Raster_erstellen()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drucken.Click
        Dim Report_vor_dem_Drucken As New Drucken_Kalender
        ' Stallplan_drucken is used through its default instance; it is sized to 1400 by 880 and
        ' refreshed before the grid panel it references is drawn.
        Stallplan_drucken.TableLayoutPanel1 = TableLayoutPanel_Belegungen
        Stallplan_drucken.Height = 880
        Stallplan_drucken.Width = 1400
        Stallplan_drucken.Refresh()
        Stallplan_drucken.Visible = False
        ' The bitmap takes the width and height of the panel referenced after the assignment
        ' above, so the whole panel is captured in one image.
        Dim bm As New Bitmap(Stallplan_drucken.TableLayoutPanel1.Width, Stallplan_drucken.TableLayoutPanel1.Height)
        Dim r As New Rectangle(0, 0, Stallplan_drucken.TableLayoutPanel1.Width, Stallplan_drucken.TableLayoutPanel1.Height)
        Stallplan_drucken.TableLayoutPanel1.DrawToBitmap(bm, r)
        ' The captured image becomes the content of the Drucken_Kalender report maker, after which
        ' the helper form is closed.
        Report_vor_dem_Drucken.dokument = bm
        Stallplan_drucken.Close()
        GC.Collect()

        '#########################################################################
        'Überschrift Listen-Bezeichnung
        '#########################################################################
        Report_vor_dem_Drucken.DocumentHeaderText = "Stallplan " & ComboBox_Auswahl_Kathegorie.Text
        ' ReportDocument_Futterplan is shared by all three print handlers; each one replaces its
        ' ReportMaker before showing a preview.
        ReportDocument_Futterplan.ReportMaker = Report_vor_dem_Drucken

        Dim neuer_IT_Support_Report As New Drucken_Vorschau
        neuer_IT_Support_Report.PrintPreviewControl_Vorschau.Document = ReportDocument_Futterplan

        '-----------------------------------------------------
        'Documentation:
        'complete Documents have .Reset() and
        '.TotalPages hopefully their FreeBytes are
        'at original State after .reset(), but they
        'have some bytes freed up after computing .TotalPages
        '-----------------------------------------------------

        neuer_IT_Support_Report.TotalSeiten = ReportDocument_Futterplan.TotalPages

        ' The preview opens as a docked document tab in the main window's dock panel.
        neuer_IT_Support_Report.Show(MDI.DockPanel_Standardansicht, DockState.Document) ' neues Fenster als Unterfenster
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drucken_Futterplan.Click
        ' Prints the feeding plan for the selected building only, passing its display name as
        ' heading and its combo value as ID.
        Dim Report_vor_dem_Drucken As New Drucken_Stall_Futterplan ' Erstellt eine neues Report_vor_dem_Drucken aus dem Template

        '#########################################################################
        'Stallgebäude_Bezeichnung als Überschrift für die Reportliste
        '#########################################################################
        Report_vor_dem_Drucken.Stallgebäude = ComboBox_Auswahl_Kathegorie.Text
        '#########################################################################
        'Stallgebäude_ID für die SQL-Abfage
        '#########################################################################
        Report_vor_dem_Drucken.Stallgebäude_ID = ComboBox_Auswahl_Kathegorie.SelectedValue
        '#########################################################################
        'Status für die Unterscheidung zwischen Stallgebäude oder Alle_Stallgebäude (True = Alle)
        '#########################################################################
        Report_vor_dem_Drucken.Stallgebäude_Alle_Drucken = False
        ' With Stallgebäude_Alle_Drucken False the report maker gets no ID array, only the single
        ' ID set above.
        ReportDocument_Futterplan.ReportMaker = Report_vor_dem_Drucken

        Dim neuer_IT_Support_Report As New Drucken_Vorschau
        neuer_IT_Support_Report.PrintPreviewControl_Vorschau.Document = ReportDocument_Futterplan

        '-----------------------------------------------------
        'Documentation:
        'complete Documents have .Reset() and
        '.TotalPages hopefully their FreeBytes are
        'at original State after .reset(), but they
        'have some bytes freed up after computing .TotalPages
        '-----------------------------------------------------

        neuer_IT_Support_Report.TotalSeiten = ReportDocument_Futterplan.TotalPages

        neuer_IT_Support_Report.Show(MDI.DockPanel_Standardansicht, DockState.Document) ' neues Fenster als Unterfenster

    End Sub

    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The new instance runs its own Load, so its category comes from
        ' My.Settings.Auswahl_Belegung, which is only written when a form closes.
        Dim Pferde_Bestandsliste As New Pferde_Bestand_Grafik
        Pferde_Bestandsliste.TabText = "Stallplan - " & ComboBox_Auswahl_Kathegorie.Text.ToString
        Pferde_Bestandsliste.Show(MDI.DockPanel_Standardansicht, DockState.Document) ' neues Fenster als Unterfenster
    End Sub

    ''' <summary>
    ''' Runs the same category query twice, first to count the rows and then to copy their IDs into
    ''' an array sized from that count, and hands the array to the feeding-plan report.
    ''' </summary>
    Private Sub Button_Drucken_alle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drucken_alle.Click
        '#########################################################################
        'Ganzer Bestand Futterplan Drucken
        '#########################################################################
        Dim Kategorien_vorhanden As Boolean
        Dim i As Integer = 0

        Dim SQL_String As String = "SELECT * FROM Boxen_Kat order by Wert asc"

        '#########################################################################
        'Anzahl der Katgorien zählen
        '#########################################################################
        Try
            ' No DBconnect call here; the objects set up by the last DBconnect call are reused.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL_String
            reader = cmd.ExecuteReader

            Kategorien_vorhanden = reader.HasRows

            If Kategorien_vorhanden = True Then
                While reader.Read
                    i = i + 1
                End While
            Else
                ' With no categories the count is set to 1, so the array below still gets slots.
                i = 1
            End If
            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Kategorien auszählen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        '#########################################################################
        ' Array neu bilden
        '#########################################################################
        Dim Array_Kategorien(i) As String
        ' Array_Kategorien was declared with upper bound i, so it has i+1 slots: with 5 categories
        ' the IDs fill indices 0 to 4 and index 5 stays Nothing; z is the next write position.
        Dim z = 0

        '#########################################################################
        'Kategorien in ein Array schreiben
        '#########################################################################
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL_String
            reader = cmd.ExecuteReader

            Kategorien_vorhanden = reader.HasRows

            If Kategorien_vorhanden = True Then
                While reader.Read
                    ' IDs are stored as strings, in the same Wert order as the combo.
                    Array_Kategorien(z) = (reader("ID"))
                    z = z + 1
                End While
            Else
                ' With no categories, slot 0 holds the string "0".
                Array_Kategorien(z) = 0
            End If
            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Kategorien in Array schreiben", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        ' The report maker gets the full ID array, the current combo value as Stallgebäude_ID, and
        ' Stallgebäude_Alle_Drucken True to tell it to use the array.
        Dim Report_vor_dem_Drucken As New Drucken_Stall_Futterplan ' Erstellt eine neues Report_vor_dem_Drucken aus dem Template
        '#########################################################################
        ' Array das die IDs enthält, bleibt erhalten
        '#########################################################################
        Report_vor_dem_Drucken.Stallgebäude_Alle = Array_Kategorien
        '#########################################################################
        'Stallgebäude_ID für die SQL-Abfage
        '#########################################################################
        Report_vor_dem_Drucken.Stallgebäude_ID = ComboBox_Auswahl_Kathegorie.SelectedValue
        '#########################################################################
        'Status für die Unterscheidung zwischen Stallgebäude oder Alle_Stallgebäude (True = Alle)
        '#########################################################################
        Report_vor_dem_Drucken.Stallgebäude_Alle_Drucken = True
        ReportDocument_Futterplan.ReportMaker = Report_vor_dem_Drucken

        Dim neuer_IT_Support_Report As New Drucken_Vorschau
        neuer_IT_Support_Report.PrintPreviewControl_Vorschau.Document = ReportDocument_Futterplan

        ' The page count is read from the document before the preview is shown, the same as in the
        ' other print handlers.
        neuer_IT_Support_Report.TotalSeiten = ReportDocument_Futterplan.TotalPages

        neuer_IT_Support_Report.Show(MDI.DockPanel_Standardansicht, DockState.Document) ' neues Fenster als Unterfenster
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint
    End Sub
End Class
