Partial Class Kontakt_alt
    Inherits Kontakt_Basis
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kontakt_alt))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.TreeViewKontakte = New System.Windows.Forms.TreeView()
        Me.ContextMenuKontakt_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Kontaktliste = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Lieferant = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Outlook = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ButKontaktEmail3 = New System.Windows.Forms.Button()
        Me.TextEmail3 = New System.Windows.Forms.TextBox()
        Me.ButKontaktEmail2 = New System.Windows.Forms.Button()
        Me.TextEmail2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_Telefon2 = New System.Windows.Forms.Button()
        Me.TextTelefon2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Butt_Kontakt_Handy = New System.Windows.Forms.Button()
        Me.Butt_Kontakt_Telefon = New System.Windows.Forms.Button()
        Me.CheckBoxKontakt_MailingFlag = New System.Windows.Forms.CheckBox()
        Me.TextBriefanrede = New System.Windows.Forms.TextBox()
        Me.LabBriefanrede = New System.Windows.Forms.Label()
        Me.LabKategorie = New System.Windows.Forms.Label()
        Me.ComboBox_Kontakt_Kategorie = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RichTextKontaktBemerkung = New System.Windows.Forms.RichTextBox()
        Me.CheckBoxPersonen = New System.Windows.Forms.CheckBox()
        Me.TextGeburtstag = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabKontaktID = New System.Windows.Forms.Label()
        Me.LabNameORG1 = New System.Windows.Forms.Label()
        Me.ButKontaktEmail = New System.Windows.Forms.Button()
        Me.LabNameORG2 = New System.Windows.Forms.Label()
        Me.LabNachname = New System.Windows.Forms.Label()
        Me.ButKontaktHomepage = New System.Windows.Forms.Button()
        Me.LabVorname = New System.Windows.Forms.Label()
        Me.LabStrasse = New System.Windows.Forms.Label()
        Me.TextFirma1 = New System.Windows.Forms.TextBox()
        Me.TextFirma2 = New System.Windows.Forms.TextBox()
        Me.TextHomepage = New System.Windows.Forms.TextBox()
        Me.TextNachname = New System.Windows.Forms.TextBox()
        Me.TextEmail = New System.Windows.Forms.TextBox()
        Me.TextVorname = New System.Windows.Forms.TextBox()
        Me.TextStrasse = New System.Windows.Forms.TextBox()
        Me.TextHandy = New System.Windows.Forms.TextBox()
        Me.LabPLZ = New System.Windows.Forms.Label()
        Me.TextTelefon = New System.Windows.Forms.TextBox()
        Me.LabOrt = New System.Windows.Forms.Label()
        Me.LabHomepage = New System.Windows.Forms.Label()
        Me.TextPLZ = New System.Windows.Forms.TextBox()
        Me.LabEmail = New System.Windows.Forms.Label()
        Me.TextOrt = New System.Windows.Forms.TextBox()
        Me.LabHandy = New System.Windows.Forms.Label()
        Me.TextKontaktnummer = New System.Windows.Forms.TextBox()
        Me.LabTelefon = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataPersonen = New System.Windows.Forms.DataGridView()
        Me.ButKontaktAbbrechen = New System.Windows.Forms.Button()
        Me.ButKontaktÜbersicht = New System.Windows.Forms.Button()
        Me.ButKontaktDetails = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage_Termine = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip_Kontakte = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Ändern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Memo_neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Widervorlage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Drucken = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TelefonlisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KontaktkarteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.OffenePostenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErledigtePostenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridKontaktTermine = New System.Windows.Forms.DataGridView()
        Me.TabPage_Dokumente = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewKontakte_DMS = New System.Windows.Forms.DataGridView()
        Me.TabPage_Posten = New System.Windows.Forms.TabPage()
        Me.RadioButton_Alle_Posten = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Offene_Posten = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Postenliste = New System.Windows.Forms.DataGridView()
        Me.TabPage_Reitstunden = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Reitstunden = New System.Windows.Forms.DataGridView()
        Me.TabPage_Leihpferde = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Leihpferde = New System.Windows.Forms.DataGridView()
        Me.TabPage_Notizen = New System.Windows.Forms.TabPage()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DateTimeMemo = New System.Windows.Forms.DateTimePicker()
        Me.RichTextMemo = New System.Windows.Forms.RichTextBox()
        Me.ButtMemoSpeichern = New System.Windows.Forms.Button()
        Me.ButtMemoAbbrechen = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextSuche = New System.Windows.Forms.TextBox()
        Me.ButKontaktSuche = New System.Windows.Forms.Button()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.DataGridKontaktListe = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ReportDocument_offene_Posten = New ReportPrinting.ReportDocument()
        Me.ReportDocument_erledigte_Posten = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Kontaktkarte = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Telefonliste = New ReportPrinting.ReportDocument()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.ContextMenuKontakt_Kat.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataPersonen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage_Termine.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.ToolStrip_Kontakte.SuspendLayout()
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Dokumente.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Posten.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView_Postenliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Reitstunden.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView_Reitstunden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Leihpferde.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridView_Leihpferde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Notizen.SuspendLayout()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right)), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(700, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Value = 100
        Me.ToolStripProgressBar1.Visible = False
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'ButHinzufügenKontakt
        '
        Me.ButHinzufügenKontakt.Location = New System.Drawing.Point(6, 117)
        Me.ButHinzufügenKontakt.Name = "ButHinzufügenKontakt"
        Me.ButHinzufügenKontakt.Size = New System.Drawing.Size(75, 23)
        Me.ButHinzufügenKontakt.TabIndex = 2
        Me.ButHinzufügenKontakt.Text = "Hinzufügen"
        Me.ButHinzufügenKontakt.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.Size = New System.Drawing.Size(263, 90)
        Me.DataGridView2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Hinzufügen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView4.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView4.Size = New System.Drawing.Size(190, 85)
        Me.DataGridView4.TabIndex = 1
        '
        'GroupBox21
        '
        Me.GroupBox21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox21.Controls.Add(Me.TreeViewKontakte)
        Me.GroupBox21.Location = New System.Drawing.Point(3, 56)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(211, 156)
        Me.GroupBox21.TabIndex = 52
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Kategorien"
        '
        'TreeViewKontakte
        '
        Me.TreeViewKontakte.ContextMenuStrip = Me.ContextMenuKontakt_Kat
        Me.TreeViewKontakte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewKontakte.HideSelection = False
        Me.TreeViewKontakte.HotTracking = True
        Me.TreeViewKontakte.ImageIndex = 0
        Me.TreeViewKontakte.ImageList = Me.ImageList_Kontaktliste
        Me.TreeViewKontakte.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewKontakte.Name = "TreeViewKontakte"
        Me.TreeViewKontakte.SelectedImageIndex = 0
        Me.TreeViewKontakte.Size = New System.Drawing.Size(205, 137)
        Me.TreeViewKontakte.TabIndex = 52
        '
        'ContextMenuKontakt_Kat
        '
        Me.ContextMenuKontakt_Kat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueKategorieToolStripMenuItem, Me.UmbenennenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.ContextMenuKontakt_Kat.Name = "ContextMenuKaontakt_Kat"
        Me.ContextMenuKontakt_Kat.Size = New System.Drawing.Size(147, 70)
        '
        'NeueKategorieToolStripMenuItem
        '
        Me.NeueKategorieToolStripMenuItem.Image = My.Resources.Resources.bullet_plus
        Me.NeueKategorieToolStripMenuItem.Name = "NeueKategorieToolStripMenuItem"
        Me.NeueKategorieToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NeueKategorieToolStripMenuItem.Text = "Neu"
        '
        'UmbenennenToolStripMenuItem
        '
        Me.UmbenennenToolStripMenuItem.Name = "UmbenennenToolStripMenuItem"
        Me.UmbenennenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.UmbenennenToolStripMenuItem.Text = "Umbenennen"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Image = My.Resources.Resources.bullet_cross
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LöschenToolStripMenuItem.Text = "Löschen"
        '
        'ImageList_Kontaktliste
        '
        Me.ImageList_Kontaktliste.ImageStream = CType(resources.GetObject("ImageList_Kontaktliste.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Kontaktliste.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Kontaktliste.Images.SetKeyName(0, "folder_user.png")
        Me.ImageList_Kontaktliste.Images.SetKeyName(1, "folder.png")
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(7, 7)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(570, 294)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(603, 313)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(595, 287)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Allgemeine Daten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox_Lieferant)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Outlook)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.ButKontaktEmail3)
        Me.GroupBox4.Controls.Add(Me.TextEmail3)
        Me.GroupBox4.Controls.Add(Me.ButKontaktEmail2)
        Me.GroupBox4.Controls.Add(Me.TextEmail2)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Button_Telefon2)
        Me.GroupBox4.Controls.Add(Me.TextTelefon2)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Butt_Kontakt_Handy)
        Me.GroupBox4.Controls.Add(Me.Butt_Kontakt_Telefon)
        Me.GroupBox4.Controls.Add(Me.CheckBoxKontakt_MailingFlag)
        Me.GroupBox4.Controls.Add(Me.TextBriefanrede)
        Me.GroupBox4.Controls.Add(Me.LabBriefanrede)
        Me.GroupBox4.Controls.Add(Me.LabKategorie)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Kontakt_Kategorie)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.RichTextKontaktBemerkung)
        Me.GroupBox4.Controls.Add(Me.CheckBoxPersonen)
        Me.GroupBox4.Controls.Add(Me.TextGeburtstag)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.LabKontaktID)
        Me.GroupBox4.Controls.Add(Me.LabNameORG1)
        Me.GroupBox4.Controls.Add(Me.ButKontaktEmail)
        Me.GroupBox4.Controls.Add(Me.LabNameORG2)
        Me.GroupBox4.Controls.Add(Me.LabNachname)
        Me.GroupBox4.Controls.Add(Me.ButKontaktHomepage)
        Me.GroupBox4.Controls.Add(Me.LabVorname)
        Me.GroupBox4.Controls.Add(Me.LabStrasse)
        Me.GroupBox4.Controls.Add(Me.TextFirma1)
        Me.GroupBox4.Controls.Add(Me.TextFirma2)
        Me.GroupBox4.Controls.Add(Me.TextHomepage)
        Me.GroupBox4.Controls.Add(Me.TextNachname)
        Me.GroupBox4.Controls.Add(Me.TextEmail)
        Me.GroupBox4.Controls.Add(Me.TextVorname)
        Me.GroupBox4.Controls.Add(Me.TextStrasse)
        Me.GroupBox4.Controls.Add(Me.TextHandy)
        Me.GroupBox4.Controls.Add(Me.LabPLZ)
        Me.GroupBox4.Controls.Add(Me.TextTelefon)
        Me.GroupBox4.Controls.Add(Me.LabOrt)
        Me.GroupBox4.Controls.Add(Me.LabHomepage)
        Me.GroupBox4.Controls.Add(Me.TextPLZ)
        Me.GroupBox4.Controls.Add(Me.LabEmail)
        Me.GroupBox4.Controls.Add(Me.TextOrt)
        Me.GroupBox4.Controls.Add(Me.LabHandy)
        Me.GroupBox4.Controls.Add(Me.TextKontaktnummer)
        Me.GroupBox4.Controls.Add(Me.LabTelefon)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(589, 281)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Kontaktdaten"
        '
        'CheckBox_Lieferant
        '
        Me.CheckBox_Lieferant.AutoSize = True
        Me.CheckBox_Lieferant.Location = New System.Drawing.Point(346, 154)
        Me.CheckBox_Lieferant.Name = "CheckBox_Lieferant"
        Me.CheckBox_Lieferant.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox_Lieferant.TabIndex = 105
        Me.CheckBox_Lieferant.Text = "ist Lieferant"
        Me.CheckBox_Lieferant.UseVisualStyleBackColor = True
        '
        'CheckBox_Outlook
        '
        Me.CheckBox_Outlook.AutoSize = True
        Me.CheckBox_Outlook.Location = New System.Drawing.Point(490, 154)
        Me.CheckBox_Outlook.Name = "CheckBox_Outlook"
        Me.CheckBox_Outlook.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox_Outlook.TabIndex = 104
        Me.CheckBox_Outlook.Text = "Outlook"
        Me.CheckBox_Outlook.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(462, 205)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "* sind Pflichtfelder"
        '
        'ButKontaktEmail3
        '
        Me.ButKontaktEmail3.Image = My.Resources.Resources.email
        Me.ButKontaktEmail3.Location = New System.Drawing.Point(525, 72)
        Me.ButKontaktEmail3.Name = "ButKontaktEmail3"
        Me.ButKontaktEmail3.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktEmail3.TabIndex = 81
        Me.ButKontaktEmail3.UseVisualStyleBackColor = True
        '
        'TextEmail3
        '
        Me.TextEmail3.Location = New System.Drawing.Point(364, 74)
        Me.TextEmail3.Name = "TextEmail3"
        Me.TextEmail3.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail3.TabIndex = 15
        '
        'ButKontaktEmail2
        '
        Me.ButKontaktEmail2.Image = My.Resources.Resources.email
        Me.ButKontaktEmail2.Location = New System.Drawing.Point(525, 46)
        Me.ButKontaktEmail2.Name = "ButKontaktEmail2"
        Me.ButKontaktEmail2.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktEmail2.TabIndex = 79
        Me.ButKontaktEmail2.UseVisualStyleBackColor = True
        '
        'TextEmail2
        '
        Me.TextEmail2.Location = New System.Drawing.Point(364, 48)
        Me.TextEmail2.Name = "TextEmail2"
        Me.TextEmail2.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail2.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(289, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Email 3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(289, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Email 2"
        '
        'Button_Telefon2
        '
        Me.Button_Telefon2.Image = CType(resources.GetObject("Button_Telefon2.Image"), System.Drawing.Image)
        Me.Button_Telefon2.Location = New System.Drawing.Point(247, 227)
        Me.Button_Telefon2.Name = "Button_Telefon2"
        Me.Button_Telefon2.Size = New System.Drawing.Size(28, 22)
        Me.Button_Telefon2.TabIndex = 75
        Me.Button_Telefon2.UseVisualStyleBackColor = True
        Me.Button_Telefon2.Visible = False
        '
        'TextTelefon2
        '
        Me.TextTelefon2.Location = New System.Drawing.Point(86, 227)
        Me.TextTelefon2.Name = "TextTelefon2"
        Me.TextTelefon2.Size = New System.Drawing.Size(155, 20)
        Me.TextTelefon2.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Telefon gesch."
        '
        'Butt_Kontakt_Handy
        '
        Me.Butt_Kontakt_Handy.Image = CType(resources.GetObject("Butt_Kontakt_Handy.Image"), System.Drawing.Image)
        Me.Butt_Kontakt_Handy.Location = New System.Drawing.Point(247, 253)
        Me.Butt_Kontakt_Handy.Name = "Butt_Kontakt_Handy"
        Me.Butt_Kontakt_Handy.Size = New System.Drawing.Size(28, 22)
        Me.Butt_Kontakt_Handy.TabIndex = 53
        Me.Butt_Kontakt_Handy.UseVisualStyleBackColor = True
        Me.Butt_Kontakt_Handy.Visible = False
        '
        'Butt_Kontakt_Telefon
        '
        Me.Butt_Kontakt_Telefon.Image = CType(resources.GetObject("Butt_Kontakt_Telefon.Image"), System.Drawing.Image)
        Me.Butt_Kontakt_Telefon.Location = New System.Drawing.Point(247, 201)
        Me.Butt_Kontakt_Telefon.Name = "Butt_Kontakt_Telefon"
        Me.Butt_Kontakt_Telefon.Size = New System.Drawing.Size(28, 22)
        Me.Butt_Kontakt_Telefon.TabIndex = 72
        Me.Butt_Kontakt_Telefon.UseVisualStyleBackColor = True
        Me.Butt_Kontakt_Telefon.Visible = False
        '
        'CheckBoxKontakt_MailingFlag
        '
        Me.CheckBoxKontakt_MailingFlag.AutoSize = True
        Me.CheckBoxKontakt_MailingFlag.Location = New System.Drawing.Point(426, 155)
        Me.CheckBoxKontakt_MailingFlag.Name = "CheckBoxKontakt_MailingFlag"
        Me.CheckBoxKontakt_MailingFlag.Size = New System.Drawing.Size(59, 17)
        Me.CheckBoxKontakt_MailingFlag.TabIndex = 19
        Me.CheckBoxKontakt_MailingFlag.Text = "Mailing"
        Me.CheckBoxKontakt_MailingFlag.UseVisualStyleBackColor = True
        '
        'TextBriefanrede
        '
        Me.TextBriefanrede.Location = New System.Drawing.Point(364, 179)
        Me.TextBriefanrede.Name = "TextBriefanrede"
        Me.TextBriefanrede.Size = New System.Drawing.Size(189, 20)
        Me.TextBriefanrede.TabIndex = 20
        '
        'LabBriefanrede
        '
        Me.LabBriefanrede.AutoSize = True
        Me.LabBriefanrede.Location = New System.Drawing.Point(289, 182)
        Me.LabBriefanrede.Name = "LabBriefanrede"
        Me.LabBriefanrede.Size = New System.Drawing.Size(61, 13)
        Me.LabBriefanrede.TabIndex = 69
        Me.LabBriefanrede.Text = "Briefanrede"
        '
        'LabKategorie
        '
        Me.LabKategorie.AutoSize = True
        Me.LabKategorie.Location = New System.Drawing.Point(289, 131)
        Me.LabKategorie.Name = "LabKategorie"
        Me.LabKategorie.Size = New System.Drawing.Size(52, 13)
        Me.LabKategorie.TabIndex = 68
        Me.LabKategorie.Text = "Kategorie"
        '
        'ComboBox_Kontakt_Kategorie
        '
        Me.ComboBox_Kontakt_Kategorie.FormattingEnabled = True
        Me.ComboBox_Kontakt_Kategorie.Location = New System.Drawing.Point(364, 127)
        Me.ComboBox_Kontakt_Kategorie.Name = "ComboBox_Kontakt_Kategorie"
        Me.ComboBox_Kontakt_Kategorie.Size = New System.Drawing.Size(155, 21)
        Me.ComboBox_Kontakt_Kategorie.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(289, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Bemerkungen"
        '
        'RichTextKontaktBemerkung
        '
        Me.RichTextKontaktBemerkung.Location = New System.Drawing.Point(292, 227)
        Me.RichTextKontaktBemerkung.Name = "RichTextKontaktBemerkung"
        Me.RichTextKontaktBemerkung.Size = New System.Drawing.Size(261, 46)
        Me.RichTextKontaktBemerkung.TabIndex = 21
        Me.RichTextKontaktBemerkung.Text = ""
        '
        'CheckBoxPersonen
        '
        Me.CheckBoxPersonen.AutoSize = True
        Me.CheckBoxPersonen.Location = New System.Drawing.Point(292, 154)
        Me.CheckBoxPersonen.Name = "CheckBoxPersonen"
        Me.CheckBoxPersonen.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxPersonen.TabIndex = 18
        Me.CheckBoxPersonen.Text = "Einzel"
        Me.CheckBoxPersonen.UseVisualStyleBackColor = True
        '
        'TextGeburtstag
        '
        Me.TextGeburtstag.Location = New System.Drawing.Point(211, 22)
        Me.TextGeburtstag.Name = "TextGeburtstag"
        Me.TextGeburtstag.Size = New System.Drawing.Size(64, 20)
        Me.TextGeburtstag.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(148, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Geburtstag"
        '
        'LabKontaktID
        '
        Me.LabKontaktID.AutoSize = True
        Me.LabKontaktID.Location = New System.Drawing.Point(6, 29)
        Me.LabKontaktID.Name = "LabKontaktID"
        Me.LabKontaktID.Size = New System.Drawing.Size(61, 13)
        Me.LabKontaktID.TabIndex = 40
        Me.LabKontaktID.Text = "Kontakt Nr."
        '
        'LabNameORG1
        '
        Me.LabNameORG1.AutoSize = True
        Me.LabNameORG1.Location = New System.Drawing.Point(6, 55)
        Me.LabNameORG1.Name = "LabNameORG1"
        Me.LabNameORG1.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG1.TabIndex = 26
        Me.LabNameORG1.Text = "Firma 1"
        '
        'ButKontaktEmail
        '
        Me.ButKontaktEmail.Image = My.Resources.Resources.email
        Me.ButKontaktEmail.Location = New System.Drawing.Point(525, 20)
        Me.ButKontaktEmail.Name = "ButKontaktEmail"
        Me.ButKontaktEmail.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktEmail.TabIndex = 54
        Me.ButKontaktEmail.UseVisualStyleBackColor = True
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(6, 81)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Firma 2"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(6, 107)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(63, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Nachname*"
        '
        'ButKontaktHomepage
        '
        Me.ButKontaktHomepage.Image = My.Resources.Resources.house
        Me.ButKontaktHomepage.Location = New System.Drawing.Point(525, 98)
        Me.ButKontaktHomepage.Name = "ButKontaktHomepage"
        Me.ButKontaktHomepage.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktHomepage.TabIndex = 53
        Me.ButKontaktHomepage.UseVisualStyleBackColor = True
        '
        'LabVorname
        '
        Me.LabVorname.AutoSize = True
        Me.LabVorname.Location = New System.Drawing.Point(6, 133)
        Me.LabVorname.Name = "LabVorname"
        Me.LabVorname.Size = New System.Drawing.Size(53, 13)
        Me.LabVorname.TabIndex = 29
        Me.LabVorname.Text = "Vorname*"
        '
        'LabStrasse
        '
        Me.LabStrasse.AutoSize = True
        Me.LabStrasse.Location = New System.Drawing.Point(6, 159)
        Me.LabStrasse.Name = "LabStrasse"
        Me.LabStrasse.Size = New System.Drawing.Size(42, 13)
        Me.LabStrasse.TabIndex = 30
        Me.LabStrasse.Text = "Strasse"
        '
        'TextFirma1
        '
        Me.TextFirma1.Location = New System.Drawing.Point(86, 48)
        Me.TextFirma1.Name = "TextFirma1"
        Me.TextFirma1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFirma1.Size = New System.Drawing.Size(189, 20)
        Me.TextFirma1.TabIndex = 3
        '
        'TextFirma2
        '
        Me.TextFirma2.Location = New System.Drawing.Point(86, 74)
        Me.TextFirma2.Name = "TextFirma2"
        Me.TextFirma2.Size = New System.Drawing.Size(189, 20)
        Me.TextFirma2.TabIndex = 4
        '
        'TextHomepage
        '
        Me.TextHomepage.Location = New System.Drawing.Point(364, 100)
        Me.TextHomepage.Name = "TextHomepage"
        Me.TextHomepage.Size = New System.Drawing.Size(155, 20)
        Me.TextHomepage.TabIndex = 16
        '
        'TextNachname
        '
        Me.TextNachname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextNachname.Location = New System.Drawing.Point(86, 100)
        Me.TextNachname.Name = "TextNachname"
        Me.TextNachname.Size = New System.Drawing.Size(189, 20)
        Me.TextNachname.TabIndex = 5
        '
        'TextEmail
        '
        Me.TextEmail.Location = New System.Drawing.Point(364, 22)
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail.TabIndex = 13
        '
        'TextVorname
        '
        Me.TextVorname.Location = New System.Drawing.Point(86, 126)
        Me.TextVorname.Name = "TextVorname"
        Me.TextVorname.Size = New System.Drawing.Size(189, 20)
        Me.TextVorname.TabIndex = 6
        '
        'TextStrasse
        '
        Me.TextStrasse.Location = New System.Drawing.Point(86, 152)
        Me.TextStrasse.Name = "TextStrasse"
        Me.TextStrasse.Size = New System.Drawing.Size(189, 20)
        Me.TextStrasse.TabIndex = 7
        '
        'TextHandy
        '
        Me.TextHandy.Location = New System.Drawing.Point(86, 253)
        Me.TextHandy.Name = "TextHandy"
        Me.TextHandy.Size = New System.Drawing.Size(155, 20)
        Me.TextHandy.TabIndex = 12
        '
        'LabPLZ
        '
        Me.LabPLZ.AutoSize = True
        Me.LabPLZ.Location = New System.Drawing.Point(6, 186)
        Me.LabPLZ.Name = "LabPLZ"
        Me.LabPLZ.Size = New System.Drawing.Size(27, 13)
        Me.LabPLZ.TabIndex = 36
        Me.LabPLZ.Text = "PLZ"
        '
        'TextTelefon
        '
        Me.TextTelefon.Location = New System.Drawing.Point(86, 202)
        Me.TextTelefon.Name = "TextTelefon"
        Me.TextTelefon.Size = New System.Drawing.Size(155, 20)
        Me.TextTelefon.TabIndex = 10
        '
        'LabOrt
        '
        Me.LabOrt.AutoSize = True
        Me.LabOrt.Location = New System.Drawing.Point(135, 181)
        Me.LabOrt.Name = "LabOrt"
        Me.LabOrt.Size = New System.Drawing.Size(21, 13)
        Me.LabOrt.TabIndex = 37
        Me.LabOrt.Text = "Ort"
        '
        'LabHomepage
        '
        Me.LabHomepage.AutoSize = True
        Me.LabHomepage.Location = New System.Drawing.Point(289, 104)
        Me.LabHomepage.Name = "LabHomepage"
        Me.LabHomepage.Size = New System.Drawing.Size(59, 13)
        Me.LabHomepage.TabIndex = 45
        Me.LabHomepage.Text = "Homepage"
        '
        'TextPLZ
        '
        Me.TextPLZ.Location = New System.Drawing.Point(86, 178)
        Me.TextPLZ.Name = "TextPLZ"
        Me.TextPLZ.Size = New System.Drawing.Size(49, 20)
        Me.TextPLZ.TabIndex = 8
        '
        'LabEmail
        '
        Me.LabEmail.AutoSize = True
        Me.LabEmail.Location = New System.Drawing.Point(289, 29)
        Me.LabEmail.Name = "LabEmail"
        Me.LabEmail.Size = New System.Drawing.Size(32, 13)
        Me.LabEmail.TabIndex = 44
        Me.LabEmail.Text = "Email"
        '
        'TextOrt
        '
        Me.TextOrt.Location = New System.Drawing.Point(156, 178)
        Me.TextOrt.Name = "TextOrt"
        Me.TextOrt.Size = New System.Drawing.Size(119, 20)
        Me.TextOrt.TabIndex = 9
        '
        'LabHandy
        '
        Me.LabHandy.AutoSize = True
        Me.LabHandy.Location = New System.Drawing.Point(6, 256)
        Me.LabHandy.Name = "LabHandy"
        Me.LabHandy.Size = New System.Drawing.Size(38, 13)
        Me.LabHandy.TabIndex = 43
        Me.LabHandy.Text = "Handy"
        '
        'TextKontaktnummer
        '
        Me.TextKontaktnummer.Enabled = False
        Me.TextKontaktnummer.Location = New System.Drawing.Point(86, 22)
        Me.TextKontaktnummer.Name = "TextKontaktnummer"
        Me.TextKontaktnummer.ReadOnly = True
        Me.TextKontaktnummer.Size = New System.Drawing.Size(56, 20)
        Me.TextKontaktnummer.TabIndex = 41
        '
        'LabTelefon
        '
        Me.LabTelefon.AutoSize = True
        Me.LabTelefon.Location = New System.Drawing.Point(4, 209)
        Me.LabTelefon.Name = "LabTelefon"
        Me.LabTelefon.Size = New System.Drawing.Size(72, 13)
        Me.LabTelefon.TabIndex = 42
        Me.LabTelefon.Text = "Telefon privat"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.ButKontaktAbbrechen)
        Me.TabPage5.Controls.Add(Me.ButKontaktÜbersicht)
        Me.TabPage5.Controls.Add(Me.ButKontaktDetails)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(595, 287)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Weitere Kontakte"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtHinzufügenKontakt)
        Me.GroupBox1.Controls.Add(Me.DataPersonen)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 239)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zugehörige Kontakte"
        '
        'ButtHinzufügenKontakt
        '
        Me.ButtHinzufügenKontakt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButtHinzufügenKontakt.Image = CType(resources.GetObject("ButtHinzufügenKontakt.Image"), System.Drawing.Image)
        Me.ButtHinzufügenKontakt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtHinzufügenKontakt.Location = New System.Drawing.Point(6, 210)
        Me.ButtHinzufügenKontakt.Name = "ButtHinzufügenKontakt"
        Me.ButtHinzufügenKontakt.Size = New System.Drawing.Size(81, 23)
        Me.ButtHinzufügenKontakt.TabIndex = 2
        Me.ButtHinzufügenKontakt.Text = "Hinzufügen"
        Me.ButtHinzufügenKontakt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtHinzufügenKontakt.UseVisualStyleBackColor = True
        '
        'DataPersonen
        '
        Me.DataPersonen.AllowUserToAddRows = False
        Me.DataPersonen.AllowUserToDeleteRows = False
        Me.DataPersonen.AllowUserToResizeColumns = False
        Me.DataPersonen.AllowUserToResizeRows = False
        Me.DataPersonen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataPersonen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataPersonen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataPersonen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataPersonen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataPersonen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataPersonen.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataPersonen.GridColor = System.Drawing.SystemColors.Control
        Me.DataPersonen.Location = New System.Drawing.Point(6, 19)
        Me.DataPersonen.MultiSelect = False
        Me.DataPersonen.Name = "DataPersonen"
        Me.DataPersonen.ReadOnly = True
        Me.DataPersonen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataPersonen.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataPersonen.RowHeadersVisible = False
        Me.DataPersonen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataPersonen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataPersonen.Size = New System.Drawing.Size(554, 185)
        Me.DataPersonen.TabIndex = 1
        '
        'ButKontaktAbbrechen
        '
        Me.ButKontaktAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktAbbrechen.Location = New System.Drawing.Point(-86, 279)
        Me.ButKontaktAbbrechen.Name = "ButKontaktAbbrechen"
        Me.ButKontaktAbbrechen.Size = New System.Drawing.Size(85, 25)
        Me.ButKontaktAbbrechen.TabIndex = 52
        Me.ButKontaktAbbrechen.Text = "Abbrechen"
        Me.ButKontaktAbbrechen.UseVisualStyleBackColor = True
        Me.ButKontaktAbbrechen.Visible = False
        '
        'ButKontaktÜbersicht
        '
        Me.ButKontaktÜbersicht.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktÜbersicht.Location = New System.Drawing.Point(5, 279)
        Me.ButKontaktÜbersicht.Name = "ButKontaktÜbersicht"
        Me.ButKontaktÜbersicht.Size = New System.Drawing.Size(85, 25)
        Me.ButKontaktÜbersicht.TabIndex = 33
        Me.ButKontaktÜbersicht.Text = "Übersicht"
        Me.ButKontaktÜbersicht.UseVisualStyleBackColor = True
        Me.ButKontaktÜbersicht.Visible = False
        '
        'ButKontaktDetails
        '
        Me.ButKontaktDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktDetails.Location = New System.Drawing.Point(96, 279)
        Me.ButKontaktDetails.Name = "ButKontaktDetails"
        Me.ButKontaktDetails.Size = New System.Drawing.Size(85, 25)
        Me.ButKontaktDetails.TabIndex = 33
        Me.ButKontaktDetails.Text = "Details"
        Me.ButKontaktDetails.UseVisualStyleBackColor = True
        Me.ButKontaktDetails.Visible = False
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage_Termine)
        Me.TabControl2.Controls.Add(Me.TabPage_Dokumente)
        Me.TabControl2.Controls.Add(Me.TabPage_Posten)
        Me.TabControl2.Controls.Add(Me.TabPage_Reitstunden)
        Me.TabControl2.Controls.Add(Me.TabPage_Leihpferde)
        Me.TabControl2.Controls.Add(Me.TabPage_Notizen)
        Me.TabControl2.Enabled = False
        Me.TabControl2.Location = New System.Drawing.Point(7, 326)
        Me.TabControl2.MinimumSize = New System.Drawing.Size(570, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(603, 309)
        Me.TabControl2.TabIndex = 32
        '
        'TabPage_Termine
        '
        Me.TabPage_Termine.Controls.Add(Me.GroupBox9)
        Me.TabPage_Termine.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Termine.Name = "TabPage_Termine"
        Me.TabPage_Termine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Termine.Size = New System.Drawing.Size(595, 283)
        Me.TabPage_Termine.TabIndex = 1
        Me.TabPage_Termine.Text = "Termine"
        Me.TabPage_Termine.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ToolStrip_Kontakte)
        Me.GroupBox9.Controls.Add(Me.DataGridKontaktTermine)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(589, 277)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Zugewiesene Termine"
        '
        'ToolStrip_Kontakte
        '
        Me.ToolStrip_Kontakte.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Kontakte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Speichern, Me.ToolStripSeparator2, Me.ToolStripButton_Ändern, Me.ToolStripSeparator3, Me.ToolStripButton_Löschen, Me.ToolStripSeparator4, Me.ToolStripButton_Memo_neu, Me.ToolStripSeparator5, Me.ToolStripButton_Widervorlage, Me.ToolStripSeparator6, Me.ToolStripDropDownButton_Drucken})
        Me.ToolStrip_Kontakte.Location = New System.Drawing.Point(3, 29)
        Me.ToolStrip_Kontakte.Name = "ToolStrip_Kontakte"
        Me.ToolStrip_Kontakte.Size = New System.Drawing.Size(590, 25)
        Me.ToolStrip_Kontakte.TabIndex = 53
        Me.ToolStrip_Kontakte.Text = "ToolStrip1"
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton_Neu.Text = "Neu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.bullet_tick
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButton_Speichern.Text = "Speichern"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Ändern
        '
        Me.ToolStripButton_Ändern.Image = My.Resources.Resources.pencil
        Me.ToolStripButton_Ändern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Ändern.Name = "ToolStripButton_Ändern"
        Me.ToolStripButton_Ändern.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButton_Ändern.Text = "Ändern"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Löschen.Text = "Löschen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Memo_neu
        '
        Me.ToolStripButton_Memo_neu.Image = My.Resources.Resources.page
        Me.ToolStripButton_Memo_neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Memo_neu.Name = "ToolStripButton_Memo_neu"
        Me.ToolStripButton_Memo_neu.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripButton_Memo_neu.Text = "Neue Notiz hinzufügen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Widervorlage
        '
        Me.ToolStripButton_Widervorlage.Image = My.Resources.Resources.flag_red
        Me.ToolStripButton_Widervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Widervorlage.Name = "ToolStripButton_Widervorlage"
        Me.ToolStripButton_Widervorlage.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripButton_Widervorlage.Text = "Wiedervorlage"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton_Drucken
        '
        Me.ToolStripDropDownButton_Drucken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_Drucken.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TelefonlisteToolStripMenuItem, Me.KontaktkarteToolStripMenuItem, Me.ToolStripSeparator7, Me.OffenePostenToolStripMenuItem, Me.ErledigtePostenToolStripMenuItem})
        Me.ToolStripDropDownButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Drucken.Name = "ToolStripDropDownButton_Drucken"
        Me.ToolStripDropDownButton_Drucken.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton_Drucken.Text = "Drucken"
        '
        'TelefonlisteToolStripMenuItem
        '
        Me.TelefonlisteToolStripMenuItem.Name = "TelefonlisteToolStripMenuItem"
        Me.TelefonlisteToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.TelefonlisteToolStripMenuItem.Text = "Telefonliste"
        '
        'KontaktkarteToolStripMenuItem
        '
        Me.KontaktkarteToolStripMenuItem.Name = "KontaktkarteToolStripMenuItem"
        Me.KontaktkarteToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.KontaktkarteToolStripMenuItem.Text = "Kontaktkarte"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(156, 6)
        '
        'OffenePostenToolStripMenuItem
        '
        Me.OffenePostenToolStripMenuItem.Name = "OffenePostenToolStripMenuItem"
        Me.OffenePostenToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.OffenePostenToolStripMenuItem.Text = "Offene Posten"
        '
        'ErledigtePostenToolStripMenuItem
        '
        Me.ErledigtePostenToolStripMenuItem.Name = "ErledigtePostenToolStripMenuItem"
        Me.ErledigtePostenToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ErledigtePostenToolStripMenuItem.Text = "Erledigte Posten"
        '
        'DataGridKontaktTermine
        '
        Me.DataGridKontaktTermine.AllowUserToAddRows = False
        Me.DataGridKontaktTermine.AllowUserToDeleteRows = False
        Me.DataGridKontaktTermine.AllowUserToResizeColumns = False
        Me.DataGridKontaktTermine.AllowUserToResizeRows = False
        Me.DataGridKontaktTermine.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktTermine.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridKontaktTermine.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridKontaktTermine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridKontaktTermine.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKontaktTermine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridKontaktTermine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridKontaktTermine.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridKontaktTermine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktTermine.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridKontaktTermine.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktTermine.Name = "DataGridKontaktTermine"
        Me.DataGridKontaktTermine.ReadOnly = True
        Me.DataGridKontaktTermine.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKontaktTermine.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridKontaktTermine.RowHeadersVisible = False
        Me.DataGridKontaktTermine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktTermine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktTermine.Size = New System.Drawing.Size(583, 258)
        Me.DataGridKontaktTermine.TabIndex = 0
        '
        'TabPage_Dokumente
        '
        Me.TabPage_Dokumente.Controls.Add(Me.GroupBox11)
        Me.TabPage_Dokumente.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Dokumente.Name = "TabPage_Dokumente"
        Me.TabPage_Dokumente.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Dokumente.Size = New System.Drawing.Size(595, 283)
        Me.TabPage_Dokumente.TabIndex = 2
        Me.TabPage_Dokumente.Text = "Dokumente"
        Me.TabPage_Dokumente.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.DataGridViewKontakte_DMS)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(589, 277)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Zugewiesene Dokumente"
        '
        'DataGridViewKontakte_DMS
        '
        Me.DataGridViewKontakte_DMS.AllowUserToAddRows = False
        Me.DataGridViewKontakte_DMS.AllowUserToDeleteRows = False
        Me.DataGridViewKontakte_DMS.AllowUserToResizeColumns = False
        Me.DataGridViewKontakte_DMS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewKontakte_DMS.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridViewKontakte_DMS.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewKontakte_DMS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewKontakte_DMS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewKontakte_DMS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewKontakte_DMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewKontakte_DMS.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewKontakte_DMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewKontakte_DMS.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridViewKontakte_DMS.Location = New System.Drawing.Point(3, 16)
        Me.DataGridViewKontakte_DMS.MultiSelect = False
        Me.DataGridViewKontakte_DMS.Name = "DataGridViewKontakte_DMS"
        Me.DataGridViewKontakte_DMS.ReadOnly = True
        Me.DataGridViewKontakte_DMS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewKontakte_DMS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewKontakte_DMS.RowHeadersVisible = False
        Me.DataGridViewKontakte_DMS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewKontakte_DMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewKontakte_DMS.Size = New System.Drawing.Size(583, 258)
        Me.DataGridViewKontakte_DMS.TabIndex = 0
        '
        'TabPage_Posten
        '
        Me.TabPage_Posten.Controls.Add(Me.RadioButton_Alle_Posten)
        Me.TabPage_Posten.Controls.Add(Me.RadioButton_Offene_Posten)
        Me.TabPage_Posten.Controls.Add(Me.GroupBox2)
        Me.TabPage_Posten.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Posten.Name = "TabPage_Posten"
        Me.TabPage_Posten.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Posten.Size = New System.Drawing.Size(595, 283)
        Me.TabPage_Posten.TabIndex = 3
        Me.TabPage_Posten.Text = "Posten"
        Me.TabPage_Posten.UseVisualStyleBackColor = True
        '
        'RadioButton_Alle_Posten
        '
        Me.RadioButton_Alle_Posten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton_Alle_Posten.AutoSize = True
        Me.RadioButton_Alle_Posten.Checked = True
        Me.RadioButton_Alle_Posten.Location = New System.Drawing.Point(6, 254)
        Me.RadioButton_Alle_Posten.Name = "RadioButton_Alle_Posten"
        Me.RadioButton_Alle_Posten.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton_Alle_Posten.TabIndex = 3
        Me.RadioButton_Alle_Posten.TabStop = True
        Me.RadioButton_Alle_Posten.Text = "Alle Posten"
        Me.RadioButton_Alle_Posten.UseVisualStyleBackColor = True
        '
        'RadioButton_Offene_Posten
        '
        Me.RadioButton_Offene_Posten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton_Offene_Posten.AutoSize = True
        Me.RadioButton_Offene_Posten.Location = New System.Drawing.Point(89, 254)
        Me.RadioButton_Offene_Posten.Name = "RadioButton_Offene_Posten"
        Me.RadioButton_Offene_Posten.Size = New System.Drawing.Size(111, 17)
        Me.RadioButton_Offene_Posten.TabIndex = 2
        Me.RadioButton_Offene_Posten.Text = "Nur offene Posten"
        Me.RadioButton_Offene_Posten.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView_Postenliste)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(586, 248)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zugebuchte Posten"
        '
        'DataGridView_Postenliste
        '
        Me.DataGridView_Postenliste.AllowUserToAddRows = False
        Me.DataGridView_Postenliste.AllowUserToDeleteRows = False
        Me.DataGridView_Postenliste.AllowUserToResizeColumns = False
        Me.DataGridView_Postenliste.AllowUserToResizeRows = False
        Me.DataGridView_Postenliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Postenliste.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Postenliste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Postenliste.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Postenliste.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Postenliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Postenliste.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView_Postenliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Postenliste.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Postenliste.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Postenliste.Name = "DataGridView_Postenliste"
        Me.DataGridView_Postenliste.ReadOnly = True
        Me.DataGridView_Postenliste.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Postenliste.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_Postenliste.RowHeadersVisible = False
        Me.DataGridView_Postenliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Postenliste.Size = New System.Drawing.Size(580, 229)
        Me.DataGridView_Postenliste.TabIndex = 0
        '
        'TabPage_Reitstunden
        '
        Me.TabPage_Reitstunden.Controls.Add(Me.GroupBox6)
        Me.TabPage_Reitstunden.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Reitstunden.Name = "TabPage_Reitstunden"
        Me.TabPage_Reitstunden.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Reitstunden.Size = New System.Drawing.Size(595, 283)
        Me.TabPage_Reitstunden.TabIndex = 4
        Me.TabPage_Reitstunden.Text = "Reitstunden"
        Me.TabPage_Reitstunden.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DataGridView_Reitstunden)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(589, 277)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Eingeteilte Reitstunden"
        '
        'DataGridView_Reitstunden
        '
        Me.DataGridView_Reitstunden.AllowUserToAddRows = False
        Me.DataGridView_Reitstunden.AllowUserToDeleteRows = False
        Me.DataGridView_Reitstunden.AllowUserToResizeColumns = False
        Me.DataGridView_Reitstunden.AllowUserToResizeRows = False
        Me.DataGridView_Reitstunden.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Reitstunden.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Reitstunden.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Reitstunden.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Reitstunden.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Reitstunden.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_Reitstunden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Reitstunden.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView_Reitstunden.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Reitstunden.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Reitstunden.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Reitstunden.Name = "DataGridView_Reitstunden"
        Me.DataGridView_Reitstunden.ReadOnly = True
        Me.DataGridView_Reitstunden.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Reitstunden.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView_Reitstunden.RowHeadersVisible = False
        Me.DataGridView_Reitstunden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Reitstunden.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Reitstunden.Size = New System.Drawing.Size(583, 258)
        Me.DataGridView_Reitstunden.TabIndex = 0
        '
        'TabPage_Leihpferde
        '
        Me.TabPage_Leihpferde.Controls.Add(Me.GroupBox7)
        Me.TabPage_Leihpferde.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Leihpferde.Name = "TabPage_Leihpferde"
        Me.TabPage_Leihpferde.Size = New System.Drawing.Size(595, 283)
        Me.TabPage_Leihpferde.TabIndex = 5
        Me.TabPage_Leihpferde.Text = "Leihpferde"
        Me.TabPage_Leihpferde.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridView_Leihpferde)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(595, 283)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Leihpferde"
        '
        'DataGridView_Leihpferde
        '
        Me.DataGridView_Leihpferde.AllowUserToAddRows = False
        Me.DataGridView_Leihpferde.AllowUserToDeleteRows = False
        Me.DataGridView_Leihpferde.AllowUserToResizeColumns = False
        Me.DataGridView_Leihpferde.AllowUserToResizeRows = False
        Me.DataGridView_Leihpferde.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Leihpferde.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Leihpferde.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Leihpferde.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Leihpferde.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Leihpferde.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView_Leihpferde.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Leihpferde.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView_Leihpferde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Leihpferde.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Leihpferde.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Leihpferde.Name = "DataGridView_Leihpferde"
        Me.DataGridView_Leihpferde.ReadOnly = True
        Me.DataGridView_Leihpferde.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Leihpferde.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView_Leihpferde.RowHeadersVisible = False
        Me.DataGridView_Leihpferde.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Leihpferde.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Leihpferde.Size = New System.Drawing.Size(589, 264)
        Me.DataGridView_Leihpferde.TabIndex = 0
        '
        'TabPage_Notizen
        '
        Me.TabPage_Notizen.Controls.Add(Me.SplitContainer12)
        Me.TabPage_Notizen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Notizen.Name = "TabPage_Notizen"
        Me.TabPage_Notizen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Notizen.Size = New System.Drawing.Size(595, 283)
        Me.TabPage_Notizen.TabIndex = 0
        Me.TabPage_Notizen.Text = "Notizen"
        Me.TabPage_Notizen.UseVisualStyleBackColor = True
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.IsSplitterFixed = True
        Me.SplitContainer12.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer12.Name = "SplitContainer12"
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.GroupBox5)
        Me.SplitContainer12.Panel2Collapsed = True
        Me.SplitContainer12.Size = New System.Drawing.Size(589, 277)
        Me.SplitContainer12.SplitterDistance = 360
        Me.SplitContainer12.TabIndex = 56
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SplitContainer13)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(589, 277)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Notizen"
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer13.IsSplitterFixed = True
        Me.SplitContainer13.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.DataGridView3)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.RadioButton2)
        Me.SplitContainer13.Panel2.Controls.Add(Me.RadioButton1)
        Me.SplitContainer13.Size = New System.Drawing.Size(583, 258)
        Me.SplitContainer13.SplitterDistance = 228
        Me.SplitContainer13.TabIndex = 4
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView3.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView3.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(583, 228)
        Me.DataGridView3.TabIndex = 0
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(99, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Kontakte bezogen"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(4, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Alle anzeigen"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 3
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.DateTimeMemo)
        Me.GroupBox5.Controls.Add(Me.RichTextMemo)
        Me.GroupBox5.Controls.Add(Me.ButtMemoSpeichern)
        Me.GroupBox5.Controls.Add(Me.ButtMemoAbbrechen)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(96, 100)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Neue Notiz eingeben"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Datum:"
        '
        'DateTimeMemo
        '
        Me.DateTimeMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimeMemo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeMemo.Location = New System.Drawing.Point(53, 45)
        Me.DateTimeMemo.Name = "DateTimeMemo"
        Me.DateTimeMemo.Size = New System.Drawing.Size(83, 20)
        Me.DateTimeMemo.TabIndex = 3
        '
        'RichTextMemo
        '
        Me.RichTextMemo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextMemo.Location = New System.Drawing.Point(3, 16)
        Me.RichTextMemo.Name = "RichTextMemo"
        Me.RichTextMemo.Size = New System.Drawing.Size(90, 23)
        Me.RichTextMemo.TabIndex = 2
        Me.RichTextMemo.Text = ""
        '
        'ButtMemoSpeichern
        '
        Me.ButtMemoSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtMemoSpeichern.Location = New System.Drawing.Point(6, 74)
        Me.ButtMemoSpeichern.Name = "ButtMemoSpeichern"
        Me.ButtMemoSpeichern.Size = New System.Drawing.Size(75, 23)
        Me.ButtMemoSpeichern.TabIndex = 1
        Me.ButtMemoSpeichern.Text = "Speichern"
        Me.ButtMemoSpeichern.UseVisualStyleBackColor = True
        '
        'ButtMemoAbbrechen
        '
        Me.ButtMemoAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtMemoAbbrechen.Location = New System.Drawing.Point(87, 74)
        Me.ButtMemoAbbrechen.Name = "ButtMemoAbbrechen"
        Me.ButtMemoAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.ButtMemoAbbrechen.TabIndex = 0
        Me.ButtMemoAbbrechen.Text = "Abbrechen"
        Me.ButtMemoAbbrechen.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.TextSuche)
        Me.GroupBox8.Controls.Add(Me.ButKontaktSuche)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(211, 45)
        Me.GroupBox8.TabIndex = 32
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Kontaktsuche"
        '
        'TextSuche
        '
        Me.TextSuche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSuche.Location = New System.Drawing.Point(6, 16)
        Me.TextSuche.Name = "TextSuche"
        Me.TextSuche.Size = New System.Drawing.Size(131, 20)
        Me.TextSuche.TabIndex = 0
        '
        'ButKontaktSuche
        '
        Me.ButKontaktSuche.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktSuche.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButKontaktSuche.Image = CType(resources.GetObject("ButKontaktSuche.Image"), System.Drawing.Image)
        Me.ButKontaktSuche.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButKontaktSuche.Location = New System.Drawing.Point(141, 14)
        Me.ButKontaktSuche.Name = "ButKontaktSuche"
        Me.ButKontaktSuche.Size = New System.Drawing.Size(65, 23)
        Me.ButKontaktSuche.TabIndex = 1
        Me.ButKontaktSuche.Text = "Suchen"
        Me.ButKontaktSuche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButKontaktSuche.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox20.Controls.Add(Me.DataGridKontaktListe)
        Me.GroupBox20.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(211, 414)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Kontaktliste"
        '
        'DataGridKontaktListe
        '
        Me.DataGridKontaktListe.AllowUserToAddRows = False
        Me.DataGridKontaktListe.AllowUserToDeleteRows = False
        Me.DataGridKontaktListe.AllowUserToResizeColumns = False
        Me.DataGridKontaktListe.AllowUserToResizeRows = False
        Me.DataGridKontaktListe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktListe.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridKontaktListe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridKontaktListe.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridKontaktListe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKontaktListe.ColumnHeadersVisible = False
        Me.DataGridKontaktListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktListe.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridKontaktListe.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktListe.Name = "DataGridKontaktListe"
        Me.DataGridKontaktListe.ReadOnly = True
        Me.DataGridKontaktListe.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.RowHeadersVisible = False
        Me.DataGridKontaktListe.RowHeadersWidth = 5
        Me.DataGridKontaktListe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridKontaktListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktListe.Size = New System.Drawing.Size(205, 395)
        Me.DataGridKontaktListe.TabIndex = 52
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Size = New System.Drawing.Size(846, 650)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 54
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox21)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox8)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox20)
        Me.SplitContainer2.Size = New System.Drawing.Size(220, 650)
        Me.SplitContainer2.SplitterDistance = 217
        Me.SplitContainer2.TabIndex = 53
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMinSize = New System.Drawing.Size(800, 591)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(846, 650)
        Me.Panel1.TabIndex = 55
        '
        'ReportDocument_offene_Posten
        '
        Me.ReportDocument_offene_Posten.Body = Nothing
        Me.ReportDocument_offene_Posten.DocumentName = "Kontakt offenen Posten"
        Me.ReportDocument_offene_Posten.PageFooter = Nothing
        Me.ReportDocument_offene_Posten.PageHeader = Nothing
        '
        'ReportDocument_erledigte_Posten
        '
        Me.ReportDocument_erledigte_Posten.Body = Nothing
        Me.ReportDocument_erledigte_Posten.DocumentName = "Kontakt erledigte Posten"
        Me.ReportDocument_erledigte_Posten.PageFooter = Nothing
        Me.ReportDocument_erledigte_Posten.PageHeader = Nothing
        '
        'ReportDocument_Kontaktkarte
        '
        Me.ReportDocument_Kontaktkarte.Body = Nothing
        Me.ReportDocument_Kontaktkarte.DocumentName = "Kontaktkarte"
        Me.ReportDocument_Kontaktkarte.PageFooter = Nothing
        Me.ReportDocument_Kontaktkarte.PageHeader = Nothing
        '
        'ReportDocument_Telefonliste
        '
        Me.ReportDocument_Telefonliste.Body = Nothing
        Me.ReportDocument_Telefonliste.DocumentName = "Telefonliste"
        Me.ReportDocument_Telefonliste.PageFooter = Nothing
        Me.ReportDocument_Telefonliste.PageHeader = Nothing
        '
        'Kontakt_alt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(846, 650)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Kontakt_alt"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kontaktverwaltung"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.ContextMenuKontakt_Kat.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataPersonen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage_Termine.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ToolStrip_Kontakte.ResumeLayout(False)
        Me.ToolStrip_Kontakte.PerformLayout()
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Dokumente.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Posten.ResumeLayout(False)
        Me.TabPage_Posten.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView_Postenliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Reitstunden.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView_Reitstunden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Leihpferde.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.DataGridView_Leihpferde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Notizen.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        Me.SplitContainer12.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        Me.SplitContainer13.Panel2.PerformLayout()
        Me.SplitContainer13.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
