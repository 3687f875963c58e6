''' <summary>
''' Shows the document folders (rows of the DMS table joined with their direction and category) in a
''' grid, so the user can pick one as a target. The list can be filtered by a category tree, a date
''' range or a text search. The picked folder's hidden ID is used in one of three ways: documents
''' listed in DMSverschienIDS are moved into it, it is passed with ArchivDateiPfad to DMS_Erweitert
''' for archiving, or it is opened in DMS_Mappe on double-click. DBconnect must run before any query
''' because every loader shares the late-bound conn, cmd and reader fields. Ordner carries the
''' chosen category from the tree to the list loader.
''' </summary>
Public Class DMS_Verschieben

    Private ID_Doku As String = 0
    Public ID_DMS As String
    Public ID_DMS_Ziel As String

    Public ID_BLOB As String
    Public ArchivDateiPfad As String

    Dim Status As Integer
    ''' <summary>
    ''' ID_Art of the selected tree node, written by TreeView_DMS_Kategorie_AfterSelect and read by
    ''' LadeDokumentListe mode 2; 0 means no category filter.
    ''' </summary>
    Private Ordner As Integer = 0

    ''' <summary>
    ''' ID_Doku values of the documents to move, read only by ButtonDMS_Verschieben_Click; each
    ''' Dokument row with one of these IDs gets the chosen target ID_DMS.
    ''' </summary>
    Public DMSverschienIDS() As Integer
    Private index As Integer

    ' Datenbankverbindung
    Public conn
    Public conn2
    ''' <summary>
    ''' Shared by every query method here, so each one sets Connection and CommandText again before
    ''' executing.
    ''' </summary>
    Public cmd
    Public cmd2
    Public reader
    Public reader2

    ''' <summary>
    ''' Filled by DBconnect; the Load handler copies it into Datenbank for the list and tree
    ''' loaders, while the move handler reads it directly.
    ''' </summary>
    Public DatenbankString As String
    Public Datenbank As String

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Takes the connection, command and reader objects from a new DBinterface; the fields are
    ''' untyped, so every call on them is resolved at run time.
    ''' </summary>
    Public Function DBconnect()

        Dim DBI As New DBinterface

        conn = DBI.Connection_1
        cmd = DBI.Command_1
        reader = DBI.DataReader_1

        conn2 = DBI.Connection_2
        cmd2 = DBI.Command_2
        reader2 = DBI.DataReader_2

        DatenbankString = DBI.Datenbankstring

    End Function

    ''' <summary>
    ''' DBconnect has to come first. Ordner is still 0 here, so the first list shows all folders.
    ''' </summary>
    Private Sub main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DBconnect()

        Datenbank = DatenbankString

        Call LadeDokumentListe(2)

        Call LadeKategorieBaum()

    End Sub

    ''' <summary>
    ''' Stores the integer as text in ID_DMS through implicit conversion.
    ''' </summary>
    Public Function ID_DMS_Mappe(ID_mdi As Integer)

        '' Hole ID

        ID_DMS = ID_mdi

    End Function

    ''' <summary>
    ''' Stores the integer as text in ID_BLOB through implicit conversion.
    ''' </summary>
    Public Function ID_BLOB_DATA(ID_DATA As Integer)

        ID_BLOB = ID_DATA

    End Function

    ' DokumentenListe laden
    Public Function LadeDokumentListe(ByVal Dokuauswahl As Integer)

        ' Any rebuilt list has no selection yet, so moving stays off until
        ' DataGridDokumentListe_CellClick enables it again.
        ButtonDMS_Verschieben.Enabled = False

        DataGridDokumentListe.Rows.Clear()

        ' Six columns match the six values added per row below; column 1 always receives an empty
        ' string.
        DataGridDokumentListe.ColumnCount = 6 'Benötigte Spaltenanzahl            

        With DataGridDokumentListe

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True

            .Columns(0).Name = "ID"
            .Columns(1).Name = "ID_Doku "
            .Columns(2).Name = "Datum"
            .Columns(3).Name = "Titel"
            .Columns(4).Name = "Kategorie"
            .Columns(5).Name = "Richtung"

            ' Only the title stays visible, but the click handlers still read the hidden ID in
            ' column 0.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False

            .Columns(2).Width = 80
            .Columns(3).Width = 230
            .Columns(4).Width = 90
            .Columns(5).Width = 70

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

        Dim count As Integer = 0

        Dim MyQuery As String
        Dim RecordExist As Boolean

        'Dokuauswahl:
        '1 = alle
        '2 = nach Ordner

        Select Case If(Dokuauswahl = 2 AndAlso Ordner = 0, 1, Dokuauswahl)

            ' The Select remaps mode 2 with Ordner 0 to mode 1, giving the unfiltered query. With
            ' Ordner = 5, mode 2 reaches Case 2 instead and filters on DMS.ID_Art = '5'.
            Case 1

                MyQuery = "SELECT * FROM DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on DMS.ID_Art = DMS_Art.ID_Art " &
                         "order by UNIXTime desc;"


            Case 2

                MyQuery = "SELECT * FROM DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on DMS.ID_Art = DMS_Art.ID_Art " &
                          "where DMS.ID_Art = '" & Ordner & "' " &
                          "order by UNIXTime desc;"


            ' Uses GetTimestamp of both pickers as a SQL BETWEEN range, so both ends are included
            ' and a start later than the end returns no rows.
            Case 3

                MyQuery = "SELECT * FROM DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on DMS.ID_Art = DMS_Art.ID_Art " &
                          "where DMS.UNIXTime between " &
                          "'" & GetTimestamp(DateTimePicker_Filtern_1.Value) & "' and '" & GetTimestamp(DateTimePicker_Filtern_2.Value) & "' " &
                          "order by DMS.UNIXTime desc;"

        End Select

        Try

            '' Datenverbingungsaufbau SQL Datenbank
            conn.ConnectionString = Datenbank
            ' Must be reassigned because the tree loader and the move handler use the same command
            ' object.
            cmd.Connection = conn

            conn.Open()

            cmd.CommandText = MyQuery
            reader = cmd.ExecuteReader

            RecordExist = reader.HasRows

            With DataGridDokumentListe.Rows

                If RecordExist = True Then

                    While reader.Read = True

                        ' Column order: hidden ID_DMS, empty, Datum, Titel, Art (the category name
                        ' from DMS_Art), Richtung.
                        .Add(reader.Item("ID_DMS"), "", reader.Item("Datum"),
                        reader.Item("Titel"), reader.Item("Art"), reader.Item("Richtung"))

                    End While

                End If

            End With

            reader.Close()

        Catch MyError As Exception
            ' On a failure, any rows added so far stay in the grid; Finally still closes the
            ' connection.
            MsgBox(MyError.Message)
        Finally
            conn.Close()
        End Try

        ' Leaves no row highlighted, matching the disabled move button.
        DataGridDokumentListe.ClearSelection()

    End Function

    Private Sub DataGridDokumentListe_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridDokumentListe.CellContentDoubleClick

        ' A position of MDI.RechteString set to "N" denies opening a folder.
        If MDI.RechteString(78) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            Try
                ' With no current row the read throws; the handler then exits only if ID_DMS is
                ' still empty, otherwise it keeps the earlier value.
                ID_DMS = DataGridDokumentListe.CurrentRow.Cells(0).Value.ToString

            Catch
                If ID_DMS = "" Then
                    Exit Sub
                End If
            End Try

            'Zeige eine bereits vorhandene Dokumentenmappe an und befülle diese.

            Dim frm = New DMS_Mappe
            ' The new form needs its own connection before it binds the direction combo, and the
            ' combo is bound before the details are loaded into it.
            frm.DBconnect()
            frm.BindComboDMS_Richtung()

            '' Übergabe des Fenstertitels ID_Doku und ID_DMS (neu angelegte Dokumentenmappe)
            frm.Text = "Dokumentenmappe " + DataGridDokumentListe.CurrentRow.Cells(3).Value.ToString
            frm.id(ID_DMS)

            '' Details der Dokumentenmappe laden
            frm.LoadDMS_Details(ID_DMS)

            '' Lädt die Dokumente im Reiter "Dokumente" und zeigt sie in der Listbox an
            frm.LoadBlobToMinis(ID_DMS)

            '' Lade Daten des Kontaktes in den Rechten
            frm.DMSKontakte()

            'Zeige die Dokumentenmappe immer im DPStandardansicht (Hintergrund dunkler)
            frm.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid on every keystroke with a parameterised LIKE on Titel or Beschreibung.
    ''' Typing "Vertrag" sends "%Vertrag%". Empty text sends "%%", which matches every row where
    ''' either column is not null.
    ''' </summary>
    Private Sub TextDokumentensuche_TextChanged(sender As Object, e As System.EventArgs) Handles TextDokumentensuche.TextChanged

        ButtonDMS_Verschieben.Enabled = False
        DataGridDokumentListe.Rows.Clear()

        DataGridDokumentListe.ColumnCount = 6 'Benötigte Spaltenanzahl            

        With DataGridDokumentListe

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True

            .Columns(0).Name = "ID"
            .Columns(1).Name = "ID_Doku "
            .Columns(2).Name = "Datum"
            .Columns(3).Name = "Titel"
            .Columns(4).Name = "Kategorie"
            .Columns(5).Name = "Richtung"

            .Columns(0).Visible = False
            .Columns(1).Visible = False

            .Columns(2).Width = 65
            .Columns(3).Width = 230
            .Columns(4).Width = 90
            .Columns(5).Width = 70

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

        Dim count As Integer = 0

        Dim RecordExist As Boolean


        Try

            '' Datenverbingungsaufbau SQL Datenbank
            conn.ConnectionString = Datenbank
            cmd.Connection = conn

            conn.Open()

            cmd.CommandText = "SELECT * FROM DMS join DMS_Richtung on DMS.ID_Richtung = DMS_Richtung.ID_Richtung join DMS_Art on DMS.ID_Art = DMS_Art.ID_Art " &
                    "where (Titel like @Suche or Beschreibung like @Suche) " &
                    "order by UNIXTime desc;"

            ' The shared command may still hold parameters from an earlier call, so they are
            ' cleared first, and again in Finally so later unparameterised queries carry no
            ' @Suche.
            cmd.Parameters.Clear()
            Dim Suche = cmd.CreateParameter()
            Suche.ParameterName = "@Suche"
            Suche.Value = "%" & TextDokumentensuche.Text & "%"
            cmd.Parameters.Add(Suche)

            reader = cmd.ExecuteReader

            RecordExist = reader.HasRows

            With DataGridDokumentListe.Rows

                If RecordExist = True Then

                    While reader.Read = True

                        .Add(reader.Item("ID_DMS"), "", reader.Item("Datum"),
                        reader.Item("Titel"), reader.Item("Art"), reader.Item("Richtung"))

                    End While

                End If

            End With

            reader.Close()

        Catch MyError As Exception
            MsgBox(MyError.Message)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try

        DataGridDokumentListe.ClearSelection()

    End Sub

    Private Sub ComboBoxDMS_DokuArt_SelectedValueChanged(sender As Object, e As EventArgs)

        Call LadeDokumentListe(2)

    End Sub

    ''' <summary>
    ''' Switches between date mode and category mode. The list is reloaded first, then the controls
    ''' for the other mode are disabled. Unchecking reloads mode 2 with whatever Ordner was last
    ''' selected.
    ''' </summary>
    Private Sub RadioButton_Filtern_Datum_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Filtern_Datum.CheckedChanged

        If RadioButton_Filtern_Datum.Checked = True Then

            ' Laden der Dokumente, die in dem selektierten Zeitraum erstellt wurden

            LadeDokumentListe(3)

            '' Deaktivieren der Eingabe per Kategorientreeview
            TreeView_DMS_Kategorie.Enabled = False

            '' Aktivieren der Eingabe per DateTime Controller
            DateTimePicker_Filtern_1.Enabled = True
            DateTimePicker_Filtern_2.Enabled = True

        Else

            '' Laden der Dokumente, die in der gewählten Kategorie erstellt wurden
            LadeDokumentListe(2)

            '' Aktivieren der Eingabe per Kategorientreeview
            TreeView_DMS_Kategorie.Enabled = True

            '' Deaktivieren der Eingabe per DateTime Controller
            DateTimePicker_Filtern_1.Enabled = False
            DateTimePicker_Filtern_2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Handles both pickers, so changing either end of the range reloads in date mode.
    ''' </summary>
    Private Sub DateTimePicker_Filtern_1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker_Filtern_1.ValueChanged, DateTimePicker_Filtern_2.ValueChanged

        '' Laden der Dokumente, die in dem selektierten Zeitraum erstellt wurden
        LadeDokumentListe(3)

    End Sub

    ' Laden des Baums
    Private Function LadeKategorieBaum()

        ' Index of the single root node "Alle"; it stays 0 because every category is added beneath
        ' that node.
        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim MyQuery As String

        Dim Info As New DMSInfo

        Try

            '' Datenverbingungsaufbau SQL Datenbank
            conn.ConnectionString = Datenbank
            cmd.Connection = conn

            conn.Open()

            Dim Art As String
            Dim ID_Art As String

            ' Only DMS_Art rows with Root '0' are loaded, sorted by name, and each becomes a
            ' direct child of "Alle", so the tree has one level below the root.
            MyQuery = "SELECT * FROM DMS_Art where Root ='0' " &
                      "order by Art asc;"

            cmd.CommandText = MyQuery
            reader = cmd.ExecuteReader

            With TreeView_DMS_Kategorie

                .ImageList = ImageList_DMS
                .Nodes.Clear()
                .Nodes.Add("Alle")

                ' The "Alle" node is tagged 0. Selecting it sets Ordner to 0, and mode 2 then
                ' lists everything.
                .Nodes(i).Tag = 0

                .Nodes(i).ImageIndex = 0
                .Nodes(i).SelectedImageIndex = 0

                While reader.Read = True

                    Art = reader.Item("Art")
                    ID_Art = reader.Item("ID_Art")

                    Dim Node As New TreeNode
                    Node.Text = Art
                    ' The Tag holds ID_Art as text; the AfterSelect handler converts it implicitly
                    ' into the integer Ordner.
                    Node.Tag = ID_Art
                    Node.ImageIndex = 0
                    Node.SelectedImageIndex = 0
                    Info.AddNodes(Node)

                    TreeView_DMS_Kategorie.Nodes(i).Nodes.Add(Node)

                End While

                reader.Close()

                Dim FS As TreeNodeCollection = TreeView_DMS_Kategorie.Nodes
                ' Expands the root so its categories show without a click.
                For Each MainN As TreeNode In FS
                    MainN.Expand()
                Next
            End With

        Catch MyError As Exception
            MsgBox(MyError.Message)
            ' Closes the reader on failure as well; the connection itself is closed in Finally.
            reader.Close()
        Finally
            conn.Close()
        End Try

    End Function


    Private Sub TreeView_DMS_Kategorie_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_DMS_Kategorie.AfterSelect

        ' Selecting "Alle" yields 0, so the reload lists every folder; a category node yields its
        ' ID_Art.
        Ordner = TreeView_DMS_Kategorie.SelectedNode.Tag

        '' Laden der Dokumente, die in der gewählten Kategorie erstellt wurden
        LadeDokumentListe(2)

    End Sub

    Private Sub DataGridDokumentListe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridDokumentListe.CellClick

        ' Clicking any cell selects its full row, because FullRowSelect is set, which makes that
        ' row a valid move target.
        ButtonDMS_Verschieben.Enabled = True
    End Sub

    Private Sub Button_Auswählen_Click(sender As Object, e As EventArgs) Handles Button_Auswählen.Click

        ' A different position of MDI.RechteString, set to "N", denies picking an archive target.
        If MDI.RechteString(80) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            '' Wähle eine Dokumentenmappe aus und übergebe die ID an DMS_Erweitert 
            Try
                ID_DMS_Ziel = DataGridDokumentListe.CurrentRow.Cells(0).Value.ToString
                ' In Visual Basic a string compared with Nothing is also equal when it is empty,
                ' so an empty ID exits here too.
                If ID_DMS_Ziel = Nothing Then Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try


            '' Übergebe die ID an die nachfolgende Form
            Dim frm = New DMS_Erweitert
            frm.id(ID_DMS_Ziel)

            '' Archivierung:
            '' Übergebe das Funktionsergebnis - den vorbereiteten Dateipfad aus DMS_Kontaktanlegen
            frm.TextBox1.Text = ArchivDateiPfad

            '' Deaktiviere das Dateianfügen Dalog
            '' sonst poppen 2 Dateidialoge auf
            frm.Enabled = False

            ' The form is shown disabled before Archiv_email_pdf runs, so its own file-attach
            ' dialog cannot be triggered alongside the archive step.
            frm.Show()

            '' Aufruf der Archivfunktion
            frm.Archiv_email_pdf()

            '' Setze den Dateipfad zurück
            ArchivDateiPfad = ""

            '' Datenbankgröße in Toolstrip anpassen!!
            MDI.ToolStripStatusDatenbank.Text = "Datenbankgröße: " & GetFileSize(MDI.Datenbankpfad)

            ' Closes only after the archive call has returned and the path has been reset.
            Me.Close()

        End If

    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Moves the listed documents into the selected folder with one update per ID, working from the
    ''' last index down to 0. With DMSverschienIDS = {12, 15} and target 7, ID_Doku '15' and then
    ''' '12' get ID_DMS '7'.
    ''' </summary>
    Private Sub ButtonDMS_Verschieben_Click(sender As Object, e As EventArgs) Handles ButtonDMS_Verschieben.Click

        Try
            ID_DMS_Ziel = DataGridDokumentListe.CurrentRow.Cells(0).Value.ToString
            If ID_DMS_Ziel = Nothing Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        Dim Status As Integer

        '' Finde den größten Index heraus
        Dim Size As Integer = DMSverschienIDS.Length
        ' The last valid index; an empty array gives -1, so the loop does not run and the form
        ' simply closes.
        Dim NewSize As Integer = Size - 1

        '' Setze die ausgewählten Dokumente auf die neue DMS

        ' Datenverbindungsaufbau
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        '' Rückwärtschleife
        For i As Integer = NewSize To 0 Step -1

            Try

                ' The connection is opened and closed for each document, so a failing update shows
                ' its message and the loop goes on with the next ID.
                conn.Open()

                cmd.CommandText = "update Dokument set " &
                            "ID_DMS='" & ID_DMS_Ziel & "'" &
                            "where ID_Doku='" & DMSverschienIDS(i) & "'"

                ' Holds the affected row count; it is written but not read.
                Status = cmd.ExecuteNonQuery

            Catch MyError As Exception

                MsgBox(MyError.Message)

            Finally

                conn.Close()

            End Try

        Next

        ' Closes even when some updates failed.
        Me.Close()

    End Sub

End Class
