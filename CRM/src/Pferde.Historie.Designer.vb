Partial Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        RichTextKontaktBemerkung.Name = "RichTextKontaktBemerkung"
        RichTextKontaktBemerkung.Size = New System.Drawing.Size(268, 242)
        RichTextKontaktBemerkung.TabIndex = 65
        RichTextKontaktBemerkung.Text = ""
        '
        'ComboBox_Kurzwahl
        '
        ComboBox_Kurzwahl.FormattingEnabled = True
        ComboBox_Kurzwahl.Items.AddRange(New Object() {"Tag", "Woche", "Monat", "Jahr", "Alle"})
        ComboBox_Kurzwahl.Location = New System.Drawing.Point(354, 310)
        ComboBox_Kurzwahl.Name = "ComboBox_Kurzwahl"
        ComboBox_Kurzwahl.Size = New System.Drawing.Size(72, 21)
        ComboBox_Kurzwahl.TabIndex = 118
        '
        'Button_vor
        '
        Button_vor.Image = My.Resources.Resources.resultset_next
        Button_vor.Location = New System.Drawing.Point(432, 309)
        Button_vor.Name = "Button_vor"
        Button_vor.Size = New System.Drawing.Size(23, 23)
        Button_vor.TabIndex = 117
        Button_vor.UseVisualStyleBackColor = True
        '
        'Button_zurück
        '
        Button_zurück.Image = My.Resources.Resources.resultset_previous
        Button_zurück.Location = New System.Drawing.Point(325, 309)
        Button_zurück.Name = "Button_zurück"
        Button_zurück.Size = New System.Drawing.Size(23, 23)
        Button_zurück.TabIndex = 116
        Button_zurück.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(16, 314)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(66, 13)
        Label24.TabIndex = 113
        Label24.Text = "Anzeige von"
        '
        'DateTimePicker_Von
        '
        DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker_Von.Location = New System.Drawing.Point(85, 311)
        DateTimePicker_Von.Name = "DateTimePicker_Von"
        DateTimePicker_Von.Size = New System.Drawing.Size(82, 20)
        DateTimePicker_Von.TabIndex = 111
        '
        'DateTimePicker_Bis
        '
        DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker_Bis.Location = New System.Drawing.Point(199, 310)
        DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        DateTimePicker_Bis.Size = New System.Drawing.Size(82, 20)
        DateTimePicker_Bis.TabIndex = 114
        '
        'Button_Bestand_Aktualisieren
        '
        Button_Bestand_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Button_Bestand_Aktualisieren.Location = New System.Drawing.Point(287, 309)
        Button_Bestand_Aktualisieren.Name = "Button_Bestand_Aktualisieren"
        Button_Bestand_Aktualisieren.Size = New System.Drawing.Size(23, 23)
        Button_Bestand_Aktualisieren.TabIndex = 112
        Button_Bestand_Aktualisieren.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Location = New System.Drawing.Point(173, 314)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(20, 13)
        Label25.TabIndex = 115
        Label25.Text = "bis"
        '
        'TabControl2
        '
        TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        TabControl2.ContextMenuStrip = ContextMenuStrip_Posten
        TabControl2.Controls.Add(TabPage_Termine)
        TabControl2.Controls.Add(TabPage_TA)
        TabControl2.Controls.Add(TabPage_Dokumente)
        TabControl2.Controls.Add(TabPage_Beritttagebuch)
        TabControl2.Controls.Add(TabPage_Reitstunden)
        TabControl2.Controls.Add(TabPage_Verleih)
        TabControl2.Controls.Add(TabPage_Posten)
        TabControl2.Controls.Add(TabPage_Medikation)
        TabControl2.Controls.Add(TabPage_Impfungen)
        TabControl2.Controls.Add(TabPage_Schmied)
        TabControl2.Controls.Add(TabPage_Wurmkuren)
        TabControl2.Controls.Add(TabPage_Notizen)
        TabControl2.Enabled = False
        TabControl2.Location = New System.Drawing.Point(19, 338)
        TabControl2.Name = "TabControl2"
        TabControl2.SelectedIndex = 0
        TabControl2.Size = New System.Drawing.Size(1055, 246)
        TabControl2.TabIndex = 32
        '
        'ContextMenuStrip_Posten
        '
        ContextMenuStrip_Posten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {PostenBezahlenToolStripMenuItem, PostenStornierenToolStripMenuItem})
        ContextMenuStrip_Posten.Name = "ContextMenuStrip_Posten"
        ContextMenuStrip_Posten.Size = New System.Drawing.Size(167, 48)
        '
        'PostenBezahlenToolStripMenuItem
        '
        PostenBezahlenToolStripMenuItem.Image = My.Resources.Resources.bullet_tick
        PostenBezahlenToolStripMenuItem.Name = "PostenBezahlenToolStripMenuItem"
        PostenBezahlenToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        PostenBezahlenToolStripMenuItem.Text = "Posten bezahlen"
        '
        'PostenStornierenToolStripMenuItem
        '
        PostenStornierenToolStripMenuItem.Image = My.Resources.Resources.bullet_cross
        PostenStornierenToolStripMenuItem.Name = "PostenStornierenToolStripMenuItem"
        PostenStornierenToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        PostenStornierenToolStripMenuItem.Text = "Posten stornieren"
        '
        'TabPage_Termine
        '
        TabPage_Termine.Controls.Add(GroupBox9)
        TabPage_Termine.Location = New System.Drawing.Point(4, 22)
        TabPage_Termine.Name = "TabPage_Termine"
        TabPage_Termine.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Termine.Size = New System.Drawing.Size(1047, 220)
        TabPage_Termine.TabIndex = 1
        TabPage_Termine.Text = "Termine"
        TabPage_Termine.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        GroupBox9.Controls.Add(DataGridKontaktTermine)
        GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox9.Location = New System.Drawing.Point(3, 3)
        GroupBox9.Name = "GroupBox9"
        GroupBox9.Size = New System.Drawing.Size(1041, 214)
        GroupBox9.TabIndex = 0
        GroupBox9.TabStop = False
        GroupBox9.Text = "Zugewiesene Termine"
        '
        'DataGridKontaktTermine
        '
        DataGridKontaktTermine.AllowUserToAddRows = False
        DataGridKontaktTermine.AllowUserToDeleteRows = False
        DataGridKontaktTermine.AllowUserToResizeColumns = False
        DataGridKontaktTermine.AllowUserToResizeRows = False
        DataGridKontaktTermine.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridKontaktTermine.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridKontaktTermine.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridKontaktTermine.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridKontaktTermine.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridKontaktTermine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridKontaktTermine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridKontaktTermine.DefaultCellStyle = DataGridViewCellStyle2
        DataGridKontaktTermine.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridKontaktTermine.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridKontaktTermine.Location = New System.Drawing.Point(3, 16)
        DataGridKontaktTermine.Name = "DataGridKontaktTermine"
        DataGridKontaktTermine.ReadOnly = True
        DataGridKontaktTermine.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridKontaktTermine.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridKontaktTermine.RowHeadersVisible = False
        DataGridKontaktTermine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridKontaktTermine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridKontaktTermine.Size = New System.Drawing.Size(1035, 195)
        DataGridKontaktTermine.TabIndex = 0
        '
        'TabPage_TA
        '
        TabPage_TA.Controls.Add(GroupBox21)
        TabPage_TA.Location = New System.Drawing.Point(4, 22)
        TabPage_TA.Name = "TabPage_TA"
        TabPage_TA.Size = New System.Drawing.Size(1047, 220)
        TabPage_TA.TabIndex = 13
        TabPage_TA.Text = "TA"
        TabPage_TA.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        GroupBox21.Controls.Add(DataGridView_TA)
        GroupBox21.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox21.Location = New System.Drawing.Point(0, 0)
        GroupBox21.Name = "GroupBox21"
        GroupBox21.Size = New System.Drawing.Size(1047, 220)
        GroupBox21.TabIndex = 2
        GroupBox21.TabStop = False
        GroupBox21.Text = "Allgemeine Tierarzttermine"
        '
        'DataGridView_TA
        '
        DataGridView_TA.AllowUserToAddRows = False
        DataGridView_TA.AllowUserToDeleteRows = False
        DataGridView_TA.AllowUserToResizeColumns = False
        DataGridView_TA.AllowUserToResizeRows = False
        DataGridView_TA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_TA.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_TA.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_TA.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_TA.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_TA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        DataGridView_TA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_TA.DefaultCellStyle = DataGridViewCellStyle5
        DataGridView_TA.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_TA.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_TA.Location = New System.Drawing.Point(3, 16)
        DataGridView_TA.Name = "DataGridView_TA"
        DataGridView_TA.ReadOnly = True
        DataGridView_TA.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_TA.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        DataGridView_TA.RowHeadersVisible = False
        DataGridView_TA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView_TA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_TA.Size = New System.Drawing.Size(1041, 201)
        DataGridView_TA.TabIndex = 0
        '
        'TabPage_Dokumente
        '
        TabPage_Dokumente.Controls.Add(GroupBox11)
        TabPage_Dokumente.Location = New System.Drawing.Point(4, 22)
        TabPage_Dokumente.Name = "TabPage_Dokumente"
        TabPage_Dokumente.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Dokumente.Size = New System.Drawing.Size(1047, 220)
        TabPage_Dokumente.TabIndex = 2
        TabPage_Dokumente.Text = "Dokumente"
        TabPage_Dokumente.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        GroupBox11.Controls.Add(DataGridViewKontakte_DMS)
        GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox11.Location = New System.Drawing.Point(3, 3)
        GroupBox11.Name = "GroupBox11"
        GroupBox11.Size = New System.Drawing.Size(1041, 214)
        GroupBox11.TabIndex = 0
        GroupBox11.TabStop = False
        GroupBox11.Text = "Alle zugewiesene Dokumente"
        '
        'DataGridViewKontakte_DMS
        '
        DataGridViewKontakte_DMS.AllowUserToAddRows = False
        DataGridViewKontakte_DMS.AllowUserToDeleteRows = False
        DataGridViewKontakte_DMS.AllowUserToResizeColumns = False
        DataGridViewKontakte_DMS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewKontakte_DMS.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewKontakte_DMS.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewKontakte_DMS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewKontakte_DMS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewKontakte_DMS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        DataGridViewKontakte_DMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewKontakte_DMS.DefaultCellStyle = DataGridViewCellStyle8
        DataGridViewKontakte_DMS.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewKontakte_DMS.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewKontakte_DMS.Location = New System.Drawing.Point(3, 16)
        DataGridViewKontakte_DMS.MultiSelect = False
        DataGridViewKontakte_DMS.Name = "DataGridViewKontakte_DMS"
        DataGridViewKontakte_DMS.ReadOnly = True
        DataGridViewKontakte_DMS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewKontakte_DMS.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        DataGridViewKontakte_DMS.RowHeadersVisible = False
        DataGridViewKontakte_DMS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridViewKontakte_DMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewKontakte_DMS.Size = New System.Drawing.Size(1035, 195)
        DataGridViewKontakte_DMS.TabIndex = 0
        '
        'TabPage_Beritttagebuch
        '
        TabPage_Beritttagebuch.Controls.Add(GroupBox8)
        TabPage_Beritttagebuch.Location = New System.Drawing.Point(4, 22)
        TabPage_Beritttagebuch.Name = "TabPage_Beritttagebuch"
        TabPage_Beritttagebuch.Size = New System.Drawing.Size(1047, 220)
        TabPage_Beritttagebuch.TabIndex = 11
        TabPage_Beritttagebuch.Text = "Ausbildung und Training"
        TabPage_Beritttagebuch.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        GroupBox8.Controls.Add(DataGridView_Beritt)
        GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox8.Location = New System.Drawing.Point(0, 0)
        GroupBox8.Name = "GroupBox8"
        GroupBox8.Size = New System.Drawing.Size(1047, 220)
        GroupBox8.TabIndex = 1
        GroupBox8.TabStop = False
        GroupBox8.Text = "Ausbildung und Training"
        '
        'DataGridView_Beritt
        '
        DataGridView_Beritt.AllowUserToAddRows = False
        DataGridView_Beritt.AllowUserToDeleteRows = False
        DataGridView_Beritt.AllowUserToResizeColumns = False
        DataGridView_Beritt.AllowUserToResizeRows = False
        DataGridView_Beritt.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Beritt.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_Beritt.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Beritt.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Beritt.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Beritt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        DataGridView_Beritt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_Beritt.DefaultCellStyle = DataGridViewCellStyle11
        DataGridView_Beritt.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_Beritt.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_Beritt.Location = New System.Drawing.Point(3, 16)
        DataGridView_Beritt.Name = "DataGridView_Beritt"
        DataGridView_Beritt.ReadOnly = True
        DataGridView_Beritt.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Beritt.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        DataGridView_Beritt.RowHeadersVisible = False
        DataGridView_Beritt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView_Beritt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_Beritt.Size = New System.Drawing.Size(1041, 201)
        DataGridView_Beritt.TabIndex = 0
        '
        'TabPage_Reitstunden
        '
        TabPage_Reitstunden.Controls.Add(GroupBox18)
        TabPage_Reitstunden.Location = New System.Drawing.Point(4, 22)
        TabPage_Reitstunden.Name = "TabPage_Reitstunden"
        TabPage_Reitstunden.Size = New System.Drawing.Size(1047, 220)
        TabPage_Reitstunden.TabIndex = 9
        TabPage_Reitstunden.Text = "Reitstunden"
        TabPage_Reitstunden.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        GroupBox18.Controls.Add(DataGridView_Reitstunden)
        GroupBox18.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox18.Location = New System.Drawing.Point(0, 0)
        GroupBox18.Name = "GroupBox18"
        GroupBox18.Size = New System.Drawing.Size(1047, 220)
        GroupBox18.TabIndex = 2
        GroupBox18.TabStop = False
        GroupBox18.Text = "Eingeteilte Reitstunden"
        '
        'DataGridView_Reitstunden
        '
        DataGridView_Reitstunden.AllowUserToAddRows = False
        DataGridView_Reitstunden.AllowUserToDeleteRows = False
        DataGridView_Reitstunden.AllowUserToResizeColumns = False
        DataGridView_Reitstunden.AllowUserToResizeRows = False
        DataGridView_Reitstunden.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Reitstunden.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Reitstunden.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Reitstunden.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Reitstunden.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        DataGridView_Reitstunden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_Reitstunden.DefaultCellStyle = DataGridViewCellStyle14
        DataGridView_Reitstunden.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_Reitstunden.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_Reitstunden.Location = New System.Drawing.Point(3, 16)
        DataGridView_Reitstunden.Name = "DataGridView_Reitstunden"
        DataGridView_Reitstunden.ReadOnly = True
        DataGridView_Reitstunden.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Reitstunden.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        DataGridView_Reitstunden.RowHeadersVisible = False
        DataGridView_Reitstunden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView_Reitstunden.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_Reitstunden.Size = New System.Drawing.Size(1041, 201)
        DataGridView_Reitstunden.TabIndex = 0
        '
        'TabPage_Verleih
        '
        TabPage_Verleih.Controls.Add(GroupBox28)
        TabPage_Verleih.Location = New System.Drawing.Point(4, 22)
        TabPage_Verleih.Name = "TabPage_Verleih"
        TabPage_Verleih.Size = New System.Drawing.Size(1047, 220)
        TabPage_Verleih.TabIndex = 10
        TabPage_Verleih.Text = "Pferdeverleih"
        TabPage_Verleih.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        GroupBox28.Controls.Add(DataGridView_Verleih)
        GroupBox28.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox28.Location = New System.Drawing.Point(0, 0)
        GroupBox28.Name = "GroupBox28"
        GroupBox28.Size = New System.Drawing.Size(1047, 220)
        GroupBox28.TabIndex = 1
        GroupBox28.TabStop = False
        GroupBox28.Text = "Verleih Termine"
        '
        'DataGridView_Verleih
        '
        DataGridView_Verleih.AllowUserToAddRows = False
        DataGridView_Verleih.AllowUserToDeleteRows = False
        DataGridView_Verleih.AllowUserToResizeColumns = False
        DataGridView_Verleih.AllowUserToResizeRows = False
        DataGridView_Verleih.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Verleih.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_Verleih.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Verleih.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Verleih.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Verleih.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        DataGridView_Verleih.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_Verleih.DefaultCellStyle = DataGridViewCellStyle17
        DataGridView_Verleih.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_Verleih.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_Verleih.Location = New System.Drawing.Point(3, 16)
        DataGridView_Verleih.Name = "DataGridView_Verleih"
        DataGridView_Verleih.ReadOnly = True
        DataGridView_Verleih.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Verleih.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        DataGridView_Verleih.RowHeadersVisible = False
        DataGridView_Verleih.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView_Verleih.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_Verleih.Size = New System.Drawing.Size(1041, 201)
        DataGridView_Verleih.TabIndex = 0
        '
        'TabPage_Posten
        '
        TabPage_Posten.Controls.Add(CheckBox_nur_offene_Posten)
        TabPage_Posten.Controls.Add(Label_Saldo)
        TabPage_Posten.Controls.Add(Label_Gesamt)
        TabPage_Posten.Controls.Add(Comboox_Auswahl)
        TabPage_Posten.Controls.Add(GroupBox20)
        TabPage_Posten.Location = New System.Drawing.Point(4, 22)
        TabPage_Posten.Name = "TabPage_Posten"
        TabPage_Posten.Size = New System.Drawing.Size(1047, 220)
        TabPage_Posten.TabIndex = 12
        TabPage_Posten.Text = "Posten"
        TabPage_Posten.UseVisualStyleBackColor = True
        '
        'CheckBox_nur_offene_Posten
        '
        CheckBox_nur_offene_Posten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        CheckBox_nur_offene_Posten.AutoSize = True
        CheckBox_nur_offene_Posten.Location = New System.Drawing.Point(162, 192)
        CheckBox_nur_offene_Posten.Name = "CheckBox_nur_offene_Posten"
        CheckBox_nur_offene_Posten.Size = New System.Drawing.Size(156, 17)
        CheckBox_nur_offene_Posten.TabIndex = 116
        CheckBox_nur_offene_Posten.Text = "nur offene Posten anzeigen"
        CheckBox_nur_offene_Posten.UseVisualStyleBackColor = True
        '
        'Label_Saldo
        '
        Label_Saldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label_Saldo.AutoSize = True
        Label_Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Saldo.Location = New System.Drawing.Point(321, 193)
        Label_Saldo.Name = "Label_Saldo"
        Label_Saldo.Size = New System.Drawing.Size(94, 13)
        Label_Saldo.TabIndex = 115
        Label_Saldo.Text = "Posten gesamt:"
        '
        'Label_Gesamt
        '
        Label_Gesamt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label_Gesamt.AutoSize = True
        Label_Gesamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Gesamt.Location = New System.Drawing.Point(421, 193)
        Label_Gesamt.Name = "Label_Gesamt"
        Label_Gesamt.Size = New System.Drawing.Size(32, 13)
        Label_Gesamt.TabIndex = 114
        Label_Gesamt.Text = "0,00"
        Label_Gesamt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Comboox_Auswahl
        '
        Comboox_Auswahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Comboox_Auswahl.FormattingEnabled = True
        Comboox_Auswahl.Items.AddRange(New Object() {"Einnahmen und Ausgaben", "nur Einnahmen", "nur Ausgaben"})
        Comboox_Auswahl.Location = New System.Drawing.Point(5, 189)
        Comboox_Auswahl.Name = "Comboox_Auswahl"
        Comboox_Auswahl.Size = New System.Drawing.Size(151, 21)
        Comboox_Auswahl.TabIndex = 113
        '
        'GroupBox20
        '
        GroupBox20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        GroupBox20.Controls.Add(DataGridView_Postenliste)
        GroupBox20.Location = New System.Drawing.Point(3, 3)
        GroupBox20.Name = "GroupBox20"
        GroupBox20.Size = New System.Drawing.Size(1041, 180)
        GroupBox20.TabIndex = 112
        GroupBox20.TabStop = False
        GroupBox20.Text = "Posten"
        '
        'DataGridView_Postenliste
        '
        DataGridView_Postenliste.AllowUserToAddRows = False
        DataGridView_Postenliste.AllowUserToDeleteRows = False
        DataGridView_Postenliste.AllowUserToResizeColumns = False
        DataGridView_Postenliste.AllowUserToResizeRows = False
        DataGridView_Postenliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Postenliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_Postenliste.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Postenliste.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Postenliste.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Postenliste.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        DataGridView_Postenliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView_Postenliste.ContextMenuStrip = ContextMenuStrip_Posten
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_Postenliste.DefaultCellStyle = DataGridViewCellStyle20
        DataGridView_Postenliste.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_Postenliste.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_Postenliste.Location = New System.Drawing.Point(3, 16)
        DataGridView_Postenliste.Name = "DataGridView_Postenliste"
        DataGridView_Postenliste.ReadOnly = True
        DataGridView_Postenliste.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Postenliste.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        DataGridView_Postenliste.RowHeadersVisible = False
        DataGridView_Postenliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_Postenliste.Size = New System.Drawing.Size(1035, 161)
        DataGridView_Postenliste.TabIndex = 1
        '
        'TabPage_Medikation
        '
        TabPage_Medikation.Controls.Add(GroupBox1)
        TabPage_Medikation.Location = New System.Drawing.Point(4, 22)
        TabPage_Medikation.Name = "TabPage_Medikation"
        TabPage_Medikation.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Medikation.Size = New System.Drawing.Size(1047, 220)
        TabPage_Medikation.TabIndex = 3
        TabPage_Medikation.Text = "Medikationen"
        TabPage_Medikation.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(DataGrid_Bestandsbuch)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox1.Location = New System.Drawing.Point(3, 3)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(1041, 214)
        GroupBox1.TabIndex = 1
        GroupBox1.TabStop = False
        GroupBox1.Text = "Alle durgeführten Medikationen"
        '
        'DataGrid_Bestandsbuch
        '
        DataGrid_Bestandsbuch.AllowUserToAddRows = False
        DataGrid_Bestandsbuch.AllowUserToDeleteRows = False
        DataGrid_Bestandsbuch.AllowUserToResizeColumns = False
        DataGrid_Bestandsbuch.AllowUserToResizeRows = False
        DataGrid_Bestandsbuch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGrid_Bestandsbuch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGrid_Bestandsbuch.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGrid_Bestandsbuch.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGrid_Bestandsbuch.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGrid_Bestandsbuch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        DataGrid_Bestandsbuch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGrid_Bestandsbuch.DefaultCellStyle = DataGridViewCellStyle23
        DataGrid_Bestandsbuch.Dock = System.Windows.Forms.DockStyle.Fill
        DataGrid_Bestandsbuch.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGrid_Bestandsbuch.Location = New System.Drawing.Point(3, 16)
        DataGrid_Bestandsbuch.Name = "DataGrid_Bestandsbuch"
        DataGrid_Bestandsbuch.ReadOnly = True
        DataGrid_Bestandsbuch.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGrid_Bestandsbuch.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        DataGrid_Bestandsbuch.RowHeadersVisible = False
        DataGrid_Bestandsbuch.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGrid_Bestandsbuch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGrid_Bestandsbuch.Size = New System.Drawing.Size(1035, 195)
        DataGrid_Bestandsbuch.TabIndex = 0
        '
        'TabPage_Impfungen
        '
        TabPage_Impfungen.Controls.Add(GroupBox14)
        TabPage_Impfungen.Location = New System.Drawing.Point(4, 22)
        TabPage_Impfungen.Name = "TabPage_Impfungen"
        TabPage_Impfungen.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Impfungen.Size = New System.Drawing.Size(1047, 220)
        TabPage_Impfungen.TabIndex = 6
        TabPage_Impfungen.Text = "Impfungen"
        TabPage_Impfungen.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        GroupBox14.Controls.Add(DataGridView_Impfungen)
        GroupBox14.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox14.Location = New System.Drawing.Point(3, 3)
        GroupBox14.Name = "GroupBox14"
        GroupBox14.Size = New System.Drawing.Size(1041, 214)
        GroupBox14.TabIndex = 1
        GroupBox14.TabStop = False
        GroupBox14.Text = "Alle durchgeführten Impfungen"
        '
        'DataGridView_Impfungen
        '
        DataGridView_Impfungen.AllowUserToAddRows = False
        DataGridView_Impfungen.AllowUserToDeleteRows = False
        DataGridView_Impfungen.AllowUserToResizeColumns = False
        DataGridView_Impfungen.AllowUserToResizeRows = False
        DataGridView_Impfungen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Impfungen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_Impfungen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Impfungen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Impfungen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Impfungen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        DataGridView_Impfungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_Impfungen.DefaultCellStyle = DataGridViewCellStyle26
        DataGridView_Impfungen.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_Impfungen.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_Impfungen.Location = New System.Drawing.Point(3, 16)
        DataGridView_Impfungen.Name = "DataGridView_Impfungen"
        DataGridView_Impfungen.ReadOnly = True
        DataGridView_Impfungen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Impfungen.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        DataGridView_Impfungen.RowHeadersVisible = False
        DataGridView_Impfungen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView_Impfungen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_Impfungen.Size = New System.Drawing.Size(1035, 195)
        DataGridView_Impfungen.TabIndex = 0
        '
        'TabPage_Schmied
        '
        TabPage_Schmied.Controls.Add(GroupBox15)
        TabPage_Schmied.Location = New System.Drawing.Point(4, 22)
        TabPage_Schmied.Name = "TabPage_Schmied"
        TabPage_Schmied.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Schmied.Size = New System.Drawing.Size(1047, 220)
        TabPage_Schmied.TabIndex = 7
        TabPage_Schmied.Text = "Schmied"
        TabPage_Schmied.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        GroupBox15.Controls.Add(DataGridView_Schmied)
        GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox15.Location = New System.Drawing.Point(3, 3)
        GroupBox15.Name = "GroupBox15"
        GroupBox15.Size = New System.Drawing.Size(1041, 214)
        GroupBox15.TabIndex = 1
        GroupBox15.TabStop = False
        GroupBox15.Text = "Alle vergangenen Schmiedtermine"
        '
        'DataGridView_Schmied
        '
        DataGridView_Schmied.AllowUserToAddRows = False
        DataGridView_Schmied.AllowUserToDeleteRows = False
        DataGridView_Schmied.AllowUserToResizeColumns = False
        DataGridView_Schmied.AllowUserToResizeRows = False
        DataGridView_Schmied.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Schmied.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_Schmied.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Schmied.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Schmied.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Schmied.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        DataGridView_Schmied.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_Schmied.DefaultCellStyle = DataGridViewCellStyle29
        DataGridView_Schmied.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_Schmied.GridColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridView_Schmied.Location = New System.Drawing.Point(3, 16)
        DataGridView_Schmied.Name = "DataGridView_Schmied"
        DataGridView_Schmied.ReadOnly = True
        DataGridView_Schmied.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_Schmied.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        DataGridView_Schmied.RowHeadersVisible = False
        DataGridView_Schmied.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        DataGridView_Schmied.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_Schmied.Size = New System.Drawing.Size(1035, 195)
        DataGridView_Schmied.TabIndex = 0
        '
        'TabPage_Wurmkuren
        '
        TabPage_Wurmkuren.Controls.Add(GroupBox16)
        TabPage_Wurmkuren.Location = New System.Drawing.Point(4, 22)
        TabPage_Wurmkuren.Name = "TabPage_Wurmkuren"
        TabPage_Wurmkuren.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Wurmkuren.Size = New System.Drawing.Size(1047, 220)
        TabPage_Wurmkuren.TabIndex = 8
        TabPage_Wurmkuren.Text = "Wurmkuren"
        TabPage_Wurmkuren.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        GroupBox16.Controls.Add(DataGridView_Wurmkuren)
        GroupBox16.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox16.Location = New System.Drawing.Point(3, 3)
        GroupBox16.Name = "GroupBox16"
        GroupBox16.Size = New System.Drawing.Size(1041, 214)
        GroupBox16.TabIndex = 1
        GroupBox16.TabStop = False
        GroupBox16.Text = "Alle vergangenen Wurmkuren"
        '
        'DataGridView_Wurmkuren
        '
        DataGridView_Wurmkuren.AllowUserToAddRows = False
        DataGridView_Wurmkuren.AllowUserToDeleteRows = False
        DataGridView_Wurmkuren.AllowUserToResizeColumns = False
        DataGridView_Wurmkuren.AllowUserToResizeRows = False
        DataGridView_Wurmkuren.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridView_Wurmkuren.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridView_Wurmkuren.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridView_Wurmkuren.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_Wurmkuren.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
    End Sub

End Class
