' Fills the contact window's appointment grid and memo grid from the database, and opens a
' document folder window for a double-clicked document row. Both loaders share the class's conn,
' cmd and reader fields. Each one sets the connection string, opens conn, reads rows into a grid
' it builds by hand, and closes conn in Finally, so one load must finish before another uses them.
' Each loader also writes its row count into its tab caption. The memo grid is filled either row
' by row by LoadMemo or by binding it to a DataSet in ClearMemo, and the radio buttons choose
' which memo filter LoadMemo applies.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports CRM.Funktionen

Partial Public Class Ressource
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "LoadKontaktTermine"

    ''' <summary>
    ''' Rebuilds the appointment grid for the current ID_Kontakt with past appointments only, newest
    ''' first. The function returns no value, so callers get Nothing.
    ''' </summary>
    Public Function KontakteTermine()


        ' Rows are cleared before ColumnCount is set, so a reload replaces the previous contact's
        ' list rather than appending to it.
        DataGridKontaktTermine.Rows.Clear()
        DataGridKontaktTermine.ColumnCount = 5

        Dim sql As String
        Dim count As Integer
        Dim hasrows As Boolean

        With DataGridKontaktTermine
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Zeit"
            .Columns(3).Name = "Betreff"
            .Columns(4).Name = "Status"

            .Columns(0).Visible = False
            .Columns(1).Width = 80
            .Columns(2).Width = 90
            .Columns(3).Width = 1100
            .Columns(4).Width = 80

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        ' count starts at 1 and goes up by one for each row, so subtracting 1 after the loop gives
        ' the row count. o is the index of the row just added, because rows are appended in order
        ' to a cleared grid.
        count = 1
        Dim o As Integer = 0

        ' Only appointments that start up to today's timestamp are listed, and Terminart 8 and 10
        ' are left out. The contact id is passed as a parameter, while the timestamp is
        ' concatenated into the text.
        sql = "SELECT Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde," & _
               "Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
               "FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
               "where (Kontakt.ID_Kontakt = @ID_Kontakt and (Termine.Terminart<>'8' and Termine.Terminart<>'10') and Termine.UNIXTime <='" & Funktionen.GetTimestamp(Date.Today) & "') order by Termine.UNIXTime desc;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()


            cmd.CommandText = sql
            ' Parameters are cleared before adding because cmd is shared with other methods and
            ' may still hold earlier ones. Clearing them again after ExecuteReader leaves cmd
            ' empty for the next caller.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            cmd.Parameters.Clear()
            Dim R, G, B As String
            hasrows = reader.HasRows

            With DataGridKontaktTermine.Rows
                If hasrows = True Then
                    Do While reader.Read
                        R = reader("R")
                        G = reader("G")
                        B = reader("B")

                        ' Time column: if the start and end timestamps differ, it shows
                        ' "Mehrtägig". If they are equal and Zeit is "00:00", it shows
                        ' "Ganztägig". Otherwise it shows "Zeit - ZeitEnde", e.g. "09:00 - 10:30".
                        ' The Betreff cell gets the location appended in parentheses.
                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                            .Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", Funktionen.GetTerminStatusString(reader("Status")))
                        Else
                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                .Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ") ", Funktionen.GetTerminStatusString(reader("Status")))
                            Else
                                .Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", Funktionen.GetTerminStatusString(reader("Status")))
                            End If
                        End If

                        If o Mod 2 = 0 Then
                            DataGridKontaktTermine.Rows(o).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
                        Else
                            DataGridKontaktTermine.Rows(o).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                        End If


                        ' The stored R, G and B strings are converted to integers here, and this
                        ' colour replaces the shading set just above, so each row ends up in its
                        ' appointment's own colour. A value outside 0–255 throws, which ends the
                        ' loop and keeps the rows loaded so far.
                        DataGridKontaktTermine.Rows(o).DefaultCellStyle.BackColor = Color.FromArgb(R, G, B)
                        DataGridKontaktTermine.Rows(o).Height = 22

                        o = o + 1
                        count = count + 1

                    Loop
                End If
                reader.Close()
            End With


        Catch ex As Exception
            ' On error, the message names the load, the reader is closed, and the tab caption
            ' below still counts the rows added before the failure.
            MessageBox.Show(ex.Message, "Fehler: LoadKontaktTermine", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()

        Finally
            conn.Close()
        End Try


        ' Example: three rows read take count from 1 to 4, and the caption becomes "Termine (3)".
        count = count - 1
        TabPage_Termine.Text = "Termine (" + count.ToString + ")"
        DataGridKontaktTermine.ClearSelection()
    End Function

#End Region

#Region "LoadKontakteDMS"

    ''' <summary>
    ''' Opens the document folder for the double-clicked row, unless the user's rights string holds
    ''' "N" at position 78.
    ''' </summary>
    Private Sub DataGridViewKontakte_DMS_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewKontakte_DMS.CellDoubleClick

        If MDI.RechteString(78) = "N" Then
            Dim _Result As DialogResult = MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim id As Integer
        Try
            ' The cell text is converted to Integer. If the text is empty or not numeric, the
            ' conversion throws, id stays 0 (Nothing for Integer), and both checks exit.
            id = DataGridViewKontakte_DMS.CurrentRow.Cells(0).Value.ToString
            If id = Nothing Then
                Exit Sub
            End If
        Catch
            If id = Nothing Then
                Exit Sub
            End If
        End Try

        ' The id is handed to the folder window and its blobs are loaded before Show docks it as a
        ' document in the main dock panel. The contact list, category tree and details are loaded
        ' after it is shown. The title comes from column 2.
        Dim DMS As New DMS_Mappe

        DMS.Text = "Dokumentenmappe " & DataGridViewKontakte_DMS.CurrentRow.Cells(2).Value.ToString
        DMS.SplitContainer2.Panel1Collapsed = True
        DMS.id(id)
        DMS.LoadBlobToMinis(id)
        DMS.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        DMS.DMSKontakte()
        DMS.LadeKategorieBaum()

        DMS.LoadDMS_Details(id)

    End Sub

#End Region

#Region "LoadMemo"

    ''' <summary>
    ''' When auswahl is 1, the query lists memos matching either ID_kontakt or kontakt_ID. Any other
    ''' value, including 0 from ChooseMemo when no button is checked, matches ID_kontakt only. The
    ''' ids are concatenated into the SQL as integers.
    ''' </summary>
    Public Function LoadMemo(ByVal ID_kontakt As Integer, ByVal kontakt_ID As Integer, ByVal auswahl As Integer)

        Dim sql As String
        Dim count, rowsindex As Integer
        Dim hasrows As Boolean

        If auswahl = 1 Then
            sql = "SELECT  * FROM Memo where ID_Kontakt = " & ID_kontakt & " or Kontakt_ID = " & kontakt_ID & " order by UNIXTime desc;"
        Else
            sql = "SELECT  * FROM Memo where ID_Kontakt = " & ID_kontakt & " order by UNIXTime desc;"
        End If

        ' ClearMemo may have bound the grid to a DataSet, whose rows cannot be cleared.
        DataGridView3.DataSource = Nothing
        DataGridView3.Rows.Clear()
        DataGridView3.ColumnCount = 3


        With DataGridView3
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Memotext"

            .Columns(0).Visible = False
            .Columns(1).Width = 90
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        End With


        ' rowsindex points at the row just added, for its height and shading. count starts at 1 as
        ' in KontakteTermine, so two memos give the caption "Memo (2)".
        rowsindex = 0

        count = 1

        Try

            conn.ConnectionString = DatenbankString

            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sql

            reader = cmd.ExecuteReader
            hasrows = reader.HasRows

            With DataGridView3.Rows
                If hasrows = True Then
                    Do While reader.Read

                        .Add(reader("ID_Memo"), reader("Datum"), reader("Memotext"))
                        DataGridView3.Rows(rowsindex).Height = 30

                        If rowsindex Mod 2 = 0 Then
                            DataGridView3.Rows(rowsindex).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
                        Else
                            DataGridView3.Rows(rowsindex).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                        End If

                        rowsindex = rowsindex + 1
                        count = count + 1

                    Loop
                End If
                reader.Close()
            End With


        Catch ex As Exception
            ' Database errors are shown here and swallowed, so a caller's own Catch never sees
            ' them.
            MessageBox.Show(ex.Message, "Fehler: LoadMemo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            conn.Close()
        End Try

        count = count - 1
        TabPage_Notizen.Text = "Memo (" + count.ToString + ")"
        DataGridView3.ClearSelection()
    End Function

    ''' <summary>
    ''' Binds the memo grid to a DataSet holding the Memo rows with ID_Kontakt 0, so the grid takes
    ''' that table's columns instead of the three LoadMemo builds. The adapter's first command is
    ''' replaced by a new SQLiteCommand on the same connection. Only SQLiteException is caught; any
    ''' other error reaches the caller.
    ''' </summary>
    Public Function ClearMemo()
        Dim sql As String

        sql = "SELECT  * FROM Memo where ID_Kontakt = 0;"

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Dim adapter = New SQLiteDataAdapter(cmd)
        Dim dataset As DataSet = New DataSet

        adapter.SelectCommand = New SQLiteCommand(sql, conn)

        Try
            conn.Open()
            adapter.Fill(dataset, "Memo")
            DataGridView3.DataSource = dataset
            DataGridView3.DataMember = "Memo"
            DataGridView3.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Catch ex As SQLiteException
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try


    End Function

    ''' <summary>
    ''' Returns 1 when RadioButton1 is checked and 2 when RadioButton2 is. If both are checked, 2
    ''' wins; if neither is, the result is 0.
    ''' </summary>
    Public Function ChooseMemo()
        Dim auswahl As Integer
        If RadioButton1.Checked = True Then
            auswahl = 1
        End If
        If RadioButton2.Checked = True Then
            auswahl = 2
        End If

        Return auswahl

    End Function

    ''' <summary>
    ''' Runs both when RadioButton2 is checked and when it is unchecked, and stores the choice in
    ''' Memoauswahl. ClearMemo runs only for exceptions that LoadMemo raises outside its own Try,
    ''' such as during grid setup.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Memoauswahl = ChooseMemo()
        Try
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
        Catch ex As Exception
            ClearMemo()
        End Try
    End Sub

#End Region

End Class
