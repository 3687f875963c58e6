Imports WeifenLuo.WinFormsUI.Docking

Partial Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pferde))
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Wurmkuren.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridView_Wurmkuren.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Wurmkuren.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridView_Wurmkuren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Wurmkuren.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Wurmkuren.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Wurmkuren.Name = "DataGridView_Wurmkuren"
        Me.DataGridView_Wurmkuren.ReadOnly = True
        Me.DataGridView_Wurmkuren.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Wurmkuren.RowHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridView_Wurmkuren.RowHeadersVisible = False
        Me.DataGridView_Wurmkuren.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Wurmkuren.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Wurmkuren.Size = New System.Drawing.Size(1035, 195)
        Me.DataGridView_Wurmkuren.TabIndex = 0
        '
        'TabPage_Notizen
        '
        Me.TabPage_Notizen.Controls.Add(Me.SplitContainer12)
        Me.TabPage_Notizen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Notizen.Name = "TabPage_Notizen"
        Me.TabPage_Notizen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Notizen.Size = New System.Drawing.Size(1047, 220)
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
        Me.SplitContainer12.Size = New System.Drawing.Size(1041, 214)
        Me.SplitContainer12.SplitterDistance = 399
        Me.SplitContainer12.TabIndex = 56
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1041, 214)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Notizen"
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
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.ContextMenuStrip = Me.ContextMenuStrip_Memo
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView3.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(1035, 195)
        Me.DataGridView3.TabIndex = 4
        '
        'ContextMenuStrip_Memo
        '
        Me.ContextMenuStrip_Memo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LöschenToolStripMenuItem1})
        Me.ContextMenuStrip_Memo.Name = "ContextMenuStrip_Memo"
        Me.ContextMenuStrip_Memo.Size = New System.Drawing.Size(119, 26)
        '
        'LöschenToolStripMenuItem1
        '
        Me.LöschenToolStripMenuItem1.Name = "LöschenToolStripMenuItem1"
        Me.LöschenToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.LöschenToolStripMenuItem1.Text = "Löschen"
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
        Me.Label10.Location = New System.Drawing.Point(3, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Datum:"
        '
        'DateTimeMemo
        '
        Me.DateTimeMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimeMemo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeMemo.Location = New System.Drawing.Point(50, 41)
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
        Me.RichTextMemo.Size = New System.Drawing.Size(84, 18)
        Me.RichTextMemo.TabIndex = 2
        Me.RichTextMemo.Text = ""
        '
        'ButtMemoSpeichern
        '
        Me.ButtMemoSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtMemoSpeichern.Location = New System.Drawing.Point(6, 70)
        Me.ButtMemoSpeichern.Name = "ButtMemoSpeichern"
        Me.ButtMemoSpeichern.Size = New System.Drawing.Size(75, 23)
        Me.ButtMemoSpeichern.TabIndex = 1
        Me.ButtMemoSpeichern.Text = "Speichern"
        Me.ButtMemoSpeichern.UseVisualStyleBackColor = True
        '
        'ButtMemoAbbrechen
        '
        Me.ButtMemoAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtMemoAbbrechen.Location = New System.Drawing.Point(86, 70)
        Me.ButtMemoAbbrechen.Name = "ButtMemoAbbrechen"
        Me.ButtMemoAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.ButtMemoAbbrechen.TabIndex = 0
        Me.ButtMemoAbbrechen.Text = "Abbrechen"
        Me.ButtMemoAbbrechen.UseVisualStyleBackColor = True
        '
        'ToolStrip_Kontakte
        '
        Me.ToolStrip_Kontakte.AutoSize = False
        Me.ToolStrip_Kontakte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_zurListe, Me.ToolStripSeparator3, Me.ToolStripButton_Ändern, Me.ToolStripSeparator9, Me.ToolStripButton_Löschen, Me.ToolStripSeparator4, Me.ToolStripButton_Memo_neu, Me.ToolStripSeparator7, Me.ToolStripButton_neu_Termin, Me.ToolStripSeparator5, Me.ToolStripButton_NeuerPosten, Me.ToolStripSeparator8, Me.ToolStripButton_Rechnung, Me.ToolStripSeparator10, Me.ToolStripButton_Wiedervorlage, Me.ToolStripSeparator1, Me.ToolStripButton_Aktualisieren, Me.ToolStripSeparator6, Me.ToolStripDropDownButton_Drucken, Me.ToolStripSeparator11, Me.ToolStripDropDownButton_Textvorlagen, Me.ToolStripSeparator2, Me.ToolStripDropDownButton_Erweitert})
        Me.ToolStrip_Kontakte.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Kontakte.Name = "ToolStrip_Kontakte"
        Me.ToolStrip_Kontakte.Size = New System.Drawing.Size(1074, 35)
        Me.ToolStrip_Kontakte.Stretch = True
        Me.ToolStrip_Kontakte.TabIndex = 53
        Me.ToolStrip_Kontakte.Text = "ToolStrip1"
        '
        'ToolStripButton_zurListe
        '
        Me.ToolStripButton_zurListe.Image = CType(resources.GetObject("ToolStripButton_zurListe.Image"), System.Drawing.Image)
        Me.ToolStripButton_zurListe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_zurListe.Name = "ToolStripButton_zurListe"
        Me.ToolStripButton_zurListe.Size = New System.Drawing.Size(141, 32)
        Me.ToolStripButton_zurListe.Text = "Zurück zur Pferdeliste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Ändern
        '
        Me.ToolStripButton_Ändern.AutoSize = False
        Me.ToolStripButton_Ändern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Ändern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Ändern.Name = "ToolStripButton_Ändern"
        Me.ToolStripButton_Ändern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Ändern.Text = "Speichern"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.AutoSize = False
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.bullet_cross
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_neu_Termin
        '
        Me.ToolStripButton_neu_Termin.AutoSize = False
        Me.ToolStripButton_neu_Termin.Image = My.Resources.Resources.date_add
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
        'ToolStripButton_NeuerPosten
        '
        Me.ToolStripButton_NeuerPosten.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_NeuerPosten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_NeuerPosten.Name = "ToolStripButton_NeuerPosten"
        Me.ToolStripButton_NeuerPosten.Size = New System.Drawing.Size(98, 32)
        Me.ToolStripButton_NeuerPosten.Text = "Neuer Posten"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Rechnung
        '
        Me.ToolStripButton_Rechnung.Image = My.Resources.Resources.page
        Me.ToolStripButton_Rechnung.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Rechnung.Name = "ToolStripButton_Rechnung"
        Me.ToolStripButton_Rechnung.Size = New System.Drawing.Size(145, 32)
        Me.ToolStripButton_Rechnung.Text = "Alle Posten berechnen"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Wiedervorlage
        '
        Me.ToolStripButton_Wiedervorlage.AutoSize = False
        Me.ToolStripButton_Wiedervorlage.Image = My.Resources.Resources.flag_red
        Me.ToolStripButton_Wiedervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Wiedervorlage.Name = "ToolStripButton_Wiedervorlage"
        Me.ToolStripButton_Wiedervorlage.Size = New System.Drawing.Size(103, 32)
        Me.ToolStripButton_Wiedervorlage.Text = "Wiedervorlage"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Aktualisieren
        '
        Me.ToolStripButton_Aktualisieren.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Aktualisieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Aktualisieren.Name = "ToolStripButton_Aktualisieren"
        Me.ToolStripButton_Aktualisieren.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton_Aktualisieren.Text = "Aktualisieren"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripDropDownButton_Drucken
        '
        Me.ToolStripDropDownButton_Drucken.AutoSize = False
        Me.ToolStripDropDownButton_Drucken.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PferdekarteToolStripMenuItem, Me.BerittagebuchToolStripMenuItem, Me.BoxenschildToolStripMenuItem, Me.AlleTrächtigenStutenToolStripMenuItem, Me.MedikationenToolStripMenuItem, Me.DecklisteToolStripMenuItem, Me.EinstellervertragToolStripMenuItem})
        Me.ToolStripDropDownButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Drucken.Name = "ToolStripDropDownButton_Drucken"
        Me.ToolStripDropDownButton_Drucken.Size = New System.Drawing.Size(80, 32)
        Me.ToolStripDropDownButton_Drucken.Text = "Drucken"
        '
        'PferdekarteToolStripMenuItem
        '
        Me.PferdekarteToolStripMenuItem.Name = "PferdekarteToolStripMenuItem"
        Me.PferdekarteToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PferdekarteToolStripMenuItem.Text = "Pferdekarte"
        '
        'BerittagebuchToolStripMenuItem
        '
        Me.BerittagebuchToolStripMenuItem.Name = "BerittagebuchToolStripMenuItem"
        Me.BerittagebuchToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BerittagebuchToolStripMenuItem.Text = "Ausbildung und Training "
        '
        'BoxenschildToolStripMenuItem
        '
        Me.BoxenschildToolStripMenuItem.Name = "BoxenschildToolStripMenuItem"
        Me.BoxenschildToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BoxenschildToolStripMenuItem.Text = "Boxenschild"
        '
        'AlleTrächtigenStutenToolStripMenuItem
        '
        Me.AlleTrächtigenStutenToolStripMenuItem.Name = "AlleTrächtigenStutenToolStripMenuItem"
        Me.AlleTrächtigenStutenToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AlleTrächtigenStutenToolStripMenuItem.Text = "Alle trächtigen Stuten"
        '
        'MedikationenToolStripMenuItem
        '
        Me.MedikationenToolStripMenuItem.Name = "MedikationenToolStripMenuItem"
        Me.MedikationenToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.MedikationenToolStripMenuItem.Text = "Medikationen"
        '
        'DecklisteToolStripMenuItem
        '
        Me.DecklisteToolStripMenuItem.Name = "DecklisteToolStripMenuItem"
        Me.DecklisteToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DecklisteToolStripMenuItem.Text = "Deckliste"
        '
        'EinstellervertragToolStripMenuItem
        '
        Me.EinstellervertragToolStripMenuItem.Name = "EinstellervertragToolStripMenuItem"
        Me.EinstellervertragToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.EinstellervertragToolStripMenuItem.Text = "Einstellervertrag"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 6)
        '
        'ToolStripDropDownButton_Textvorlagen
        '
        Me.ToolStripDropDownButton_Textvorlagen.Image = My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Textvorlagen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Textvorlagen.Name = "ToolStripDropDownButton_Textvorlagen"
        Me.ToolStripDropDownButton_Textvorlagen.Size = New System.Drawing.Size(103, 20)
        Me.ToolStripDropDownButton_Textvorlagen.Text = "Textvorlagen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripDropDownButton_Erweitert
        '
        Me.ToolStripDropDownButton_Erweitert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton_Erweitert.Image = CType(resources.GetObject("ToolStripDropDownButton_Erweitert.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton_Erweitert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Erweitert.Name = "ToolStripDropDownButton_Erweitert"
        Me.ToolStripDropDownButton_Erweitert.Size = New System.Drawing.Size(66, 19)
        Me.ToolStripDropDownButton_Erweitert.Text = "Erweitert"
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
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_vor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DateTimePicker_Von)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_zurück)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Bestand_Aktualisieren)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DateTimePicker_Bis)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ComboBox_Kurzwahl)
        Me.SplitContainer1.Size = New System.Drawing.Size(1074, 596)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 54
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
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle52.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle52.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle52
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridView6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView6.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView6.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle54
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
        'ReportDocument_Beritttagebuch
        '
        Me.ReportDocument_Beritttagebuch.Body = Nothing
        Me.ReportDocument_Beritttagebuch.DocumentName = "Beritttagebuch"
        Me.ReportDocument_Beritttagebuch.PageFooter = Nothing
        Me.ReportDocument_Beritttagebuch.PageHeader = Nothing
        '
        'ReportDocument_Quittung
        '
        Me.ReportDocument_Quittung.Body = Nothing
        Me.ReportDocument_Quittung.DocumentName = "Quittung"
        Me.ReportDocument_Quittung.PageFooter = Nothing
        Me.ReportDocument_Quittung.PageHeader = Nothing
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1800
        '
        'ReportDocument_Vertrag
        '
        Me.ReportDocument_Vertrag.Body = Nothing
        Me.ReportDocument_Vertrag.DocumentName = "Dokument"
        Me.ReportDocument_Vertrag.PageFooter = Nothing
        Me.ReportDocument_Vertrag.PageHeader = Nothing
        '
        'Pferde
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1074, 631)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip_Kontakte)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Pferde"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = "Pferdeverwaltung"
        Me.Text = "Pferdekarte"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuKontakt_Kat.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Allgemein.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox_Ausb_Train.ResumeLayout(False)
        Me.GroupBox_Ausb_Train.PerformLayout()
        Me.ContextMenuStripTools.ResumeLayout(False)
        Me.TabPage_Stammbaum.ResumeLayout(False)
        Me.TabPage_Stammbaum.PerformLayout()
        Me.TabPage_Zuchtdaten_Stuten.ResumeLayout(False)
        Me.TabPage_Zuchtdaten_Stuten.PerformLayout()
        Me.GroupBox_nächste_Rosse.ResumeLayout(False)
        Me.GroupBox_nächste_Rosse.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage_Nachkommen.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView_Nachkommen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Besamungen.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView_Besamungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Rosse.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.DataGridView_Rosse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Abfohlen.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.DataGridView_Abfohlen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Trächtig.ResumeLayout(False)
        Me.GroupBox_Trächtig.PerformLayout()
        Me.TabPage_Zuchtdaten_Hengst.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage_Deckliste.ResumeLayout(False)
        Me.TabPage_Deckliste.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.DataGridView_Deckliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Hengstnachkommen.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.DataGridView_Hengstnachkommen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Futterplan.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.TabPage_Bemerkungen.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.ContextMenuStrip_Posten.ResumeLayout(False)
        Me.TabPage_Termine.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_TA.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        CType(Me.DataGridView_TA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Dokumente.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Beritttagebuch.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.DataGridView_Beritt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Reitstunden.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.DataGridView_Reitstunden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Verleih.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        CType(Me.DataGridView_Verleih, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Posten.ResumeLayout(False)
        Me.TabPage_Posten.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridView_Postenliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Medikation.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid_Bestandsbuch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Impfungen.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.DataGridView_Impfungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Schmied.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.DataGridView_Schmied, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Wurmkuren.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        CType(Me.DataGridView_Wurmkuren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Notizen.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        Me.SplitContainer12.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Memo.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip_Kontakte.ResumeLayout(False)
        Me.ToolStrip_Kontakte.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
