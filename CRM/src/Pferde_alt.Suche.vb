' Searches contacts for the horse forms, opens the details of a clicked contact and lists the
' documents linked to the current contact. Search text is matched with parameterized LIKE queries,
' and the matches fill DataGridKontaktListe. A click on a row stores its hidden ID in ID_Kontakt
' and calls PferdeDetails. KontakteDMS reads the same ID_Kontakt, so a contact must be selected
' before it runs. Each database method opens the shared conn and closes it again in its Finally
' block.
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class Pferde_alt
    Inherits Pferde


    ''' <summary>
    ''' Wired to click, double-click and content double-click, so a single click already loads
    ''' details. The ID comes from hidden column 0 of the current row. If there is no current row,
    ''' or the cell is empty, the resulting exception is caught and the handler ends without calling
    ''' PferdeDetails.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktListe.CellClick, DataGridKontaktListe.CellDoubleClick, DataGridKontaktListe.CellContentDoubleClick
        Try
            ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
            If ID_Kontakt = Nothing Then
                Exit Sub
            Else
                PferdeDetails()
            End If
        Catch
            If ID_Kontakt = Nothing Then
                Exit Sub
            End If
        End Try
    End Sub
End Class

Partial Public Class Pferde

    ''' <summary>
    ''' Checking the box marks a boarding horse: the Stammbaum tab is removed and Pensionspferd
    ''' becomes "J". Unchecking puts the tab back as the second page and sets "N". SetPferdeTabs
    ''' runs after either branch, so it sees the updated tab list and flag.
    ''' </summary>
    Private Sub CheckBox_Pensionspferd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Pensionspferd.CheckedChanged
        If CheckBox_Pensionspferd.Checked = True Then
            TabControl1.TabPages.Remove(TabPage_Stammbaum)
            Pensionspferd = "J"
        Else
            TabControl1.TabPages.Insert(1, TabPage_Stammbaum)
            Pensionspferd = "N"
        End If
        SetPferdeTabs()
    End Sub
End Class

Partial Public Class Pferde_alt

    ''' <summary>
    ''' Lists active contacts (Status=1) whose name, phone, mobile or either company contains the
    ''' search text. Under each contact it lists that contact's sub-contacts, which are rows whose
    ''' Kontakt_ID points to it, have Status '0' and are prefixed with " --   ".
    ''' </summary>
    Private Sub ButKontaktSuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DataGridKontaktListe.Rows.Clear()
        ' Setting ColumnCount to 2 removes any columns beyond the first two, including the image
        ' column from an earlier search, before a new image column is inserted at index 2.
        DataGridKontaktListe.ColumnCount = 2
        With DataGridKontaktListe
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(0).Visible = False
            .Columns(1).Width = 245
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        'Spalten mit eingebundenen Bildern anlegen
        Dim ImgCol As DataGridViewImageColumn
        ImgCol = New DataGridViewImageColumn()
        DataGridKontaktListe.Columns.Insert(2, ImgCol)
        DataGridKontaktListe.Columns(2).Width = 30
        ' DisplayIndex 1 shows the icon between the hidden ID column and the name, while its real
        ' column index stays 2.
        DataGridKontaktListe.Columns(2).DisplayIndex = 1
        Dim HighImg As Image
        HighImg = My.Resources.EquusUser
        Dim MediumImg As Image
        MediumImg = My.Resources.user_green
        Dim LowImg As Image
        LowImg = My.Resources.blank
        Dim i As Integer = 0
        Dim j = 1
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select ID_Kontakt,Namen,Ort,Telefon,Handy,Email from Kontakt where (Namen like @Suche or Telefon like @Suche or Handy like @Suche or Firma1 like @Suche or Firma2 like @Suche) and Status=1 order by Namen;"
            cmd.Parameters.Clear()
            ' The percent signs on both sides turn the LIKE into a contains match. The text is
            ' passed as a parameter, not spliced into the SQL.
            cmd.Parameters.AddWithValue("@Suche", "%" & TextSuche.Text & "%")
            reader = cmd.ExecuteReader
            Dim RowsCheck As Boolean = reader.HasRows
            With DataGridKontaktListe.Rows
                If RowsCheck = True Then
                    Do While reader.Read = True
                        .Add(reader("ID_Kontakt"), reader("Namen"), reader("Ort"), reader("Telefon"), reader("Handy"), reader("Email"))
                        ' i counts the rows added since the grid was cleared, so Rows(i) is the
                        ' row that was just added.
                        DataGridKontaktListe.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(240, 240, 240)
                        DataGridKontaktListe.Rows(i).Cells(2).Value = HighImg
                        i = i + 1
                        j = j + 1
                        '--- SUBKONTAKTE anzeigen ---
                        ID_Kontakt = reader("ID_Kontakt")
                        cmd2.CommandText = "SELECT * FROM Kontakt WHERE Kontakt_ID = @ID_Kontakt and Status ='0' order by Vorname;"
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        ' A second connection is needed because the outer reader keeps conn busy.
                        ' conn2 is opened once per parent row and closed again at the end of that
                        ' iteration.
                        conn2.Open()
                        reader2 = cmd2.ExecuteReader
                        Dim RowsCheck2 As Boolean = reader2.HasRows
                        If RowsCheck2 = True Then
                            ' Steps back to the parent row and lightens it to mark it as a group
                            ' head. Example: parent added at index 3, so i is 4; row 3 is
                            ' recoloured, two sub-contacts fill rows 4 and 5, and i ends at 6.
                            i = i - 1
                            DataGridKontaktListe.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                            i = i + 1
                            With DataGridKontaktListe.Rows
                                Do While reader2.Read = True
                                    .Add(reader2("ID_Kontakt"), " --   " & reader2("Namen"), reader2("Ort"), reader2("Telefon"), reader2("Handy"), reader2("Email"))
                                    DataGridKontaktListe.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                                    DataGridKontaktListe.Rows(i).Cells(2).Value = HighImg
                                    i = i + 1
                                    j = j + 1
                                Loop
                                reader2.Close()
                            End With
                        End If
                        reader2.Close()
                        conn2.Close()
                    Loop
                End If
                reader.Close()
            End With
        Catch ex As Exception
            ' Any database error is only shown in a message box. Finally then closes both
            ' connections, whether or not the loop finished.
            MsgBox(ex.Message)
        Finally
            conn.Close()
            If reader2 IsNot Nothing Then reader2.Close()
            conn2.Close()
        End Try
        j = j - 1
        DataGridKontaktListe.ClearSelection()
    End Sub
    ''' <summary>
    ''' Handles both the search button and every text change, so each keystroke reruns the search.
    ''' Empty text reloads the normal list through LadePferdeListe(0). Otherwise the grid is rebuilt
    ''' as in ButKontaktSuche_Click, with the same removal of old extra columns.
    ''' </summary>
    Private Sub TextSuche_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktSuche.Click, TextSuche.TextChanged
        If TextSuche.Text = String.Empty Then
            LadePferdeListe(0)
        Else
            DataGridKontaktListe.Rows.Clear()
            DataGridKontaktListe.ColumnCount = 2
            With DataGridKontaktListe
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                .RowHeadersVisible = False
                .Columns(0).Name = "ID"
                .Columns(1).Name = "Namen"
                .Columns(0).Visible = False
                .Columns(1).Width = 245
                .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With

            'Spalten mit eingebundenen Bildern anlegen
            Dim ImgCol As DataGridViewImageColumn
            ImgCol = New DataGridViewImageColumn()
            DataGridKontaktListe.Columns.Insert(2, ImgCol)
            DataGridKontaktListe.Columns(2).Width = 30
            DataGridKontaktListe.Columns(2).DisplayIndex = 1
            Dim HighImg As Image
            HighImg = My.Resources.EquusUser
            Dim MediumImg As Image
            MediumImg = My.Resources.user_green
            Dim LowImg As Image
            LowImg = My.Resources.blank
            Dim i As Integer = 0
            Dim j = 1
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                ' This query has no Status filter and also matches Bemerkung. The status is
                ' checked row by row in the loop below.
                cmd.CommandText = "SELECT ID_Kontakt,Namen,Vorname,Firma1,Firma2,Status,Bemerkung from Kontakt WHERE Namen like @Suche OR Firma1 like @Suche or Bemerkung like @Suche order by Namen;"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Suche", "%" & TextSuche.Text & "%")

                reader = cmd.ExecuteReader
                Dim RowsCheck As Boolean = reader.HasRows

                With DataGridKontaktListe.Rows
                    If RowsCheck = True Then
                        Do While reader.Read = True
                            ' Only contacts with Status 2 are added, with just ID and name, and
                            ' each gets the blank image in column 2. Other matches are read and
                            ' skipped, so i still equals the number of rows added.
                            If reader("Status") = 2 Then
                                .Add(reader("ID_Kontakt"), reader("Namen"))
                                If reader("Status") = 2 Then
                                    DataGridKontaktListe.Rows(i).Cells(2).Value = LowImg
                                End If
                                i = i + 1
                                j = j + 1
                            End If
                        Loop
                    End If
                    reader.Close()
                End With
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                conn.Close()
                reader.Close()
            End Try
            j = j - 1
            DataGridKontaktListe.ClearSelection()
        End If
    End Sub
End Class

Partial Public Class Pferde

    ''' <summary>
    ''' Rebuilds the five-column document grid for the contact in ID_Kontakt. It joins the contact
    ''' through DMS_Kontakt to its DMS entries, their Art and their Richtung, newest UNIXTime first,
    ''' and writes the count into the Dokumente tab title.
    ''' </summary>
    Function KontakteDMS()
        DataGridViewKontakte_DMS.Rows.Clear()
        DataGridViewKontakte_DMS.ColumnCount = 5
        With DataGridViewKontakte_DMS
            .Rows.Clear()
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
        ' i starts at 1 and grows once per row, so i - 1 afterwards is the number of documents. a
        ' starts at 0 and indexes the row just added.
        Dim i = 1
        Dim a = 0
        Dim sql = "SELECT DMS.ID_DMS,DMS.Datum,DMS.UNIXTime,DMS.Titel,DMS_Art.Art, DMS_Richtung.Richtung FROM Kontakt JOIN DMS_Kontakt ON Kontakt.ID_Kontakt = DMS_Kontakt.ID_Kontakt JOIN DMS ON DMS_Kontakt.ID_DMS = DMS.ID_DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on DMS.ID_Art = DMS_Art.ID_Art where Kontakt.ID_Kontakt = @ID_Kontakt order by DMS.UNIXTime desc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            Dim RowsCheck As Boolean = reader.HasRows
            With DataGridViewKontakte_DMS.Rows
                If RowsCheck = True Then

                    Do While reader.Read = True
                        .Add(reader("ID_DMS"), reader("Datum"), reader("Titel"), reader("Art"), reader("Richtung"))
                        ' Each added row gets a regular font, a white background and a fixed
                        ' height of 22 pixels.
                        DataGridViewKontakte_DMS.Rows(a).DefaultCellStyle.Font = New Font(DataGridViewKontakte_DMS.Font, FontStyle.Regular)
                        DataGridViewKontakte_DMS.Rows(a).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                        DataGridViewKontakte_DMS.Rows(a).Height = 22
                        a = a + 1
                        i = i + 1
                    Loop
                End If
            End With
            reader.Close()
        Catch ex As Exception
            ' The caption names LoadKontakteDMS so the source of the error can be told apart. The
            ' reader is closed here as well because Finally only closes the connection.
            MessageBox.Show(ex.Message, "Fehler: LoadKontakteDMS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try
        i = i - 1
        ' Three documents leave i at 4, so the title reads "Dokumente (3)". With no rows, or after
        ' an error before any row, it reads "Dokumente (0)".
        TabPage_Dokumente.Text = "Dokumente (" & i.ToString & ")"
        DataGridViewKontakte_DMS.ClearSelection()
    End Function

End Class
