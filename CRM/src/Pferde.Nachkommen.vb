' Fills Windows Forms grids and a combo box with horse records read from a MySQL database. One
' part lists horses by a category picked in a tree view, two methods list the offspring of a mare
' or a stallion, and one method loads the category list. Each loader follows the same order:
' configure the grid, build the query, open the shared connection, drain the reader into rows,
' close the reader, then close the connection in Finally. The offspring loaders look up each
' foal's other parent through a second connection (conn2, cmd2, reader2), because the first reader
' is still open on conn while the lookup runs.
Imports MySql.Data.MySqlClient
Imports PluginShared

Partial Public Class Pferde_alt
    Inherits Pferde

#Region "Variablen"

#End Region

    ''' <summary>
    ''' Rebuilds the two-column horse list (a hidden ID and Namen) for the category in ID_kat. Zero
    ''' and negative values pick fixed filters. Any other value is matched against the Kategorie
    ''' column.
    ''' </summary>
    Overrides Function LadePferdeListe(ByVal ID_kat As Integer)
        ' Clearing the rows first means a reload never mixes in horses from the previously
        ' selected category. The column setup that follows is reapplied on every call and gives
        ' the same result each time.
        DataGridKontaktListe.Rows.Clear()
        DataGridKontaktListe.ColumnCount = 2
        DataGridKontaktListe.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridKontaktListe.RowHeadersVisible = False


        DataGridKontaktListe.Columns(0).Name = "ID"
        DataGridKontaktListe.Columns(1).Name = "Namen"

        ' The ID stays in column 0 while hidden, so a selected row still carries its Kontakt key.
        DataGridKontaktListe.Columns(0).Visible = False

        DataGridKontaktListe.Columns(1).Width = 100

        DataGridKontaktListe.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridKontaktListe.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridKontaktListe.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridKontaktListe.MultiSelect = False

        Dim icoMann As Image = My.Resources.user_green
        Dim icoMannBlass As Image = My.Resources.EquusUser
        Dim icoBlass As Image = My.Resources.blank


        Dim rows As Boolean
        Dim itemCount As Integer, itemcount2 As Integer = 1
        itemCount = 0

        'Welche Kategorie wurde gewählt:
        Dim Sql_Kat As String
        ' 0 lists every contact with Status '2'. -1, -2 and -3 narrow that list to Strasse '0',
        ' '1' and '2', the same column the offspring grids pass to GetPferdeGeschlechtString. Any
        ' other value is placed in the Kategorie filter: ID_kat 5 gives "... WHERE Kategorie ='5'
        ' and Status ='2' ...".
        Select Case ID_kat
            Case 0 'aktiv
                Sql_Kat = "SELECT * FROM Kontakt WHERE Status ='2' order by Namen;"
            Case -1 'Stute
                Sql_Kat = "SELECT * FROM Kontakt WHERE Strasse ='0' and Status ='2' order by Namen;"
            Case -2 'Hengst
                Sql_Kat = "SELECT * FROM Kontakt WHERE Strasse ='1' and Status ='2' order by Namen;"
            Case -3 'Fohlen
                Sql_Kat = "SELECT * FROM Kontakt WHERE Strasse ='2' and Status ='2' order by Namen;"
            Case -4 'Pensionspferd
                ' A horse appears here when one of its box occupations has AnfangUNIX at or before
                ' today's timestamp and EndeUNIX at or after it, and Status is not checked. The
                ' joins yield one row per matching occupation, so a horse with two such
                ' occupations is listed twice.
                Sql_Kat = "SELECT *FROM Kontakt JOIN Boxen_Belegung ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen where Boxen_Belegung.AnfangUNIX <='" & Funktionen.GetTimestamp(Date.Today) & "' and Boxen_Belegung.EndeUNIX >='" & Funktionen.GetTimestamp(Date.Today) & "' order by Kontakt.Namen;"
            Case Else
                Sql_Kat = "SELECT * FROM Kontakt WHERE Kategorie ='" & ID_kat & "' and Status ='2' order by Namen;"
        End Select

        ' conn, cmd and reader are fields shared by all loaders here. Finally closes the
        ' connection even when the query fails; the error is shown in a message box and the grid
        ' keeps any rows already added.
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = Sql_Kat
            reader = cmd.ExecuteReader()

            ' When HasRows is False the loop is skipped and the list stays empty.
            rows = reader.HasRows

            With DataGridKontaktListe.Rows
                If rows = True Then
                    While reader.Read = True
                        ' The two values fill the columns in their set order: ID first, then
                        ' Namen.
                        .Add(reader("ID_Kontakt"), reader("Namen"))
                        itemCount = itemCount + 1
                        itemcount2 = itemcount2 + 1
                    End While
                End If
                reader.Close()
            End With

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            conn.Close()
        End Try
        itemcount2 = itemcount2 - 1

        ' Clearing the selection leaves no horse marked as chosen after the list is refilled.
        DataGridKontaktListe.ClearSelection()

    End Function
End Class

Partial Public Class Pferde

    ''' <summary>
    ''' Lists the contacts whose SB2 equals ID, newest Geburtstag first. For each row it reads SB1,
    ''' looks up that contact, and writes "Namen - Firma1" into the Von column. It then puts the
    ''' number of rows into the tab caption.
    ''' </summary>
    Function LadeNachkommenListeStute(ByVal ID As Integer)
        DataGridView_Nachkommen.Rows.Clear()
        ' The eight columns must match the order of values passed to Rows.Add further down.
        DataGridView_Nachkommen.ColumnCount = 8
        DataGridView_Nachkommen.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridView_Nachkommen.RowHeadersVisible = False


        DataGridView_Nachkommen.Columns(0).Name = "ID"
        DataGridView_Nachkommen.Columns(1).Name = "Datum"
        DataGridView_Nachkommen.Columns(2).Name = "Namen"
        DataGridView_Nachkommen.Columns(3).Name = "ID-Nummer"
        DataGridView_Nachkommen.Columns(4).Name = "Geschlecht"
        DataGridView_Nachkommen.Columns(5).Name = "Farbe"
        DataGridView_Nachkommen.Columns(6).Name = "Von"
        DataGridView_Nachkommen.Columns(7).Name = "Bemerkung/Verbleib"

        DataGridView_Nachkommen.Columns(0).Visible = False

        DataGridView_Nachkommen.Columns(0).Width = 50
        DataGridView_Nachkommen.Columns(1).Width = 80
        DataGridView_Nachkommen.Columns(2).Width = 120
        DataGridView_Nachkommen.Columns(3).Width = 120
        DataGridView_Nachkommen.Columns(4).Width = 90
        DataGridView_Nachkommen.Columns(5).Width = 120
        DataGridView_Nachkommen.Columns(6).Width = 150
        DataGridView_Nachkommen.Columns(7).Width = 250

        DataGridView_Nachkommen.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Nachkommen.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable

        DataGridView_Nachkommen.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView_Nachkommen.MultiSelect = False

        Dim rows As Boolean
        Dim itemCount As Integer, itemcount2 As Integer = 1
        itemCount = 0

        Dim SqlString As String = "SELECT * FROM Kontakt WHERE SB2 ='" & ID & "' order by Geburtstag desc;"
        Dim Stutenname As String
        ' The outer reader stays open on conn for the whole loop. The per-row parent lookup
        ' therefore needs its own connection, because a MySQL connection serves only one open
        ' reader at a time.
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SqlString
            reader = cmd.ExecuteReader()
            rows = reader.HasRows

            With DataGridView_Nachkommen.Rows
                If rows = True Then

                    While reader.Read = True
                        ' A NULL SB1 is read as 0, which matches no contact, so no sire is shown.
                        Dim StdID_Str As Integer = If(IsDBNull(reader("SB1")), 0, CInt(reader("SB1")))

                        ' Each listed foal costs one extra query, and conn2 is opened and closed
                        ' for every row. N offspring therefore need N+1 queries.
                        Try
                            Dim SqlString_mutter As String = "SELECT * FROM Kontakt WHERE ID_Kontakt ='" & StdID_Str & "';"
                            conn2.ConnectionString = DatenbankString
                            cmd2.Connection = conn2
                            conn2.Open()

                            cmd2.CommandText = SqlString_mutter
                            reader2 = cmd2.ExecuteReader()
                            ' If no row matches, the parent column is left empty.
                            If reader2.Read() Then
                                ' For a parent with Namen "Luna" and Firma1 "A1", the Von cell
                                ' shows "Luna - A1".
                                Stutenname = reader2("Namen") & " - " & reader2("Firma1")
                            Else
                                Stutenname = ""
                            End If
                            reader2.Close()
                        Catch myerror As Exception
                            MsgBox(myerror.Message)
                        Finally
                            conn2.Close()
                        End Try
                        ' The values map as follows: Firma1 goes into ID-Nummer, the Strasse code
                        ' is translated by GetPferdeGeschlechtString for Geschlecht, Nachname goes
                        ' into Farbe, and Bemerkung goes into the last column.
                        .Add(reader("ID_Kontakt"), reader("Geburtstag"), reader("Namen"), reader("Firma1"), Funktionen.GetPferdeGeschlechtString(reader("Strasse")), reader("Nachname"), Stutenname, reader("Bemerkung"))
                        itemCount = itemCount + 1
                        itemcount2 = itemcount2 + 1
                    End While
                End If

                reader.Close()
            End With

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            conn.Close()
        End Try
        ' itemcount2 starts at 1 and gains one per row, so this single decrement leaves the row
        ' count. For example, three foals take it from 1 to 4, and it ends at 3. If the query
        ' fails before any row is read, it ends at 0.
        itemcount2 = itemcount2 - 1

        ' With three foals the tab reads "Nachkommen (3)".
        TabPage_Nachkommen.Text = "Nachkommen (" & itemcount2.ToString & ")"

        DataGridView_Nachkommen.ClearSelection()
    End Function
    ''' <summary>
    ''' Mirrors the mare loader with the two parent columns swapped. It selects the rows whose SB1
    ''' equals ID, looks up each row's SB2 contact for the Von column, and fills
    ''' DataGridView_Hengstnachkommen and its own tab caption.
    ''' </summary>
    Function LadeNachkommenListeHengst(ByVal ID As Integer)
        DataGridView_Hengstnachkommen.Rows.Clear()
        DataGridView_Hengstnachkommen.ColumnCount = 8
        DataGridView_Hengstnachkommen.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridView_Hengstnachkommen.RowHeadersVisible = False


        DataGridView_Hengstnachkommen.Columns(0).Name = "ID"
        DataGridView_Hengstnachkommen.Columns(1).Name = "Datum"
        DataGridView_Hengstnachkommen.Columns(2).Name = "Namen"
        DataGridView_Hengstnachkommen.Columns(3).Name = "ID-Nummer"
        DataGridView_Hengstnachkommen.Columns(4).Name = "Geschlecht"
        DataGridView_Hengstnachkommen.Columns(5).Name = "Farbe"
        DataGridView_Hengstnachkommen.Columns(6).Name = "Von"
        DataGridView_Hengstnachkommen.Columns(7).Name = "Bemerkung/Verbleib"

        DataGridView_Hengstnachkommen.Columns(0).Visible = False

        DataGridView_Hengstnachkommen.Columns(0).Width = 50
        DataGridView_Hengstnachkommen.Columns(1).Width = 80
        DataGridView_Hengstnachkommen.Columns(2).Width = 120
        DataGridView_Hengstnachkommen.Columns(3).Width = 120
        DataGridView_Hengstnachkommen.Columns(4).Width = 90
        DataGridView_Hengstnachkommen.Columns(5).Width = 120
        DataGridView_Hengstnachkommen.Columns(6).Width = 150
        DataGridView_Hengstnachkommen.Columns(7).Width = 250

        DataGridView_Hengstnachkommen.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView_Hengstnachkommen.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable

        DataGridView_Hengstnachkommen.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView_Hengstnachkommen.MultiSelect = False


        Dim rows As Boolean
        Dim itemCount As Integer, itemcount2 As Integer = 1
        itemCount = 0

        Dim SqlString As String = "SELECT * FROM Kontakt WHERE SB1 ='" & ID & "' order by Geburtstag desc;"
        Dim Stutenname As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SqlString
            reader = cmd.ExecuteReader()
            rows = reader.HasRows

            With DataGridView_Hengstnachkommen.Rows
                If rows = True Then

                    While reader.Read = True
                        ' A NULL SB2 becomes 0, which matches no contact, so the Von cell stays
                        ' empty.
                        Dim StdID_Str As Integer = If(IsDBNull(reader("SB2")), 0, CInt(reader("SB2")))

                        Try
                            Dim SqlString_mutter As String = "SELECT * FROM Kontakt WHERE ID_Kontakt ='" & StdID_Str & "';"
                            conn2.ConnectionString = DatenbankString
                            cmd2.Connection = conn2
                            conn2.Open()

                            cmd2.CommandText = SqlString_mutter
                            reader2 = cmd2.ExecuteReader()
                            If reader2.Read() Then
                                Stutenname = reader2("Namen") & " - " & reader2("Firma1")
                            Else
                                Stutenname = ""
                            End If
                            reader2.Close()
                        Catch myerror As Exception
                            MsgBox(myerror.Message)
                        Finally
                            conn2.Close()
                        End Try
                        .Add(reader("ID_Kontakt"), reader("Geburtstag"), reader("Namen"), reader("Firma1"), Funktionen.GetPferdeGeschlechtString(reader("Strasse")), reader("Nachname"), Stutenname, reader("Bemerkung"))
                        itemCount = itemCount + 1
                        itemcount2 = itemcount2 + 1
                    End While
                End If

                reader.Close()
            End With

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            conn.Close()
        End Try
        itemcount2 = itemcount2 - 1

        ' This caption belongs to the stallion tab, so the mare count on TabPage_Nachkommen is
        ' left unchanged.
        TabPage_Hengstnachkommen.Text = "Nachkommen (" & itemcount2.ToString & ")"

        DataGridView_Hengstnachkommen.ClearSelection()
    End Function

End Class

Partial Public Class Pferde_alt

    ''' <summary>
    ''' Choosing a category node returns the toolbar to its browsing state. Editing, deleting,
    ''' printing and the appointment buttons stay disabled until a horse is picked from the reloaded
    ''' list.
    ''' </summary>
    Private Sub TreeViewKontakte_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewKontakte.AfterSelect
        ToolStripButton_Ändern.Enabled = False
        ToolStripButton_Ändern.Visible = True
        ToolStripButton_Speichern.Visible = False
        ToolStripSeparator1.Visible = False

        ToolStripButton_Löschen.Enabled = False
        ToolStripDropDownButton_Drucken.Enabled = False
        ToolStripButton_neu_Termin.Enabled = False
        ToolStripButton_Wiedervorlage.Enabled = False

        ' The node's Tag must hold a value convertible to Integer: 0 or a negative code for the
        ' fixed filters, otherwise a Kategorie value. Kontaktkategorie keeps it for later use
        ' beyond this reload.
        Kontaktkategorie = TreeViewKontakte.SelectedNode.Tag
        LadePferdeListe(Kontaktkategorie)
    End Sub

End Class

Partial Public Class Pferde

    ''' <summary>
    ''' Copies the ID/Wert pairs of Pferd_Kat, sorted by Wert, into an in-memory table and binds
    ''' ComboBox_Kategorie to it. The displayed text is Wert and the selected value is ID.
    ''' </summary>
    Private Function BindCombo_Kategorie()
        Dim ds As New DataSet("BindingCombo")
        Dim dtb As New DataTable("Bind")

        Dim col1 As New DataColumn("ID")
        col1.DataType = GetType(Integer)

        Dim col2 As New DataColumn("Wert")
        col2.DataType = GetType(String)

        dtb.Columns.Add(col1)
        dtb.Columns.Add(col2)
        ds.Tables.Add(dtb)

        Dim rows As Boolean
        Dim itemCount As Integer
        itemCount = 0

        Dim strSuchString As String = "SELECT  * FROM Pferd_Kat order by Wert asc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = strSuchString

            reader = cmd.ExecuteReader()

            rows = reader.HasRows
            ' An empty Pferd_Kat table still produces one row, (0, ""), so the combo always has a
            ' bindable entry.
            If rows = True Then

                While reader.Read = True
                    dtb.Rows.Add(reader("ID"), reader("Wert"))
                End While
            Else
                ' The string "0" is converted to the Integer type of the ID column when the row is
                ' added.
                dtb.Rows.Add("0", "")
            End If
            reader.Close()


        Catch myerror As System.Data.Common.DbException
            ' Only database exceptions are caught here. Any other exception leaves the method, and
            ' Finally still closes the connection.
            MessageBox.Show(myerror.Message, "Fehler: Funktion BindCombo_Kategorie()", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try

        ' Binding happens after the Try block, so the combo is bound even when the query failed.
        ' In that case the table may be empty or only partly filled.
        With ComboBox_Kategorie
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Wert"                      'Wird angezeigt in Combo
            .ValueMember = "ID"                          'Wird zugeordnet unsichtbarer Wert
            ' Setting DataSource selects the first category, so the text is cleared afterwards to
            ' leave no category shown until one is chosen.
            .Text = String.Empty
        End With

    End Function
End Class
