' Shows horses, stored as Kontakt rows, in a grid filtered by a category tree, and launches the
' edit, print, appointment, memo, follow-up and export actions for the selected horse.
' LadeKategorieBaum builds the tree from fixed nodes with negative tags plus the Pferd_Kat rows.
' Selecting a node stores its tag in Kontaktkategorie and calls LadePferdeListe, which turns the
' tag into a query and fills the grid. Clicking a row stores its hidden ID in ID_Kontakt, which
' almost every toolbar and print handler reads. All queries share the late-bound conn/cmd/reader
' objects from DBinterface, so each handler opens and closes the connection itself. Column
' visibility is read from a settings string at load and written back when the form closes.
Imports System.Data.Common
Imports ReportPrinting
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.IO

Public Class Pferdeliste
    ''' <summary>
    ''' KontaktStatusFlag and the fields down to Status are declared here; most of them are not read
    ''' or written in this class.
    ''' </summary>
    Private KontaktStatusFlag As Boolean
    Private Memoauswahl As Integer
    ''' <summary>
    ''' Key of the selected horse, held as text; the Integer initialiser makes it "0". It is set by
    ''' row clicks, double-clicks and id(), and is compared numerically with 0 in the follow-up
    ''' handler.
    ''' </summary>
    Private ID_Kontakt As String = 0
    Private ID_Kontakt1 As String = 0
    Private ID_Boxen As String = 0

    ''' <summary>
    ''' Reset to 0 after every list load and handed to the memo form with ID_Kontakt.
    ''' </summary>
    Private Kontakt_ID As String = 0

    Private ID_Doku As String = 0
    Private ID_DMS As String = 0
    Private Pensionspferd As String
    Private Schulpferd As String
    Private Verleihpferd As String
    Private Bestandsbuch As String
    Private Trächtig As String
    Private Status As String = 2

    ''' <summary>
    ''' Starts at -4, the tag of "Alle im Bestand", which main_Load selects as the first child node;
    ''' later it always holds the tag of the selected tree node.
    ''' </summary>
    Public Kontaktkategorie As Integer = -4 'Kategroe beim Start


    Private Stammbaum_laden_sperr_flag As Boolean = False


    ''' <summary>
    ''' Only TextSuche_TextChanged sets this, and only for the length of one LadePferdeListe call,
    ''' so every other reload uses the category query.
    ''' </summary>
    Private Pferdesuche As Boolean = False 'Wird Wahr sofern der Suchmondus aktive ist.
    ''' <summary>
    ''' 0 makes LadePferdeListe clear the selection. Any other value is the row to reselect, and the
    ''' initial -1 makes that grid lookup throw, which ends in ClearSelection.
    ''' </summary>
    Private Zeilenindex As Integer = -1 'Speicher der letzten Anklickstell im Kunden Datagrid
    Private index As Integer


    ''' <summary>
    ''' Needs at least ten entries that CBool can read ("True"/"False"), or main_Load throws at the
    ''' index or the conversion; FormClosing writes the same ten slots back.
    ''' </summary>
    Private Horselist As String() = My.Settings.Spalte_Pferdeliste.Split(";"c)

    ''' <summary>
    ''' Snapshot of the built-in print entries, taken once in main_Load so they can be restored
    ''' after each drop-down rebuild.
    ''' </summary>
    Public menulistold As New List(Of ToolStripMenuItem)

    ''' <summary>
    ''' Two late-bound connection/command/reader sets: the first serves every normal query, and the
    ''' second lets the nested query in ButKontaktSuche_Click run while the first reader is still
    ''' open.
    ''' </summary>
    Private conn As Object
    Private conn2 As Object
    Private cmd As Object
    Private cmd2 As Object
    Private reader As Object
    Private reader2 As Object
    Private DatenbankString As String

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Private Sub main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Must run before LadeKategorieBaum below, which uses conn, cmd and DatenbankString.
        DBconnect()

        ' Hosts the toolbar in a top-docked panel so it takes the configured toolstrip colour.
        Dim win As New ToolStripPanel With {.Dock = DockStyle.Top}
        win.Join(ToolStrip_Kontakte)
        win.BackColor = My.Settings.ToolstripColor
        Me.Controls.Add(win)

        ' Row-dependent actions stay disabled until DataGridKontaktListe_CellClick sees a row with
        ' an ID.
        ToolStripButton_Löschen.Enabled = False
        ToolStripDropDownButton_Drucken.Enabled = False
        ToolStripButton_Memo_neu.Enabled = False
        ToolStripButton_neu_Termin.Enabled = False
        ToolStripButton_Wiedervorlage.Enabled = False
        ToolStripButton_Memo_neu.Enabled = False
        ToolStripButtonÖffnen.Enabled = False

        ' Settings slot order differs from grid column order: slot 8 (chip number) drives grid
        ' column 3, and slot 2 (birth date) drives column 4. FormClosing must keep this exact slot
        ' mapping.
        PferdenamenToolStripMenuItem.Checked = CBool(Horselist(0))
        GeschlechtToolStripMenuItem.Checked = CBool(Horselist(1))
        GeburtsdatumToolStripMenuItem.Checked = CBool(Horselist(2))
        VonToolStripMenuItem.Checked = CBool(Horselist(3))
        AusDerToolStripMenuItem.Checked = CBool(Horselist(4))
        BemerkungenToolStripMenuItem.Checked = CBool(Horselist(5))
        StandortToolStripMenuItem.Checked = CBool(Horselist(6))
        BesitzerToolStripMenuItem.Checked = CBool(Horselist(7))
        ChipNummerToolStripMenuItem.Checked = CBool(Horselist(8))
        BBPflichtToolStripMenuItem.Checked = CBool(Horselist(9))

        ' Example for 15 March of a non-leap year: Day is 15, so firstofmonth is today minus 14
        ' days = 1 March; DayOfYear is 74, so firstofyear is today minus 73 days = 1 January, and
        ' lastofyear is 1 January of the next year.
        Dim b_tag As Date = Date.Today
        Dim tmonth As Integer = Date.Today.Day
        Dim tmonth2 As Integer = Date.Today.DayOfYear
        Dim firstofmonth As Date = Date.Today.AddDays(-1 * tmonth + 1)
        Dim firstofyear As Date = Date.Today.AddDays(-1 * tmonth2 + 1)
        Dim lastofyear As Date = firstofyear.AddYears(1)

        ' Rights slot 45 set to "N" hides the whole print drop-down and its separator.
        If MDI.RechteString(45) = "N" Then
            ToolStripDropDownButton_Drucken.Visible = False
            ToolStripSeparator5.Visible = False
        End If

        ' Only hides the Erweitert button when no plugin items exist for 5101; the items
        ' themselves are fetched again each time that drop-down opens.
        Dim page4 As List(Of ToolStripMenuItem)
        page4 = PluginManager.Instance.GetPluginManuItemList(5101)
        If page4.Count = 0 Then
            ToolStripDropDownButton_Erweitert.Visible = False
        End If

        ' Copies the designer-made print items before the first DropDownOpening clears the
        ' collection, so they can be re-added every time.
        For Each tsi As ToolStripMenuItem In ToolStripDropDownButton_Drucken.DropDownItems
            Try
                menulistold.Add(tsi)
            Catch ex As Exception

            End Try
        Next

        ' Selecting the first child ("Alle im Bestand", tag -4) raises AfterSelect, which performs
        ' the first list load; this throws if the tree has no child nodes.
        LadeKategorieBaum()
        TreeViewKontakte.SelectedNode = TreeViewKontakte.Nodes(0).Nodes(0)


    End Sub


    ''' <summary>
    ''' Each call makes a new DBinterface and replaces all six shared objects, so LadePferdeListe
    ''' starts from fresh objects on every reload; the function returns nothing.
    ''' </summary>
    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()

        conn2 = dbif.Connection_2()   'Connection für die Stammbaum suche
        cmd2 = dbif.Command_2()
        reader2 = dbif.DataReader_2()

        DatenbankString = dbif.Datenbankstring
    End Function

    ' Sub der die aktuelle ID erhält
    Public Function id(ByVal ID_mdi As Integer) As Object
        ' The Integer is stored as its text form, the same way row clicks store the grid ID.
        ID_Kontakt = ID_mdi
    End Function

    ''' <summary>
    ''' Rebuilds the grid for one tree tag (or for the search text when Pferdesuche is set). It
    ''' restores the remembered row and updates the group box caption with the row count.
    ''' </summary>
    Public Function LadePferdeListe(ID_kat As Integer) As Object
        ' Fresh shared objects mean a reader left behind by an earlier handler does not block this
        ' query.
        DBconnect()
        
        ' Rows are cleared before ColumnCount is set, so the new column layout applies to an empty
        ' grid.
        DataGridKontaktListe.Rows.Clear()
        ' Eleven columns, matching the eleven values passed to Rows.Add below; column 0 carries
        ' the ID that every row handler reads.
        DataGridKontaktListe.ColumnCount = 11

        With DataGridKontaktListe
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True  'Set the WrapMode property to True.
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Pferdenamen"
            .Columns(2).Name = "Geschlecht"
            .Columns(3).Name = "Chip-Nr."
            .Columns(4).Name = "Gebutsdatum"
            .Columns(5).Name = "Von"
            .Columns(6).Name = "Aus der"
            .Columns(7).Name = "Standort"
            .Columns(8).Name = "Besitzer"
            .Columns(9).Name = "Bemerkungen"
            .Columns(10).Name = "BB Pflicht"

            .Columns(1).Width = 150
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 150
            .Columns(5).Width = 150
            .Columns(6).Width = 150
            .Columns(7).Width = 150
            .Columns(8).Width = 150
            .Columns(9).Width = 150
            .Columns(10).Width = 10


            ' Visibility comes from the column menu items, so toggling an item and reloading is
            ' all it takes to show or hide a column.
            .Columns(0).Visible = False
            .Columns(1).Visible = PferdenamenToolStripMenuItem.Checked
            .Columns(2).Visible = GeschlechtToolStripMenuItem.Checked
            .Columns(3).Visible = ChipNummerToolStripMenuItem.Checked
            .Columns(4).Visible = GeburtsdatumToolStripMenuItem.Checked
            .Columns(5).Visible = VonToolStripMenuItem.Checked
            .Columns(6).Visible = AusDerToolStripMenuItem.Checked
            .Columns(7).Visible = StandortToolStripMenuItem.Checked
            .Columns(8).Visible = BesitzerToolStripMenuItem.Checked
            .Columns(9).Visible = BemerkungenToolStripMenuItem.Checked
            .Columns(10).Visible = BBPflichtToolStripMenuItem.Checked
     

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect 'Selection Mode Ganze Zeilen
            .MultiSelect = False

        End With


        Dim image As System.Drawing.Image = My.Resources.user_green
        Dim imageV As System.Drawing.Image = My.Resources.EquusUser

        Dim leereImage As System.Drawing.Image = My.Resources.blank
        Dim KontaktInformation As Boolean = False
        Dim counter As Integer = 0
        Dim ZeilenZaehler As Integer = 1


        ' PI and KI look up sex, box and owner per row. Each lookup runs separately for every
        ' listed horse.
        Dim PI As New PferdeInfo
        Dim KI As New KontaktInfo



        Dim Strsql As String
        ' Tag mapping: 0 is every Status '2' row; -1/-2/-3 filter Strasse on '0'/'1'/'2' (the
        ' Hengst/Stute/Wallach nodes); -5 to -9 test Kategorie '-1' or a 'J' flag column; any
        ' other tag is a Pferd_Kat ID matched against Kategorie.
        Select Case ID_kat
            Case 0
                Strsql = "SELECT * FROM Kontakt WHERE Status ='2' order by Namen;"
            Case -1
                Strsql = "SELECT * FROM Kontakt WHERE Strasse ='0' and Status ='2' order by Namen;"
            Case -2
                Strsql = "SELECT * FROM Kontakt WHERE Strasse ='1' and Status ='2' order by Namen;"
            Case -3
                Strsql = "SELECT * FROM Kontakt WHERE Strasse ='2' and Status ='2' order by Namen;"
            Case -4
                ' Lists horses whose box occupancy starts at or before today's midnight timestamp
                ' and ends at or after tomorrow's. An occupancy ending today therefore drops out.
                ' This query has no Status filter and yields one row per matching occupancy.
                Strsql = "SELECT *FROM Kontakt " & _
                      "JOIN Boxen_Belegung ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt " & _
                      "JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen " & _
                      "where (Boxen_Belegung.AnfangUNIX <='" & Funktionen.GetTimestamp(Date.Today) & "'" & " and Boxen_Belegung.EndeUNIX >='" & Funktionen.GetTimestamp(Date.Today.AddDays(1)) & "'" & ") " & _
                      "order by Kontakt.Namen;"
            Case -5
                Strsql = "SELECT * FROM Kontakt WHERE Kategorie ='-1' and Status ='2' order by Namen;"
            Case -6
                Strsql = "SELECT * FROM Kontakt WHERE Telefon ='J' and Status ='2' order by Namen;"
            Case -7
                Strsql = "SELECT * FROM Kontakt WHERE SK ='J' and Status ='2' order by Namen;"
            Case -8
                Strsql = "SELECT * FROM Kontakt WHERE Favorit ='J' and Status ='2' order by Namen;"
            Case -9
                Strsql = "SELECT * FROM Kontakt WHERE Briefanrede ='J' and Status ='2' order by Namen;"
            Case Else
                Strsql = "SELECT * FROM Kontakt WHERE Kategorie ='" & ID_kat & "' and Status ='2' order by Namen;"
        End Select

        If Pferdesuche = True Then
            ' Search replaces the category query whatever tag was passed; the pattern is sent as a
            ' parameter wrapped in % so it matches anywhere in name, Firma1 or remark.
            Strsql = "SELECT * from Kontakt WHERE (Namen like @Suche OR Firma1 like @Suche or Bemerkung like @Suche) and Status='2' order by Namen;"
        End If


        ' Remembers the previous row's ID so consecutive result rows with the same ID_Kontakt
        ' (e.g. two matching occupancies from the -4 join) produce one grid row.
        Dim Kontakt_id_vorher As String

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = Strsql
            cmd.Parameters.Clear()
            ' Parameters are cleared first because the shared command object may still hold
            ' parameters from an earlier query.
            If Pferdesuche Then cmd.Parameters.AddWithValue("@Suche", "%" & TextSuche.Text & "%")
            reader = cmd.ExecuteReader
            KontaktInformation = reader.HasRows

            With DataGridKontaktListe.Rows
                If KontaktInformation Then
                    While reader.Read
                        Dim s As String = reader("ID_Kontakt")     ' aktuelle ID in sring wandeln

                        If Kontakt_id_vorher <> s Then   ' Wenn aktuelle ID_kontakt nicht gleich der letzeen dann neue Spalte hinzufügen
                            Kontakt_id_vorher = s
                            ' Column mapping: the name cell is Namen, a carriage return and
                            ' Firma1; Email_2 fills the chip column, SB1A/SB2A fill "Von"/"Aus
                            ' der", and Telefon fills "BB Pflicht" (the same 'J' flag the -6 node
                            ' filters on). Owner names take two lookups, owner ID then contact
                            ' name.
                            .Add(s, reader("Namen") & " " & vbCr & reader("Firma1"), PI.Get_Pferd_Geschlecht(s), reader("Email_2"), reader("Geburtstag"), reader("SB1A"), reader("SB2A"), PI.Get_Pferd_Box_String(s), KI.Get_Kontakt_Namen(PI.Get_Pferd_Besitzer_ID(s)), reader("Bemerkung"), reader("Telefon"))


                            ' counter equals the index of the row just added, because rows are
                            ' appended in order after the Clear above.
                            If counter Mod 2 = 0 Then  'Wechselndes hintergrundm
                                DataGridKontaktListe.Rows(counter).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
                            Else
                                DataGridKontaktListe.Rows(counter).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)

                            End If

                            Dim Color_R As Integer = reader("R")
                            Dim Color_G As Integer = reader("G")
                            Dim Color_B As Integer = reader("B")
                            ' A stored colour of 0/0/0 means "none" and keeps the stripe; e.g.
                            ' R=255, G=0, B=0 sums to 255 and paints the row red, while 0+0+0
                            ' falls back to grey on even rows and white on odd ones.
                            Dim yyy As Integer = Color_R + Color_G + Color_B

                            If yyy = 0 Then
                                If counter Mod 2 = 0 Then  'Wechselndes hintergrundm
                                    DataGridKontaktListe.Rows(counter).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
                                Else
                                    DataGridKontaktListe.Rows(counter).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)

                                End If
                            Else
                                DataGridKontaktListe.Rows(counter).DefaultCellStyle.BackColor = Color.FromArgb(Color_R, Color_G, Color_B)


                            End If

                            counter = counter + 1
                            ZeilenZaehler += 1
                        End If

                    End While


                End If
                reader.Close()
            End With



        Catch ex As Exception
            reader.close()
            MessageBox.Show(ex.Message, "Fehler: Lade Pferdeliste", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' ZeilenZaehler started at 1, so 3 added rows leave it at 4 and this gives 3 for the
        ' caption.
        ZeilenZaehler -= 1
        ' Reads the selected tree node, so a selection must exist whenever this runs.
        GroupBox20.Text = TreeViewKontakte.SelectedNode.Text + " - " + ZeilenZaehler.ToString + " Pferde"

        If Pferdesuche Then
            GroupBox20.Text = "Suchergebnis - " + ZeilenZaehler.ToString + " Pferde"
        End If


        ' Reselects via column 3 of the remembered row. If that row no longer exists or the column
        ' is hidden, the assignment throws and the catch clears the selection.
        Try  ' Versuch die zuletzt angeklickte Stelle im DatagridKunden zu markieren.
            If Zeilenindex <> 0 Then
                DataGridKontaktListe.CurrentCell = DataGridKontaktListe(3, Zeilenindex)
            Else
                DataGridKontaktListe.ClearSelection()
            End If
            'Leeren wenn fehler auftritt
        Catch
            DataGridKontaktListe.ClearSelection()
        End Try

        ' Any previous secondary ID is dropped with every reload.
        Kontakt_ID = 0
    End Function


    ''' <summary>
    ''' A category change loses the row selection, so row actions are disabled until the next
    ''' CellClick; Zeilenindex 0 makes the reload clear the selection.
    ''' </summary>
    Private Sub TreeViewKontakte_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewKontakte.AfterSelect

        ToolStripSeparator1.Visible = False
        ToolStripButton_Löschen.Enabled = False
        ToolStripDropDownButton_Drucken.Enabled = False
        ToolStripButton_neu_Termin.Enabled = False
        ToolStripButton_Wiedervorlage.Enabled = False
        ToolStripButton_Memo_neu.Enabled = False
        ToolStripButtonÖffnen.Enabled = False
        Zeilenindex = 0
        ' The node Tag is converted to Integer here; the fixed nodes carry negative tags and
        ' database nodes carry Pferd_Kat IDs.
        Kontaktkategorie = TreeViewKontakte.SelectedNode.Tag
        GroupBox20.Text = "Pferdeliste - " + TreeViewKontakte.SelectedNode.Text
        LadePferdeListe(Kontaktkategorie)

        Kontakt_ID = 0


    End Sub

    ''' <summary>
    ''' Rebuilds the category tree: root "Alle" (tag 0), seven fixed children, one child per
    ''' Pferd_Kat row sorted by Wert, then "Archiv" and "Bestandsbuchpflichtig".
    ''' </summary>
    Private Function LadeKategorieBaum() As Object
        Dim anzahl_kunden, counter As Integer
        Dim cat As String
        counter = 0
        anzahl_kunden = 0

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' If this query fails, the catch runs before Nodes.Clear, so the old tree stays as it
            ' was.
            cmd.CommandText = "Select * FROM Pferd_Kat order by Wert asc"
            reader = cmd.ExecuteReader
            With TreeViewKontakte
                .Nodes.Clear()  'Löschen des Kontaktbaums
                .Nodes.Add("Alle")
                .Nodes(counter).Tag = 0   ' ID 0 für Alle Kontakte
                .Nodes(counter).ImageIndex = 0
                .Nodes(counter).SelectedImageIndex = 0
                .Nodes(counter).Nodes.Add("Alle im Bestand")
                ' anzahl_kunden is the index of the child just added and must go up after every
                ' Add, or the Tag and image settings land on the wrong node.
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -4
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Pensionspferd")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -7
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Schulpferd")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -8
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Ausbildung und Training")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -9
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Hengst")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -1
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Stute")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -2
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Wallach")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -3
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                While reader.Read
                    cat = reader("Wert")
                    .Nodes(counter).Nodes.Add(cat)
                    ' Database nodes use image 1 and their row ID as tag; fixed nodes use image 0
                    ' and a negative tag that LadePferdeListe maps to a fixed query.
                    .Nodes(counter).Nodes(anzahl_kunden).Tag = reader("ID")
                    .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 1
                    .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 1
                    anzahl_kunden = anzahl_kunden + 1
                End While
                .Nodes(counter).Nodes.Add("Archiv")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -5
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                .Nodes(counter).Nodes.Add("Bestandsbuchpflichtig")
                .Nodes(counter).Nodes(anzahl_kunden).Tag = -6
                .Nodes(counter).Nodes(anzahl_kunden).ImageIndex = 0
                .Nodes(counter).Nodes(anzahl_kunden).SelectedImageIndex = 0
                anzahl_kunden = anzahl_kunden + 1
                reader.Close()

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try

        TreeViewKontakte.ExpandAll() 'Baum aufklappen
    End Function

    ''' <summary>
    ''' Rights slot 48 guards creating a category; the shared Kategorie dialog is pointed at table
    ''' Pferd_Kat, column Wert.
    ''' </summary>
    Private Sub NeueKategorieToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles NeueKategorieToolStripMenuItem.Click
        If MDI.RechteString(48) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Dim Form_neue_Kategorie As New Kategorie
            Form_neue_Kategorie.Tabelle = "Pferd_Kat"
            Form_neue_Kategorie.Spalte = "Wert"
            Form_neue_Kategorie.Text = "Neue Kategorie"
            Form_neue_Kategorie.ShowDialog()
            ' Rebuilding clears the selection; reselecting the first child raises AfterSelect and
            ' reloads the list.
            LadeKategorieBaum()
            If TreeViewKontakte.Nodes.Count > 0 Then TreeViewKontakte.SelectedNode = TreeViewKontakte.Nodes(0).Nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' Rights slot 49 guards renaming; the same Kategorie dialog is switched to edit mode by
    ''' showing Button_Ändern and hiding Button1.
    ''' </summary>
    Private Sub UmbenennenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles UmbenennenToolStripMenuItem.Click
        If MDI.RechteString(49) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim Kat_ID As Integer
            Try
                ' Only tag 0 (the root) or a failed read leaves Kat_ID at 0 and exits; every other
                ' tag is passed on, including the negative fixed ones.
                Kat_ID = TreeViewKontakte.SelectedNode.Tag
                If Kat_ID = 0 Then Exit Sub
            Catch
                If Kat_ID = 0 Then Exit Sub
            End Try

            Dim Form_Kat_umbennen As New Kategorie
            Form_Kat_umbennen.Button_Ändern.Visible = True
            Form_Kat_umbennen.Button1.Visible = False
            Form_Kat_umbennen.ID = Kat_ID
            Form_Kat_umbennen.Text_Hinzufügen.Text = TreeViewKontakte.SelectedNode.Text
            Form_Kat_umbennen.Tabelle = "Pferd_Kat"
            Form_Kat_umbennen.Spalte = "Wert"
            Form_Kat_umbennen.Text = "Kategorie ändern"
            Form_Kat_umbennen.ShowDialog()
            LadeKategorieBaum()
            If TreeViewKontakte.Nodes.Count > 0 Then TreeViewKontakte.SelectedNode = TreeViewKontakte.Nodes(0).Nodes(0)

        End If
    End Sub

    ''' <summary>
    ''' Rights slot 50 guards deleting. Only tag 0 or a failed read stops here, so a fixed node's
    ''' negative tag reaches the delete statement.
    ''' </summary>
    Private Sub LöschenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles LöschenToolStripMenuItem.Click
        If MDI.RechteString(50) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim KategorieID As Integer
            'Nutzen des Tags
            Try
                KategorieID = TreeViewKontakte.SelectedNode.Tag
                If KategorieID = 0 Then Exit Sub
            Catch
                If KategorieID = 0 Then Exit Sub
            End Try


            If MsgBox("Kategorie wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If

            Try

                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.Open()
                ' The ID is an Integer read from the node tag, concatenated into the statement.
                cmd.CommandText = "delete from Pferd_Kat where ID = " & KategorieID
                Dim tmp As Integer = cmd.ExecuteNonQuery
                If tmp > 0 Then
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Pferdekategorie löschen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                conn.Close()
            End Try
            ' Reselecting the first child reloads the list through AfterSelect, which also sets
            ' Kontaktkategorie to that child's tag, and the next line loads it once more.
            LadeKategorieBaum()
            If TreeViewKontakte.Nodes.Count > 0 Then TreeViewKontakte.SelectedNode = TreeViewKontakte.Nodes(0).Nodes(0)
            LadePferdeListe(Kontaktkategorie)
        End If
    End Sub

    ''' <summary>
    ''' Rights slot 47 guards opening a horse; the double-clicked row's ID and index are remembered
    ''' so the row is reselected on the next reload.
    ''' </summary>
    Private Sub DataGridKontaktListe_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktListe.CellDoubleClick

        If MDI.RechteString(47) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
                Zeilenindex = DataGridKontaktListe.CurrentCell.RowIndex
                If ID_Kontakt = Nothing Then Exit Sub
            Catch
                If ID_Kontakt = Nothing Then Exit Sub
            End Try

            Dim Form_Person_View As New Pferde
            Form_Person_View.id(ID_Kontakt)
            ' The tab title is the name cell, so it includes the carriage return and Firma1 part.
            Form_Person_View.TabText = DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString

            Form_Person_View.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        End If

    End Sub

    ''' <summary>
    ''' Bound to no event by a Handles clause; the search button's Click goes to
    ''' TextSuche_TextChanged instead.
    ''' </summary>
    Private Sub ButKontaktSuche_Click(sender As Object, e As System.EventArgs)
        DataGridKontaktListe.Rows.Clear()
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

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect 'Selection Mode Ganze Zeilen
            .MultiSelect = False
        End With

        ' An image column is inserted at index 2 but displayed at position 1, so it appears
        ' between the hidden ID and the name.
        Dim c As New DataGridViewImageColumn
        DataGridKontaktListe.Columns.Insert(2, c)
        DataGridKontaktListe.Columns(2).Width = 30
        DataGridKontaktListe.Columns(2).DisplayIndex = 1


        Dim imageF As System.Drawing.Image = My.Resources.EquusUser
        Dim image As System.Drawing.Image = My.Resources.user_green
        Dim leereImage As System.Drawing.Image = My.Resources.blank
        Dim KontaktInformation As Boolean
        Dim StammbaumInformation As Boolean
        Dim ZeilenZaehler As Integer = 0
        Dim counter As Integer = 1


        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select ID_Kontakt,Namen,Ort,Telefon,Handy,Email from Kontakt where Namen like @Suche or Telefon like @Suche" + " or Handy like @Suche or Firma1 like @Suche or Firma2 like @Suche and Status=1 order by Namen;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Suche", "%" & TextSuche.Text & "%")
            reader = cmd.ExecuteReader
            KontaktInformation = reader.HasRows

            With DataGridKontaktListe.Rows
                If KontaktInformation Then
                    While reader.Read
                        .Add(reader("ID_Kontakt"), reader("Namen"), reader("Ort"), reader("Telefon"), reader("Handy"), reader("Email"))
                        ' ZeilenZaehler is the index of the row just added; it is used for
                        ' colouring and is then advanced.
                        DataGridKontaktListe.Rows(ZeilenZaehler).DefaultCellStyle.BackColor = Color.FromArgb(240, 240, 240)

                        DataGridKontaktListe.Rows(ZeilenZaehler).Cells(2).Value = imageF
                        ZeilenZaehler = ZeilenZaehler + 1
                        counter = counter + 1


                        ID_Kontakt = reader("ID_Kontakt") 'Wert für das Füllen des Stammbaumes

                        ' For each hit, a second query on conn2 fetches the Kontakt rows that
                        ' reference it through Kontakt_ID with Status '0'. conn2 is needed because
                        ' the first reader is still open on conn.
                        cmd2.CommandText = "SELECT * FROM Kontakt WHERE Kontakt_ID = @KontaktID and Status ='0' order by Vorname;"
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@KontaktID", ID_Kontakt)
                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        conn2.Open()
                        reader2 = cmd2.ExecuteReader
                        StammbaumInformation = reader2.HasRows

                        If StammbaumInformation Then
                            ' Steps back one row to recolour the parent hit before its child rows
                            ' are appended beneath it.
                            ZeilenZaehler = ZeilenZaehler - 1
                            DataGridKontaktListe.Rows(ZeilenZaehler).DefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                            ZeilenZaehler = ZeilenZaehler + 1


                            With DataGridKontaktListe.Rows
                                While reader2.Read
                                    ' Child rows are indented with a " --   " prefix so they read
                                    ' as belonging to the row above.
                                    .Add(reader2("ID_Kontakt"), " --   " & reader2("Namen"), reader2("Ort"), reader2("Telefon"), reader2("Handy"), reader2("Email"))
                                    DataGridKontaktListe.Rows(ZeilenZaehler).DefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                                    DataGridKontaktListe.Rows(ZeilenZaehler).Cells(2).Value = imageF
                                    ZeilenZaehler = ZeilenZaehler + 1
                                    counter = counter + 1

                                End While
                                reader2.Close()
                            End With
                        End If
                        reader2.Close()
                        conn2.Close()

                    End While
                End If
                reader.Close()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        counter -= 1
        DataGridKontaktListe.ClearSelection()

    End Sub

    ''' <summary>
    ''' Runs on every keystroke and on the search button; the flag is set only around the reload so
    ''' later category reloads use the normal queries again.
    ''' </summary>
    Private Sub TextSuche_TextChanged(sender As Object, e As EventArgs) Handles TextSuche.TextChanged, ButKontaktSuche.Click
        Pferdesuche = True
        ' Clearing the text leaves the grid as last loaded; the category list returns on the next
        ' tree selection or refresh.
        If TextSuche.Text = String.Empty Then
            Pferdesuche = False
            Exit Sub
        End If
        LadePferdeListe(0)

        Pferdesuche = False
    End Sub


    ''' <summary>
    ''' Rights slot 41 guards creating a horse; the list reloads after the modal dialog closes so a
    ''' new entry appears at once.
    ''' </summary>
    Private Sub ToolStripButton_Neu_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Neu.Click
        If MDI.RechteString(41) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Dim form_pferd_neu As New Pferde_neu_anlegen
            form_pferd_neu.ShowDialog()
            LadePferdeListe(Kontaktkategorie)
        End If

    End Sub

    ''' <summary>
    ''' Rights slot 43 guards deletion; the Kontakt row named by ID_Kontakt, the last clicked row,
    ''' is deleted through a parameter.
    ''' </summary>
    Private Sub ToolStripButton_Löschen_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Löschen.Click
        If MDI.RechteString(43) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn


            If MsgBox("Wollen Sie den ausgewählten Datensatz wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            Else
                Try
                    conn.Open()
                    cmd.CommandText = "delete from Kontakt where ID_Kontakt = @ID"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ID", ID_Kontakt)
                    Dim tmp As Integer = cmd.ExecuteNonQuery
                    ' The confirmation only appears when the statement reported at least one
                    ' affected row.
                    If tmp > 0 Then
                        MsgBox("Datensatz wurde gelöscht")
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler: LöschenKontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    conn.Close()
                End Try

                LadePferdeListe(Kontaktkategorie)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rights slot 26 guards appointments. The window is shown and NeuerTermin is called before
    ''' Get_ID is read, and that ID links the appointment to this horse through Kontakt_Termine.
    ''' </summary>
    Private Sub ToolStripButton_neu_Termin_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_neu_Termin.Click
        If MDI.RechteString(26) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim TERMINE1 As New Termine
            TERMINE1.Text = "Neur Termin für " & DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString
            TERMINE1.Dock = DockStyle.None
            TERMINE1.BringToFront()
            TERMINE1.Show()
            TERMINE1.NeuerTermin()
            Dim KontaktZuweisung As New Kontakt_Zuweisung
            KontaktZuweisung.DBconnect()
            KontaktZuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", TERMINE1.Get_ID())
            KontaktZuweisung.Zuweisung(ID_Kontakt)
            TERMINE1.TerminKontakte()
        End If
    End Sub
    ''' <summary>
    ''' Rights slot 44 guards memos; the memo dialog gets ID_Kontakt and Kontakt_ID, which every
    ''' list reload resets to 0.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Memo_neu.Click
        If MDI.RechteString(44) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim MEMOS1 As New Memos
            MEMOS1.ID_Kontakt = ID_Kontakt
            MEMOS1.Kontakt_ID = Kontakt_ID
            MEMOS1.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton_Wiedervorlage_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Wiedervorlage.Click
        ' ID_Kontakt is text compared numerically here; the initial "0" means no row has been
        ' clicked yet.
        If ID_Kontakt = 0 Then Exit Sub
        Dim neueWV As New Wiedervorlage_Neu
        neueWV.DBconnect()

        neueWV.NeueWV()
        neueWV.WV_Titel = DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString + " - " + DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString
        ' Type 4 with WVTyp_ID ties the follow-up to this horse; the title repeats the name cell
        ' on both sides of the dash.
        neueWV.WVTyp = 4
        neueWV.WVTyp_ID = ID_Kontakt
        neueWV.Text = "Neue Wiedervorlage von " + DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString
        neueWV.ShowDialog()
        Übersicht_Wiedervorlage.LadeWiedevorlageÜbersicht()
    End Sub


    ''' <summary>
    ''' Bound to no event by a Handles clause. Unlike DecklisteToolStripMenuItem_Click it sets no
    ''' date range on the report.
    ''' </summary>
    Private Sub Button_Deckliste_drucken_Click(sender As System.Object, e As System.EventArgs)
        Dim report2 As New Drucken_Deckliste
        report2.ID_Kontakt = ID_Kontakt
        ReportDocument_Deckliste.ReportMaker = report2

        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Deckliste
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Deckliste
        vorsc.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    ''' <summary>
    ''' Each print handler assigns a new ReportMaker to the form's own ReportDocument. It then hands
    ''' that same document to both the print dialog and the preview, so a second preview of the same
    ''' kind shares the document with the first. Pferdekarte and Boxenschild instead open their
    ''' selection dialog with the horse's data; it sets the sections and shows the preview.
    ''' </summary>
    Private Sub PferdekarteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PferdekarteToolStripMenuItem.Click
        ' IDs are looked up from PferdeInfo and converted to text; the remark comes from grid
        ' column 9 only when a row is current.
        Dim PI As New PferdeInfo
        Dim report1 As New Drucken_Pferdekarte_Auswahl
        report1.ID_Kontakt = ID_Kontakt
        report1.ID_Besitzer = CStr(PI.Get_Pferd_Besitzer_ID(ID_Kontakt))
        report1.ID_Züchter = CStr(PI.Get_Pferd_Züchter_ID(ID_Kontakt))
        report1.PferdGeschlecht = CStr(PI.Get_Pferd_Geschlecht_ID(ID_Kontakt))
        If DataGridKontaktListe.CurrentRow IsNot Nothing Then report1.Pferdebemerkung = DataGridKontaktListe.CurrentRow.Cells(9).Value.ToString
        report1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Medication report for the selected horse only.
    ''' </summary>
    Private Sub MedikationenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MedikationenToolStripMenuItem.Click
        Dim report3 As New Drucken_Medikation_Pferd
        report3.ID_Kontakt = ID_Kontakt
        ReportDocument_Medikationen.ReportMaker = report3

        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Medikationen
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Medikationen
        vorsc.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    ''' <summary>
    ''' Gets no horse ID, so this report does not depend on the grid selection.
    ''' </summary>
    Private Sub AlleTrächtigenStutenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlleTrächtigenStutenToolStripMenuItem.Click
        Dim report4 As New Drucken_Tr_Stuten
        ReportDocument_Tr_Stuten.ReportMaker = report4

        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Tr_Stuten
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Tr_Stuten
        vorsc.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub DecklisteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DecklisteToolStripMenuItem.Click
        Dim report6 As New Drucken_Deckliste
        report6.ID_Kontakt = ID_Kontakt
        ' Das Jahr, das die Deckliste der Pferdekarte beim Öffnen zeigt
        report6.Datum_Anfang = New Date(Date.Today.Year, 1, 1)
        ' For any day in year Y the range is 1 January Y to 31 December Y.
        report6.Datum_Ende = New Date(Date.Today.Year, 12, 31)
        ReportDocument_Deckliste.ReportMaker = report6

        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Deckliste
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Deckliste
        vorsc.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

    End Sub

    ''' <summary>
    ''' Passes the owner, Schmied and TA IDs that PferdeInfo holds for the selected horse to the
    ''' selection dialog.
    ''' </summary>
    Private Sub BoxenschildToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BoxenschildToolStripMenuItem.Click
        Dim PI As New PferdeInfo
        Dim report7 As New Drucken_Boxenschild_Auswahl
        report7.ID_Kontakt = ID_Kontakt
        report7.ID_Besitzer = CStr(PI.Get_Pferd_Besitzer_ID(ID_Kontakt))
        report7.ID_Schmied = CStr(PI.Get_Pferd_Schmied_ID(ID_Kontakt))
        report7.ID_TA = CStr(PI.Get_Pferd_TA_ID(ID_Kontakt))
        report7.ShowDialog()

    End Sub

    ''' <summary>
    ''' The plugin ID is set before the items are fetched so they refer to the current horse. The
    ''' built-in entries saved in main_Load are re-added after Clear, followed by the plugin
    ''' entries for 5100.
    ''' </summary>
    Private Sub ToolStripDropDownButton_Drucken_DropDownOpening(sender As System.Object, e As System.EventArgs) Handles ToolStripDropDownButton_Drucken.DropDownOpening

        Dim page1 As List(Of ToolStripMenuItem)
        PluginManager.Instance.IdentID = ID_Kontakt
        page1 = PluginManager.Instance.GetPluginManuItemList(5100)
        Dim todelete As New List(Of ToolStripMenuItem)


        For Each tsi As ToolStripMenuItem In ToolStripDropDownButton_Drucken.DropDownItems
            Try
                todelete.Add(tsi)
            Catch ex As Exception

            End Try
        Next

        ' Clearing first keeps plugin entries from the previous opening from piling up.
        ToolStripDropDownButton_Drucken.DropDownItems.Clear()
        ToolStripDropDownButton_Drucken.DropDownItems.AddRange(menulistold.ToArray)
        ToolStripDropDownButton_Drucken.DropDownItems.AddRange(page1.ToArray)


    End Sub


    ''' <summary>
    ''' Has no built-in entries to restore, so the menu is rebuilt entirely from the plugin items
    ''' for 5101, tied to the current horse.
    ''' </summary>
    Private Sub ToolStripDropDownButton_Erweitert_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButton_Erweitert.DropDownOpening

        Dim page1 As List(Of ToolStripMenuItem)
        PluginManager.Instance.IdentID = ID_Kontakt
        page1 = PluginManager.Instance.GetPluginManuItemList(5101)

        ToolStripDropDownButton_Erweitert.DropDownItems.Clear()
        ToolStripDropDownButton_Erweitert.DropDownItems.AddRange(page1.ToArray)


    End Sub

    ''' <summary>
    ''' Reloads the selected category without resetting Zeilenindex or the buttons, so the
    ''' remembered row is reselected.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click

        Kontaktkategorie = TreeViewKontakte.SelectedNode.Tag
        GroupBox20.Text = "Pferdeliste - " + TreeViewKontakte.SelectedNode.Text
        LadePferdeListe(Kontaktkategorie)

        Kontakt_ID = 0
    End Sub

    Private Sub PferdenamenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PferdenamenToolStripMenuItem.Click, GeschlechtToolStripMenuItem.Click, VonToolStripMenuItem.Click, AusDerToolStripMenuItem.Click, GeburtsdatumToolStripMenuItem.Click, BemerkungenToolStripMenuItem.Click, StandortToolStripMenuItem.Click, ChipNummerToolStripMenuItem.Click, BesitzerToolStripMenuItem.Click, BBPflichtToolStripMenuItem.Click

        ' sender is late-bound here, so every listed column menu item flips its own Checked state;
        ' the reload then applies it to the grid.
        If sender.checked Then
            sender.checked = False
        Else
            sender.checked = True
        End If
        LadePferdeListe(Kontaktkategorie)
    End Sub

    Private Sub Pferdeliste_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Slots must be written in the same order main_Load reads them; Booleans become
        ' "True"/"False" text, which CBool reads back.
        Horselist(0) = PferdenamenToolStripMenuItem.Checked
        Horselist(1) = GeschlechtToolStripMenuItem.Checked
        Horselist(2) = GeburtsdatumToolStripMenuItem.Checked
        Horselist(3) = VonToolStripMenuItem.Checked
        Horselist(4) = AusDerToolStripMenuItem.Checked
        Horselist(5) = BemerkungenToolStripMenuItem.Checked
        Horselist(6) = StandortToolStripMenuItem.Checked
        Horselist(7) = BesitzerToolStripMenuItem.Checked
        Horselist(8) = ChipNummerToolStripMenuItem.Checked
        Horselist(9) = BBPflichtToolStripMenuItem.Checked

        Dim z As String = String.Join(";", Horselist)
        My.Settings.Spalte_Pferdeliste = z
        ' Saves the joined string and reloads the settings so later reads in this session see the
        ' saved value.
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Fills the contract template from MDI with the selected row's name cell and ID, then previews
    ''' it like the other reports.
    ''' </summary>
    Private Sub EinstellervertragToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EinstellervertragToolStripMenuItem.Click
        Dim Vorlage As String = MDI.Einstellervertrag
        Dim TextParser As New TextParser
        Dim Druckvorlage As New Drucken_Textvorlage_Standard

        Druckvorlage.text = TextParser.Paser(Vorlage, DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString, ID_Kontakt, 0, 0)

        ReportDocument_Einstellervertrag.ReportMaker = Druckvorlage

        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Einstellervertrag
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Einstellervertrag
        vorsc.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ToolStripButton_Export_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Export.Click
        ' Slashes are replaced because some cultures' short date format uses "/", which a file
        ' name cannot contain.
        writeCSV(DataGridKontaktListe, "Pferdeliste_" + Date.Now.ToShortDateString().Replace("/", "-") + ".csv")
    End Sub

    ''' <summary>
    ''' Same rights check and form as the double-click, but it keeps Zeilenindex unchanged and calls
    ''' PferdPosten after showing the form.
    ''' </summary>
    Private Sub ToolStripButtonÖffnen_Click(sender As Object, e As EventArgs) Handles ToolStripButtonÖffnen.Click
        If MDI.RechteString(47) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
    
            Try
                ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
                If ID_Kontakt = Nothing Then Exit Sub

            Catch
                If ID_Kontakt = Nothing Then Exit Sub

            End Try

            Dim Form_Person_View As New Pferde
            Form_Person_View.id(ID_Kontakt)
            Form_Person_View.TabText = DataGridKontaktListe.CurrentRow.Cells(1).Value.ToString
           
            Form_Person_View.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
            Form_Person_View.PferdPosten()
        End If
    End Sub


    ''' <summary>
    ''' Stores the clicked row's ID and index and enables the row actions only when the hidden ID
    ''' cell holds a value.
    ''' </summary>
    Private Sub DataGridKontaktListe_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktListe.CellClick
        Try
            ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
            Zeilenindex = DataGridKontaktListe.CurrentCell.RowIndex
            If ID_Kontakt <> Nothing Then
                ToolStripSeparator1.Visible = True
                ToolStripButton_Löschen.Enabled = True
                ToolStripDropDownButton_Drucken.Enabled = True
                ToolStripButton_neu_Termin.Enabled = True
                ToolStripButton_Wiedervorlage.Enabled = True
                ToolStripButton_Memo_neu.Enabled = True
                ToolStripButtonÖffnen.Enabled = True


            Else
                Exit Sub
            End If
        Catch
            If ID_Kontakt = Nothing Then Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' ReportMaker is assigned before its properties are set; both refer to the same object, so the
    ''' report still sees the category tag and node text.
    ''' </summary>
    Private Sub PferdelisteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PferdelisteToolStripMenuItem.Click
        Dim rep As New Drucken_Pferdeliste
        ReportDocument_Pferdeliste.ReportMaker = rep
        rep.Kontaktkategorie = Kontaktkategorie
        rep.KategorieString = TreeViewKontakte.SelectedNode.Text

        Dim vorsc As New Drucken_Vorschau
        vorsc.PrintDialog_Vorschau.Document = Me.ReportDocument_Pferdeliste
        vorsc.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Pferdeliste
        vorsc.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub


    ''' <summary>
    ''' Writes every column, hidden ones included, as ";"-separated text to a file the user picks.
    ''' The first line holds the column names, and every value is followed by a separator.
    ''' </summary>
    Public Sub writeCSV(gridIn As DataGridView, outputFile As String)
        Dim mystr As String
        Dim Path As String = ""
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim csvSeperator As String = ";"
        saveFileDialog1.Filter = "CSV (*.csv)|*.csv"
        saveFileDialog1.FileName = outputFile

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            If File.Exists(Path) Then
                Try
                    File.Delete(Path)
                Catch ex As System.IO.IOException
                    MessageBox.Show("Die Datei konnte nicht erstellt werden" & ex.Message)
                End Try
            End If
            Dim intColcount As Int32
            intColcount = gridIn.ColumnCount
            Dim strRowValue As [String] = ""

            ' Write out Column header data
            ' Write out Row cell data
            Dim strArr As String() = New [String](gridIn.RowCount + 1 - 1) {}
            For intIndex As Int32 = 0 To intColcount - 1
                strRowValue += gridIn.Columns(intIndex).Name.ToString() + csvSeperator
            Next intIndex
            strArr(0) += strRowValue

            Dim Y As Int32 = 1
            ' Y counts file lines from 1, so grid row Y-1 goes into line Y after the header.
            While Y - 1 < gridIn.RowCount
                For intIndex As Int32 = 0 To intColcount - 1
                    strArr(Y) += gridIn.Rows(Y - 1).Cells(intIndex).Value.ToString() + csvSeperator
                    ' The name cell contains a carriage return, which would split the CSV line, so
                    ' it is turned into a space.
                    strArr(Y) = strArr(Y).Replace(ControlChars.Cr, " ")
                Next intIndex
                Y += 1
            End While
            ' Write to file
            System.IO.File.WriteAllLines(saveFileDialog1.FileName, strArr, System.Text.Encoding.UTF8)
            MessageBox.Show("Die Daten wurden erfolgreich in " & saveFileDialog1.FileName & " exportiert.")
        End If
    End Sub

End Class
