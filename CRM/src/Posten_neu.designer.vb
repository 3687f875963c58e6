Partial Class Posten_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ComboBox_Kontakt = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_VK_brutto = New System.Windows.Forms.TextBox()
        Me.DateTimePicker_Buchung = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Betrag = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_MwSt = New System.Windows.Forms.ComboBox()
        Me.GroupBox_Auto_Posten = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Widerruf = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Auto_Ende = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Monat = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Tag = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_Fälligkeit = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckBox_Auto_Posten = New System.Windows.Forms.CheckBox()
        Me.ToolStrip_Posten = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Ändern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Buchen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Abbrechen = New System.Windows.Forms.ToolStripButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox_Buchungsart = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox_Mandant = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Berechnung = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_VK_Netto = New System.Windows.Forms.TextBox()
        Me.RadioButtonBrutto = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNetto = New System.Windows.Forms.RadioButton()
        Me.TextBox_Kostenstelle = New System.Windows.Forms.TextBox()
        Me.Label_KS = New System.Windows.Forms.Label()
        Me.TextBox_Rabatt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_SK = New System.Windows.Forms.TextBox()
        Me.ComboBox_Pferd = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ME = New System.Windows.Forms.ComboBox()
        Me.TextBox_verfuegbarer_Lagerbestand = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RichTextBox_Postentext = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Zahlart = New System.Windows.Forms.ComboBox()
        Me.Button_Artikel_wählen = New System.Windows.Forms.Button()
        Me.NumericUpDown_Menge = New System.Windows.Forms.NumericUpDown()
        Me.Label_Menge = New System.Windows.Forms.Label()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Auto_Posten.SuspendLayout()
        CType(Me.NumericUpDown_Monat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Tag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_Posten.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_Menge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        'ComboBox_Kontakt
        '
        Me.ComboBox_Kontakt.FormattingEnabled = True
        Me.ComboBox_Kontakt.Location = New System.Drawing.Point(98, 176)
        Me.ComboBox_Kontakt.Name = "ComboBox_Kontakt"
        Me.ComboBox_Kontakt.Size = New System.Drawing.Size(159, 21)
        Me.ComboBox_Kontakt.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 179)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Zuweisung an:"
        '
        'TextBox_VK_brutto
        '
        Me.TextBox_VK_brutto.Location = New System.Drawing.Point(134, 147)
        Me.TextBox_VK_brutto.Name = "TextBox_VK_brutto"
        Me.TextBox_VK_brutto.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_VK_brutto.TabIndex = 1
        Me.TextBox_VK_brutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DateTimePicker_Buchung
        '
        Me.DateTimePicker_Buchung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Buchung.Location = New System.Drawing.Point(98, 231)
        Me.DateTimePicker_Buchung.Name = "DateTimePicker_Buchung"
        Me.DateTimePicker_Buchung.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Buchung.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "Buchungstext:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Buchungsdatum:"
        '
        'Label_Betrag
        '
        Me.Label_Betrag.Location = New System.Drawing.Point(4, 150)
        Me.Label_Betrag.Name = "Label_Betrag"
        Me.Label_Betrag.Size = New System.Drawing.Size(104, 26)
        Me.Label_Betrag.TabIndex = 88
        Me.Label_Betrag.Text = "Einzelpreis (brutto):"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(216, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "MwSt:"
        '
        'ComboBox_MwSt
        '
        Me.ComboBox_MwSt.FormatString = "N2"
        Me.ComboBox_MwSt.FormattingEnabled = True
        Me.ComboBox_MwSt.Location = New System.Drawing.Point(255, 121)
        Me.ComboBox_MwSt.Name = "ComboBox_MwSt"
        Me.ComboBox_MwSt.Size = New System.Drawing.Size(53, 21)
        Me.ComboBox_MwSt.TabIndex = 2
        '
        'GroupBox_Auto_Posten
        '
        Me.GroupBox_Auto_Posten.Controls.Add(Me.CheckBox_Widerruf)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.Label10)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.Label9)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.DateTimePicker_Auto_Ende)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.Label8)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.NumericUpDown_Monat)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.NumericUpDown_Tag)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.ComboBox_Fälligkeit)
        Me.GroupBox_Auto_Posten.Controls.Add(Me.Label7)
        Me.GroupBox_Auto_Posten.Enabled = False
        Me.GroupBox_Auto_Posten.Location = New System.Drawing.Point(12, 292)
        Me.GroupBox_Auto_Posten.Name = "GroupBox_Auto_Posten"
        Me.GroupBox_Auto_Posten.Size = New System.Drawing.Size(404, 82)
        Me.GroupBox_Auto_Posten.TabIndex = 91
        Me.GroupBox_Auto_Posten.TabStop = False
        '
        'CheckBox_Widerruf
        '
        Me.CheckBox_Widerruf.AutoSize = True
        Me.CheckBox_Widerruf.Location = New System.Drawing.Point(181, 53)
        Me.CheckBox_Widerruf.Name = "CheckBox_Widerruf"
        Me.CheckBox_Widerruf.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox_Widerruf.TabIndex = 11
        Me.CheckBox_Widerruf.Text = "bis auf Widerruf "
        Me.CheckBox_Widerruf.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(224, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Tag = ""
        Me.Label10.Text = "Monat:"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(145, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Tag:"
        '
        'DateTimePicker_Auto_Ende
        '
        Me.DateTimePicker_Auto_Ende.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Auto_Ende.Location = New System.Drawing.Point(65, 51)
        Me.DateTimePicker_Auto_Ende.Name = "DateTimePicker_Auto_Ende"
        Me.DateTimePicker_Auto_Ende.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker_Auto_Ende.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Endet am:"
        '
        'NumericUpDown_Monat
        '
        Me.NumericUpDown_Monat.Enabled = False
        Me.NumericUpDown_Monat.Location = New System.Drawing.Point(271, 21)
        Me.NumericUpDown_Monat.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown_Monat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Monat.Name = "NumericUpDown_Monat"
        Me.NumericUpDown_Monat.Size = New System.Drawing.Size(41, 20)
        Me.NumericUpDown_Monat.TabIndex = 9
        Me.NumericUpDown_Monat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Monat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Monat.Visible = False
        '
        'NumericUpDown_Tag
        '
        Me.NumericUpDown_Tag.Location = New System.Drawing.Point(180, 21)
        Me.NumericUpDown_Tag.Maximum = New Decimal(New Integer() {28, 0, 0, 0})
        Me.NumericUpDown_Tag.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Tag.Name = "NumericUpDown_Tag"
        Me.NumericUpDown_Tag.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown_Tag.TabIndex = 8
        Me.NumericUpDown_Tag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Tag.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboBox_Fälligkeit
        '
        Me.ComboBox_Fälligkeit.FormattingEnabled = True
        Me.ComboBox_Fälligkeit.Items.AddRange(New Object() {"monatlich", "jahrlich", "täglich"})
        Me.ComboBox_Fälligkeit.Location = New System.Drawing.Point(65, 21)
        Me.ComboBox_Fälligkeit.Name = "ComboBox_Fälligkeit"
        Me.ComboBox_Fälligkeit.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox_Fälligkeit.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Fälligkeit:"
        '
        'CheckBox_Auto_Posten
        '
        Me.CheckBox_Auto_Posten.AutoSize = True
        Me.CheckBox_Auto_Posten.Location = New System.Drawing.Point(21, 292)
        Me.CheckBox_Auto_Posten.Name = "CheckBox_Auto_Posten"
        Me.CheckBox_Auto_Posten.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox_Auto_Posten.TabIndex = 6
        Me.CheckBox_Auto_Posten.Text = "Automatische Postenbuchung"
        Me.CheckBox_Auto_Posten.UseVisualStyleBackColor = True
        '
        'ToolStrip_Posten
        '
        Me.ToolStrip_Posten.AutoSize = False
        Me.ToolStrip_Posten.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Posten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Ändern, Me.ToolStripSeparator1, Me.ToolStripButton_Buchen, Me.ToolStripSeparator2, Me.ToolStripButton_Abbrechen})
        Me.ToolStrip_Posten.Location = New System.Drawing.Point(9, 377)
        Me.ToolStrip_Posten.Name = "ToolStrip_Posten"
        Me.ToolStrip_Posten.Size = New System.Drawing.Size(407, 35)
        Me.ToolStrip_Posten.Stretch = True
        Me.ToolStrip_Posten.TabIndex = 94
        Me.ToolStrip_Posten.Text = "ToolStrip1"
        '
        'ToolStripButton_Ändern
        '
        Me.ToolStripButton_Ändern.AutoSize = False
        Me.ToolStripButton_Ändern.Image = My.Resources.Resources.tick
        Me.ToolStripButton_Ändern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Ändern.Name = "ToolStripButton_Ändern"
        Me.ToolStripButton_Ändern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Ändern.Text = "Speichern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Buchen
        '
        Me.ToolStripButton_Buchen.AutoSize = False
        Me.ToolStripButton_Buchen.Image = My.Resources.Resources.tick
        Me.ToolStripButton_Buchen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Buchen.Name = "ToolStripButton_Buchen"
        Me.ToolStripButton_Buchen.Size = New System.Drawing.Size(67, 32)
        Me.ToolStripButton_Buchen.Text = "Buchen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Abbrechen
        '
        Me.ToolStripButton_Abbrechen.AutoSize = False
        Me.ToolStripButton_Abbrechen.Image = My.Resources.Resources.cross
        Me.ToolStripButton_Abbrechen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Abbrechen.Name = "ToolStripButton_Abbrechen"
        Me.ToolStripButton_Abbrechen.Size = New System.Drawing.Size(85, 20)
        Me.ToolStripButton_Abbrechen.Text = "Abbrechen"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 260)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 92
        Me.Label11.Text = "Buchung:"
        '
        'ComboBox_Buchungsart
        '
        Me.ComboBox_Buchungsart.FormattingEnabled = True
        Me.ComboBox_Buchungsart.Items.AddRange(New Object() {"Einnahme", "Ausgabe"})
        Me.ComboBox_Buchungsart.Location = New System.Drawing.Point(98, 257)
        Me.ComboBox_Buchungsart.Name = "ComboBox_Buchungsart"
        Me.ComboBox_Buchungsart.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox_Buchungsart.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBox_Mandant)
        Me.Panel1.Controls.Add(Me.CheckBox_Berechnung)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBox_VK_Netto)
        Me.Panel1.Controls.Add(Me.RadioButtonBrutto)
        Me.Panel1.Controls.Add(Me.RadioButtonNetto)
        Me.Panel1.Controls.Add(Me.TextBox_Kostenstelle)
        Me.Panel1.Controls.Add(Me.Label_KS)
        Me.Panel1.Controls.Add(Me.TextBox_Rabatt)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.CheckBox_Auto_Posten)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.TextBox_SK)
        Me.Panel1.Controls.Add(Me.ComboBox_Pferd)
        Me.Panel1.Controls.Add(Me.ToolStrip_Posten)
        Me.Panel1.Controls.Add(Me.ComboBox_ME)
        Me.Panel1.Controls.Add(Me.TextBox_verfuegbarer_Lagerbestand)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.RichTextBox_Postentext)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ComboBox_Zahlart)
        Me.Panel1.Controls.Add(Me.Button_Artikel_wählen)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Menge)
        Me.Panel1.Controls.Add(Me.Label_Menge)
        Me.Panel1.Controls.Add(Me.GroupBox_Auto_Posten)
        Me.Panel1.Controls.Add(Me.ComboBox_Buchungsart)
        Me.Panel1.Controls.Add(Me.ComboBox_Kontakt)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ComboBox_MwSt)
        Me.Panel1.Controls.Add(Me.DateTimePicker_Buchung)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label_Betrag)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBox_VK_brutto)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 418)
        Me.Panel1.TabIndex = 94
        '
        'ComboBox_Mandant
        '
        Me.ComboBox_Mandant.FormattingEnabled = True
        Me.ComboBox_Mandant.Location = New System.Drawing.Point(244, 257)
        Me.ComboBox_Mandant.Name = "ComboBox_Mandant"
        Me.ComboBox_Mandant.Size = New System.Drawing.Size(172, 21)
        Me.ComboBox_Mandant.TabIndex = 117
        '
        'CheckBox_Berechnung
        '
        Me.CheckBox_Berechnung.AutoSize = True
        Me.CheckBox_Berechnung.Location = New System.Drawing.Point(281, 150)
        Me.CheckBox_Berechnung.Name = "CheckBox_Berechnung"
        Me.CheckBox_Berechnung.Size = New System.Drawing.Size(135, 17)
        Me.CheckBox_Berechnung.TabIndex = 116
        Me.CheckBox_Berechnung.Text = "Berechnung aussetzen"
        Me.CheckBox_Berechnung.UseVisualStyleBackColor = True
        Me.CheckBox_Berechnung.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 26)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Einzelpreis (netto):"
        '
        'TextBox_VK_Netto
        '
        Me.TextBox_VK_Netto.Location = New System.Drawing.Point(134, 121)
        Me.TextBox_VK_Netto.Name = "TextBox_VK_Netto"
        Me.TextBox_VK_Netto.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_VK_Netto.TabIndex = 114
        Me.TextBox_VK_Netto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButtonBrutto
        '
        Me.RadioButtonBrutto.AutoSize = True
        Me.RadioButtonBrutto.Checked = True
        Me.RadioButtonBrutto.Location = New System.Drawing.Point(115, 150)
        Me.RadioButtonBrutto.Name = "RadioButtonBrutto"
        Me.RadioButtonBrutto.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonBrutto.TabIndex = 113
        Me.RadioButtonBrutto.TabStop = True
        Me.RadioButtonBrutto.UseVisualStyleBackColor = True
        '
        'RadioButtonNetto
        '
        Me.RadioButtonNetto.AutoSize = True
        Me.RadioButtonNetto.Location = New System.Drawing.Point(115, 124)
        Me.RadioButtonNetto.Name = "RadioButtonNetto"
        Me.RadioButtonNetto.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonNetto.TabIndex = 112
        Me.RadioButtonNetto.UseVisualStyleBackColor = True
        '
        'TextBox_Kostenstelle
        '
        Me.TextBox_Kostenstelle.Location = New System.Drawing.Point(312, 234)
        Me.TextBox_Kostenstelle.Name = "TextBox_Kostenstelle"
        Me.TextBox_Kostenstelle.Size = New System.Drawing.Size(104, 20)
        Me.TextBox_Kostenstelle.TabIndex = 110
        '
        'Label_KS
        '
        Me.Label_KS.AutoSize = True
        Me.Label_KS.Location = New System.Drawing.Point(242, 237)
        Me.Label_KS.Name = "Label_KS"
        Me.Label_KS.Size = New System.Drawing.Size(64, 13)
        Me.Label_KS.TabIndex = 109
        Me.Label_KS.Text = "Kostenstelle"
        '
        'TextBox_Rabatt
        '
        Me.TextBox_Rabatt.Location = New System.Drawing.Point(363, 120)
        Me.TextBox_Rabatt.Name = "TextBox_Rabatt"
        Me.TextBox_Rabatt.Size = New System.Drawing.Size(53, 20)
        Me.TextBox_Rabatt.TabIndex = 108
        Me.TextBox_Rabatt.Text = "0"
        Me.TextBox_Rabatt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(318, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 107
        Me.Label15.Text = "Rabatt:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 204)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 106
        Me.Label14.Text = "Pferd:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(282, 207)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "SK:"
        '
        'TextBox_SK
        '
        Me.TextBox_SK.Location = New System.Drawing.Point(312, 204)
        Me.TextBox_SK.Name = "TextBox_SK"
        Me.TextBox_SK.Size = New System.Drawing.Size(104, 20)
        Me.TextBox_SK.TabIndex = 104
        Me.TextBox_SK.Text = "0"
        Me.TextBox_SK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox_Pferd
        '
        Me.ComboBox_Pferd.FormattingEnabled = True
        Me.ComboBox_Pferd.Location = New System.Drawing.Point(98, 203)
        Me.ComboBox_Pferd.Name = "ComboBox_Pferd"
        Me.ComboBox_Pferd.Size = New System.Drawing.Size(159, 21)
        Me.ComboBox_Pferd.TabIndex = 11
        '
        'ComboBox_ME
        '
        Me.ComboBox_ME.FormattingEnabled = True
        Me.ComboBox_ME.Items.AddRange(New Object() {"", "Stück", "Stunde(n)", "Monat", "Flasche(n)", "ml", "Liter", "Meter"})
        Me.ComboBox_ME.Location = New System.Drawing.Point(208, 92)
        Me.ComboBox_ME.Name = "ComboBox_ME"
        Me.ComboBox_ME.Size = New System.Drawing.Size(98, 21)
        Me.ComboBox_ME.TabIndex = 103
        '
        'TextBox_verfuegbarer_Lagerbestand
        '
        Me.TextBox_verfuegbarer_Lagerbestand.Enabled = False
        Me.TextBox_verfuegbarer_Lagerbestand.Location = New System.Drawing.Point(363, 94)
        Me.TextBox_verfuegbarer_Lagerbestand.Name = "TextBox_verfuegbarer_Lagerbestand"
        Me.TextBox_verfuegbarer_Lagerbestand.Size = New System.Drawing.Size(53, 20)
        Me.TextBox_verfuegbarer_Lagerbestand.TabIndex = 102
        Me.TextBox_verfuegbarer_Lagerbestand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(309, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "Verfügbar:"
        '
        'RichTextBox_Postentext
        '
        Me.RichTextBox_Postentext.Location = New System.Drawing.Point(98, 12)
        Me.RichTextBox_Postentext.Name = "RichTextBox_Postentext"
        Me.RichTextBox_Postentext.Size = New System.Drawing.Size(318, 74)
        Me.RichTextBox_Postentext.TabIndex = 100
        Me.RichTextBox_Postentext.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(263, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Zahlart:"
        '
        'ComboBox_Zahlart
        '
        Me.ComboBox_Zahlart.FormattingEnabled = True
        Me.ComboBox_Zahlart.Location = New System.Drawing.Point(312, 176)
        Me.ComboBox_Zahlart.Name = "ComboBox_Zahlart"
        Me.ComboBox_Zahlart.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox_Zahlart.TabIndex = 98
        '
        'Button_Artikel_wählen
        '
        Me.Button_Artikel_wählen.Location = New System.Drawing.Point(7, 36)
        Me.Button_Artikel_wählen.Name = "Button_Artikel_wählen"
        Me.Button_Artikel_wählen.Size = New System.Drawing.Size(68, 23)
        Me.Button_Artikel_wählen.TabIndex = 97
        Me.Button_Artikel_wählen.Tag = "0"
        Me.Button_Artikel_wählen.Text = "Artikelliste"
        Me.Button_Artikel_wählen.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Menge
        '
        Me.NumericUpDown_Menge.DecimalPlaces = 1
        Me.NumericUpDown_Menge.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown_Menge.Location = New System.Drawing.Point(115, 93)
        Me.NumericUpDown_Menge.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Menge.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Menge.Name = "NumericUpDown_Menge"
        Me.NumericUpDown_Menge.Size = New System.Drawing.Size(65, 20)
        Me.NumericUpDown_Menge.TabIndex = 96
        Me.NumericUpDown_Menge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Menge.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_Menge
        '
        Me.Label_Menge.AutoSize = True
        Me.Label_Menge.Location = New System.Drawing.Point(6, 95)
        Me.Label_Menge.Name = "Label_Menge"
        Me.Label_Menge.Size = New System.Drawing.Size(83, 13)
        Me.Label_Menge.TabIndex = 95
        Me.Label_Menge.Text = "Menge /Einheit:"
        '
        'Posten_neu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(428, 418)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Posten_neu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Artikelposten"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Auto_Posten.ResumeLayout(False)
        Me.GroupBox_Auto_Posten.PerformLayout()
        CType(Me.NumericUpDown_Monat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Tag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_Posten.ResumeLayout(False)
        Me.ToolStrip_Posten.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_Menge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
