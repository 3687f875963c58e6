<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pferdeliste
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pferdeliste))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextSuche = New System.Windows.Forms.TextBox()
        Me.ButKontaktSuche = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.DataGridKontaktListe = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_Liste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PferdenamenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeschlechtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChipNummerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusDerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeburtsdatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BesitzerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BemerkungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BBPflichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.ReportDocument_Pferdekarte = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Medikationen = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Deckliste = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Tr_Stuten = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Boxenschild = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Einstellervertrag = New ReportPrinting.ReportDocument()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Memo_neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_neu_Termin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Wiedervorlage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Drucken = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PferdekarteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoxenschildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleTrächtigenStutenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedikationenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecklisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PferdelisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellervertragToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Kontakte = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonÖffnen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Export = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Erweitert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ReportDocument_Pferdeliste = New ReportPrinting.ReportDocument()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.ContextMenuKontakt_Kat.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Liste.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_Kontakte.SuspendLayout()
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView4.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView4.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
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
        Me.GroupBox21.Size = New System.Drawing.Size(191, 610)
        Me.GroupBox21.TabIndex = 52
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Kategorien"
        '
        'TreeViewKontakte
        '
        Me.TreeViewKontakte.ContextMenuStrip = Me.ContextMenuKontakt_Kat
        Me.TreeViewKontakte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewKontakte.HideSelection = False
        Me.TreeViewKontakte.ImageIndex = 0
        Me.TreeViewKontakte.ImageList = Me.ImageList_Kontaktliste
        Me.TreeViewKontakte.ItemHeight = 20
        Me.TreeViewKontakte.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewKontakte.Name = "TreeViewKontakte"
        Me.TreeViewKontakte.SelectedImageIndex = 0
        Me.TreeViewKontakte.Size = New System.Drawing.Size(185, 591)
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
        Me.NeueKategorieToolStripMenuItem.Image = Global.CRM.My.Resources.Resources.bullet_plus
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
        Me.LöschenToolStripMenuItem.Image = Global.CRM.My.Resources.Resources.bullet_cross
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
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.TextSuche)
        Me.GroupBox8.Controls.Add(Me.ButKontaktSuche)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(191, 45)
        Me.GroupBox8.TabIndex = 32
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Pferdesuche"
        '
        'TextSuche
        '
        Me.TextSuche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSuche.Location = New System.Drawing.Point(6, 16)
        Me.TextSuche.Name = "TextSuche"
        Me.TextSuche.Size = New System.Drawing.Size(111, 20)
        Me.TextSuche.TabIndex = 0
        '
        'ButKontaktSuche
        '
        Me.ButKontaktSuche.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktSuche.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButKontaktSuche.Image = CType(resources.GetObject("ButKontaktSuche.Image"), System.Drawing.Image)
        Me.ButKontaktSuche.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButKontaktSuche.Location = New System.Drawing.Point(121, 14)
        Me.ButKontaktSuche.Name = "ButKontaktSuche"
        Me.ButKontaktSuche.Size = New System.Drawing.Size(65, 23)
        Me.ButKontaktSuche.TabIndex = 1
        Me.ButKontaktSuche.Text = "Suchen"
        Me.ButKontaktSuche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButKontaktSuche.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 35)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox20)
        Me.SplitContainer1.Size = New System.Drawing.Size(864, 666)
        Me.SplitContainer1.SplitterDistance = 200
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
        Me.SplitContainer2.Panel2Collapsed = True
        Me.SplitContainer2.Size = New System.Drawing.Size(200, 666)
        Me.SplitContainer2.SplitterDistance = 203
        Me.SplitContainer2.TabIndex = 53
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.DataGridKontaktListe)
        Me.GroupBox20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox20.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(660, 666)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Pferdeliste"
        '
        'DataGridKontaktListe
        '
        Me.DataGridKontaktListe.AllowUserToAddRows = False
        Me.DataGridKontaktListe.AllowUserToDeleteRows = False
        Me.DataGridKontaktListe.AllowUserToResizeColumns = False
        Me.DataGridKontaktListe.AllowUserToResizeRows = False
        Me.DataGridKontaktListe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktListe.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridKontaktListe.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridKontaktListe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridKontaktListe.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridKontaktListe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKontaktListe.ColumnHeadersVisible = False
        Me.DataGridKontaktListe.ContextMenuStrip = Me.ContextMenuStrip_Liste
        Me.DataGridKontaktListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktListe.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridKontaktListe.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktListe.Name = "DataGridKontaktListe"
        Me.DataGridKontaktListe.ReadOnly = True
        Me.DataGridKontaktListe.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.RowHeadersVisible = False
        Me.DataGridKontaktListe.RowHeadersWidth = 5
        Me.DataGridKontaktListe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridKontaktListe.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridKontaktListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktListe.Size = New System.Drawing.Size(654, 647)
        Me.DataGridKontaktListe.TabIndex = 52
        '
        'ContextMenuStrip_Liste
        '
        Me.ContextMenuStrip_Liste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PferdenamenToolStripMenuItem, Me.GeschlechtToolStripMenuItem, Me.ChipNummerToolStripMenuItem, Me.VonToolStripMenuItem, Me.AusDerToolStripMenuItem, Me.GeburtsdatumToolStripMenuItem, Me.StandortToolStripMenuItem, Me.BesitzerToolStripMenuItem, Me.BemerkungenToolStripMenuItem, Me.BBPflichtToolStripMenuItem})
        Me.ContextMenuStrip_Liste.Name = "ContextMenuStrip_Liste"
        Me.ContextMenuStrip_Liste.Size = New System.Drawing.Size(153, 224)
        '
        'PferdenamenToolStripMenuItem
        '
        Me.PferdenamenToolStripMenuItem.Checked = True
        Me.PferdenamenToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PferdenamenToolStripMenuItem.Name = "PferdenamenToolStripMenuItem"
        Me.PferdenamenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PferdenamenToolStripMenuItem.Text = "Pferdenamen"
        '
        'GeschlechtToolStripMenuItem
        '
        Me.GeschlechtToolStripMenuItem.Checked = True
        Me.GeschlechtToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GeschlechtToolStripMenuItem.Name = "GeschlechtToolStripMenuItem"
        Me.GeschlechtToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GeschlechtToolStripMenuItem.Text = "Geschlecht "
        '
        'ChipNummerToolStripMenuItem
        '
        Me.ChipNummerToolStripMenuItem.Checked = True
        Me.ChipNummerToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChipNummerToolStripMenuItem.Name = "ChipNummerToolStripMenuItem"
        Me.ChipNummerToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ChipNummerToolStripMenuItem.Text = "Chip-Nummer"
        '
        'VonToolStripMenuItem
        '
        Me.VonToolStripMenuItem.Checked = True
        Me.VonToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VonToolStripMenuItem.Name = "VonToolStripMenuItem"
        Me.VonToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.VonToolStripMenuItem.Text = "Von"
        '
        'AusDerToolStripMenuItem
        '
        Me.AusDerToolStripMenuItem.Checked = True
        Me.AusDerToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AusDerToolStripMenuItem.Name = "AusDerToolStripMenuItem"
        Me.AusDerToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AusDerToolStripMenuItem.Text = "Aus der"
        '
        'GeburtsdatumToolStripMenuItem
        '
        Me.GeburtsdatumToolStripMenuItem.Checked = True
        Me.GeburtsdatumToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GeburtsdatumToolStripMenuItem.Name = "GeburtsdatumToolStripMenuItem"
        Me.GeburtsdatumToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GeburtsdatumToolStripMenuItem.Text = "Geburtsdatum"
        '
        'StandortToolStripMenuItem
        '
        Me.StandortToolStripMenuItem.Checked = True
        Me.StandortToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StandortToolStripMenuItem.Name = "StandortToolStripMenuItem"
        Me.StandortToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StandortToolStripMenuItem.Text = "Standort"
        '
        'BesitzerToolStripMenuItem
        '
        Me.BesitzerToolStripMenuItem.Checked = True
        Me.BesitzerToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BesitzerToolStripMenuItem.Name = "BesitzerToolStripMenuItem"
        Me.BesitzerToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BesitzerToolStripMenuItem.Text = "Besitzer"
        '
        'BemerkungenToolStripMenuItem
        '
        Me.BemerkungenToolStripMenuItem.Checked = True
        Me.BemerkungenToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BemerkungenToolStripMenuItem.Name = "BemerkungenToolStripMenuItem"
        Me.BemerkungenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BemerkungenToolStripMenuItem.Text = "Bemerkungen"
        '
        'BBPflichtToolStripMenuItem
        '
        Me.BBPflichtToolStripMenuItem.Checked = True
        Me.BBPflichtToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BBPflichtToolStripMenuItem.Name = "BBPflichtToolStripMenuItem"
        Me.BBPflichtToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BBPflichtToolStripMenuItem.Text = "BB Pflicht"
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView6.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView6.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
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
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.AutoSize = False
        Me.ToolStripButton_Neu.Image = Global.CRM.My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Size = New System.Drawing.Size(49, 32)
        Me.ToolStripButton_Neu.Text = "Neu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.Image = Global.CRM.My.Resources.Resources.bullet_cross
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
        Me.ToolStripButton_Memo_neu.Image = Global.CRM.My.Resources.Resources.page
        Me.ToolStripButton_Memo_neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Memo_neu.Name = "ToolStripButton_Memo_neu"
        Me.ToolStripButton_Memo_neu.Size = New System.Drawing.Size(149, 32)
        Me.ToolStripButton_Memo_neu.Text = "Neue Notiz hinzufügen"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_neu_Termin
        '
        Me.ToolStripButton_neu_Termin.AutoSize = False
        Me.ToolStripButton_neu_Termin.Image = Global.CRM.My.Resources.Resources.date_add
        Me.ToolStripButton_neu_Termin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_neu_Termin.Name = "ToolStripButton_neu_Termin"
        Me.ToolStripButton_neu_Termin.Size = New System.Drawing.Size(99, 32)
        Me.ToolStripButton_neu_Termin.Text = "Neuer Termin"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Wiedervorlage
        '
        Me.ToolStripButton_Wiedervorlage.Image = Global.CRM.My.Resources.Resources.flag_red
        Me.ToolStripButton_Wiedervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Wiedervorlage.Name = "ToolStripButton_Wiedervorlage"
        Me.ToolStripButton_Wiedervorlage.Size = New System.Drawing.Size(103, 32)
        Me.ToolStripButton_Wiedervorlage.Text = "Wiedervorlage"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripDropDownButton_Drucken
        '
        Me.ToolStripDropDownButton_Drucken.AutoSize = False
        Me.ToolStripDropDownButton_Drucken.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PferdekarteToolStripMenuItem, Me.BoxenschildToolStripMenuItem, Me.AlleTrächtigenStutenToolStripMenuItem, Me.MedikationenToolStripMenuItem, Me.DecklisteToolStripMenuItem, Me.PferdelisteToolStripMenuItem, Me.EinstellervertragToolStripMenuItem})
        Me.ToolStripDropDownButton_Drucken.Image = Global.CRM.My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Drucken.Name = "ToolStripDropDownButton_Drucken"
        Me.ToolStripDropDownButton_Drucken.Size = New System.Drawing.Size(80, 32)
        Me.ToolStripDropDownButton_Drucken.Text = "Drucken"
        '
        'PferdekarteToolStripMenuItem
        '
        Me.PferdekarteToolStripMenuItem.Name = "PferdekarteToolStripMenuItem"
        Me.PferdekarteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PferdekarteToolStripMenuItem.Text = "Pferdekarte"
        Me.PferdekarteToolStripMenuItem.Visible = False
        '
        'BoxenschildToolStripMenuItem
        '
        Me.BoxenschildToolStripMenuItem.Name = "BoxenschildToolStripMenuItem"
        Me.BoxenschildToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.BoxenschildToolStripMenuItem.Text = "Boxenschild"
        Me.BoxenschildToolStripMenuItem.Visible = False
        '
        'AlleTrächtigenStutenToolStripMenuItem
        '
        Me.AlleTrächtigenStutenToolStripMenuItem.Name = "AlleTrächtigenStutenToolStripMenuItem"
        Me.AlleTrächtigenStutenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AlleTrächtigenStutenToolStripMenuItem.Text = "Alle trächtigen Stuten"
        '
        'MedikationenToolStripMenuItem
        '
        Me.MedikationenToolStripMenuItem.Name = "MedikationenToolStripMenuItem"
        Me.MedikationenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MedikationenToolStripMenuItem.Text = "Medikationen"
        Me.MedikationenToolStripMenuItem.Visible = False
        '
        'DecklisteToolStripMenuItem
        '
        Me.DecklisteToolStripMenuItem.Name = "DecklisteToolStripMenuItem"
        Me.DecklisteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DecklisteToolStripMenuItem.Text = "Deckliste"
        Me.DecklisteToolStripMenuItem.Visible = False
        '
        'PferdelisteToolStripMenuItem
        '
        Me.PferdelisteToolStripMenuItem.Name = "PferdelisteToolStripMenuItem"
        Me.PferdelisteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PferdelisteToolStripMenuItem.Text = "Pferdeliste"
        '
        'EinstellervertragToolStripMenuItem
        '
        Me.EinstellervertragToolStripMenuItem.Name = "EinstellervertragToolStripMenuItem"
        Me.EinstellervertragToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EinstellervertragToolStripMenuItem.Text = "Einstellervertrag"
        Me.EinstellervertragToolStripMenuItem.Visible = False
        '
        'ToolStrip_Kontakte
        '
        Me.ToolStrip_Kontakte.AutoSize = False
        Me.ToolStrip_Kontakte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator2, Me.ToolStripButtonÖffnen, Me.ToolStripSeparator1, Me.ToolStripButton_Löschen, Me.ToolStripSeparator4, Me.ToolStripButton_Memo_neu, Me.ToolStripSeparator7, Me.ToolStripButton_neu_Termin, Me.ToolStripSeparator5, Me.ToolStripButton_Wiedervorlage, Me.ToolStripSeparator6, Me.ToolStripDropDownButton_Drucken, Me.ToolStripSeparator8, Me.ToolStripButton_Export, Me.ToolStripSeparator9, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripDropDownButton_Erweitert})
        Me.ToolStrip_Kontakte.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Kontakte.Name = "ToolStrip_Kontakte"
        Me.ToolStrip_Kontakte.Size = New System.Drawing.Size(864, 35)
        Me.ToolStrip_Kontakte.Stretch = True
        Me.ToolStrip_Kontakte.TabIndex = 53
        Me.ToolStrip_Kontakte.Text = "ToolStrip1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButtonÖffnen
        '
        Me.ToolStripButtonÖffnen.AutoSize = False
        Me.ToolStripButtonÖffnen.Image = CType(resources.GetObject("ToolStripButtonÖffnen.Image"), System.Drawing.Image)
        Me.ToolStripButtonÖffnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonÖffnen.Name = "ToolStripButtonÖffnen"
        Me.ToolStripButtonÖffnen.Size = New System.Drawing.Size(92, 32)
        Me.ToolStripButtonÖffnen.Text = "Karte öffnen"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Export
        '
        Me.ToolStripButton_Export.Image = Global.CRM.My.Resources.Resources.document_import_2
        Me.ToolStripButton_Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Export.Name = "ToolStripButton_Export"
        Me.ToolStripButton_Export.Size = New System.Drawing.Size(61, 32)
        Me.ToolStripButton_Export.Text = "Export"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.CRM.My.Resources.Resources.arrow_refresh
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton1.Text = "Aktualisieren"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripDropDownButton_Erweitert
        '
        Me.ToolStripDropDownButton_Erweitert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton_Erweitert.Image = CType(resources.GetObject("ToolStripDropDownButton_Erweitert.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton_Erweitert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Erweitert.Name = "ToolStripDropDownButton_Erweitert"
        Me.ToolStripDropDownButton_Erweitert.Size = New System.Drawing.Size(62, 32)
        Me.ToolStripDropDownButton_Erweitert.Text = "Erweitet"
        '
        'ReportDocument_Pferdeliste
        '
        Me.ReportDocument_Pferdeliste.Body = Nothing
        Me.ReportDocument_Pferdeliste.DocumentName = "Pferdeliste"
        Me.ReportDocument_Pferdeliste.PageFooter = Nothing
        Me.ReportDocument_Pferdeliste.PageHeader = Nothing
        '
        'Pferdeliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(864, 701)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip_Kontakte)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Pferdeliste"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = "Pferdeverwaltung"
        Me.Text = "Pferdeverwaltung"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.ContextMenuKontakt_Kat.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Liste.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_Kontakte.ResumeLayout(False)
        Me.ToolStrip_Kontakte.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ButKontaktSuche As System.Windows.Forms.Button
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeViewKontakte As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuKontakt_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList_Kontaktliste As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents ReportDocument_Pferdekarte As ReportPrinting.ReportDocument
    Friend WithEvents ReportDocument_Medikationen As ReportPrinting.ReportDocument
    Friend WithEvents ReportDocument_Deckliste As ReportPrinting.ReportDocument
    Friend WithEvents ReportDocument_Tr_Stuten As ReportPrinting.ReportDocument
    Friend WithEvents ReportDocument_Boxenschild As ReportPrinting.ReportDocument
    Friend WithEvents TextSuche As System.Windows.Forms.TextBox
    Friend WithEvents ReportDocument_Einstellervertrag As ReportPrinting.ReportDocument
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridKontaktListe As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Memo_neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_neu_Termin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Wiedervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Drucken As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PferdekarteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoxenschildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlleTrächtigenStutenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedikationenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecklisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellervertragToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Kontakte As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonÖffnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents PferdelisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Pferdeliste As ReportPrinting.ReportDocument
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Erweitert As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_Liste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PferdenamenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeschlechtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusDerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeburtsdatumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BemerkungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChipNummerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RasseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BesitzerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZuchtverbandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BBPflichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Export As System.Windows.Forms.ToolStripButton
End Class
