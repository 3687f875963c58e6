' Fills three grids on the Pferde form with the appointments linked to the current ID_Kontakt,
' newest first by UNIXTime. Each loader selects a different Terminart value from the Termine
' table. All three follow the same path: clear and lay out a five-column grid, run a parameterised
' MySQL query through the class-level conn, cmd and reader, add one row per record, then write the
' row count into the tab caption. They share that one connection, command and reader, and each
' opens the connection and closes it in Finally, so a call has to finish before another starts.
' Errors go to a message box instead of being thrown.
Imports MySql.Data.MySqlClient
Imports MySql.Data

Partial Public Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Termine laden"
    ''' <summary>
    ''' Loads appointments whose Kontakt_Termine link matches on ID_Kontakt and whose Terminart is
    ''' '0'. Unlike the other two loaders, it also colours each row from the record's R, G and B
    ''' columns and gives it a fixed height.
    ''' </summary>
    Function KontakteTermine()
        ' Rows are cleared first so that a reload replaces the list instead of appending to it;
        ' the row index bg below relies on the grid starting empty.
        DataGridKontaktTermine.Rows.Clear()
        DataGridKontaktTermine.ColumnCount = 5

        With DataGridKontaktTermine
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
            ' Column 0 keeps ID_Termine in every row without showing it.
            .Columns(0).Visible = False
            .Columns(1).Width = 80
            .Columns(2).Width = 90
            .Columns(3).Width = 1100
            .Columns(4).Width = 80
            ' Sorting is switched off on every column so the rows stay in the order the query
            ' returns, newest UNIXTime first.
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        Dim R As String
        Dim G As String
        Dim B As String

        ' i starts at 1 and is raised once per record, so after the final decrement it equals the
        ' number of rows read. For example, three records give 4 - 1 = 3.
        Dim i As Integer = 1
        ' bg is the index of the row just added. This holds because the grid was emptied above and
        ' rows are only ever appended.
        Dim bg As Integer = 0
        Dim sqlq As String = "SELECT Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='0') order by Termine.UNIXTime desc;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlq
            ' cmd is shared with the other loaders, so its earlier @ID_Kontakt parameter has to be
            ' removed before this one is added. Otherwise the parameter would be added twice.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()

            ' With no matching records the loop is skipped and the caption ends up as "Termine
            ' (0)".
            Dim CRowCount As Boolean = reader.HasRows
            With DataGridKontaktTermine.Rows
                If CRowCount = True Then
                    While reader.Read()

                        R = reader.Item("R")
                        G = reader.Item("G")
                        B = reader.Item("B")

                        ' There are three display cases. Different start and end timestamps show
                        ' "Mehrtägig". Equal timestamps with Zeit "00:00" show "Ganztägig".
                        ' Anything else shows the time range, e.g. Zeit "10:00" and ZeitEnde
                        ' "11:30" give "10:00 - 11:30". The Betreff cell always appends Ort in
                        ' parentheses.
                        If reader.Item("UNIXTime") <> reader.Item("UNIXTimeEnde") Then 'mehrtägig
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), "Mehrtägig", reader.Item("Betreff") & "  (" & reader.Item("Ort") & ")", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        ElseIf reader.Item("UNIXTime") = reader.Item("UNIXTimeEnde") And reader.Item("Zeit") = "00:00" Then 'ganztägig
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), "Ganztägig", reader.Item("Betreff") & "  (" & reader.Item("Ort") & ") ", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        Else
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & "  (" & reader.Item("Ort") & ") ", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        End If

                        ' R, G and B are strings that are converted implicitly to integers here. A
                        ' value outside 0–255 makes FromArgb throw; the Catch below handles it,
                        ' and the rows already added stay in the grid.
                        Me.DataGridKontaktTermine.Rows(bg).DefaultCellStyle.BackColor = Color.FromArgb(R, G, B)
                        DataGridKontaktTermine.Rows(bg).Height = 22
                        bg = bg + 1
                        i = i + 1
                    End While
                End If
                reader.Close()
            End With

        Catch ex As Exception
            ' Failures are reported and not rethrown. The reader is closed here because leaving it
            ' open would block the shared connection for the next query.
            MessageBox.Show(ex.Message, "Fehler: LoadKontaktTermine", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
        Finally
            ' Runs on success and on failure, so the shared connection is always closed before the
            ' method returns.
            conn.Close()
        End Try
        ' If an error interrupted the loop, this count covers only the rows added before the
        ' failure.
        i = i - 1
        TabPage_Termine.Text = "Termine (" & i.ToString & ")"
        ' Removes the default selection of the first row, so no appointment appears selected after
        ' loading.
        DataGridKontaktTermine.ClearSelection()
    End Function
#End Region

#Region "Reitstunden laden"
    ''' <summary>
    ''' Loads appointments with Terminart '8'. It uses the same grid layout and parameter handling
    ''' as KontakteTermine but adds no row colouring and no "Ganztägig" case.
    ''' </summary>
    Function KontakteReitstunden()
        DataGridView_Reitstunden.Rows.Clear()
        DataGridView_Reitstunden.ColumnCount = 5

        With DataGridView_Reitstunden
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

        Dim R As String
        Dim G As String
        Dim B As String


        Dim i As Integer = 1
        Dim bg As Integer = 0
        ' Unlike the first query, this one joins Kontakt_Termine on ID_Pferd, so the current
        ' ID_Kontakt is matched against that column.
        Dim sqlq As String = "SELECT Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt  JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Pferd JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart ='8' order by Termine.UNIXTime desc;"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlq
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()

            Dim CRowCount As Boolean = reader.HasRows
            With DataGridView_Reitstunden.Rows
                If CRowCount = True Then
                    While reader.Read()

                        R = reader.Item("R")
                        G = reader.Item("G")
                        B = reader.Item("B")


                        ' Only two cases apply here. Any record whose start and end timestamps are
                        ' equal shows its time range, including one that starts at "00:00".
                        If reader.Item("UNIXTime") <> reader.Item("UNIXTimeEnde") Then 'mehrtägig
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), "Mehrtägig", reader.Item("Betreff") & "  (" & reader.Item("Ort") & ")", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        Else
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & "  (" & reader.Item("Ort") & ") ", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        End If

                        i = i + 1
                    End While
                End If
                reader.Close()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LoadKontaktReitstunden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()
        End Try
        ' The count feeds the Reitstunden tab caption, e.g. "Reitstunden (2)" for two records.
        i = i - 1
        TabPage_Reitstunden.Text = "Reitstunden (" & i.ToString & ")"
        DataGridView_Reitstunden.ClearSelection()
    End Function
#End Region

#Region "Verleih laden"
    ''' <summary>
    ''' Loads appointments with Terminart '10' into the Verleih grid. It uses the same ID_Pferd join
    ''' and two-case time display as KontakteReitstunden.
    ''' </summary>
    Function Kontakte_Verleih_Pferd()
        DataGridView_Verleih.Rows.Clear()
        DataGridView_Verleih.ColumnCount = 5

        With DataGridView_Verleih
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

        Dim R As String
        Dim G As String
        Dim B As String


        Dim i As Integer = 1
        Dim bg As Integer = 0
        ' Matches the Reitstunden query except for the Terminart filter, so the two grids list
        ' disjoint sets of appointments for the same ID.
        Dim sqlq As String = "SELECT Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt  JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Pferd JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart ='10' order by Termine.UNIXTime desc;"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlq
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()

            Dim CRowCount As Boolean = reader.HasRows
            With DataGridView_Verleih.Rows
                If CRowCount = True Then
                    While reader.Read()

                        R = reader.Item("R")
                        G = reader.Item("G")
                        B = reader.Item("B")


                        If reader.Item("UNIXTime") <> reader.Item("UNIXTimeEnde") Then 'mehrtägig
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), "Mehrtägig", reader.Item("Betreff") & "  (" & reader.Item("Ort") & ")", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        Else
                            .Add(reader.Item("ID_Termine"), reader.Item("Datum"), reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"), reader.Item("Betreff") & "  (" & reader.Item("Ort") & ") ", Funktionen.GetTerminStatusString(reader.Item("Status")))
                        End If

                        i = i + 1
                    End While
                End If
                ' The reader is closed inside the Try on the normal path; the Catch closes it
                ' again only on failure.
                reader.Close()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LoadKontaktReitstunden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()
        End Try
        ' The count feeds the "Pferdeverleih" caption on TabPage_Verleih.
        i = i - 1
        TabPage_Verleih.Text = "Pferdeverleih (" & i.ToString & ")"
        DataGridView_Verleih.ClearSelection()
    End Function

#End Region

End Class
