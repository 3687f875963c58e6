''' <summary>
''' Pferde_alt ist die Pferdekarte (Pferde) mit der Liste davor: Kategoriebaum, Suche und Pferdeliste
''' links, die Karte rechts. Die Steuerelemente der Karte baut und deklariert Pferde; Pferde_alt erbt sie.
''' </summary>
Partial Public Class Pferde_alt
    Inherits Pferde

    Private Sub InitializeComponent()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TreeViewKontakte = New System.Windows.Forms.TreeView()
        Me.TextSuche = New System.Windows.Forms.TextBox()
        Me.ButKontaktSuche = New System.Windows.Forms.Button()
        Me.DataGridKontaktListe = New System.Windows.Forms.DataGridView()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()

        Me.TreeViewKontakte.Dock = DockStyle.Fill
        Me.TreeViewKontakte.HideSelection = False
        Me.TreeViewKontakte.Name = "TreeViewKontakte"
        Me.TreeViewKontakte.ContextMenuStrip = Me.ContextMenuKontakt_Kat
        Me.ButKontaktSuche.Dock = DockStyle.Right
        Me.ButKontaktSuche.Name = "ButKontaktSuche"
        Me.ButKontaktSuche.Text = "Suchen"
        Me.ButKontaktSuche.Width = 60
        Me.TextSuche.Dock = DockStyle.Fill
        Me.TextSuche.Name = "TextSuche"
        Dim Suchzeile As New Panel With {.Dock = DockStyle.Top, .Height = Me.TextSuche.Height}
        Suchzeile.Controls.Add(Me.TextSuche)
        Suchzeile.Controls.Add(Me.ButKontaktSuche)
        Me.DataGridKontaktListe.Dock = DockStyle.Fill
        Me.DataGridKontaktListe.Name = "DataGridKontaktListe"
        Me.DataGridKontaktListe.AllowUserToAddRows = False
        Me.DataGridKontaktListe.ReadOnly = True
        Me.DataGridKontaktListe.BackgroundColor = System.Drawing.SystemColors.Window

        Me.SplitContainer2.Dock = DockStyle.Fill
        Me.SplitContainer2.Orientation = Orientation.Horizontal
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Panel1.Controls.Add(Me.TreeViewKontakte)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridKontaktListe)
        Me.SplitContainer2.Panel2.Controls.Add(Suchzeile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1Collapsed = False
        Me.SplitContainer1.SplitterDistance = 260

        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Text = "Neu"
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStrip_Kontakte.Items.Insert(0, Me.ToolStripButton_Speichern)
        Me.ToolStrip_Kontakte.Items.Insert(0, Me.ToolStripButton_Neu)
        Me.ToolStripButton_zurListe.Visible = False

        Me.TabText = "Pferdeverwaltung"
        Me.Text = "Pferdeverwaltung"
    End Sub

    ''' <summary>
    ''' Shadows the inherited DBconnect and also fills the second connection set conn2/cmd2/reader2;
    ''' Pferde_alt_Load calls this version.
    ''' </summary>
    Private Shadows Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        conn2 = dbif.Connection_2()
        cmd2 = dbif.Command_2()
        reader2 = dbif.DataReader_2()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>Die Karte lädt das Pferd, das die Liste gewählt hat.</summary>
    Public Overrides Function PferdeDetails() As Object
        ' Selects the listed horse as the card's ID before the base class loads the details.
        id(CInt(ID_Kontakt))
        Return MyBase.PferdeDetails()
    End Function

    Private Sub Pferde_alt_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Connect first; the tree and list load from the database, and 0 is the tag of the "Alle"
        ' node.
        DBconnect()
        LadeKategorieBaum()
        LadePferdeListe(0)
    End Sub

    Private Sub Pferde_alt_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Rebuilds an empty tree only once DBconnect has run, since conn is filled there.
        If TreeViewKontakte.Nodes.Count = 0 AndAlso conn IsNot Nothing Then LadeKategorieBaum()
    End Sub

    ''' <summary>
    ''' Kategoriebaum mit den festen Gruppen von LadePferdeListe und den Kategorien aus Pferd_Kat.
    ''' </summary>
    Public Function LadeKategorieBaum()
        TreeViewKontakte.Nodes.Clear()
        Dim Alle As TreeNode = TreeViewKontakte.Nodes.Add("Alle")
        ' Root tag 0; the fixed groups get -1 to -4 and the categories their Pferd_Kat IDs, so
        ' tags at or below 0 mark nodes that are not categories.
        Alle.Tag = 0
        For Each Gruppe In {New KeyValuePair(Of String, Integer)("Hengst", -1), New KeyValuePair(Of String, Integer)("Stute", -2), New KeyValuePair(Of String, Integer)("Wallach", -3), New KeyValuePair(Of String, Integer)("Alle im Bestand", -4)}
            Alle.Nodes.Add(Gruppe.Key).Tag = Gruppe.Value
        Next
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM Pferd_Kat order by Wert asc"
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' Each category node carries its Pferd_Kat ID as its tag.
                Alle.Nodes.Add(reader("Wert").ToString).Tag = CInt(reader("ID"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LadeKategorieBaum", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Shows every group even if the category query failed.
        TreeViewKontakte.ExpandAll()
    End Function

    Private Sub NeueKategorieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeueKategorieToolStripMenuItem.Click
        ' Entry 48 of MDI.RechteString set to "N" blocks this action.
        If MDI.RechteString(48) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Form_neue_Kategorie As New Kategorie
        Form_neue_Kategorie.Tabelle = "Pferd_Kat"
        Form_neue_Kategorie.Spalte = "Wert"
        Form_neue_Kategorie.Text = "Neue Kategorie"
        Form_neue_Kategorie.ShowDialog()
        LadeKategorieBaum()
    End Sub

    Private Sub UmbenennenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UmbenennenToolStripMenuItem.Click
        If MDI.RechteString(49) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Only real categories (tag > 0) can be renamed; the root and fixed groups are skipped.
        If TreeViewKontakte.SelectedNode Is Nothing OrElse CInt(TreeViewKontakte.SelectedNode.Tag) <= 0 Then Exit Sub
        Dim Form_Kat_umbennen As New Kategorie
        ' Switches the dialog to change mode with the node's ID and current text.
        Form_Kat_umbennen.Button_Ändern.Visible = True
        Form_Kat_umbennen.Button1.Visible = False
        Form_Kat_umbennen.ID = CInt(TreeViewKontakte.SelectedNode.Tag)
        Form_Kat_umbennen.Text_Hinzufügen.Text = TreeViewKontakte.SelectedNode.Text
        Form_Kat_umbennen.Tabelle = "Pferd_Kat"
        Form_Kat_umbennen.Spalte = "Wert"
        Form_Kat_umbennen.Text = "Kategorie ändern"
        Form_Kat_umbennen.ShowDialog()
        LadeKategorieBaum()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        If MDI.RechteString(41) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Blank card; the horse is created only by Speichern.
        Clear_Pferde()
    End Sub

    ''' <summary>Legt das auf der leeren Karte erfasste Pferd an und zeigt es.</summary>
    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        If Text_Pferdenamen.Text.Trim = String.Empty Then
            MessageBox.Show("Bitte einen Namen eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A result of 0 from Neues_Pferd stops here, before anything is saved.
        ID_Kontakt = Neues_Pferd()
        If CInt(ID_Kontakt) = 0 Then Exit Sub
        ' The ID is set before Speichere_Pferd so the card's fields are written to the new record.
        id(CInt(ID_Kontakt))
        Speichere_Pferd()
        ' Reloads the list in the current category, then shows the card through the overridden
        ' PferdeDetails.
        LadePferdeListe(Kontaktkategorie)
        PferdeDetails()
    End Sub

End Class
