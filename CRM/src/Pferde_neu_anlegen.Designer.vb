Partial Class Pferde_neu_anlegen
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pferde_neu_anlegen))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuKontakt_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Kontaktliste = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip_Kontakte = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Abbrechen = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Allgemein = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PferdeImportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_Trainer = New System.Windows.Forms.ComboBox()
        Me.Button_Auswahl_TA = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button_Auswahl_Schmied = New System.Windows.Forms.Button()
        Me.ComboBox_Abrechnung = New System.Windows.Forms.ComboBox()
        Me.Button_Auswahl_Züchter = New System.Windows.Forms.Button()
        Me.Button_Auswahl_Besitzer = New System.Windows.Forms.Button()
        Me.CheckBox_Beritt = New System.Windows.Forms.CheckBox()
        Me.ButtPferde_Farbe = New System.Windows.Forms.Button()
        Me.CheckBox_Verleihpferd = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Zuechter = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_Chipnummer = New System.Windows.Forms.TextBox()
        Me.CheckBox_Schulpferd = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Bestandsbuchpflichtig = New System.Windows.Forms.CheckBox()
        Me.Meter = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text_Stockmass = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Farbe = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox_TA = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_Schmied = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox_Besitzer = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Geschlecht = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabKategorie = New System.Windows.Forms.Label()
        Me.ComboBox_Kategorie = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Pensionspferd = New System.Windows.Forms.CheckBox()
        Me.TextGeburtstag = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabKontaktID = New System.Windows.Forms.Label()
        Me.LabNameORG1 = New System.Windows.Forms.Label()
        Me.LabNameORG2 = New System.Windows.Forms.Label()
        Me.LabNachname = New System.Windows.Forms.Label()
        Me.LabVorname = New System.Windows.Forms.Label()
        Me.Text_Pferdenamen = New System.Windows.Forms.TextBox()
        Me.Text_Lebensnummer = New System.Windows.Forms.TextBox()
        Me.Text_Rasse = New System.Windows.Forms.TextBox()
        Me.Text_Zuchtverband = New System.Windows.Forms.TextBox()
        Me.TextKontaktnummer = New System.Windows.Forms.TextBox()
        Me.TabPage_Futterplan = New System.Windows.Forms.TabPage()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_5 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_4 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_1 = New System.Windows.Forms.RichTextBox()
        Me.TabPage_Stammbaum = New System.Windows.Forms.TabPage()
        Me.TextBox_SB_30 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_29 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_28 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_27 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_26 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_25 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_24 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_23 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_22 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_21 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_20 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_19 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_18 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_17 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_16 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_15 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_13 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_12 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_11 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_10 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_9 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_8 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_6 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_7 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_14 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_5 = New System.Windows.Forms.TextBox()
        Me.ComboBoxSB_2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxSB_1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage_Bemerkungen = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Gesonderte_Bemerkung = New System.Windows.Forms.RichTextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.RichTextKontaktBemerkung = New System.Windows.Forms.RichTextBox()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.ReportDocument_Pferdekarte = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Medikationen = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Deckliste = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Tr_Stuten = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Boxenschild = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Einstellervertrag = New ReportPrinting.ReportDocument()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuKontakt_Kat.SuspendLayout()
        Me.ToolStrip_Kontakte.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Allgemein.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage_Futterplan.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.TabPage_Stammbaum.SuspendLayout()
        Me.TabPage_Bemerkungen.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ToolStrip_Kontakte
        '
        Me.ToolStrip_Kontakte.AutoSize = False
        Me.ToolStrip_Kontakte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Speichern, Me.ToolStripSeparator1, Me.ToolStripButton_Abbrechen})
        Me.ToolStrip_Kontakte.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Kontakte.Name = "ToolStrip_Kontakte"
        Me.ToolStrip_Kontakte.Size = New System.Drawing.Size(633, 35)
        Me.ToolStrip_Kontakte.Stretch = True
        Me.ToolStrip_Kontakte.TabIndex = 53
        Me.ToolStrip_Kontakte.Text = "ToolStrip1"
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.AutoSize = False
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Speichern.Text = "Speichern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Abbrechen
        '
        Me.ToolStripButton_Abbrechen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Abbrechen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Abbrechen.Name = "ToolStripButton_Abbrechen"
        Me.ToolStripButton_Abbrechen.Size = New System.Drawing.Size(85, 32)
        Me.ToolStripButton_Abbrechen.Text = "Abbrechen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 35)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(633, 362)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 54
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Allgemein)
        Me.TabControl1.Controls.Add(Me.TabPage_Futterplan)
        Me.TabControl1.Controls.Add(Me.TabPage_Stammbaum)
        Me.TabControl1.Controls.Add(Me.TabPage_Bemerkungen)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(633, 362)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage_Allgemein
        '
        Me.TabPage_Allgemein.AutoScroll = True
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox4)
        Me.TabPage_Allgemein.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Allgemein.Name = "TabPage_Allgemein"
        Me.TabPage_Allgemein.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Allgemein.Size = New System.Drawing.Size(625, 336)
        Me.TabPage_Allgemein.TabIndex = 0
        Me.TabPage_Allgemein.Text = "Allgemeine Daten"
        Me.TabPage_Allgemein.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Trainer)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_TA)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_Schmied)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Abrechnung)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_Züchter)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_Besitzer)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Beritt)
        Me.GroupBox4.Controls.Add(Me.ButtPferde_Farbe)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Verleihpferd)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Zuechter)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox_Chipnummer)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Schulpferd)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Bestandsbuchpflichtig)
        Me.GroupBox4.Controls.Add(Me.Meter)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Text_Stockmass)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.TextBox_Farbe)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.ComboBox_TA)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Schmied)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Besitzer)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Geschlecht)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.LabKategorie)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Kategorie)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Pensionspferd)
        Me.GroupBox4.Controls.Add(Me.TextGeburtstag)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.LabKontaktID)
        Me.GroupBox4.Controls.Add(Me.LabNameORG1)
        Me.GroupBox4.Controls.Add(Me.LabNameORG2)
        Me.GroupBox4.Controls.Add(Me.LabNachname)
        Me.GroupBox4.Controls.Add(Me.LabVorname)
        Me.GroupBox4.Controls.Add(Me.Text_Pferdenamen)
        Me.GroupBox4.Controls.Add(Me.Text_Lebensnummer)
        Me.GroupBox4.Controls.Add(Me.Text_Rasse)
        Me.GroupBox4.Controls.Add(Me.Text_Zuchtverband)
        Me.GroupBox4.Controls.Add(Me.TextKontaktnummer)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(619, 330)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Pferdedaten"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PferdeImportierenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(174, 26)
        '
        'PferdeImportierenToolStripMenuItem
        '
        Me.PferdeImportierenToolStripMenuItem.Name = "PferdeImportierenToolStripMenuItem"
        Me.PferdeImportierenToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.PferdeImportierenToolStripMenuItem.Text = "Pferde importieren"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.Location = New System.Drawing.Point(473, 283)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 122
        Me.Label6.Text = "Trainer"
        Me.Label6.Visible = False
        '
        'ComboBox_Trainer
        '
        Me.ComboBox_Trainer.FormattingEnabled = True
        Me.ComboBox_Trainer.Location = New System.Drawing.Point(473, 299)
        Me.ComboBox_Trainer.Name = "ComboBox_Trainer"
        Me.ComboBox_Trainer.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox_Trainer.TabIndex = 121
        Me.ComboBox_Trainer.Visible = False
        '
        'Button_Auswahl_TA
        '
        Me.Button_Auswahl_TA.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_TA.Location = New System.Drawing.Point(561, 98)
        Me.Button_Auswahl_TA.Name = "Button_Auswahl_TA"
        Me.Button_Auswahl_TA.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_TA.TabIndex = 120
        Me.Button_Auswahl_TA.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(347, 284)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 113
        Me.Label23.Text = "Abrechnungsart"
        Me.Label23.Visible = False
        '
        'Button_Auswahl_Schmied
        '
        Me.Button_Auswahl_Schmied.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_Schmied.Location = New System.Drawing.Point(561, 71)
        Me.Button_Auswahl_Schmied.Name = "Button_Auswahl_Schmied"
        Me.Button_Auswahl_Schmied.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_Schmied.TabIndex = 119
        Me.Button_Auswahl_Schmied.UseVisualStyleBackColor = True
        '
        'ComboBox_Abrechnung
        '
        Me.ComboBox_Abrechnung.FormattingEnabled = True
        Me.ComboBox_Abrechnung.Items.AddRange(New Object() {"Einzel (Standard)", "Monatlich", "Pauschale"})
        Me.ComboBox_Abrechnung.Location = New System.Drawing.Point(348, 300)
        Me.ComboBox_Abrechnung.Name = "ComboBox_Abrechnung"
        Me.ComboBox_Abrechnung.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox_Abrechnung.TabIndex = 112
        Me.ComboBox_Abrechnung.Visible = False
        '
        'Button_Auswahl_Züchter
        '
        Me.Button_Auswahl_Züchter.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_Züchter.Location = New System.Drawing.Point(561, 45)
        Me.Button_Auswahl_Züchter.Name = "Button_Auswahl_Züchter"
        Me.Button_Auswahl_Züchter.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_Züchter.TabIndex = 118
        Me.Button_Auswahl_Züchter.UseVisualStyleBackColor = True
        '
        'Button_Auswahl_Besitzer
        '
        Me.Button_Auswahl_Besitzer.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_Besitzer.Location = New System.Drawing.Point(561, 20)
        Me.Button_Auswahl_Besitzer.Name = "Button_Auswahl_Besitzer"
        Me.Button_Auswahl_Besitzer.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_Besitzer.TabIndex = 117
        Me.Button_Auswahl_Besitzer.UseVisualStyleBackColor = True
        '
        'CheckBox_Beritt
        '
        Me.CheckBox_Beritt.AutoSize = True
        Me.CheckBox_Beritt.Location = New System.Drawing.Point(333, 264)
        Me.CheckBox_Beritt.Name = "CheckBox_Beritt"
        Me.CheckBox_Beritt.Size = New System.Drawing.Size(134, 17)
        Me.CheckBox_Beritt.TabIndex = 111
        Me.CheckBox_Beritt.Text = "ist in Ausbildung/ Beritt"
        Me.CheckBox_Beritt.UseVisualStyleBackColor = True
        '
        'ButtPferde_Farbe
        '
        Me.ButtPferde_Farbe.Image = My.Resources.Resources.color_wheel
        Me.ButtPferde_Farbe.Location = New System.Drawing.Point(333, 186)
        Me.ButtPferde_Farbe.Name = "ButtPferde_Farbe"
        Me.ButtPferde_Farbe.Size = New System.Drawing.Size(25, 25)
        Me.ButtPferde_Farbe.TabIndex = 108
        Me.ButtPferde_Farbe.UseVisualStyleBackColor = True
        '
        'CheckBox_Verleihpferd
        '
        Me.CheckBox_Verleihpferd.AutoSize = True
        Me.CheckBox_Verleihpferd.Location = New System.Drawing.Point(120, 282)
        Me.CheckBox_Verleihpferd.Name = "CheckBox_Verleihpferd"
        Me.CheckBox_Verleihpferd.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox_Verleihpferd.TabIndex = 106
        Me.CheckBox_Verleihpferd.Text = "Verleihpferd"
        Me.CheckBox_Verleihpferd.UseVisualStyleBackColor = True
        Me.CheckBox_Verleihpferd.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(330, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Züchter"
        '
        'ComboBox_Zuechter
        '
        Me.ComboBox_Zuechter.DropDownHeight = 300
        Me.ComboBox_Zuechter.DropDownWidth = 158
        Me.ComboBox_Zuechter.Enabled = False
        Me.ComboBox_Zuechter.FormattingEnabled = True
        Me.ComboBox_Zuechter.IntegralHeight = False
        Me.ComboBox_Zuechter.Location = New System.Drawing.Point(397, 47)
        Me.ComboBox_Zuechter.Name = "ComboBox_Zuechter"
        Me.ComboBox_Zuechter.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox_Zuechter.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 302)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 102
        Me.Label18.Text = "* sind Pflichtfelder"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(330, 159)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 92
        Me.Label14.Text = "Chip-Nr."
        '
        'TextBox_Chipnummer
        '
        Me.TextBox_Chipnummer.Location = New System.Drawing.Point(397, 152)
        Me.TextBox_Chipnummer.Name = "TextBox_Chipnummer"
        Me.TextBox_Chipnummer.Size = New System.Drawing.Size(158, 20)
        Me.TextBox_Chipnummer.TabIndex = 15
        '
        'CheckBox_Schulpferd
        '
        Me.CheckBox_Schulpferd.AutoSize = True
        Me.CheckBox_Schulpferd.Location = New System.Drawing.Point(9, 282)
        Me.CheckBox_Schulpferd.Name = "CheckBox_Schulpferd"
        Me.CheckBox_Schulpferd.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox_Schulpferd.TabIndex = 18
        Me.CheckBox_Schulpferd.Text = "Schulpferd"
        Me.CheckBox_Schulpferd.UseVisualStyleBackColor = True
        '
        'CheckBox_Bestandsbuchpflichtig
        '
        Me.CheckBox_Bestandsbuchpflichtig.AutoSize = True
        Me.CheckBox_Bestandsbuchpflichtig.Location = New System.Drawing.Point(120, 264)
        Me.CheckBox_Bestandsbuchpflichtig.Name = "CheckBox_Bestandsbuchpflichtig"
        Me.CheckBox_Bestandsbuchpflichtig.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox_Bestandsbuchpflichtig.TabIndex = 17
        Me.CheckBox_Bestandsbuchpflichtig.Text = "Bestandsbuchpflichtig"
        Me.CheckBox_Bestandsbuchpflichtig.UseVisualStyleBackColor = True
        '
        'Meter
        '
        Me.Meter.AutoSize = True
        Me.Meter.Location = New System.Drawing.Point(446, 128)
        Me.Meter.Name = "Meter"
        Me.Meter.Size = New System.Drawing.Size(34, 13)
        Me.Meter.TabIndex = 83
        Me.Meter.Text = "Meter"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(330, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "Stockmaß"
        '
        'Text_Stockmass
        '
        Me.Text_Stockmass.Location = New System.Drawing.Point(397, 125)
        Me.Text_Stockmass.Name = "Text_Stockmass"
        Me.Text_Stockmass.Size = New System.Drawing.Size(47, 20)
        Me.Text_Stockmass.TabIndex = 14
        Me.Text_Stockmass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Farbe"
        '
        'TextBox_Farbe
        '
        Me.TextBox_Farbe.Location = New System.Drawing.Point(120, 126)
        Me.TextBox_Farbe.Name = "TextBox_Farbe"
        Me.TextBox_Farbe.Size = New System.Drawing.Size(192, 20)
        Me.TextBox_Farbe.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(330, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "Tierarzt/in"
        '
        'ComboBox_TA
        '
        Me.ComboBox_TA.DropDownHeight = 300
        Me.ComboBox_TA.Enabled = False
        Me.ComboBox_TA.FormattingEnabled = True
        Me.ComboBox_TA.IntegralHeight = False
        Me.ComboBox_TA.Location = New System.Drawing.Point(397, 99)
        Me.ComboBox_TA.Name = "ComboBox_TA"
        Me.ComboBox_TA.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox_TA.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(330, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Schmied"
        '
        'ComboBox_Schmied
        '
        Me.ComboBox_Schmied.DropDownHeight = 300
        Me.ComboBox_Schmied.Enabled = False
        Me.ComboBox_Schmied.FormattingEnabled = True
        Me.ComboBox_Schmied.IntegralHeight = False
        Me.ComboBox_Schmied.Location = New System.Drawing.Point(397, 72)
        Me.ComboBox_Schmied.Name = "ComboBox_Schmied"
        Me.ComboBox_Schmied.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox_Schmied.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Besitzer"
        '
        'ComboBox_Besitzer
        '
        Me.ComboBox_Besitzer.DropDownHeight = 300
        Me.ComboBox_Besitzer.DropDownWidth = 158
        Me.ComboBox_Besitzer.Enabled = False
        Me.ComboBox_Besitzer.FormattingEnabled = True
        Me.ComboBox_Besitzer.IntegralHeight = False
        Me.ComboBox_Besitzer.Location = New System.Drawing.Point(397, 21)
        Me.ComboBox_Besitzer.Name = "ComboBox_Besitzer"
        Me.ComboBox_Besitzer.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox_Besitzer.TabIndex = 10
        '
        'ComboBox_Geschlecht
        '
        Me.ComboBox_Geschlecht.FormattingEnabled = True
        Me.ComboBox_Geschlecht.Items.AddRange(New Object() {"Hengst", "Stute", "Wallach"})
        Me.ComboBox_Geschlecht.Location = New System.Drawing.Point(120, 178)
        Me.ComboBox_Geschlecht.Name = "ComboBox_Geschlecht"
        Me.ComboBox_Geschlecht.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox_Geschlecht.TabIndex = 8
        Me.ComboBox_Geschlecht.Text = "Hengst"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Geschlecht"
        '
        'LabKategorie
        '
        Me.LabKategorie.AutoSize = True
        Me.LabKategorie.Location = New System.Drawing.Point(6, 211)
        Me.LabKategorie.Name = "LabKategorie"
        Me.LabKategorie.Size = New System.Drawing.Size(52, 13)
        Me.LabKategorie.TabIndex = 68
        Me.LabKategorie.Text = "Kategorie"
        '
        'ComboBox_Kategorie
        '
        Me.ComboBox_Kategorie.FormattingEnabled = True
        Me.ComboBox_Kategorie.Location = New System.Drawing.Point(120, 203)
        Me.ComboBox_Kategorie.Name = "ComboBox_Kategorie"
        Me.ComboBox_Kategorie.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox_Kategorie.TabIndex = 9
        '
        'CheckBox_Pensionspferd
        '
        Me.CheckBox_Pensionspferd.AutoSize = True
        Me.CheckBox_Pensionspferd.Location = New System.Drawing.Point(9, 264)
        Me.CheckBox_Pensionspferd.Name = "CheckBox_Pensionspferd"
        Me.CheckBox_Pensionspferd.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox_Pensionspferd.TabIndex = 16
        Me.CheckBox_Pensionspferd.Text = "Pensionspferd"
        Me.CheckBox_Pensionspferd.UseVisualStyleBackColor = True
        '
        'TextGeburtstag
        '
        Me.TextGeburtstag.Location = New System.Drawing.Point(245, 22)
        Me.TextGeburtstag.Name = "TextGeburtstag"
        Me.TextGeburtstag.Size = New System.Drawing.Size(67, 20)
        Me.TextGeburtstag.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(182, 25)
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
        Me.LabKontaktID.Size = New System.Drawing.Size(57, 13)
        Me.LabKontaktID.TabIndex = 40
        Me.LabKontaktID.Text = "Interne Nr."
        '
        'LabNameORG1
        '
        Me.LabNameORG1.AutoSize = True
        Me.LabNameORG1.Location = New System.Drawing.Point(6, 55)
        Me.LabNameORG1.Name = "LabNameORG1"
        Me.LabNameORG1.Size = New System.Drawing.Size(98, 13)
        Me.LabNameORG1.TabIndex = 26
        Me.LabNameORG1.Text = "Name des Pferdes*"
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(6, 81)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(79, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Lebensnummer"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(6, 107)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(37, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Rasse"
        '
        'LabVorname
        '
        Me.LabVorname.AutoSize = True
        Me.LabVorname.Location = New System.Drawing.Point(6, 160)
        Me.LabVorname.Name = "LabVorname"
        Me.LabVorname.Size = New System.Drawing.Size(74, 13)
        Me.LabVorname.TabIndex = 29
        Me.LabVorname.Text = "Zuchtverband"
        '
        'Text_Pferdenamen
        '
        Me.Text_Pferdenamen.Location = New System.Drawing.Point(120, 48)
        Me.Text_Pferdenamen.Name = "Text_Pferdenamen"
        Me.Text_Pferdenamen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Pferdenamen.Size = New System.Drawing.Size(192, 20)
        Me.Text_Pferdenamen.TabIndex = 3
        '
        'Text_Lebensnummer
        '
        Me.Text_Lebensnummer.Location = New System.Drawing.Point(120, 74)
        Me.Text_Lebensnummer.Name = "Text_Lebensnummer"
        Me.Text_Lebensnummer.Size = New System.Drawing.Size(192, 20)
        Me.Text_Lebensnummer.TabIndex = 4
        '
        'Text_Rasse
        '
        Me.Text_Rasse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text_Rasse.Location = New System.Drawing.Point(120, 100)
        Me.Text_Rasse.Name = "Text_Rasse"
        Me.Text_Rasse.Size = New System.Drawing.Size(192, 20)
        Me.Text_Rasse.TabIndex = 5
        '
        'Text_Zuchtverband
        '
        Me.Text_Zuchtverband.Location = New System.Drawing.Point(120, 153)
        Me.Text_Zuchtverband.Name = "Text_Zuchtverband"
        Me.Text_Zuchtverband.Size = New System.Drawing.Size(192, 20)
        Me.Text_Zuchtverband.TabIndex = 7
        '
        'TextKontaktnummer
        '
        Me.TextKontaktnummer.Enabled = False
        Me.TextKontaktnummer.Location = New System.Drawing.Point(120, 22)
        Me.TextKontaktnummer.Name = "TextKontaktnummer"
        Me.TextKontaktnummer.ReadOnly = True
        Me.TextKontaktnummer.Size = New System.Drawing.Size(59, 20)
        Me.TextKontaktnummer.TabIndex = 41
        '
        'TabPage_Futterplan
        '
        Me.TabPage_Futterplan.Controls.Add(Me.GroupBox22)
        Me.TabPage_Futterplan.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Futterplan.Name = "TabPage_Futterplan"
        Me.TabPage_Futterplan.Size = New System.Drawing.Size(625, 336)
        Me.TabPage_Futterplan.TabIndex = 6
        Me.TabPage_Futterplan.Text = "Futterplan"
        Me.TabPage_Futterplan.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.GroupBox27)
        Me.GroupBox22.Controls.Add(Me.GroupBox26)
        Me.GroupBox22.Controls.Add(Me.GroupBox25)
        Me.GroupBox22.Controls.Add(Me.GroupBox24)
        Me.GroupBox22.Controls.Add(Me.GroupBox23)
        Me.GroupBox22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox22.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(625, 336)
        Me.GroupBox22.TabIndex = 1
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Fütterung"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.RichTextBox_Futter_5)
        Me.GroupBox27.Location = New System.Drawing.Point(239, 118)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox27.TabIndex = 4
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Fütterung 5"
        '
        'RichTextBox_Futter_5
        '
        Me.RichTextBox_Futter_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_5.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_5.Name = "RichTextBox_Futter_5"
        Me.RichTextBox_Futter_5.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_5.TabIndex = 0
        Me.RichTextBox_Futter_5.Text = ""
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.RichTextBox_Futter_4)
        Me.GroupBox26.Location = New System.Drawing.Point(239, 16)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox26.TabIndex = 4
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Fütterung 4"
        '
        'RichTextBox_Futter_4
        '
        Me.RichTextBox_Futter_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_4.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_4.Name = "RichTextBox_Futter_4"
        Me.RichTextBox_Futter_4.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_4.TabIndex = 0
        Me.RichTextBox_Futter_4.Text = ""
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.RichTextBox_Futter_2)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 118)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox25.TabIndex = 4
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Fütterung 2"
        '
        'RichTextBox_Futter_2
        '
        Me.RichTextBox_Futter_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_2.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_2.Name = "RichTextBox_Futter_2"
        Me.RichTextBox_Futter_2.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_2.TabIndex = 0
        Me.RichTextBox_Futter_2.Text = ""
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.RichTextBox_Futter_3)
        Me.GroupBox24.Location = New System.Drawing.Point(6, 223)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox24.TabIndex = 4
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Fütterung 3"
        '
        'RichTextBox_Futter_3
        '
        Me.RichTextBox_Futter_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_3.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_3.Name = "RichTextBox_Futter_3"
        Me.RichTextBox_Futter_3.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_3.TabIndex = 0
        Me.RichTextBox_Futter_3.Text = ""
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.RichTextBox_Futter_1)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox23.TabIndex = 3
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Fütterung 1"
        '
        'RichTextBox_Futter_1
        '
        Me.RichTextBox_Futter_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_1.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_1.Name = "RichTextBox_Futter_1"
        Me.RichTextBox_Futter_1.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_1.TabIndex = 0
        Me.RichTextBox_Futter_1.Text = ""
        '
        'TabPage_Stammbaum
        '
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_30)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_29)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_28)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_27)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_26)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_25)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_24)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_23)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_22)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_21)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_20)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_19)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_18)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_17)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_16)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_15)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_13)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_12)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_11)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_10)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_9)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_8)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_6)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_7)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_14)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_3)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_4)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_5)
        Me.TabPage_Stammbaum.Controls.Add(Me.ComboBoxSB_2)
        Me.TabPage_Stammbaum.Controls.Add(Me.ComboBoxSB_1)
        Me.TabPage_Stammbaum.Controls.Add(Me.Label5)
        Me.TabPage_Stammbaum.Controls.Add(Me.Label4)
        Me.TabPage_Stammbaum.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Stammbaum.Name = "TabPage_Stammbaum"
        Me.TabPage_Stammbaum.Size = New System.Drawing.Size(625, 336)
        Me.TabPage_Stammbaum.TabIndex = 2
        Me.TabPage_Stammbaum.Text = "Stammbaum"
        Me.TabPage_Stammbaum.UseVisualStyleBackColor = True
        '
        'TextBox_SB_30
        '
        Me.TextBox_SB_30.Location = New System.Drawing.Point(454, 300)
        Me.TextBox_SB_30.Name = "TextBox_SB_30"
        Me.TextBox_SB_30.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_30.TabIndex = 93
        '
        'TextBox_SB_29
        '
        Me.TextBox_SB_29.Location = New System.Drawing.Point(454, 282)
        Me.TextBox_SB_29.Name = "TextBox_SB_29"
        Me.TextBox_SB_29.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_29.TabIndex = 92
        '
        'TextBox_SB_28
        '
        Me.TextBox_SB_28.Location = New System.Drawing.Point(454, 261)
        Me.TextBox_SB_28.Name = "TextBox_SB_28"
        Me.TextBox_SB_28.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_28.TabIndex = 91
        '
        'TextBox_SB_27
        '
        Me.TextBox_SB_27.Location = New System.Drawing.Point(454, 243)
        Me.TextBox_SB_27.Name = "TextBox_SB_27"
        Me.TextBox_SB_27.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_27.TabIndex = 90
        '
        'TextBox_SB_26
        '
        Me.TextBox_SB_26.Location = New System.Drawing.Point(454, 222)
        Me.TextBox_SB_26.Name = "TextBox_SB_26"
        Me.TextBox_SB_26.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_26.TabIndex = 89
        '
        'TextBox_SB_25
        '
        Me.TextBox_SB_25.Location = New System.Drawing.Point(454, 204)
        Me.TextBox_SB_25.Name = "TextBox_SB_25"
        Me.TextBox_SB_25.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_25.TabIndex = 88
        '
        'TextBox_SB_24
        '
        Me.TextBox_SB_24.Location = New System.Drawing.Point(454, 183)
        Me.TextBox_SB_24.Name = "TextBox_SB_24"
        Me.TextBox_SB_24.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_24.TabIndex = 87
        '
        'TextBox_SB_23
        '
        Me.TextBox_SB_23.Location = New System.Drawing.Point(454, 165)
        Me.TextBox_SB_23.Name = "TextBox_SB_23"
        Me.TextBox_SB_23.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_23.TabIndex = 86
        '
        'TextBox_SB_22
        '
        Me.TextBox_SB_22.Location = New System.Drawing.Point(454, 143)
        Me.TextBox_SB_22.Name = "TextBox_SB_22"
        Me.TextBox_SB_22.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_22.TabIndex = 85
        '
        'TextBox_SB_21
        '
        Me.TextBox_SB_21.Location = New System.Drawing.Point(454, 125)
        Me.TextBox_SB_21.Name = "TextBox_SB_21"
        Me.TextBox_SB_21.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_21.TabIndex = 84
        '
        'TextBox_SB_20
        '
        Me.TextBox_SB_20.Location = New System.Drawing.Point(454, 104)
        Me.TextBox_SB_20.Name = "TextBox_SB_20"
        Me.TextBox_SB_20.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_20.TabIndex = 83
        '
        'TextBox_SB_19
        '
        Me.TextBox_SB_19.Location = New System.Drawing.Point(454, 86)
        Me.TextBox_SB_19.Name = "TextBox_SB_19"
        Me.TextBox_SB_19.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_19.TabIndex = 82
        '
        'TextBox_SB_18
        '
        Me.TextBox_SB_18.Location = New System.Drawing.Point(454, 65)
        Me.TextBox_SB_18.Name = "TextBox_SB_18"
        Me.TextBox_SB_18.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_18.TabIndex = 81
        '
        'TextBox_SB_17
        '
        Me.TextBox_SB_17.Location = New System.Drawing.Point(454, 47)
        Me.TextBox_SB_17.Name = "TextBox_SB_17"
        Me.TextBox_SB_17.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_17.TabIndex = 80
        '
        'TextBox_SB_16
        '
        Me.TextBox_SB_16.Location = New System.Drawing.Point(454, 26)
        Me.TextBox_SB_16.Name = "TextBox_SB_16"
        Me.TextBox_SB_16.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_16.TabIndex = 79
        '
        'TextBox_SB_15
        '
        Me.TextBox_SB_15.Location = New System.Drawing.Point(454, 8)
        Me.TextBox_SB_15.Name = "TextBox_SB_15"
        Me.TextBox_SB_15.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_15.TabIndex = 78
        '
        'TextBox_SB_13
        '
        Me.TextBox_SB_13.Location = New System.Drawing.Point(299, 251)
        Me.TextBox_SB_13.Name = "TextBox_SB_13"
        Me.TextBox_SB_13.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_13.TabIndex = 70
        '
        'TextBox_SB_12
        '
        Me.TextBox_SB_12.Location = New System.Drawing.Point(299, 212)
        Me.TextBox_SB_12.Name = "TextBox_SB_12"
        Me.TextBox_SB_12.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_12.TabIndex = 69
        '
        'TextBox_SB_11
        '
        Me.TextBox_SB_11.Location = New System.Drawing.Point(299, 172)
        Me.TextBox_SB_11.Name = "TextBox_SB_11"
        Me.TextBox_SB_11.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_11.TabIndex = 68
        '
        'TextBox_SB_10
        '
        Me.TextBox_SB_10.Location = New System.Drawing.Point(299, 133)
        Me.TextBox_SB_10.Name = "TextBox_SB_10"
        Me.TextBox_SB_10.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_10.TabIndex = 67
        '
        'TextBox_SB_9
        '
        Me.TextBox_SB_9.Location = New System.Drawing.Point(299, 94)
        Me.TextBox_SB_9.Name = "TextBox_SB_9"
        Me.TextBox_SB_9.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_9.TabIndex = 66
        '
        'TextBox_SB_8
        '
        Me.TextBox_SB_8.Location = New System.Drawing.Point(299, 55)
        Me.TextBox_SB_8.Name = "TextBox_SB_8"
        Me.TextBox_SB_8.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_8.TabIndex = 65
        '
        'TextBox_SB_6
        '
        Me.TextBox_SB_6.Location = New System.Drawing.Point(144, 270)
        Me.TextBox_SB_6.Name = "TextBox_SB_6"
        Me.TextBox_SB_6.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_6.TabIndex = 64
        '
        'TextBox_SB_7
        '
        Me.TextBox_SB_7.Location = New System.Drawing.Point(299, 16)
        Me.TextBox_SB_7.Name = "TextBox_SB_7"
        Me.TextBox_SB_7.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_7.TabIndex = 63
        '
        'TextBox_SB_14
        '
        Me.TextBox_SB_14.Location = New System.Drawing.Point(299, 290)
        Me.TextBox_SB_14.Name = "TextBox_SB_14"
        Me.TextBox_SB_14.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_14.TabIndex = 62
        '
        'TextBox_SB_3
        '
        Me.TextBox_SB_3.Location = New System.Drawing.Point(144, 35)
        Me.TextBox_SB_3.Name = "TextBox_SB_3"
        Me.TextBox_SB_3.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_3.TabIndex = 61
        '
        'TextBox_SB_4
        '
        Me.TextBox_SB_4.Location = New System.Drawing.Point(144, 113)
        Me.TextBox_SB_4.Name = "TextBox_SB_4"
        Me.TextBox_SB_4.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_4.TabIndex = 60
        '
        'TextBox_SB_5
        '
        Me.TextBox_SB_5.Location = New System.Drawing.Point(144, 192)
        Me.TextBox_SB_5.Name = "TextBox_SB_5"
        Me.TextBox_SB_5.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_5.TabIndex = 57
        '
        'ComboBoxSB_2
        '
        Me.ComboBoxSB_2.FormattingEnabled = True
        Me.ComboBoxSB_2.Location = New System.Drawing.Point(6, 227)
        Me.ComboBoxSB_2.Name = "ComboBoxSB_2"
        Me.ComboBoxSB_2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxSB_2.TabIndex = 77
        '
        'ComboBoxSB_1
        '
        Me.ComboBoxSB_1.FormattingEnabled = True
        Me.ComboBoxSB_1.Location = New System.Drawing.Point(6, 72)
        Me.ComboBoxSB_1.Name = "ComboBoxSB_1"
        Me.ComboBoxSB_1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxSB_1.TabIndex = 76
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "aus der"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "von"
        '
        'TabPage_Bemerkungen
        '
        Me.TabPage_Bemerkungen.Controls.Add(Me.GroupBox19)
        Me.TabPage_Bemerkungen.Controls.Add(Me.GroupBox17)
        Me.TabPage_Bemerkungen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Bemerkungen.Name = "TabPage_Bemerkungen"
        Me.TabPage_Bemerkungen.Size = New System.Drawing.Size(625, 336)
        Me.TabPage_Bemerkungen.TabIndex = 5
        Me.TabPage_Bemerkungen.Text = "Bemerkungen"
        Me.TabPage_Bemerkungen.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RichTextBox_Gesonderte_Bemerkung)
        Me.GroupBox19.Location = New System.Drawing.Point(280, 3)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(336, 321)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Gesonderte Vereinbarungen"
        '
        'RichTextBox_Gesonderte_Bemerkung
        '
        Me.RichTextBox_Gesonderte_Bemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Gesonderte_Bemerkung.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Gesonderte_Bemerkung.Name = "RichTextBox_Gesonderte_Bemerkung"
        Me.RichTextBox_Gesonderte_Bemerkung.Size = New System.Drawing.Size(330, 302)
        Me.RichTextBox_Gesonderte_Bemerkung.TabIndex = 0
        Me.RichTextBox_Gesonderte_Bemerkung.Text = ""
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RichTextKontaktBemerkung)
        Me.GroupBox17.Location = New System.Drawing.Point(0, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(274, 321)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Bemerkungen"
        '
        'RichTextKontaktBemerkung
        '
        Me.RichTextKontaktBemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextKontaktBemerkung.Location = New System.Drawing.Point(3, 16)
        Me.RichTextKontaktBemerkung.Name = "RichTextKontaktBemerkung"
        Me.RichTextKontaktBemerkung.Size = New System.Drawing.Size(268, 302)
        Me.RichTextKontaktBemerkung.TabIndex = 65
        Me.RichTextKontaktBemerkung.Text = ""
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        Me.DataGridView6.AllowUserToResizeColumns = False
        Me.DataGridView6.AllowUserToResizeRows = False
        Me.DataGridView6.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView6.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView6.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView6.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView6.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView6.RowHeadersVisible = False
        Me.DataGridView6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView6.Size = New System.Drawing.Size(592, 179)
        Me.DataGridView6.TabIndex = 0
        '
        'ReportDocument_Pferdekarte
        '
        Me.ReportDocument_Pferdekarte.Body = Nothing
        Me.ReportDocument_Pferdekarte.DocumentName = "Pferdekarte"
        Me.ReportDocument_Pferdekarte.PageFooter = Nothing
        Me.ReportDocument_Pferdekarte.PageHeader = Nothing
        '
        'ReportDocument_Medikationen
        '
        Me.ReportDocument_Medikationen.Body = Nothing
        Me.ReportDocument_Medikationen.DocumentName = "Medikationen"
        Me.ReportDocument_Medikationen.PageFooter = Nothing
        Me.ReportDocument_Medikationen.PageHeader = Nothing
        '
        'ReportDocument_Deckliste
        '
        Me.ReportDocument_Deckliste.Body = Nothing
        Me.ReportDocument_Deckliste.DocumentName = "Deckliste"
        Me.ReportDocument_Deckliste.PageFooter = Nothing
        Me.ReportDocument_Deckliste.PageHeader = Nothing
        '
        'ReportDocument_Tr_Stuten
        '
        Me.ReportDocument_Tr_Stuten.Body = Nothing
        Me.ReportDocument_Tr_Stuten.DocumentName = "Auflistung aller trächtigen Stuten"
        Me.ReportDocument_Tr_Stuten.PageFooter = Nothing
        Me.ReportDocument_Tr_Stuten.PageHeader = Nothing
        '
        'ReportDocument_Boxenschild
        '
        Me.ReportDocument_Boxenschild.Body = Nothing
        Me.ReportDocument_Boxenschild.DocumentName = "Boxenschild"
        Me.ReportDocument_Boxenschild.PageFooter = Nothing
        Me.ReportDocument_Boxenschild.PageHeader = Nothing
        '
        'ReportDocument_Einstellervertrag
        '
        Me.ReportDocument_Einstellervertrag.Body = Nothing
        Me.ReportDocument_Einstellervertrag.DocumentName = "Einstellervertrag"
        Me.ReportDocument_Einstellervertrag.PageFooter = Nothing
        Me.ReportDocument_Einstellervertrag.PageHeader = Nothing
        '
        'Pferde_neu_anlegen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(633, 397)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip_Kontakte)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Pferde_neu_anlegen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = "Pferdeverwaltung"
        Me.Text = "Neues Pferd anlegen"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuKontakt_Kat.ResumeLayout(False)
        Me.ToolStrip_Kontakte.ResumeLayout(False)
        Me.ToolStrip_Kontakte.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Allgemein.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage_Futterplan.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.TabPage_Stammbaum.ResumeLayout(False)
        Me.TabPage_Stammbaum.PerformLayout()
        Me.TabPage_Bemerkungen.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
