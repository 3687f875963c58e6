' Fills two grids on the contact form from the database: the contact's bookings (Posten) and the
' contact's appointments of Terminart '8' (Reitstunden). Each loader rebuilds its grid's columns
' and runs a parameterized query on ID_Kontakt. It adds one row per record, writes the row count
' into its tab caption, and then removes its tab or re-inserts it at index 2. Both loaders use the
' class's shared conn, cmd and reader fields. The booking loader also opens conn2 for each row
' while the outer reader is still open on conn. Fonts for row styling are cached in two class
' fields and reused on later loads.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.DataGridView


Partial Public Class Kontakt_Basis
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Regular font, created from the grid's font the first time a status 1 or 2 row is styled,
    ''' then reused for every such row on this and later loads.
    ''' </summary>
    Dim NormalFont As Font
    ''' <summary>
    ''' Strikeout font, created the same way for status 3 rows and likewise kept for later loads.
    ''' </summary>
    Dim DurchgestrichenFont As Font

    'SQLite-Verbindung (Lokale Arbeitskopie):

    'MySQL-Verbindung (Hauptserver):

    '#########################################################################################
    ' Kontakte Posten
    '#########################################################################################
    Public Overridable Function KontaktePosten()
        ' Clearing rows first means each load starts on an empty grid, so the counter i below
        ' always equals the index of the row just added.
        DataGridView_Postenliste.Rows.Clear()
        ' Eleven columns, indexed 0 to 10; their order must match the object array added for each
        ' record in the read loop.
        Me.DataGridView_Postenliste.ColumnCount = 11
        'Spaltentitel und Eigenschaften der Gridview:
        With Me.DataGridView_Postenliste
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).Name = "ID_Posten"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "E/A"
            .Columns(3).Name = "Buchungstext"
            .Columns(4).Name = "Status"
            .Columns(5).Name = "bezahlt am"
            .Columns(6).Name = "MwSt"
            .Columns(7).Name = "Betrag brutto"
            .Columns(8).Name = "Postentyp"
            .Columns(9).Name = "gebucht auf"
            .Columns(10).Name = "Beleg-Nr."
            .Columns(1).Width = 60
            .Columns(3).Width = 250
            .Columns(6).Width = 40
            .Columns(7).Width = 60
            .Columns(8).Width = 100
            .Columns(9).Width = 100
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Columns 0, 2 and 9 (key, E/A and 'gebucht auf') are still filled per row but hidden
            ' from view.
            .Columns(0).Visible = False
            .Columns(2).Visible = False
            .Columns(9).Visible = False
            ' Sorting is disabled on every column, so the grid keeps the query's newest-first
            ' UNIXDatum order.
            .Columns(0).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(6).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(7).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(8).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(9).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(10).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            ' Whole-row single selection, so a click always marks exactly one booking.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With
        '-----------------------------------------------------------------------

        Dim Posten_Anzahl As Integer
        Dim i As Integer
        Dim ergebnis As Boolean

        ' The count starts at 1, rises once per row and is reduced by 1 after the loop; three rows
        ' give 1 → 4, then 3.
        Posten_Anzahl = 1
        i = 0

        '-----------------------------------------------------------------------
        Dim Get_PostenInfo As New PostenInfo

        'Einstellungen, whether filter of "alle Posten" set or not:
        Dim aufruf As String
        ' With the form's filter set to open items (Nur_offene_Posten), only rows with Status '0' are loaded.
        If Nur_offene_Posten() Then
            ' Note that the status styling below handles only 1, 2 and 3, so rows with Status '0'
            ' keep the grid's default style.
            aufruf = "SELECT * FROM Posten where Status='0' and ID_Kontakt = @ID_Kontakt order by UNIXDatum desc;"
        Else
            aufruf = "SELECT * FROM Posten where ID_Kontakt = @ID_Kontakt order by UNIXDatum desc;"
        End If

        ' Called before the shared conn and cmd fields are configured and opened below.
        DBconnect()

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = aufruf
            cmd.Parameters.Clear()
            ' The form's current contact key is bound as a parameter rather than concatenated into
            ' the SQL text.
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()
            ' With no rows the read loop is skipped entirely, the grid stays empty and the caption
            ' count ends at 0.
            ergebnis = reader.HasRows

            Dim ID_PostenDatagrid As Integer
            With Me.DataGridView_Postenliste.Rows
                If ergebnis Then
                    Do While reader.Read()

                        'ID_Kontakt
                        Dim ID_Kontakt_Int = reader.Item("ID_Kontakt")

                        ' Kept untyped so the same value feeds both GetPostenStatusString and the
                        ' Select Case styling.
                        Dim Status_Posten = reader.Item("Status")

                        Dim Zahlart = reader.Item("Zahlart")

                        '######################################################################################
                        'Kontakt-Namen ermitteln:
                        Dim Item_Select_Kontakt_Namen As String = "SELECT Namen from Kontakt where ID_Kontakt = @ID_Kontakt"
                        Dim Kontakt_Namen_String As String
                        ' A second connection is needed because the outer reader still holds conn
                        ' busy while this lookup runs.
                        Try
                            conn2.ConnectionString = DatenbankString
                            cmd2.Connection = conn2
                            conn2.Open()

                            cmd2.CommandText = Item_Select_Kontakt_Namen
                            cmd2.Parameters.Clear()
                            cmd2.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt_Int)
                            reader2 = cmd2.ExecuteReader()
                            ' The result of Read is not checked; if no Kontakt row matches, the
                            ' Item access throws, the Catch shows a warning and the booking row is
                            ' still added.
                            reader2.read()
                            Kontakt_Namen_String = reader2.Item("Namen")

                            reader2.Close()
                        Catch Ex As Exception
                            ' The warning is raised inside the loop, so a failing lookup can show
                            ' one box per booking.
                            MessageBox.Show(Ex.Message, "Fehler: Postenliste - Ermitteln des Kontakt", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            reader2.Close()
                            conn2.Close()
                        Finally
                            ' Closing conn2 on every path lets the next row Open it again; opening
                            ' a connection that is already open would throw.
                            conn2.Close()
                        End Try

                        '######################################################################################
                        ID_PostenDatagrid = reader.Item("ID_Posten")

                        'Daten eintragen:
                        .Add(New Object() {ID_PostenDatagrid,
                                           reader.Item("Datum"),
                                           Funktionen.GetBuchungsartString(reader.Item("Buchungsart")),
                                           reader.Item("Postentext"),
                                           Funktionen.GetPostenStatusString(Status_Posten),
                                           reader.Item("Bezahldatum"),
                                           reader.Item("MWST") & " %",
                                           reader.Item("Bruttobetrag") & " €",
                                           Funktionen.GetPostenTypString(reader.Item("Postentyp")),
                                           Kontakt_Namen_String,
                                           Get_PostenInfo.Get_Rechnungsnummer(ID_PostenDatagrid)})

                        'Anzahl der Posten ermitteln:
                        Posten_Anzahl = Posten_Anzahl + 1

                        'Status Posten
                        '1 = Offen
                        '2 = bezahlt
                        '3 = Storno

                        Select Case Status_Posten

                            ' Status 1 is black regular, 2 is blue regular and 3 is grey
                            ' strikeout; Rows(i) is the row just added because i counts up from 0
                            ' on the cleared grid.
                            Case 1:
                                If NormalFont Is Nothing Then NormalFont = New Font(Me.DataGridView_Postenliste.Font, FontStyle.Regular)
                                Me.DataGridView_Postenliste.Rows(i).DefaultCellStyle.Font = NormalFont
                                Me.DataGridView_Postenliste.Rows(i).DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 0)

                            Case 2:
                                If NormalFont Is Nothing Then NormalFont = New Font(Me.DataGridView_Postenliste.Font, FontStyle.Regular)
                                Me.DataGridView_Postenliste.Rows(i).DefaultCellStyle.Font = NormalFont
                                Me.DataGridView_Postenliste.Rows(i).DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 255)

                            Case 3:
                                If DurchgestrichenFont Is Nothing Then DurchgestrichenFont = New Font(Me.DataGridView_Postenliste.Font, FontStyle.Strikeout)
                                Me.DataGridView_Postenliste.Rows(i).DefaultCellStyle.Font = DurchgestrichenFont
                                Me.DataGridView_Postenliste.Rows(i).DefaultCellStyle.ForeColor = Color.FromArgb(150, 150, 150)

                        End Select

                        ' Advanced after styling so it always points at the index of the next row
                        ' to be added.
                        i = i + 1

                    Loop
                End If
                ' Closed here on success; the outer Catch closes it if an exception occurs first.
                reader.Close()
            End With



        Catch ex As Exception

            ' Rows added before the failure stay in the grid, and the caption count below reflects
            ' only those rows.
            MsgBox(ex.Message)
            If reader IsNot Nothing Then reader.Close()

        Finally

            ' Runs on success and on failure, so conn is free for the next loader or reload.
            conn.Close()

        End Try

        '-----------------------------------------------------------------------

        'Anzahl der Posten insgesamt:
        Posten_Anzahl = Posten_Anzahl - 1
        ' The caption shows the number of loaded rows, so under the open-items filter it counts
        ' only Status '0' bookings.
        TabPage_Posten.Text = "Posten (" & Posten_Anzahl.ToString & ")"

        'TAB-Postenliste, wenn kein Posten vorhanden, ausblenden
        Dim Get_Anzahl_Posten = New PostenInfo
        ' Tab visibility is decided by a separate PostenInfo count, not by Posten_Anzahl. As a
        ' result, the tab can stay visible with a caption of (0) when the filter hides every row.
        If Get_Anzahl_Posten.Get_Anzahl_Posten_Kontakt_alle(ID_Kontakt) = 0 Then
            TabControl2.TabPages.Remove(TabPage_Posten)
        Else
            If TabControl2.TabPages.Contains(TabPage_Posten) = True Then
            Else
                ' The tab is inserted only when it is absent, to avoid a duplicate tab. Both
                ' loaders insert at index 2, so the final tab order depends on which loader ran
                ' last.
                TabControl2.TabPages.Insert(2, TabPage_Posten)
            End If
        End If

        'Gesamte Datagridview "unmarkieren"
        Me.DataGridView_Postenliste.ClearSelection()


    End Function

    '#########################################################################################
    ' Kontakte Reitstunde
    '#########################################################################################
    Public Function KontakteReitstunden()
        ' The same rebuild pattern as the booking grid: the rows are cleared first, so each load
        ' starts empty.
        DataGridView_Reitstunden.Rows.Clear()
        Me.DataGridView_Reitstunden.ColumnCount = 5
        'Spaltentitel und Eigenschaften der Gridview:
        With Me.DataGridView_Reitstunden
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            ' The column order must match the five-element arrays added in the read loop.
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Zeit"
            .Columns(3).Name = "Betreff"
            .Columns(4).Name = "Status"
            .Columns(0).Visible = False
            .Columns(1).Width = 80
            .Columns(2).Width = 90
            ' Betreff gets most of the width because it also carries the Ort in parentheses.
            .Columns(3).Width = 1100
            .Columns(4).Width = 80
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        '-----------------------------------------------------------------------

        Dim i As Integer
        Dim Reitstunde_Anzahl As Integer
        Dim ergebnis As Boolean

        ' Same counting scheme as the bookings: start at 1, add 1 per row, subtract 1 afterwards.
        Reitstunde_Anzahl = 1
        i = 0

        '-----------------------------------------------------------------------
        Dim R, G, B As String

        'Datenbankabfrage an SQLite:
        Dim Item_Select_Unitauf = "SELECT Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt  JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart ='8' order by Termine.UNIXTime desc;"

        ' conn and cmd are the shared class fields; the connection string is reassigned before
        ' Open on each call.
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            ' The query reaches the appointments through the Kontakt_Termine link table, keeps
            ' only Terminart '8', and sorts newest first by UNIXTime.
            cmd.CommandText = Item_Select_Unitauf
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()
            ergebnis = reader.HasRows

            With Me.DataGridView_Reitstunden.Rows
                If ergebnis Then
                    Do While reader.Read()

                        R = reader.Item("R")
                        G = reader.Item("G")
                        B = reader.Item("B")

                        ' Differing start and end timestamps mark a multi-day entry, and its time
                        ' column shows "Mehrtägig" instead of clock times.
                        If reader.Item("UNIXTime") <> reader.Item("UNIXTimeEnde") Then
                            .Add(New Object() {reader.Item("ID_Termine"),
                                 reader.Item("Datum"),
                                 "Mehrtägig",
                                 reader.Item("Betreff") & "  (" & reader.Item("Ort") & ")",
                                 Funktionen.GetTerminStatusString(reader.Item("Status"))})
                        Else
                            ' In this branch the timestamps already match, so only Zeit = "00:00"
                            ' decides between "Ganztägig" and a time range.
                            If reader.Item("UNIXTime") = reader.Item("UNIXTimeEnde") And reader.Item("Zeit") = "00:00" Then
                                .Add(New Object() {reader.Item("ID_Termine"),
                                     reader.Item("Datum"),
                                     "Ganztägig",
                                     reader.Item("Betreff") & "  (" & reader.Item("Ort") & ") ",
                                     Funktionen.GetTerminStatusString(reader.Item("Status"))})

                            Else

                                ' Example: Zeit "14:30" and ZeitEnde "15:30" give "14:30 - 15:30"
                                ' in the time column.
                                .Add(New Object() {reader.Item("ID_Termine"),
                                     reader.Item("Datum"),
                                     reader.Item("Zeit") & " - " & reader.Item("ZeitEnde"),
                                     reader.Item("Betreff") & "  (" & reader.Item("Ort") & ") ",
                                     Funktionen.GetTerminStatusString(reader.Item("Status"))})
                            End If
                        End If

                        'Anzahl der Reitstunden ermitteln:
                        Reitstunde_Anzahl = Reitstunde_Anzahl + 1

                    Loop
                End If
                ' Closed inside the Try on success; the Catch closes it if reading fails partway.
                reader.Close()
            End With


        Catch ex As Exception

            ' Rows already added before the error remain, and the count below includes only them.
            MessageBox.Show(ex.Message, "Fehler: LoadKontaktReitstunden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If reader IsNot Nothing Then reader.Close()

        Finally

            ' Releases conn whatever the outcome, so the next load can Open it again.
            conn.Close()

        End Try

        '-----------------------------------------------------------------------

        'Anzahl der Reitstunden insgesamt:
        Reitstunde_Anzahl = Reitstunde_Anzahl - 1
        ' Unlike the bookings tab, both the caption and the visibility check below use this loaded
        ' count.
        TabPage_Reitstunden.Text = "Reitstunden (" & Reitstunde_Anzahl.ToString & ")"

        'TAB-Reitstunden
        If Reitstunde_Anzahl = 0 Then
            ' The tab is hidden when no matching appointment was read, including when the query
            ' failed before any row was added.
            TabControl2.TabPages.Remove(TabPage_Reitstunden)
        Else
            If TabControl2.TabPages.Contains(TabPage_Reitstunden) = True Then
            Else
                ' The tab is re-inserted at index 2 only if absent, the same position the bookings
                ' tab uses.
                TabControl2.TabPages.Insert(2, TabPage_Reitstunden)
            End If
        End If

        'Gesamte Datagridview "unmarkieren"
        Me.DataGridView_Reitstunden.ClearSelection()


    End Function

End Class
