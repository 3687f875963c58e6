Partial Class Ressource
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'WICHTIG: Die gesamte folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Mit dem Windows Form-Designer können Sie dieses Formular ändern.
    'Verwenden Sie nicht den Code-Editor zum Ändern auf.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ressource))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.TabPage_Ressourcendaten = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBox_Outlook = New System.Windows.Forms.CheckBox()
        Me.CheckBoxKontakt_MailingFlag = New System.Windows.Forms.CheckBox()
        Me.TextEmail2 = New System.Windows.Forms.TextBox()
        Me.TextTelefon2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextEmail3 = New System.Windows.Forms.TextBox()
        Me.LabEmail = New System.Windows.Forms.Label()
        Me.LabHomepage = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextEmail = New System.Windows.Forms.TextBox()
        Me.LabNameORG1 = New System.Windows.Forms.Label()
        Me.LabStrasse = New System.Windows.Forms.Label()
        Me.LabKontaktID = New System.Windows.Forms.Label()
        Me.LabNameORG2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextStrasse = New System.Windows.Forms.TextBox()
        Me.TextHomepage = New System.Windows.Forms.TextBox()
        Me.TextHandy = New System.Windows.Forms.TextBox()
        Me.TextKontaktnummer = New System.Windows.Forms.TextBox()
        Me.LabPLZ = New System.Windows.Forms.Label()
        Me.TextFirma1 = New System.Windows.Forms.TextBox()
        Me.TextTelefon = New System.Windows.Forms.TextBox()
        Me.TextFirma2 = New System.Windows.Forms.TextBox()
        Me.LabOrt = New System.Windows.Forms.Label()
        Me.LabTelefon = New System.Windows.Forms.Label()
        Me.TextPLZ = New System.Windows.Forms.TextBox()
        Me.LabHandy = New System.Windows.Forms.Label()
        Me.TextOrt = New System.Windows.Forms.TextBox()
        Me.CheckBox_Aktiv = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RichTextKontaktBemerkung = New System.Windows.Forms.RichTextBox()
        Me.CheckBoxReitberieb = New System.Windows.Forms.CheckBox()
        Me.LabNachname = New System.Windows.Forms.Label()
        Me.LabVorname = New System.Windows.Forms.Label()
        Me.TextNachname = New System.Windows.Forms.TextBox()
        Me.TextVorname = New System.Windows.Forms.TextBox()
        Me.ToolStrip_Kontakte = New System.Windows.Forms.ToolStrip()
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
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Sonderfunktionen = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GuthabenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Kalender = New System.Windows.Forms.ToolStripButton()
        Me.ComboBox_Kontakt_Kategorie = New System.Windows.Forms.ComboBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage_Termine = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.DataGridKontaktTermine = New System.Windows.Forms.DataGridView()
        Me.TabPage_Dokumente = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewKontakte_DMS = New System.Windows.Forms.DataGridView()
        Me.TabPage_Notizen = New System.Windows.Forms.TabPage()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.ContextMenuStrip_Personen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InKontaktUmwandelnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.ContextMenuKontakt_Kat.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Ressourcendaten.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip_Kontakte.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage_Termine.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Dokumente.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Notizen.SuspendLayout()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ContextMenuStrip_Personen.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me.GroupBox21.Size = New System.Drawing.Size(211, 0)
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
        Me.TreeViewKontakte.Size = New System.Drawing.Size(205, 0)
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
        Me.TabControl1.Controls.Add(Me.TabPage_Ressourcendaten)
        Me.TabControl1.Location = New System.Drawing.Point(7, 12)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(570, 100)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(932, 163)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage_Ressourcendaten
        '
        Me.TabPage_Ressourcendaten.AutoScroll = True
        Me.TabPage_Ressourcendaten.Controls.Add(Me.GroupBox4)
        Me.TabPage_Ressourcendaten.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Ressourcendaten.Name = "TabPage_Ressourcendaten"
        Me.TabPage_Ressourcendaten.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Ressourcendaten.Size = New System.Drawing.Size(924, 137)
        Me.TabPage_Ressourcendaten.TabIndex = 0
        Me.TabPage_Ressourcendaten.Text = "Allgemeine Daten"
        Me.TabPage_Ressourcendaten.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Aktiv)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.RichTextKontaktBemerkung)
        Me.GroupBox4.Controls.Add(Me.CheckBoxReitberieb)
        Me.GroupBox4.Controls.Add(Me.LabNachname)
        Me.GroupBox4.Controls.Add(Me.LabVorname)
        Me.GroupBox4.Controls.Add(Me.TextNachname)
        Me.GroupBox4.Controls.Add(Me.TextVorname)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(918, 131)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ressourcendaten"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.CheckBox_Outlook)
        Me.Panel2.Controls.Add(Me.CheckBoxKontakt_MailingFlag)
        Me.Panel2.Controls.Add(Me.TextEmail2)
        Me.Panel2.Controls.Add(Me.TextTelefon2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TextEmail3)
        Me.Panel2.Controls.Add(Me.LabEmail)
        Me.Panel2.Controls.Add(Me.LabHomepage)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.TextEmail)
        Me.Panel2.Controls.Add(Me.LabNameORG1)
        Me.Panel2.Controls.Add(Me.LabStrasse)
        Me.Panel2.Controls.Add(Me.LabKontaktID)
        Me.Panel2.Controls.Add(Me.LabNameORG2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TextStrasse)
        Me.Panel2.Controls.Add(Me.TextHomepage)
        Me.Panel2.Controls.Add(Me.TextHandy)
        Me.Panel2.Controls.Add(Me.TextKontaktnummer)
        Me.Panel2.Controls.Add(Me.LabPLZ)
        Me.Panel2.Controls.Add(Me.TextFirma1)
        Me.Panel2.Controls.Add(Me.TextTelefon)
        Me.Panel2.Controls.Add(Me.TextFirma2)
        Me.Panel2.Controls.Add(Me.LabOrt)
        Me.Panel2.Controls.Add(Me.LabTelefon)
        Me.Panel2.Controls.Add(Me.TextPLZ)
        Me.Panel2.Controls.Add(Me.LabHandy)
        Me.Panel2.Controls.Add(Me.TextOrt)
        Me.Panel2.Location = New System.Drawing.Point(3, 126)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(803, 57)
        Me.Panel2.TabIndex = 106
        Me.Panel2.Visible = False
        '
        'CheckBox_Outlook
        '
        Me.CheckBox_Outlook.AutoSize = True
        Me.CheckBox_Outlook.Location = New System.Drawing.Point(257, 27)
        Me.CheckBox_Outlook.Name = "CheckBox_Outlook"
        Me.CheckBox_Outlook.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox_Outlook.TabIndex = 104
        Me.CheckBox_Outlook.Text = "Outlook"
        Me.CheckBox_Outlook.UseVisualStyleBackColor = True
        '
        'CheckBoxKontakt_MailingFlag
        '
        Me.CheckBoxKontakt_MailingFlag.AutoSize = True
        Me.CheckBoxKontakt_MailingFlag.Location = New System.Drawing.Point(257, 5)
        Me.CheckBoxKontakt_MailingFlag.Name = "CheckBoxKontakt_MailingFlag"
        Me.CheckBoxKontakt_MailingFlag.Size = New System.Drawing.Size(59, 17)
        Me.CheckBoxKontakt_MailingFlag.TabIndex = 19
        Me.CheckBoxKontakt_MailingFlag.Text = "Mailing"
        Me.CheckBoxKontakt_MailingFlag.UseVisualStyleBackColor = True
        '
        'TextEmail2
        '
        Me.TextEmail2.Location = New System.Drawing.Point(77, 24)
        Me.TextEmail2.Name = "TextEmail2"
        Me.TextEmail2.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail2.TabIndex = 14
        '
        'TextTelefon2
        '
        Me.TextTelefon2.Location = New System.Drawing.Point(468, 92)
        Me.TextTelefon2.Name = "TextTelefon2"
        Me.TextTelefon2.Size = New System.Drawing.Size(155, 20)
        Me.TextTelefon2.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(388, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Telefon 2"
        '
        'TextEmail3
        '
        Me.TextEmail3.Location = New System.Drawing.Point(77, 50)
        Me.TextEmail3.Name = "TextEmail3"
        Me.TextEmail3.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail3.TabIndex = 15
        '
        'LabEmail
        '
        Me.LabEmail.AutoSize = True
        Me.LabEmail.Location = New System.Drawing.Point(2, 5)
        Me.LabEmail.Name = "LabEmail"
        Me.LabEmail.Size = New System.Drawing.Size(32, 13)
        Me.LabEmail.TabIndex = 44
        Me.LabEmail.Text = "Email"
        '
        'LabHomepage
        '
        Me.LabHomepage.AutoSize = True
        Me.LabHomepage.Location = New System.Drawing.Point(2, 80)
        Me.LabHomepage.Name = "LabHomepage"
        Me.LabHomepage.Size = New System.Drawing.Size(43, 13)
        Me.LabHomepage.TabIndex = 45
        Me.LabHomepage.Text = "Internet"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Email 3"
        '
        'TextEmail
        '
        Me.TextEmail.Location = New System.Drawing.Point(77, -2)
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail.TabIndex = 13
        '
        'LabNameORG1
        '
        Me.LabNameORG1.AutoSize = True
        Me.LabNameORG1.Location = New System.Drawing.Point(-3, 138)
        Me.LabNameORG1.Name = "LabNameORG1"
        Me.LabNameORG1.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG1.TabIndex = 26
        Me.LabNameORG1.Text = "Firma 1"
        '
        'LabStrasse
        '
        Me.LabStrasse.AutoSize = True
        Me.LabStrasse.Location = New System.Drawing.Point(388, 24)
        Me.LabStrasse.Name = "LabStrasse"
        Me.LabStrasse.Size = New System.Drawing.Size(42, 13)
        Me.LabStrasse.TabIndex = 30
        Me.LabStrasse.Text = "Strasse"
        '
        'LabKontaktID
        '
        Me.LabKontaktID.AutoSize = True
        Me.LabKontaktID.Location = New System.Drawing.Point(-3, 112)
        Me.LabKontaktID.Name = "LabKontaktID"
        Me.LabKontaktID.Size = New System.Drawing.Size(61, 13)
        Me.LabKontaktID.TabIndex = 40
        Me.LabKontaktID.Text = "Kontakt Nr."
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(-3, 164)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Firma 2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Email 2"
        '
        'TextStrasse
        '
        Me.TextStrasse.Location = New System.Drawing.Point(468, 17)
        Me.TextStrasse.Name = "TextStrasse"
        Me.TextStrasse.Size = New System.Drawing.Size(189, 20)
        Me.TextStrasse.TabIndex = 7
        '
        'TextHomepage
        '
        Me.TextHomepage.Location = New System.Drawing.Point(77, 76)
        Me.TextHomepage.Name = "TextHomepage"
        Me.TextHomepage.Size = New System.Drawing.Size(155, 20)
        Me.TextHomepage.TabIndex = 16
        '
        'TextHandy
        '
        Me.TextHandy.Location = New System.Drawing.Point(468, 118)
        Me.TextHandy.Name = "TextHandy"
        Me.TextHandy.Size = New System.Drawing.Size(155, 20)
        Me.TextHandy.TabIndex = 12
        Me.TextHandy.Visible = False
        '
        'TextKontaktnummer
        '
        Me.TextKontaktnummer.Enabled = False
        Me.TextKontaktnummer.Location = New System.Drawing.Point(77, 105)
        Me.TextKontaktnummer.Name = "TextKontaktnummer"
        Me.TextKontaktnummer.ReadOnly = True
        Me.TextKontaktnummer.Size = New System.Drawing.Size(56, 20)
        Me.TextKontaktnummer.TabIndex = 41
        '
        'LabPLZ
        '
        Me.LabPLZ.AutoSize = True
        Me.LabPLZ.Location = New System.Drawing.Point(388, 51)
        Me.LabPLZ.Name = "LabPLZ"
        Me.LabPLZ.Size = New System.Drawing.Size(27, 13)
        Me.LabPLZ.TabIndex = 36
        Me.LabPLZ.Text = "PLZ"
        '
        'TextFirma1
        '
        Me.TextFirma1.Location = New System.Drawing.Point(77, 135)
        Me.TextFirma1.Name = "TextFirma1"
        Me.TextFirma1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFirma1.Size = New System.Drawing.Size(189, 20)
        Me.TextFirma1.TabIndex = 3
        '
        'TextTelefon
        '
        Me.TextTelefon.Location = New System.Drawing.Point(468, 67)
        Me.TextTelefon.Name = "TextTelefon"
        Me.TextTelefon.Size = New System.Drawing.Size(155, 20)
        Me.TextTelefon.TabIndex = 10
        '
        'TextFirma2
        '
        Me.TextFirma2.Location = New System.Drawing.Point(77, 157)
        Me.TextFirma2.Name = "TextFirma2"
        Me.TextFirma2.Size = New System.Drawing.Size(189, 20)
        Me.TextFirma2.TabIndex = 4
        '
        'LabOrt
        '
        Me.LabOrt.AutoSize = True
        Me.LabOrt.Location = New System.Drawing.Point(421, 51)
        Me.LabOrt.Name = "LabOrt"
        Me.LabOrt.Size = New System.Drawing.Size(21, 13)
        Me.LabOrt.TabIndex = 37
        Me.LabOrt.Text = "Ort"
        '
        'LabTelefon
        '
        Me.LabTelefon.AutoSize = True
        Me.LabTelefon.Location = New System.Drawing.Point(386, 74)
        Me.LabTelefon.Name = "LabTelefon"
        Me.LabTelefon.Size = New System.Drawing.Size(43, 13)
        Me.LabTelefon.TabIndex = 42
        Me.LabTelefon.Text = "Telefon"
        '
        'TextPLZ
        '
        Me.TextPLZ.Location = New System.Drawing.Point(468, 41)
        Me.TextPLZ.Name = "TextPLZ"
        Me.TextPLZ.Size = New System.Drawing.Size(49, 20)
        Me.TextPLZ.TabIndex = 8
        '
        'LabHandy
        '
        Me.LabHandy.AutoSize = True
        Me.LabHandy.Location = New System.Drawing.Point(388, 121)
        Me.LabHandy.Name = "LabHandy"
        Me.LabHandy.Size = New System.Drawing.Size(32, 13)
        Me.LabHandy.TabIndex = 43
        Me.LabHandy.Text = "Mobil"
        '
        'TextOrt
        '
        Me.TextOrt.Location = New System.Drawing.Point(538, 43)
        Me.TextOrt.Name = "TextOrt"
        Me.TextOrt.Size = New System.Drawing.Size(119, 20)
        Me.TextOrt.TabIndex = 9
        '
        'CheckBox_Aktiv
        '
        Me.CheckBox_Aktiv.AutoSize = True
        Me.CheckBox_Aktiv.Location = New System.Drawing.Point(311, 50)
        Me.CheckBox_Aktiv.Name = "CheckBox_Aktiv"
        Me.CheckBox_Aktiv.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox_Aktiv.TabIndex = 105
        Me.CheckBox_Aktiv.Text = "ist aktiv "
        Me.CheckBox_Aktiv.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(311, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "* sind Pflichtfelder"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Bemerkungen"
        '
        'RichTextKontaktBemerkung
        '
        Me.RichTextKontaktBemerkung.Location = New System.Drawing.Point(97, 74)
        Me.RichTextKontaktBemerkung.Name = "RichTextKontaktBemerkung"
        Me.RichTextKontaktBemerkung.Size = New System.Drawing.Size(191, 46)
        Me.RichTextKontaktBemerkung.TabIndex = 21
        Me.RichTextKontaktBemerkung.Text = ""
        '
        'CheckBoxReitberieb
        '
        Me.CheckBoxReitberieb.AutoSize = True
        Me.CheckBoxReitberieb.Location = New System.Drawing.Point(311, 24)
        Me.CheckBoxReitberieb.Name = "CheckBoxReitberieb"
        Me.CheckBoxReitberieb.Size = New System.Drawing.Size(168, 17)
        Me.CheckBoxReitberieb.TabIndex = 18
        Me.CheckBoxReitberieb.Text = "wird im Reitbetrieb verwendet "
        Me.CheckBoxReitberieb.UseVisualStyleBackColor = True
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(6, 25)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(85, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Bezeichnung 1 *"
        '
        'LabVorname
        '
        Me.LabVorname.AutoSize = True
        Me.LabVorname.Location = New System.Drawing.Point(6, 51)
        Me.LabVorname.Name = "LabVorname"
        Me.LabVorname.Size = New System.Drawing.Size(85, 13)
        Me.LabVorname.TabIndex = 29
        Me.LabVorname.Text = "Bezeichnung 2 *"
        '
        'TextNachname
        '
        Me.TextNachname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextNachname.Location = New System.Drawing.Point(97, 22)
        Me.TextNachname.Name = "TextNachname"
        Me.TextNachname.Size = New System.Drawing.Size(189, 20)
        Me.TextNachname.TabIndex = 5
        '
        'TextVorname
        '
        Me.TextVorname.Location = New System.Drawing.Point(97, 48)
        Me.TextVorname.Name = "TextVorname"
        Me.TextVorname.Size = New System.Drawing.Size(189, 20)
        Me.TextVorname.TabIndex = 6
        '
        'ToolStrip_Kontakte
        '
        Me.ToolStrip_Kontakte.AutoSize = False
        Me.ToolStrip_Kontakte.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Kontakte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Ändern, Me.ToolStripSeparator3, Me.ToolStripButton_Löschen, Me.ToolStripSeparator4, Me.ToolStripButton_Memo_neu, Me.ToolStripSeparator5, Me.ToolStripButton_Widervorlage, Me.ToolStripSeparator6, Me.ToolStripDropDownButton_Drucken, Me.ToolStripSeparator8, Me.ToolStripDropDownButton_Sonderfunktionen, Me.ToolStripSeparator9, Me.ToolStripButton_Aktualisieren, Me.ToolStripSeparator10, Me.ToolStripButton_Kalender})
        Me.ToolStrip_Kontakte.Location = New System.Drawing.Point(26, 104)
        Me.ToolStrip_Kontakte.Name = "ToolStrip_Kontakte"
        Me.ToolStrip_Kontakte.Size = New System.Drawing.Size(893, 35)
        Me.ToolStrip_Kontakte.Stretch = True
        Me.ToolStrip_Kontakte.TabIndex = 53
        Me.ToolStrip_Kontakte.Text = "ToolStrip1"
        '
        'ToolStripButton_Ändern
        '
        Me.ToolStripButton_Ändern.AutoSize = False
        Me.ToolStripButton_Ändern.Image = CType(resources.GetObject("ToolStripButton_Ändern.Image"), System.Drawing.Image)
        Me.ToolStripButton_Ändern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Ändern.Name = "ToolStripButton_Ändern"
        Me.ToolStripButton_Ändern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Ändern.Text = "Speichern"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.AutoSize = False
        Me.ToolStripButton_Löschen.Image = CType(resources.GetObject("ToolStripButton_Löschen.Image"), System.Drawing.Image)
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton_Löschen.Text = "Löschen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Memo_neu
        '
        Me.ToolStripButton_Memo_neu.AutoSize = False
        Me.ToolStripButton_Memo_neu.Image = My.Resources.Resources.page
        Me.ToolStripButton_Memo_neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Memo_neu.Name = "ToolStripButton_Memo_neu"
        Me.ToolStripButton_Memo_neu.Size = New System.Drawing.Size(149, 32)
        Me.ToolStripButton_Memo_neu.Text = "Neue Notiz hinzufügen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Widervorlage
        '
        Me.ToolStripButton_Widervorlage.AutoSize = False
        Me.ToolStripButton_Widervorlage.Image = My.Resources.Resources.flag_red
        Me.ToolStripButton_Widervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Widervorlage.Name = "ToolStripButton_Widervorlage"
        Me.ToolStripButton_Widervorlage.Size = New System.Drawing.Size(103, 32)
        Me.ToolStripButton_Widervorlage.Text = "Wiedervorlage"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator6.Visible = False
        '
        'ToolStripDropDownButton_Drucken
        '
        Me.ToolStripDropDownButton_Drucken.AutoSize = False
        Me.ToolStripDropDownButton_Drucken.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TelefonlisteToolStripMenuItem, Me.KontaktkarteToolStripMenuItem, Me.ToolStripSeparator7, Me.OffenePostenToolStripMenuItem, Me.ErledigtePostenToolStripMenuItem})
        Me.ToolStripDropDownButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Drucken.Name = "ToolStripDropDownButton_Drucken"
        Me.ToolStripDropDownButton_Drucken.Size = New System.Drawing.Size(80, 32)
        Me.ToolStripDropDownButton_Drucken.Text = "Drucken"
        Me.ToolStripDropDownButton_Drucken.Visible = False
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
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator8.Visible = False
        '
        'ToolStripDropDownButton_Sonderfunktionen
        '
        Me.ToolStripDropDownButton_Sonderfunktionen.AutoSize = False
        Me.ToolStripDropDownButton_Sonderfunktionen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton_Sonderfunktionen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GuthabenToolStripMenuItem})
        Me.ToolStripDropDownButton_Sonderfunktionen.Image = CType(resources.GetObject("ToolStripDropDownButton_Sonderfunktionen.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton_Sonderfunktionen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Sonderfunktionen.Name = "ToolStripDropDownButton_Sonderfunktionen"
        Me.ToolStripDropDownButton_Sonderfunktionen.Size = New System.Drawing.Size(115, 32)
        Me.ToolStripDropDownButton_Sonderfunktionen.Text = "Sonderfunktionen"
        Me.ToolStripDropDownButton_Sonderfunktionen.Visible = False
        '
        'GuthabenToolStripMenuItem
        '
        Me.GuthabenToolStripMenuItem.Name = "GuthabenToolStripMenuItem"
        Me.GuthabenToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.GuthabenToolStripMenuItem.Text = "Guthaben auf Kundenkonto buchen"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Aktualisieren
        '
        Me.ToolStripButton_Aktualisieren.AutoSize = False
        Me.ToolStripButton_Aktualisieren.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Aktualisieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Aktualisieren.Name = "ToolStripButton_Aktualisieren"
        Me.ToolStripButton_Aktualisieren.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton_Aktualisieren.Text = "ToolStripButton1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Kalender
        '
        Me.ToolStripButton_Kalender.Image = My.Resources.Resources.date_2
        Me.ToolStripButton_Kalender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Kalender.Name = "ToolStripButton_Kalender"
        Me.ToolStripButton_Kalender.Size = New System.Drawing.Size(123, 32)
        Me.ToolStripButton_Kalender.Text = "Kalender anzeigen"
        '
        'ComboBox_Kontakt_Kategorie
        '
        Me.ComboBox_Kontakt_Kategorie.FormattingEnabled = True
        Me.ComboBox_Kontakt_Kategorie.Location = New System.Drawing.Point(250, 154)
        Me.ComboBox_Kontakt_Kategorie.Name = "ComboBox_Kontakt_Kategorie"
        Me.ComboBox_Kontakt_Kategorie.Size = New System.Drawing.Size(155, 21)
        Me.ComboBox_Kontakt_Kategorie.TabIndex = 17
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage_Termine)
        Me.TabControl2.Controls.Add(Me.TabPage_Dokumente)
        Me.TabControl2.Controls.Add(Me.TabPage_Notizen)
        Me.TabControl2.Enabled = False
        Me.TabControl2.Location = New System.Drawing.Point(7, 193)
        Me.TabControl2.MinimumSize = New System.Drawing.Size(570, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(932, 330)
        Me.TabControl2.TabIndex = 32
        '
        'TabPage_Termine
        '
        Me.TabPage_Termine.Controls.Add(Me.GroupBox9)
        Me.TabPage_Termine.Controls.Add(Me.ComboBox_Kontakt_Kategorie)
        Me.TabPage_Termine.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Termine.Name = "TabPage_Termine"
        Me.TabPage_Termine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Termine.Size = New System.Drawing.Size(924, 304)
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
        Me.GroupBox9.Size = New System.Drawing.Size(918, 298)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Zugewiesene Termine"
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
        Me.DataGridKontaktTermine.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKontaktTermine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridKontaktTermine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridKontaktTermine.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridKontaktTermine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktTermine.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridKontaktTermine.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktTermine.Name = "DataGridKontaktTermine"
        Me.DataGridKontaktTermine.ReadOnly = True
        Me.DataGridKontaktTermine.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKontaktTermine.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridKontaktTermine.RowHeadersVisible = False
        Me.DataGridKontaktTermine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktTermine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktTermine.Size = New System.Drawing.Size(912, 279)
        Me.DataGridKontaktTermine.TabIndex = 0
        '
        'TabPage_Dokumente
        '
        Me.TabPage_Dokumente.Controls.Add(Me.GroupBox11)
        Me.TabPage_Dokumente.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Dokumente.Name = "TabPage_Dokumente"
        Me.TabPage_Dokumente.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Dokumente.Size = New System.Drawing.Size(824, 304)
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
        Me.GroupBox11.Size = New System.Drawing.Size(818, 298)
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
        Me.DataGridViewKontakte_DMS.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewKontakte_DMS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewKontakte_DMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewKontakte_DMS.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewKontakte_DMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewKontakte_DMS.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridViewKontakte_DMS.Location = New System.Drawing.Point(3, 16)
        Me.DataGridViewKontakte_DMS.MultiSelect = False
        Me.DataGridViewKontakte_DMS.Name = "DataGridViewKontakte_DMS"
        Me.DataGridViewKontakte_DMS.ReadOnly = True
        Me.DataGridViewKontakte_DMS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewKontakte_DMS.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewKontakte_DMS.RowHeadersVisible = False
        Me.DataGridViewKontakte_DMS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewKontakte_DMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewKontakte_DMS.Size = New System.Drawing.Size(812, 279)
        Me.DataGridViewKontakte_DMS.TabIndex = 0
        '
        'TabPage_Notizen
        '
        Me.TabPage_Notizen.Controls.Add(Me.SplitContainer12)
        Me.TabPage_Notizen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Notizen.Name = "TabPage_Notizen"
        Me.TabPage_Notizen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Notizen.Size = New System.Drawing.Size(824, 304)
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
        Me.SplitContainer12.Panel2Collapsed = True
        Me.SplitContainer12.Size = New System.Drawing.Size(818, 298)
        Me.SplitContainer12.SplitterDistance = 499
        Me.SplitContainer12.TabIndex = 56
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SplitContainer13)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(818, 298)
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
        Me.SplitContainer13.Size = New System.Drawing.Size(812, 279)
        Me.SplitContainer13.SplitterDistance = 249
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
        Me.DataGridView3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView3.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(812, 249)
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
        Me.GroupBox20.Size = New System.Drawing.Size(211, 48)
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
        Me.DataGridKontaktListe.Size = New System.Drawing.Size(205, 29)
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
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Size = New System.Drawing.Size(946, 526)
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
        Me.SplitContainer2.Size = New System.Drawing.Size(220, 100)
        Me.SplitContainer2.SplitterDistance = 33
        Me.SplitContainer2.TabIndex = 53
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMinSize = New System.Drawing.Size(700, 450)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(946, 526)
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
        'ContextMenuStrip_Personen
        '
        Me.ContextMenuStrip_Personen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InKontaktUmwandelnToolStripMenuItem})
        Me.ContextMenuStrip_Personen.Name = "ContextMenuStrip_Personen"
        Me.ContextMenuStrip_Personen.Size = New System.Drawing.Size(195, 26)
        Me.ContextMenuStrip_Personen.Text = "Liste Personen"
        '
        'InKontaktUmwandelnToolStripMenuItem
        '
        Me.InKontaktUmwandelnToolStripMenuItem.Name = "InKontaktUmwandelnToolStripMenuItem"
        Me.InKontaktUmwandelnToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.InKontaktUmwandelnToolStripMenuItem.Text = "In Kontakt umwandeln"
        '
        'Ressource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(946, 526)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Ressource"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ressourcen "
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.ContextMenuKontakt_Kat.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Ressourcendaten.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip_Kontakte.ResumeLayout(False)
        Me.ToolStrip_Kontakte.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage_Termine.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Dokumente.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Notizen.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        Me.SplitContainer13.Panel2.PerformLayout()
        Me.SplitContainer13.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ContextMenuStrip_Personen.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
