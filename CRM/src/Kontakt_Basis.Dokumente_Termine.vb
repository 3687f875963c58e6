' Loads the documents and appointments linked to the current contact (ID_Kontakt) into two grids,
' and puts each row count into its tab title. Both functions run the same steps: clear and lay out
' the grid, open the class-level conn with DatenbankString, run a parameterized query through the
' shared cmd, add one row per record, then close reader and connection. Because conn, cmd and
' reader are shared fields, the two loads must not run at the same time. Errors show a message
' box, and the grid keeps any rows added before the failure.
Imports System.Net.Mime.MediaTypeNames
Imports MySql.Data.MySqlClient

Partial Public Class Kontakt_Basis
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Variablen und Konstante Deklarationen"

#End Region

#Region "Funktionen"

#Region "Dokumente"

    ''' <summary>
    ''' Rebuilds the document grid from scratch on every call, so it can be called again to refresh
    ''' after documents change.
    ''' </summary>
    Public Function KontakteDMS()
        ' Tabelle leeren
        DataGridViewKontakte_DMS.Rows.Clear()
        ' The column count must be set before the With block, because it names and sizes
        ' Columns(0) to Columns(4) by index.
        DataGridViewKontakte_DMS.ColumnCount = 5

        ' Design der Tabelle
        With Me.DataGridViewKontakte_DMS
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Titel"
            .Columns(3).Name = "Kategorie"
            .Columns(4).Name = "Richtung"
            .Columns(0).Visible = False
            .Columns(1).Width = 80
            .Columns(2).Width = 500
            .Columns(3).Width = 180
            .Columns(4).Width = 80
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        ' i starts at 1 and goes up once per row, so i - 1 after the loop is the row count; for
        ' example, three records leave i at 4 and the title shows 3.
        Dim i As Integer = 1

        Dim Zeile As Integer = 0
        ' Inner joins mean a document only appears if it has matching DMS_Richtung and DMS_Art
        ' rows. The list is sorted newest first by UNIXTime, while the stored Datum text is what
        ' gets shown.
        Dim sql As String = "SELECT DMS.ID_DMS,DMS.Datum,DMS.UNIXTime,DMS.Titel,DMS_Art.Art, DMS_Richtung.Richtung FROM " &
                            "Kontakt JOIN DMS_Kontakt ON Kontakt.ID_Kontakt = DMS_Kontakt.ID_Kontakt JOIN DMS ON " &
                            "DMS_Kontakt.ID_DMS = DMS.ID_DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on " &
                            "DMS.ID_Art = DMS_Art.ID_Art where Kontakt.ID_Kontakt = @ID_Kontakt " &
                            "order by DMS.UNIXTime desc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sql
            ' Clearing the parameters first drops any left on the shared cmd from an earlier query
            ' before @ID_Kontakt is added.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader

            Dim HasRows As Boolean = reader.HasRows
            With DataGridViewKontakte_DMS.Rows
                If HasRows Then
                    While reader.Read
                        ' The cell order must match the column order set above: hidden ID, Datum,
                        ' Titel, the Art value in the Kategorie column, and Richtung.
                        .Add(reader("ID_DMS"), reader("Datum"), reader("Titel"), reader("Art"), reader("Richtung")) ' "Kategorie"
                        ' Zeile is the index of the row just added; this holds because the grid
                        ' was cleared and rows are only appended.
                        DataGridViewKontakte_DMS.Rows(Zeile).DefaultCellStyle.Font = New Font(DataGridViewKontakte_DMS.Font, FontStyle.Regular)
                        DataGridViewKontakte_DMS.Rows(Zeile).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                        DataGridViewKontakte_DMS.Rows(Zeile).Height = 22

                        Zeile = Zeile + 1
                        i = i + 1
                    End While
                End If
                reader.Close()
                cmd.Parameters.Clear()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LoadKontakteDMS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On the normal path the reader is closed in the Try block, so here it is only closed
            ' after an error; the connection is closed in Finally either way.
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()
        End Try

        ' If a read failed partway, the count still matches the rows that were actually added.
        i = i - 1
        TabPage_Dokumente.Text = "Dokumente (" & i.ToString & ")"

        ' Markierung entfernen
        DataGridViewKontakte_DMS.ClearSelection()

    End Function

#End Region

#Region "Termine"

    ''' <summary>
    ''' Same flow as KontakteDMS, but for appointments, and each row is coloured with the
    ''' appointment's stored RGB value.
    ''' </summary>
    Public Function KontakteTermine()
        ' Tabelle leeren
        DataGridKontaktTermine.Rows.Clear()
        DataGridKontaktTermine.ColumnCount = 5

        ' Design der Tabelle
        With Me.DataGridKontaktTermine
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

        Dim i As Integer = 1
        ' j2 is the index of the row just added, used the same way as Zeile in KontakteDMS.
        Dim j2 As Integer = 0

        ' Termine aus Datenbank laden
        Dim sql As String = "SELECT Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM " &
                                               "Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON " &
                                               "Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = @ID_Kontakt and (Termine.Terminart<>'8' and Termine.Terminart<>'10')) order by Termine.UNIXTime desc;"
        ' The query leaves out appointments whose Terminart is 8 or 10 and sorts by start
        ' UNIXTime, newest first.
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            Dim HasRows As Boolean = reader.HasRows

            With DataGridKontaktTermine.Rows
                If HasRows Then
                    While reader.Read
                        Dim R, G, B As String
                        ' R, G and B are read as strings and converted to integers when passed to
                        ' Color.FromArgb; a value outside 0–255 throws there, which the Catch
                        ' reports.
                        R = reader("R")
                        G = reader("G")
                        B = reader("B")
                        ' A different start and end UNIXTime marks a multi-day appointment. The
                        ' same value with Zeit "00:00" means all-day. Otherwise the time range is
                        ' shown, for example "09:00 - 10:30".
                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                            ' Betreff and Ort are joined as "Subject  (Place)" with two spaces
                            ' before the bracket; the status number is turned into display text by
                            ' Funktionen.GetTerminStatusString.
                            .Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", Funktionen.GetTerminStatusString(reader("Status")))
                        ElseIf reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                            .Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ") ", Funktionen.GetTerminStatusString(reader("Status")))
                        Else
                            .Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", Funktionen.GetTerminStatusString(reader("Status")))
                        End If
                        DataGridKontaktTermine.Rows(j2).DefaultCellStyle.BackColor = Color.FromArgb(R, G, B)
                        DataGridKontaktTermine.Rows(j2).Height = 22
                        j2 = j2 + 1
                        i = i + 1
                    End While
                End If
                reader.Close()
                cmd.Parameters.Clear()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LoadKontaktTermine", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()
        End Try
        ' The tab title shows the number of appointments listed, counted the same way as in
        ' KontakteDMS.
        i = i - 1
        TabPage_Termine.Text = "Termine (" & i.ToString & ")"

        ' Markierung entfernen
        DataGridKontaktTermine.ClearSelection()
    End Function

#End Region

#End Region

End Class
