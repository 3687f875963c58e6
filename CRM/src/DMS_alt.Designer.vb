Partial Class DMS_alt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DMS_alt))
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
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView_DMS_Kategorie = New System.Windows.Forms.TreeView()
        Me.ContextMenuDMS_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueDokumentenartHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxDMS_Suche = New System.Windows.Forms.GroupBox()
        Me.TextDokumentensuche = New System.Windows.Forms.TextBox()
        Me.GroupBoxDMS_Filter = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton_Filtern_Art = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Filtern_Datum = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker_Filtern_2 = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Filtern_1 = New System.Windows.Forms.DateTimePicker()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ButtonDMS_Löschen = New System.Windows.Forms.Button()
        Me.ButtonDMS_Ändern = New System.Windows.Forms.Button()
        Me.ButtonDMS_Speichern = New System.Windows.Forms.Button()
        Me.ButtonDMS_Neu = New System.Windows.Forms.Button()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.DataGridDokumentListe = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ButtonDMS_Erweitert = New System.Windows.Forms.Button()
        Me.ButtonDMS_Doku_Archivieren = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.RichTextBoxDMS_Beschreibung = New System.Windows.Forms.RichTextBox()
        Me.TextDMSTitel = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DateTimePickerDMS = New System.Windows.Forms.DateTimePicker()
        Me.ButtonScannen = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBoxDMS_Kat = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBoxDMS_Richtung = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Aktion = New System.Windows.Forms.TextBox()
        Me.TextBox_Grund = New System.Windows.Forms.TextBox()
        Me.CheckBox_Wiedervorlage = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBoxDMS_Kontakte = New System.Windows.Forms.GroupBox()
        Me.DataGridViewDMS_Kontakte = New System.Windows.Forms.DataGridView()
        Me.Butt_DMS_Kon_Entf = New System.Windows.Forms.Button()
        Me.Butt_DMS_Kon_Hinzu = New System.Windows.Forms.Button()
        Me.ComboBoxDMS_Kontakt = New System.Windows.Forms.ComboBox()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.DataGridDMS_Minis = New System.Windows.Forms.DataGridView()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.PictureBoxDokument = New System.Windows.Forms.PictureBox()
        Me.ContextMenuPicBox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemDMS_PicBox_Drucken = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ButtDMS_Pic_drehen = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ButtonDMS_Move = New System.Windows.Forms.Button()
        Me.ButtonDMS_Orginal = New System.Windows.Forms.Button()
        Me.ButtonDMS_Einpassen = New System.Windows.Forms.Button()
        Me.ContextMenuKaontakt_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ImageList_DMS = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuDMS_Kat.SuspendLayout()
        Me.GroupBoxDMS_Suche.SuspendLayout()
        Me.GroupBoxDMS_Filter.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.DataGridDokumentListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBoxDMS_Kontakte.SuspendLayout()
        CType(Me.DataGridViewDMS_Kontakte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.DataGridDMS_Minis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.PictureBoxDokument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuPicBox.SuspendLayout()
        Me.ContextMenuKaontakt_Kat.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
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
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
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
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView4.Size = New System.Drawing.Size(190, 85)
        Me.DataGridView4.TabIndex = 1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer2.Size = New System.Drawing.Size(946, 598)
        Me.SplitContainer2.SplitterDistance = 441
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Panel1MinSize = 174
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer3.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.SplitContainer3.Size = New System.Drawing.Size(441, 598)
        Me.SplitContainer3.SplitterDistance = 174
        Me.SplitContainer3.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBoxDMS_Suche)
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBoxDMS_Filter)
        Me.SplitContainer4.Panel1.Padding = New System.Windows.Forms.Padding(5)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button4)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button3)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ButtonDMS_Löschen)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ButtonDMS_Ändern)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ButtonDMS_Speichern)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ButtonDMS_Neu)
        Me.SplitContainer4.Size = New System.Drawing.Size(441, 174)
        Me.SplitContainer4.SplitterDistance = 349
        Me.SplitContainer4.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TreeView_DMS_Kategorie)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(207, 164)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kategorien"
        '
        'TreeView_DMS_Kategorie
        '
        Me.TreeView_DMS_Kategorie.ContextMenuStrip = Me.ContextMenuDMS_Kat
        Me.TreeView_DMS_Kategorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_DMS_Kategorie.HideSelection = False
        Me.TreeView_DMS_Kategorie.Location = New System.Drawing.Point(3, 16)
        Me.TreeView_DMS_Kategorie.Name = "TreeView_DMS_Kategorie"
        Me.TreeView_DMS_Kategorie.Size = New System.Drawing.Size(201, 145)
        Me.TreeView_DMS_Kategorie.TabIndex = 0
        '
        'ContextMenuDMS_Kat
        '
        Me.ContextMenuDMS_Kat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueDokumentenartHinzufügenToolStripMenuItem})
        Me.ContextMenuDMS_Kat.Name = "ContextMenuDMS_Art"
        Me.ContextMenuDMS_Kat.Size = New System.Drawing.Size(275, 26)
        '
        'NeueDokumentenartHinzufügenToolStripMenuItem
        '
        Me.NeueDokumentenartHinzufügenToolStripMenuItem.Name = "NeueDokumentenartHinzufügenToolStripMenuItem"
        Me.NeueDokumentenartHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.NeueDokumentenartHinzufügenToolStripMenuItem.Text = "Neue Dokumentenkategorie hinzufügen"
        '
        'GroupBoxDMS_Suche
        '
        Me.GroupBoxDMS_Suche.Controls.Add(Me.TextDokumentensuche)
        Me.GroupBoxDMS_Suche.Location = New System.Drawing.Point(218, 2)
        Me.GroupBoxDMS_Suche.Name = "GroupBoxDMS_Suche"
        Me.GroupBoxDMS_Suche.Size = New System.Drawing.Size(131, 41)
        Me.GroupBoxDMS_Suche.TabIndex = 2
        Me.GroupBoxDMS_Suche.TabStop = False
        Me.GroupBoxDMS_Suche.Text = "Suche"
        '
        'TextDokumentensuche
        '
        Me.TextDokumentensuche.Location = New System.Drawing.Point(6, 14)
        Me.TextDokumentensuche.Name = "TextDokumentensuche"
        Me.TextDokumentensuche.Size = New System.Drawing.Size(119, 20)
        Me.TextDokumentensuche.TabIndex = 0
        '
        'GroupBoxDMS_Filter
        '
        Me.GroupBoxDMS_Filter.Controls.Add(Me.Label3)
        Me.GroupBoxDMS_Filter.Controls.Add(Me.RadioButton_Filtern_Art)
        Me.GroupBoxDMS_Filter.Controls.Add(Me.RadioButton_Filtern_Datum)
        Me.GroupBoxDMS_Filter.Controls.Add(Me.DateTimePicker_Filtern_2)
        Me.GroupBoxDMS_Filter.Controls.Add(Me.Label21)
        Me.GroupBoxDMS_Filter.Controls.Add(Me.DateTimePicker_Filtern_1)
        Me.GroupBoxDMS_Filter.Location = New System.Drawing.Point(218, 50)
        Me.GroupBoxDMS_Filter.Name = "GroupBoxDMS_Filter"
        Me.GroupBoxDMS_Filter.Size = New System.Drawing.Size(131, 119)
        Me.GroupBoxDMS_Filter.TabIndex = 1
        Me.GroupBoxDMS_Filter.TabStop = False
        Me.GroupBoxDMS_Filter.Text = "Filter"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "von"
        '
        'RadioButton_Filtern_Art
        '
        Me.RadioButton_Filtern_Art.AutoSize = True
        Me.RadioButton_Filtern_Art.Checked = True
        Me.RadioButton_Filtern_Art.Location = New System.Drawing.Point(6, 17)
        Me.RadioButton_Filtern_Art.Name = "RadioButton_Filtern_Art"
        Me.RadioButton_Filtern_Art.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton_Filtern_Art.TabIndex = 8
        Me.RadioButton_Filtern_Art.TabStop = True
        Me.RadioButton_Filtern_Art.Text = "Kategorie"
        Me.RadioButton_Filtern_Art.UseVisualStyleBackColor = True
        '
        'RadioButton_Filtern_Datum
        '
        Me.RadioButton_Filtern_Datum.AutoSize = True
        Me.RadioButton_Filtern_Datum.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton_Filtern_Datum.Name = "RadioButton_Filtern_Datum"
        Me.RadioButton_Filtern_Datum.Size = New System.Drawing.Size(93, 17)
        Me.RadioButton_Filtern_Datum.TabIndex = 7
        Me.RadioButton_Filtern_Datum.Text = "Datum wählen"
        Me.RadioButton_Filtern_Datum.UseVisualStyleBackColor = True
        '
        'DateTimePicker_Filtern_2
        '
        Me.DateTimePicker_Filtern_2.Enabled = False
        Me.DateTimePicker_Filtern_2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Filtern_2.Location = New System.Drawing.Point(33, 91)
        Me.DateTimePicker_Filtern_2.Name = "DateTimePicker_Filtern_2"
        Me.DateTimePicker_Filtern_2.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePicker_Filtern_2.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "bis"
        '
        'DateTimePicker_Filtern_1
        '
        Me.DateTimePicker_Filtern_1.Enabled = False
        Me.DateTimePicker_Filtern_1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Filtern_1.Location = New System.Drawing.Point(33, 65)
        Me.DateTimePicker_Filtern_1.Name = "DateTimePicker_Filtern_1"
        Me.DateTimePicker_Filtern_1.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePicker_Filtern_1.TabIndex = 5
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(7, 119)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(7, 145)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'ButtonDMS_Löschen
        '
        Me.ButtonDMS_Löschen.Image = CType(resources.GetObject("ButtonDMS_Löschen.Image"), System.Drawing.Image)
        Me.ButtonDMS_Löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Löschen.Location = New System.Drawing.Point(7, 92)
        Me.ButtonDMS_Löschen.Name = "ButtonDMS_Löschen"
        Me.ButtonDMS_Löschen.Size = New System.Drawing.Size(75, 25)
        Me.ButtonDMS_Löschen.TabIndex = 15
        Me.ButtonDMS_Löschen.Text = "    Löschen"
        Me.ButtonDMS_Löschen.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Ändern
        '
        Me.ButtonDMS_Ändern.Enabled = False
        Me.ButtonDMS_Ändern.Image = CType(resources.GetObject("ButtonDMS_Ändern.Image"), System.Drawing.Image)
        Me.ButtonDMS_Ändern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Ändern.Location = New System.Drawing.Point(7, 63)
        Me.ButtonDMS_Ändern.Name = "ButtonDMS_Ändern"
        Me.ButtonDMS_Ändern.Size = New System.Drawing.Size(75, 25)
        Me.ButtonDMS_Ändern.TabIndex = 13
        Me.ButtonDMS_Ändern.Text = "    Ändern"
        Me.ButtonDMS_Ändern.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Speichern
        '
        Me.ButtonDMS_Speichern.Enabled = False
        Me.ButtonDMS_Speichern.Image = CType(resources.GetObject("ButtonDMS_Speichern.Image"), System.Drawing.Image)
        Me.ButtonDMS_Speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Speichern.Location = New System.Drawing.Point(7, 34)
        Me.ButtonDMS_Speichern.Name = "ButtonDMS_Speichern"
        Me.ButtonDMS_Speichern.Size = New System.Drawing.Size(75, 25)
        Me.ButtonDMS_Speichern.TabIndex = 11
        Me.ButtonDMS_Speichern.Text = "Speichern"
        Me.ButtonDMS_Speichern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonDMS_Speichern.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Neu
        '
        Me.ButtonDMS_Neu.Image = CType(resources.GetObject("ButtonDMS_Neu.Image"), System.Drawing.Image)
        Me.ButtonDMS_Neu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Neu.Location = New System.Drawing.Point(7, 5)
        Me.ButtonDMS_Neu.Name = "ButtonDMS_Neu"
        Me.ButtonDMS_Neu.Size = New System.Drawing.Size(75, 25)
        Me.ButtonDMS_Neu.TabIndex = 10
        Me.ButtonDMS_Neu.Text = "Neu"
        Me.ButtonDMS_Neu.UseVisualStyleBackColor = True
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer6.IsSplitterFixed = True
        Me.SplitContainer6.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.GroupBox18)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer6.Size = New System.Drawing.Size(431, 410)
        Me.SplitContainer6.SplitterDistance = 134
        Me.SplitContainer6.TabIndex = 0
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.DataGridDokumentListe)
        Me.GroupBox18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox18.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(431, 134)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Übersicht"
        '
        'DataGridDokumentListe
        '
        Me.DataGridDokumentListe.AllowUserToAddRows = False
        Me.DataGridDokumentListe.AllowUserToDeleteRows = False
        Me.DataGridDokumentListe.AllowUserToResizeColumns = False
        Me.DataGridDokumentListe.AllowUserToResizeRows = False
        Me.DataGridDokumentListe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridDokumentListe.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridDokumentListe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDokumentListe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridDokumentListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridDokumentListe.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridDokumentListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridDokumentListe.Location = New System.Drawing.Point(3, 16)
        Me.DataGridDokumentListe.Name = "DataGridDokumentListe"
        Me.DataGridDokumentListe.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDokumentListe.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridDokumentListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridDokumentListe.Size = New System.Drawing.Size(425, 115)
        Me.DataGridDokumentListe.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 272)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox19)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(423, 246)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Allgemein"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label2)
        Me.GroupBox19.Controls.Add(Me.Label1)
        Me.GroupBox19.Controls.Add(Me.CheckBox1)
        Me.GroupBox19.Controls.Add(Me.ButtonDMS_Erweitert)
        Me.GroupBox19.Controls.Add(Me.ButtonDMS_Doku_Archivieren)
        Me.GroupBox19.Controls.Add(Me.Label27)
        Me.GroupBox19.Controls.Add(Me.RichTextBoxDMS_Beschreibung)
        Me.GroupBox19.Controls.Add(Me.TextDMSTitel)
        Me.GroupBox19.Controls.Add(Me.Label23)
        Me.GroupBox19.Controls.Add(Me.Label26)
        Me.GroupBox19.Controls.Add(Me.DateTimePickerDMS)
        Me.GroupBox19.Controls.Add(Me.ButtonScannen)
        Me.GroupBox19.Controls.Add(Me.Label25)
        Me.GroupBox19.Controls.Add(Me.ComboBoxDMS_Kat)
        Me.GroupBox19.Controls.Add(Me.Label24)
        Me.GroupBox19.Controls.Add(Me.ComboBoxDMS_Richtung)
        Me.GroupBox19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox19.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(417, 240)
        Me.GroupBox19.TabIndex = 8
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Dokumentendetails"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(224, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(103, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Anzahl der Dokumente"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(290, 119)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox1.TabIndex = 15
        Me.CheckBox1.Text = "Automatisch löschen"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Erweitert
        '
        Me.ButtonDMS_Erweitert.Location = New System.Drawing.Point(336, 79)
        Me.ButtonDMS_Erweitert.Name = "ButtonDMS_Erweitert"
        Me.ButtonDMS_Erweitert.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDMS_Erweitert.TabIndex = 13
        Me.ButtonDMS_Erweitert.Text = "Erweitert"
        Me.ButtonDMS_Erweitert.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Doku_Archivieren
        '
        Me.ButtonDMS_Doku_Archivieren.Enabled = False
        Me.ButtonDMS_Doku_Archivieren.Image = CType(resources.GetObject("ButtonDMS_Doku_Archivieren.Image"), System.Drawing.Image)
        Me.ButtonDMS_Doku_Archivieren.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Doku_Archivieren.Location = New System.Drawing.Point(336, 48)
        Me.ButtonDMS_Doku_Archivieren.Name = "ButtonDMS_Doku_Archivieren"
        Me.ButtonDMS_Doku_Archivieren.Size = New System.Drawing.Size(75, 25)
        Me.ButtonDMS_Doku_Archivieren.TabIndex = 10
        Me.ButtonDMS_Doku_Archivieren.Text = "     Archiv"
        Me.ButtonDMS_Doku_Archivieren.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 119)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(72, 13)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "Beschreibung"
        '
        'RichTextBoxDMS_Beschreibung
        '
        Me.RichTextBoxDMS_Beschreibung.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBoxDMS_Beschreibung.Location = New System.Drawing.Point(6, 138)
        Me.RichTextBoxDMS_Beschreibung.Name = "RichTextBoxDMS_Beschreibung"
        Me.RichTextBoxDMS_Beschreibung.Size = New System.Drawing.Size(405, 96)
        Me.RichTextBoxDMS_Beschreibung.TabIndex = 8
        Me.RichTextBoxDMS_Beschreibung.Text = ""
        '
        'TextDMSTitel
        '
        Me.TextDMSTitel.Location = New System.Drawing.Point(77, 19)
        Me.TextDMSTitel.Name = "TextDMSTitel"
        Me.TextDMSTitel.Size = New System.Drawing.Size(242, 20)
        Me.TextDMSTitel.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Titel"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 92)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "Richtung"
        '
        'DateTimePickerDMS
        '
        Me.DateTimePickerDMS.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePickerDMS.Location = New System.Drawing.Point(77, 42)
        Me.DateTimePickerDMS.Name = "DateTimePickerDMS"
        Me.DateTimePickerDMS.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePickerDMS.TabIndex = 1
        '
        'ButtonScannen
        '
        Me.ButtonScannen.Image = CType(resources.GetObject("ButtonScannen.Image"), System.Drawing.Image)
        Me.ButtonScannen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonScannen.Location = New System.Drawing.Point(336, 19)
        Me.ButtonScannen.Name = "ButtonScannen"
        Me.ButtonScannen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonScannen.TabIndex = 0
        Me.ButtonScannen.Text = "Scannen"
        Me.ButtonScannen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonScannen.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Kategorie"
        '
        'ComboBoxDMS_Kat
        '
        Me.ComboBoxDMS_Kat.ContextMenuStrip = Me.ContextMenuDMS_Kat
        Me.ComboBoxDMS_Kat.FormattingEnabled = True
        Me.ComboBoxDMS_Kat.Location = New System.Drawing.Point(77, 65)
        Me.ComboBoxDMS_Kat.Name = "ComboBoxDMS_Kat"
        Me.ComboBoxDMS_Kat.Size = New System.Drawing.Size(139, 21)
        Me.ComboBoxDMS_Kat.TabIndex = 2
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "D-Datum"
        '
        'ComboBoxDMS_Richtung
        '
        Me.ComboBoxDMS_Richtung.FormattingEnabled = True
        Me.ComboBoxDMS_Richtung.Location = New System.Drawing.Point(77, 89)
        Me.ComboBoxDMS_Richtung.Name = "ComboBoxDMS_Richtung"
        Me.ComboBoxDMS_Richtung.Size = New System.Drawing.Size(139, 21)
        Me.ComboBoxDMS_Richtung.TabIndex = 3
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.DateTimePicker2)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.TextBox_Aktion)
        Me.TabPage3.Controls.Add(Me.TextBox_Grund)
        Me.TabPage3.Controls.Add(Me.CheckBox_Wiedervorlage)
        Me.TabPage3.Controls.Add(Me.DateTimePicker1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(423, 246)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Wiedervorlage"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Vorlage am"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(72, 82)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(81, 20)
        Me.DateTimePicker2.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Aktion"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Grund"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Fällig am"
        '
        'TextBox_Aktion
        '
        Me.TextBox_Aktion.Location = New System.Drawing.Point(72, 136)
        Me.TextBox_Aktion.Name = "TextBox_Aktion"
        Me.TextBox_Aktion.Size = New System.Drawing.Size(339, 20)
        Me.TextBox_Aktion.TabIndex = 20
        '
        'TextBox_Grund
        '
        Me.TextBox_Grund.Location = New System.Drawing.Point(72, 110)
        Me.TextBox_Grund.Name = "TextBox_Grund"
        Me.TextBox_Grund.Size = New System.Drawing.Size(339, 20)
        Me.TextBox_Grund.TabIndex = 19
        '
        'CheckBox_Wiedervorlage
        '
        Me.CheckBox_Wiedervorlage.AutoSize = True
        Me.CheckBox_Wiedervorlage.Location = New System.Drawing.Point(11, 13)
        Me.CheckBox_Wiedervorlage.Name = "CheckBox_Wiedervorlage"
        Me.CheckBox_Wiedervorlage.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox_Wiedervorlage.TabIndex = 18
        Me.CheckBox_Wiedervorlage.Text = "Wiedervorlage aktivieren"
        Me.CheckBox_Wiedervorlage.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(72, 55)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(81, 20)
        Me.DateTimePicker1.TabIndex = 16
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBoxDMS_Kontakte)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(423, 246)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Zuweisungen"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBoxDMS_Kontakte
        '
        Me.GroupBoxDMS_Kontakte.Controls.Add(Me.DataGridViewDMS_Kontakte)
        Me.GroupBoxDMS_Kontakte.Controls.Add(Me.Butt_DMS_Kon_Entf)
        Me.GroupBoxDMS_Kontakte.Controls.Add(Me.Butt_DMS_Kon_Hinzu)
        Me.GroupBoxDMS_Kontakte.Controls.Add(Me.ComboBoxDMS_Kontakt)
        Me.GroupBoxDMS_Kontakte.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxDMS_Kontakte.Name = "GroupBoxDMS_Kontakte"
        Me.GroupBoxDMS_Kontakte.Size = New System.Drawing.Size(199, 234)
        Me.GroupBoxDMS_Kontakte.TabIndex = 14
        Me.GroupBoxDMS_Kontakte.TabStop = False
        Me.GroupBoxDMS_Kontakte.Text = "Kontakte"
        '
        'DataGridViewDMS_Kontakte
        '
        Me.DataGridViewDMS_Kontakte.AllowUserToAddRows = False
        Me.DataGridViewDMS_Kontakte.AllowUserToDeleteRows = False
        Me.DataGridViewDMS_Kontakte.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDMS_Kontakte.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridViewDMS_Kontakte.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDMS_Kontakte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewDMS_Kontakte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDMS_Kontakte.ColumnHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDMS_Kontakte.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewDMS_Kontakte.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridViewDMS_Kontakte.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridViewDMS_Kontakte.Location = New System.Drawing.Point(3, 50)
        Me.DataGridViewDMS_Kontakte.Name = "DataGridViewDMS_Kontakte"
        Me.DataGridViewDMS_Kontakte.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDMS_Kontakte.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewDMS_Kontakte.RowHeadersVisible = False
        Me.DataGridViewDMS_Kontakte.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDMS_Kontakte.Size = New System.Drawing.Size(193, 181)
        Me.DataGridViewDMS_Kontakte.TabIndex = 14
        '
        'Butt_DMS_Kon_Entf
        '
        Me.Butt_DMS_Kon_Entf.Image = CType(resources.GetObject("Butt_DMS_Kon_Entf.Image"), System.Drawing.Image)
        Me.Butt_DMS_Kon_Entf.Location = New System.Drawing.Point(169, 14)
        Me.Butt_DMS_Kon_Entf.Name = "Butt_DMS_Kon_Entf"
        Me.Butt_DMS_Kon_Entf.Size = New System.Drawing.Size(23, 23)
        Me.Butt_DMS_Kon_Entf.TabIndex = 13
        Me.Butt_DMS_Kon_Entf.UseVisualStyleBackColor = True
        '
        'Butt_DMS_Kon_Hinzu
        '
        Me.Butt_DMS_Kon_Hinzu.Image = CType(resources.GetObject("Butt_DMS_Kon_Hinzu.Image"), System.Drawing.Image)
        Me.Butt_DMS_Kon_Hinzu.Location = New System.Drawing.Point(143, 14)
        Me.Butt_DMS_Kon_Hinzu.Name = "Butt_DMS_Kon_Hinzu"
        Me.Butt_DMS_Kon_Hinzu.Size = New System.Drawing.Size(23, 23)
        Me.Butt_DMS_Kon_Hinzu.TabIndex = 12
        Me.Butt_DMS_Kon_Hinzu.UseVisualStyleBackColor = True
        '
        'ComboBoxDMS_Kontakt
        '
        Me.ComboBoxDMS_Kontakt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBoxDMS_Kontakt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxDMS_Kontakt.DropDownWidth = 200
        Me.ComboBoxDMS_Kontakt.FormattingEnabled = True
        Me.ComboBoxDMS_Kontakt.Location = New System.Drawing.Point(6, 15)
        Me.ComboBoxDMS_Kontakt.Name = "ComboBoxDMS_Kontakt"
        Me.ComboBoxDMS_Kontakt.Size = New System.Drawing.Size(131, 21)
        Me.ComboBoxDMS_Kontakt.TabIndex = 11
        '
        'SplitContainer5
        '
        Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.IsSplitterFixed = True
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.AutoScroll = True
        Me.SplitContainer5.Panel1.Controls.Add(Me.DataGridDMS_Minis)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.AutoScroll = True
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer5.Size = New System.Drawing.Size(501, 598)
        Me.SplitContainer5.SplitterDistance = 110
        Me.SplitContainer5.TabIndex = 1
        '
        'DataGridDMS_Minis
        '
        Me.DataGridDMS_Minis.AllowUserToAddRows = False
        Me.DataGridDMS_Minis.AllowUserToDeleteRows = False
        Me.DataGridDMS_Minis.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridDMS_Minis.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDMS_Minis.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridDMS_Minis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridDMS_Minis.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridDMS_Minis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridDMS_Minis.Location = New System.Drawing.Point(0, 0)
        Me.DataGridDMS_Minis.Name = "DataGridDMS_Minis"
        Me.DataGridDMS_Minis.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDMS_Minis.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridDMS_Minis.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridDMS_Minis.Size = New System.Drawing.Size(106, 594)
        Me.DataGridDMS_Minis.TabIndex = 0
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer7.IsSplitterFixed = True
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.AutoScroll = True
        Me.SplitContainer7.Panel1.Controls.Add(Me.PictureBoxDokument)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ButtDMS_Pic_drehen)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button5)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ButtonDMS_Move)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ButtonDMS_Orginal)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ButtonDMS_Einpassen)
        Me.SplitContainer7.Size = New System.Drawing.Size(383, 594)
        Me.SplitContainer7.SplitterDistance = 564
        Me.SplitContainer7.TabIndex = 1
        '
        'PictureBoxDokument
        '
        Me.PictureBoxDokument.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxDokument.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBoxDokument.ContextMenuStrip = Me.ContextMenuPicBox
        Me.PictureBoxDokument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxDokument.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxDokument.Name = "PictureBoxDokument"
        Me.PictureBoxDokument.Size = New System.Drawing.Size(383, 564)
        Me.PictureBoxDokument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDokument.TabIndex = 0
        Me.PictureBoxDokument.TabStop = False
        '
        'ContextMenuPicBox
        '
        Me.ContextMenuPicBox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDMS_PicBox_Drucken, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.ContextMenuPicBox.Name = "ContextMenuPicBox"
        Me.ContextMenuPicBox.Size = New System.Drawing.Size(125, 70)
        '
        'ToolStripMenuItemDMS_PicBox_Drucken
        '
        Me.ToolStripMenuItemDMS_PicBox_Drucken.Name = "ToolStripMenuItemDMS_PicBox_Drucken"
        Me.ToolStripMenuItemDMS_PicBox_Drucken.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItemDMS_PicBox_Drucken.Text = "Drucken"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem2.Text = "Löschen"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem3.Text = "Info"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(354, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ButtDMS_Pic_drehen
        '
        Me.ButtDMS_Pic_drehen.Image = CType(resources.GetObject("ButtDMS_Pic_drehen.Image"), System.Drawing.Image)
        Me.ButtDMS_Pic_drehen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtDMS_Pic_drehen.Location = New System.Drawing.Point(201, 2)
        Me.ButtDMS_Pic_drehen.Name = "ButtDMS_Pic_drehen"
        Me.ButtDMS_Pic_drehen.Size = New System.Drawing.Size(75, 23)
        Me.ButtDMS_Pic_drehen.TabIndex = 4
        Me.ButtDMS_Pic_drehen.Text = "   Drehen"
        Me.ButtDMS_Pic_drehen.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(279, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(59, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Drucken"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Move
        '
        Me.ButtonDMS_Move.Image = CType(resources.GetObject("ButtonDMS_Move.Image"), System.Drawing.Image)
        Me.ButtonDMS_Move.Location = New System.Drawing.Point(3, 1)
        Me.ButtonDMS_Move.Name = "ButtonDMS_Move"
        Me.ButtonDMS_Move.Size = New System.Drawing.Size(27, 23)
        Me.ButtonDMS_Move.TabIndex = 2
        Me.ButtonDMS_Move.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Orginal
        '
        Me.ButtonDMS_Orginal.Image = CType(resources.GetObject("ButtonDMS_Orginal.Image"), System.Drawing.Image)
        Me.ButtonDMS_Orginal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Orginal.Location = New System.Drawing.Point(117, 2)
        Me.ButtonDMS_Orginal.Name = "ButtonDMS_Orginal"
        Me.ButtonDMS_Orginal.Size = New System.Drawing.Size(80, 23)
        Me.ButtonDMS_Orginal.TabIndex = 1
        Me.ButtonDMS_Orginal.Text = "   Orginal"
        Me.ButtonDMS_Orginal.UseVisualStyleBackColor = True
        '
        'ButtonDMS_Einpassen
        '
        Me.ButtonDMS_Einpassen.Image = CType(resources.GetObject("ButtonDMS_Einpassen.Image"), System.Drawing.Image)
        Me.ButtonDMS_Einpassen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Einpassen.Location = New System.Drawing.Point(33, 2)
        Me.ButtonDMS_Einpassen.Name = "ButtonDMS_Einpassen"
        Me.ButtonDMS_Einpassen.Size = New System.Drawing.Size(80, 23)
        Me.ButtonDMS_Einpassen.TabIndex = 0
        Me.ButtonDMS_Einpassen.Text = "Einpassen"
        Me.ButtonDMS_Einpassen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonDMS_Einpassen.UseVisualStyleBackColor = True
        '
        'ContextMenuKaontakt_Kat
        '
        Me.ContextMenuKaontakt_Kat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueKategorieToolStripMenuItem})
        Me.ContextMenuKaontakt_Kat.Name = "ContextMenuKaontakt_Kat"
        Me.ContextMenuKaontakt_Kat.Size = New System.Drawing.Size(160, 26)
        '
        'NeueKategorieToolStripMenuItem
        '
        Me.NeueKategorieToolStripMenuItem.Name = "NeueKategorieToolStripMenuItem"
        Me.NeueKategorieToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.NeueKategorieToolStripMenuItem.Text = "Neue Kategorie"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ImageList_DMS
        '
        Me.ImageList_DMS.ImageStream = CType(resources.GetObject("ImageList_DMS.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_DMS.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_DMS.Images.SetKeyName(0, "folder.png")
        '
        'DMS_alt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(946, 598)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "DMS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokumentenmanagment"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ContextMenuDMS_Kat.ResumeLayout(False)
        Me.GroupBoxDMS_Suche.ResumeLayout(False)
        Me.GroupBoxDMS_Suche.PerformLayout()
        Me.GroupBoxDMS_Filter.ResumeLayout(False)
        Me.GroupBoxDMS_Filter.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.DataGridDokumentListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBoxDMS_Kontakte.ResumeLayout(False)
        CType(Me.DataGridViewDMS_Kontakte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        CType(Me.DataGridDMS_Minis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        Me.SplitContainer7.ResumeLayout(False)
        CType(Me.PictureBoxDokument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuPicBox.ResumeLayout(False)
        Me.ContextMenuKaontakt_Kat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
