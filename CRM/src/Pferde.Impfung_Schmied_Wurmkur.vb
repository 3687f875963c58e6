' Loads three appointment grids on the horse form (Impfungen, Schmied, Wurmkuren) from the MySQL
' Termine table for the current contact. The three functions differ only in the Terminart value,
' the grid, the label and the tab they fill. Each one clears and formats its grid, runs a query
' for Status '2' and adds one colored row per appointment. It then reuses the same command and its
' @ID_Kontakt parameter for a second query with Status '0' that fills a label. All three share the
' form-level conn, cmd and reader fields with ID_Kontakt and DatenbankString, so they must not run
' at the same time.
Imports MySql.Data.MySqlClient
Partial Public Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Deklarationen"

#End Region

#Region "Pferd: Impfungen"

    ''' <summary>
    ''' Rebuilds the Impfungen grid from scratch on each call, so calling it again after data
    ''' changes does not duplicate rows. Nothing is returned; the results are the grid rows, the
    ''' label text and tag, and the tab caption.
    ''' </summary>
    Function Pferd_Impfung()
        Me.DataGridView_Impfungen.Rows.Clear()
        ' Setting ColumnCount to 5 adds or removes plain text columns so that Columns(0) to
        ' Columns(4) below exist, and Rows.Add later matches these five positions.
        Me.DataGridView_Impfungen.ColumnCount = 5
        Dim Farbe_Hintergrund, Farbe_G, Farbe_B As String
        Dim i As Integer
        Dim zeile As Integer
        Dim onOff As Boolean

        With Me.DataGridView_Impfungen
            ' Spaltenüberschrieft und Boarder entfernen
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            ' Die Kopfzeilen auf der linken seite verstecken
            .RowHeadersVisible = False
            ' Die erste Kopfzeile anzeigen
            .ColumnHeadersVisible = True
            ' Automatischer Zeilenumbruch im Grid
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' Ganze Zeile Markieren, nicht nur eine Zelle
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Nur eine Markierung im Grid zulassen
            .MultiSelect = False

            ' Spaltenüberschriften benennen
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Betreff"
            .Columns(3).Name = "Bemerkungen"
            .Columns(4).Name = "Status"

            ' The ID column stays in the grid but is hidden, so the appointment ID can be read
            ' from a selected row without the user seeing it.
            .Columns(0).Visible = False
            ' Spaltenbreite anpassen
            .Columns(1).Width = 50
            .Columns(2).Width = 150
            .Columns(3).Width = 200
            .Columns(4).Width = 80

            ' Sortieren verbieten 
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        ' zeile starts at 1 and is reduced by one after loading, so it ends up as the number of
        ' rows added; i is the zero-based index of the row being added.
        zeile = 1
        i = 0

        ' Termine Impfungen
        Try
            ' The connection and command are shared fields, so they are set up again on every
            ' call. Finally closes the connection so the next call can open it.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.Parameters.Clear()
            ' This parameter is added once and stays on cmd for both queries below, because
            ' Parameters is not cleared between them.
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            ' Joins Kontakt through Kontakt_Termine to Termine and keeps rows of this contact with
            ' Terminart '1' and Status '2', newest UNIXTime first. Only some of the selected
            ' columns are read below.
            Dim sql As String = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='1' and Termine.Status='2') order by Termine.UNIXTime desc;"
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            onOff = reader.HasRows
            With Me.DataGridView_Impfungen.Rows

                If onOff = True Then
                    While reader.Read
                        Farbe_Hintergrund = reader("R")
                        Farbe_G = reader("G")
                        Farbe_B = reader("B")

                        ' Values go into columns 0 to 4 by position: hidden ID, date, subject,
                        ' description shown under Bemerkungen, and the status text from
                        ' CRM.Funktionen.GetTerminStatusString.
                        .Add(reader("ID_Termine"), reader("Datum"), reader("Betreff"), reader("Beschreibung"), CRM.Funktionen.GetTerminStatusString(reader("Status")))

                        ' The grid was cleared at the start and rows are only appended, so Rows(i)
                        ' is the row just added. R, G and B are read as strings and converted to
                        ' Integer here. Values outside 0 to 255 or non-numeric text raise an
                        ' exception, which ends the loading in the Catch block.
                        DataGridView_Impfungen.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(Farbe_Hintergrund, Farbe_G, Farbe_B)
                        DataGridView_Impfungen.Rows(i).Height = 22

                        i = i + 1
                        zeile = zeile + 1
                    End While
                End If
            End With
            reader.Close()

            ' Declared outside the loop so the values from the last row read are still available
            ' after it.
            Dim Datum, ID_Termine As String

            ' Nächster offener Impftermin
            sql = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='1' and Termine.Status='0') order by Termine.UNIXTime desc;"
            ' The reader from the first query has been closed, so the same connection and command
            ' can run this second query with Status '0'.
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            onOff = reader.HasRows
            If onOff = True Then
                ' Each row overwrites Datum and ID_Termine, so the last row read wins. Because the
                ' order is UNIXTime descending, that is the row with the smallest UNIXTime. For
                ' example, with UNIXTime 300, 200 and 100, the label gets the date of the row with
                ' 100.
                While reader.Read
                    Datum = reader("Datum")
                    ID_Termine = reader("ID_Termine")

                End While
                Me.Label_nächster_Impftermin.Text = Datum
                ' The label's Tag holds the appointment ID as a string, so code reading the label
                ' can find the appointment behind it.
                Me.Label_nächster_Impftermin.Tag = ID_Termine
            Else
                ' A Tag of 0 marks that the query returned no row. The label text is not changed
                ' in this case.
                Me.Label_nächster_Impftermin.Tag = 0
            End If
            reader.Close()

        Catch ex As Exception
            ' Any failure is only shown to the user. Rows added before the error stay in the grid,
            ' and the tab caption below still uses the count reached so far.
            MessageBox.Show(ex.Message, "Fehler: Load_Pferde_Impfungen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try

        ' Example: three rows read moves zeile from 1 to 4, so the tab reads "Impfungen (3)"; with
        ' no rows it reads "Impfungen (0)".
        zeile = zeile - 1
        Me.TabPage_Impfungen.Text = "Impfungen (" & zeile.ToString & ")"
        ' Adding rows can leave the first row selected, so the selection is cleared to show the
        ' grid with no row marked.
        DataGridView_Impfungen.ClearSelection()

    End Function

#End Region

#Region "Pferd: Schmied"

    ''' <summary>
    ''' Same steps as Pferd_Impfung, but for Terminart '2', filling DataGridView_Schmied,
    ''' Label_nächster_Schmiedtermin and TabPage_Schmied.
    ''' </summary>
    Function Pferd_Schmied()
        Me.DataGridView_Schmied.Rows.Clear()
        Me.DataGridView_Schmied.ColumnCount = 5
        Dim Farbe_Hintergrund, Farbe_G, Farbe_B As String
        Dim i As Integer
        Dim zeile As Integer
        Dim onOff As Boolean

        With Me.DataGridView_Schmied
            ' Spaltenüberschrieft und Boarder entfernen
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            ' Die Kopfzeilen auf der linken seite verstecken
            .RowHeadersVisible = False
            ' Die erste Kopfzeile anzeigen
            .ColumnHeadersVisible = True
            ' Automatischer Zeilenumbruch im Grid
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' Ganze Zeile Markieren, nicht nur eine Zelle
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Nur eine Markierung im Grid zulassen
            .MultiSelect = False

            ' Spaltenüberschriften benennen
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Betreff"
            .Columns(3).Name = "Bemerkungen"
            .Columns(4).Name = "Status"

            .Columns(0).Visible = False
            ' Spaltenbreite anpassen
            .Columns(1).Width = 50
            .Columns(2).Width = 150
            .Columns(3).Width = 200
            .Columns(4).Width = 80

            ' Sortieren verbieten 
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        End With
        zeile = 1
        i = 0

        ' Termine Schmied
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            ' Same join as the other queries. Only the Terminart value '2' tells these
            ' appointments apart from the other two grids.
            Dim sql As String = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='2' and Termine.Status='2') order by Termine.UNIXTime desc;"
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            onOff = reader.HasRows
            With Me.DataGridView_Schmied.Rows

                If onOff = True Then
                    While reader.Read
                        Farbe_Hintergrund = reader("R")
                        Farbe_G = reader("G")
                        Farbe_B = reader("B")

                        .Add(reader("ID_Termine"), reader("Datum"), reader("Betreff"), reader("Beschreibung"), CRM.Funktionen.GetTerminStatusString(reader("Status")))

                        ' Rows(i) is the row just appended, because the grid was emptied at the
                        ' start of this function. The color comes from the appointment's own R, G
                        ' and B columns.
                        DataGridView_Schmied.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(Farbe_Hintergrund, Farbe_G, Farbe_B)
                        DataGridView_Schmied.Rows(i).Height = 22

                        i = i + 1
                        zeile = zeile + 1
                    End While
                End If

            End With
            reader.Close()

            ' These keep the values of the last row read by the loop below.
            Dim Datum, ID_Termine As String

            ' Nächster offener Schmiedtermin
            sql = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='2' and Termine.Status='0') order by Termine.UNIXTime desc;"
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            onOff = reader.HasRows
            ' With descending UNIXTime, the loop leaves the Status '0' row with the smallest
            ' UNIXTime in Datum and ID_Termine.
            If onOff = True Then
                While reader.Read
                    Datum = reader("Datum")
                    ID_Termine = reader("ID_Termine")

                End While
                Me.Label_nächster_Schmiedtermin.Text = Datum
                Me.Label_nächster_Schmiedtermin.Tag = ID_Termine
            Else
                ' Tag 0 means the query found no row for this contact and Terminart.
                Me.Label_nächster_Schmiedtermin.Tag = 0
            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Load_Pferde_Impfungen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try
        ' zeile counted up from 1, so subtracting one gives the number of rows added to the
        ' Schmied grid.
        zeile = zeile - 1

        Me.TabPage_Schmied.Text = "Schmied (" & zeile.ToString & ")"
        DataGridView_Schmied.ClearSelection()
    End Function
#End Region

#Region "Pferd: Wurmkuren"

    ''' <summary>
    ''' Same steps as the other two functions, for Terminart '3', filling DataGridView_Wurmkuren,
    ''' Label_nächste_Wurmkur and TabPage_Wurmkuren.
    ''' </summary>
    Function Pferd_Wurmkur()
        Me.DataGridView_Wurmkuren.Rows.Clear()
        Me.DataGridView_Wurmkuren.ColumnCount = 5
        Dim Farbe_Hintergrund, Farbe_G, Farbe_B As String
        Dim i As Integer
        Dim zeile As Integer
        Dim onOff As Boolean

        With Me.DataGridView_Wurmkuren
            ' Spaltenüberschrieft und Boarder entfernen
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            ' Die Kopfzeilen auf der linken seite verstecken
            .RowHeadersVisible = False
            ' Die erste Kopfzeile anzeigen
            .ColumnHeadersVisible = True
            ' Automatischer Zeilenumbruch im Grid
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' Ganze Zeile Markieren, nicht nur eine Zelle
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Nur eine Markierung im Grid zulassen
            .MultiSelect = False

            ' Spaltenüberschriften benennen
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Betreff"
            .Columns(3).Name = "Bemerkungen"
            .Columns(4).Name = "Status"

            .Columns(0).Visible = False
            ' Spaltenbreite anpassen
            .Columns(1).Width = 50
            .Columns(2).Width = 150
            .Columns(3).Width = 200
            .Columns(4).Width = 80

            ' Sortieren verbieten 
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        End With
        zeile = 1
        i = 0

        ' Termine Wurmkuren
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            ' Filters this contact's appointments with Terminart '3' and Status '2'. The order by
            ' UNIXTime descending decides the top-to-bottom row order in the grid.
            Dim sql As String = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='3' and Termine.Status='2') order by Termine.UNIXTime desc;"
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            onOff = reader.HasRows
            With Me.DataGridView_Wurmkuren.Rows

                If onOff = True Then
                    While reader.Read
                        Farbe_Hintergrund = reader("R")
                        Farbe_G = reader("G")
                        Farbe_B = reader("B")

                        .Add(reader("ID_Termine"), reader("Datum"), reader("Betreff"), reader("Beschreibung"), CRM.Funktionen.GetTerminStatusString(reader("Status")))

                        ' Index i follows the rows appended since the grid was cleared, so the
                        ' color and the fixed height of 22 go to the row just added.
                        DataGridView_Wurmkuren.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(Farbe_Hintergrund, Farbe_G, Farbe_B)
                        DataGridView_Wurmkuren.Rows(i).Height = 22

                        i = i + 1
                        zeile = zeile + 1
                    End While
                End If

            End With
            reader.Close()

            ' Values from the last row read stay here after the loop ends.
            Dim Datum, ID_Termine As String

            ' Nächste offene Wurmkur
            sql = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart='3' and Termine.Status='0') order by Termine.UNIXTime desc;"
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            onOff = reader.HasRows
            ' HasRows decides between filling the label and marking it with Tag 0. When rows
            ' exist, the last one read, with the smallest UNIXTime, sets both Text and Tag.
            If onOff = True Then
                While reader.Read
                    Datum = reader("Datum")
                    ID_Termine = reader("ID_Termine")

                End While
                Me.Label_nächste_Wurmkur.Text = Datum
                Me.Label_nächste_Wurmkur.Tag = ID_Termine
            Else
                ' No matching row: only the Tag is set to 0, and the label's Text keeps its
                ' previous value.
                Me.Label_nächste_Wurmkur.Tag = 0
            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Load_Pferde_Impfungen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try
        ' Turns the 1-based counter into the number of rows added, for example 1 row read gives
        ' zeile 2, then 1.
        zeile = zeile - 1

        ' The count is built into the tab caption, so it shows how many Wurmkuren rows were loaded
        ' on this call.
        Me.TabPage_Wurmkuren.Text = "Wurmkuren (" & zeile.ToString & ")"
        DataGridView_Wurmkuren.ClearSelection()
    End Function

#End Region

End Class
