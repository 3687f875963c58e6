Partial Class Termine_Reitstunden
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ReportDocument_Termin_Details = New ReportPrinting.ReportDocument()
        Me.HinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Zuweisung_Serie = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Kopieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Kalender = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Kalender = New System.Windows.Forms.ToolStrip()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Allgemein = New System.Windows.Forms.TabPage()
        Me.TabPage_Reitstunde = New System.Windows.Forms.TabPage()
        Me.TabPage_Zuweisung = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxTerminDetails = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox_Betreff = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox_Ressource = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DateTermin = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Zeit = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxGanztags = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTerminEnde = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_ZeitEnde = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_Serie = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboTerminStatus = New System.Windows.Forms.ComboBox()
        Me.CheckBoxTerminErinnerung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Privat = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtTemin_Farbe = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox_Reitlehrer = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Benutzer = New System.Windows.Forms.ComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_häufigkeit = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_Anzahl_Reiter = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_Einheiten = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox_Bemerkungen = New System.Windows.Forms.GroupBox()
        Me.RichTextTerminBeschreibung = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Reitstunde = New System.Windows.Forms.DataGridView()
        Me.Panel_Knöpfe = New System.Windows.Forms.Panel()
        Me.Button_RS_Hinzufügen = New System.Windows.Forms.Button()
        Me.Button_RS_Entfernen = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridKontaktzuweisung = New System.Windows.Forms.DataGridView()
        Me.Button_Zuweisung = New System.Windows.Forms.Button()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.Button_Pferd_hinzufügen = New System.Windows.Forms.Button()
        Me.Button_RS2_hinzufügen = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_Zuweisung_Serie.SuspendLayout()
        Me.ToolStrip_Kalender.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Allgemein.SuspendLayout()
        Me.TabPage_Reitstunde.SuspendLayout()
        Me.TabPage_Zuweisung.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxTerminDetails.SuspendLayout()
        Me.GroupBox_Reitlehrer.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown_Anzahl_Reiter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown_Einheiten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Bemerkungen.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView_Reitstunde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Knöpfe.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridKontaktzuweisung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColorDialog1
        '
        '
        'ReportDocument_Termin_Details
        '
        '
        'HinzufügenToolStripMenuItem
        '
        Me.HinzufügenToolStripMenuItem.Text = "Für alle folgenden Serientermine zuweisen"
        Me.HinzufügenToolStripMenuItem.Name = "HinzufügenToolStripMenuItem"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Text = "Aus allen folgenden Serienterminen entfernen"
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        '
        'ContextMenuStrip_Zuweisung_Serie
        '
        Me.ContextMenuStrip_Zuweisung_Serie.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HinzufügenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.ContextMenuStrip_Zuweisung_Serie.Name = "ContextMenuStrip_Zuweisung_Serie"
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Text = "Neu"
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.date_add
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.Text = "Speichern"
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.Text = "Löschen"
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.cross
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton_Kopieren
        '
        Me.ToolStripButton_Kopieren.Text = "Kopieren"
        Me.ToolStripButton_Kopieren.Image = My.Resources.Resources.page_copy
        Me.ToolStripButton_Kopieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Kopieren.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Kopieren.Name = "ToolStripButton_Kopieren"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton_Kalender
        '
        Me.ToolStripButton_Kalender.Text = "Kalender"
        Me.ToolStripButton_Kalender.Image = My.Resources.Resources.date_go
        Me.ToolStripButton_Kalender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Kalender.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Kalender.Name = "ToolStripButton_Kalender"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Text = "Drucken"
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Drucken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        '
        'ToolStrip_Kalender
        '
        Me.ToolStrip_Kalender.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Speichern, Me.ToolStripSeparator2, Me.ToolStripButton_Löschen, Me.ToolStripSeparator3, Me.ToolStripButton_Kopieren, Me.ToolStripSeparator4, Me.ToolStripButton_Kalender, Me.ToolStripSeparator5, Me.ToolStripButton_Drucken})
        Me.ToolStrip_Kalender.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip_Kalender.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Kalender.TabIndex = 0
        Me.ToolStrip_Kalender.Text = "ToolStrip_Kalender"
        Me.ToolStrip_Kalender.Name = "ToolStrip_Kalender"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Allgemein)
        Me.TabControl1.Controls.Add(Me.TabPage_Reitstunde)
        Me.TabControl1.Controls.Add(Me.TabPage_Zuweisung)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage_Allgemein
        '
        Me.TabPage_Allgemein.Controls.Add(Me.Panel1)
        Me.TabPage_Allgemein.Text = "Allgemein"
        Me.TabPage_Allgemein.UseVisualStyleBackColor = True
        Me.TabPage_Allgemein.Name = "TabPage_Allgemein"
        '
        'TabPage_Reitstunde
        '
        Me.TabPage_Reitstunde.Controls.Add(Me.GroupBox1)
        Me.TabPage_Reitstunde.Text = "Reitschüler und Pferde"
        Me.TabPage_Reitstunde.UseVisualStyleBackColor = True
        Me.TabPage_Reitstunde.Name = "TabPage_Reitstunde"
        '
        'TabPage_Zuweisung
        '
        Me.TabPage_Zuweisung.Controls.Add(Me.GroupBox7)
        Me.TabPage_Zuweisung.Text = "Zuweisung"
        Me.TabPage_Zuweisung.UseVisualStyleBackColor = True
        Me.TabPage_Zuweisung.Name = "TabPage_Zuweisung"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox_Bemerkungen)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox15)
        Me.Panel1.Controls.Add(Me.GroupBox_Reitlehrer)
        Me.Panel1.Controls.Add(Me.GroupBoxTerminDetails)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.AutoScroll = True
        Me.Panel1.Name = "Panel1"
        '
        'GroupBoxTerminDetails
        '
        Me.GroupBoxTerminDetails.Controls.Add(Me.TextBox2)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ButtTemin_Farbe)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label2)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBox_Privat)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBoxTerminErinnerung)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboTerminStatus)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label4)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBox_Serie)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTimePicker_ZeitEnde)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTerminEnde)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label12)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBoxGanztags)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTimePicker_Zeit)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTermin)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label13)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboBox_Ressource)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label14)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboBox_Betreff)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label15)
        Me.GroupBoxTerminDetails.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxTerminDetails.Size = New System.Drawing.Size(630, 195)
        Me.GroupBoxTerminDetails.Text = "Termin"
        Me.GroupBoxTerminDetails.TabIndex = 0
        Me.GroupBoxTerminDetails.Name = "GroupBoxTerminDetails"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 27)
        Me.Label15.Text = "Betreff:"
        Me.Label15.Name = "Label15"
        '
        'ComboBox_Betreff
        '
        Me.ComboBox_Betreff.Location = New System.Drawing.Point(120, 24)
        Me.ComboBox_Betreff.Size = New System.Drawing.Size(495, 21)
        Me.ComboBox_Betreff.TabIndex = 1
        Me.ComboBox_Betreff.Name = "ComboBox_Betreff"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 54)
        Me.Label14.Text = "Ort/Ressource:"
        Me.Label14.Name = "Label14"
        '
        'ComboBox_Ressource
        '
        Me.ComboBox_Ressource.Location = New System.Drawing.Point(120, 51)
        Me.ComboBox_Ressource.Size = New System.Drawing.Size(495, 21)
        Me.ComboBox_Ressource.TabIndex = 2
        Me.ComboBox_Ressource.Name = "ComboBox_Ressource"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 81)
        Me.Label13.Text = "Beginn:"
        Me.Label13.Name = "Label13"
        '
        'DateTermin
        '
        Me.DateTermin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTermin.Location = New System.Drawing.Point(120, 78)
        Me.DateTermin.Size = New System.Drawing.Size(110, 20)
        Me.DateTermin.TabIndex = 4
        Me.DateTermin.Name = "DateTermin"
        '
        'DateTimePicker_Zeit
        '
        Me.DateTimePicker_Zeit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Zeit.CustomFormat = "HH:mm"
        Me.DateTimePicker_Zeit.ShowUpDown = True
        Me.DateTimePicker_Zeit.Location = New System.Drawing.Point(236, 78)
        Me.DateTimePicker_Zeit.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker_Zeit.TabIndex = 5
        Me.DateTimePicker_Zeit.Name = "DateTimePicker_Zeit"
        '
        'CheckBoxGanztags
        '
        Me.CheckBoxGanztags.AutoSize = True
        Me.CheckBoxGanztags.Location = New System.Drawing.Point(330, 80)
        Me.CheckBoxGanztags.Text = "ganztägig"
        Me.CheckBoxGanztags.TabIndex = 8
        Me.CheckBoxGanztags.Name = "CheckBoxGanztags"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 108)
        Me.Label12.Text = "Ende:"
        Me.Label12.Name = "Label12"
        '
        'DateTerminEnde
        '
        Me.DateTerminEnde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTerminEnde.Location = New System.Drawing.Point(120, 105)
        Me.DateTerminEnde.Size = New System.Drawing.Size(110, 20)
        Me.DateTerminEnde.TabIndex = 6
        Me.DateTerminEnde.Name = "DateTerminEnde"
        '
        'DateTimePicker_ZeitEnde
        '
        Me.DateTimePicker_ZeitEnde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_ZeitEnde.CustomFormat = "HH:mm"
        Me.DateTimePicker_ZeitEnde.ShowUpDown = True
        Me.DateTimePicker_ZeitEnde.Location = New System.Drawing.Point(236, 105)
        Me.DateTimePicker_ZeitEnde.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker_ZeitEnde.TabIndex = 7
        Me.DateTimePicker_ZeitEnde.Name = "DateTimePicker_ZeitEnde"
        '
        'CheckBox_Serie
        '
        Me.CheckBox_Serie.AutoSize = True
        Me.CheckBox_Serie.Location = New System.Drawing.Point(330, 107)
        Me.CheckBox_Serie.Text = "Serie"
        Me.CheckBox_Serie.TabIndex = 9
        Me.CheckBox_Serie.Name = "CheckBox_Serie"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 135)
        Me.Label4.Text = "Status:"
        Me.Label4.Name = "Label4"
        '
        'ComboTerminStatus
        '
        Me.ComboTerminStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTerminStatus.Location = New System.Drawing.Point(120, 132)
        Me.ComboTerminStatus.Size = New System.Drawing.Size(186, 21)
        Me.ComboTerminStatus.TabIndex = 10
        Me.ComboTerminStatus.Name = "ComboTerminStatus"
        '
        'CheckBoxTerminErinnerung
        '
        Me.CheckBoxTerminErinnerung.AutoSize = True
        Me.CheckBoxTerminErinnerung.Location = New System.Drawing.Point(330, 134)
        Me.CheckBoxTerminErinnerung.Text = "Erinnerung"
        Me.CheckBoxTerminErinnerung.TabIndex = 11
        Me.CheckBoxTerminErinnerung.Name = "CheckBoxTerminErinnerung"
        '
        'CheckBox_Privat
        '
        Me.CheckBox_Privat.AutoSize = True
        Me.CheckBox_Privat.Location = New System.Drawing.Point(450, 134)
        Me.CheckBox_Privat.Text = "Privat"
        Me.CheckBox_Privat.TabIndex = 12
        Me.CheckBox_Privat.Name = "CheckBox_Privat"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 163)
        Me.Label2.Text = "Farbe:"
        Me.Label2.Name = "Label2"
        '
        'ButtTemin_Farbe
        '
        Me.ButtTemin_Farbe.Location = New System.Drawing.Point(120, 159)
        Me.ButtTemin_Farbe.Size = New System.Drawing.Size(110, 23)
        Me.ButtTemin_Farbe.Text = "Farbe wählen"
        Me.ButtTemin_Farbe.TabIndex = 13
        Me.ButtTemin_Farbe.UseVisualStyleBackColor = False
        Me.ButtTemin_Farbe.Name = "ButtTemin_Farbe"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(236, 160)
        Me.TextBox2.Size = New System.Drawing.Size(70, 20)
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.TabStop = False
        Me.TextBox2.Name = "TextBox2"
        '
        'GroupBox_Reitlehrer
        '
        Me.GroupBox_Reitlehrer.Controls.Add(Me.ComboBox_Benutzer)
        Me.GroupBox_Reitlehrer.Location = New System.Drawing.Point(6, 207)
        Me.GroupBox_Reitlehrer.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox_Reitlehrer.Text = "Reitlehrer"
        Me.GroupBox_Reitlehrer.Name = "GroupBox_Reitlehrer"
        '
        'ComboBox_Benutzer
        '
        Me.ComboBox_Benutzer.Location = New System.Drawing.Point(10, 18)
        Me.ComboBox_Benutzer.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox_Benutzer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Benutzer.Name = "ComboBox_Benutzer"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.ComboBox_häufigkeit)
        Me.GroupBox15.Controls.Add(Me.Label3)
        Me.GroupBox15.Location = New System.Drawing.Point(221, 207)
        Me.GroupBox15.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox15.Text = "Serie"
        Me.GroupBox15.Name = "GroupBox15"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 21)
        Me.Label3.Text = "Rhythmus:"
        Me.Label3.Name = "Label3"
        '
        'ComboBox_häufigkeit
        '
        Me.ComboBox_häufigkeit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_häufigkeit.Location = New System.Drawing.Point(72, 18)
        Me.ComboBox_häufigkeit.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox_häufigkeit.Name = "ComboBox_häufigkeit"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_Anzahl_Reiter)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 261)
        Me.GroupBox3.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox3.Text = "Anzahl Reiter"
        Me.GroupBox3.Name = "GroupBox3"
        '
        'NumericUpDown_Anzahl_Reiter
        '
        Me.NumericUpDown_Anzahl_Reiter.Location = New System.Drawing.Point(10, 18)
        Me.NumericUpDown_Anzahl_Reiter.Size = New System.Drawing.Size(180, 21)
        Me.NumericUpDown_Anzahl_Reiter.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Anzahl_Reiter.Name = "NumericUpDown_Anzahl_Reiter"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_Einheiten)
        Me.GroupBox4.Location = New System.Drawing.Point(221, 261)
        Me.GroupBox4.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox4.Text = "Einheiten"
        Me.GroupBox4.Name = "GroupBox4"
        '
        'NumericUpDown_Einheiten
        '
        Me.NumericUpDown_Einheiten.Location = New System.Drawing.Point(10, 18)
        Me.NumericUpDown_Einheiten.Size = New System.Drawing.Size(180, 21)
        Me.NumericUpDown_Einheiten.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Einheiten.Name = "NumericUpDown_Einheiten"
        '
        'GroupBox_Bemerkungen
        '
        Me.GroupBox_Bemerkungen.Controls.Add(Me.RichTextTerminBeschreibung)
        Me.GroupBox_Bemerkungen.Location = New System.Drawing.Point(6, 315)
        Me.GroupBox_Bemerkungen.Size = New System.Drawing.Size(630, 150)
        Me.GroupBox_Bemerkungen.Text = "Bemerkungen"
        Me.GroupBox_Bemerkungen.Name = "GroupBox_Bemerkungen"
        '
        'RichTextTerminBeschreibung
        '
        Me.RichTextTerminBeschreibung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextTerminBeschreibung.TabIndex = 0
        Me.RichTextTerminBeschreibung.Name = "RichTextTerminBeschreibung"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridView_Reitstunde)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Panel_Knöpfe)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Text = "Reitschüler und Pferde"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'DataGridView_Reitstunde
        '
        Me.DataGridView_Reitstunde.AllowUserToAddRows = False
        Me.DataGridView_Reitstunde.AllowUserToDeleteRows = False
        Me.DataGridView_Reitstunde.AllowUserToResizeRows = False
        Me.DataGridView_Reitstunde.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Reitstunde.ReadOnly = True
        Me.DataGridView_Reitstunde.RowHeadersVisible = False
        Me.DataGridView_Reitstunde.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Reitstunde.MultiSelect = False
        Me.DataGridView_Reitstunde.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Reitstunde.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Reitstunde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Reitstunde.TabIndex = 0
        Me.DataGridView_Reitstunde.ContextMenuStrip = Me.ContextMenuStrip_Zuweisung_Serie
        Me.DataGridView_Reitstunde.Name = "DataGridView_Reitstunde"
        '
        'Panel_Knöpfe
        '
        Me.Panel_Knöpfe.Controls.Add(Me.Button_RS_Entfernen)
        Me.Panel_Knöpfe.Controls.Add(Me.Button_RS_Hinzufügen)
        Me.Panel_Knöpfe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Knöpfe.Size = New System.Drawing.Size(100, 34)
        Me.Panel_Knöpfe.Name = "Panel_Knöpfe"
        '
        'Button_RS_Hinzufügen
        '
        Me.Button_RS_Hinzufügen.Location = New System.Drawing.Point(3, 4)
        Me.Button_RS_Hinzufügen.Size = New System.Drawing.Size(160, 26)
        Me.Button_RS_Hinzufügen.Text = "Reitschüler hinzufügen..."
        Me.Button_RS_Hinzufügen.TabIndex = 1
        Me.Button_RS_Hinzufügen.Name = "Button_RS_Hinzufügen"
        '
        'Button_RS_Entfernen
        '
        Me.Button_RS_Entfernen.Location = New System.Drawing.Point(169, 4)
        Me.Button_RS_Entfernen.Size = New System.Drawing.Size(160, 26)
        Me.Button_RS_Entfernen.Text = "Reitschüler entfernen"
        Me.Button_RS_Entfernen.TabIndex = 2
        Me.Button_RS_Entfernen.Name = "Button_RS_Entfernen"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Size = New System.Drawing.Size(100, 36)
        Me.GroupBox2.Name = "GroupBox2"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Text = ""
        Me.Label1.Name = "Label1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridKontaktzuweisung)
        Me.GroupBox7.Controls.Add(Me.Button_Zuweisung)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Text = "Zugewiesene Kontakte"
        Me.GroupBox7.Name = "GroupBox7"
        '
        'DataGridKontaktzuweisung
        '
        Me.DataGridKontaktzuweisung.AllowUserToAddRows = False
        Me.DataGridKontaktzuweisung.AllowUserToDeleteRows = False
        Me.DataGridKontaktzuweisung.AllowUserToResizeRows = False
        Me.DataGridKontaktzuweisung.BackgroundColor = System.Drawing.Color.White
        Me.DataGridKontaktzuweisung.ReadOnly = True
        Me.DataGridKontaktzuweisung.RowHeadersVisible = False
        Me.DataGridKontaktzuweisung.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktzuweisung.MultiSelect = False
        Me.DataGridKontaktzuweisung.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktzuweisung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKontaktzuweisung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktzuweisung.TabIndex = 0
        Me.DataGridKontaktzuweisung.Name = "DataGridKontaktzuweisung"
        '
        'Button_Zuweisung
        '
        Me.Button_Zuweisung.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button_Zuweisung.Size = New System.Drawing.Size(100, 28)
        Me.Button_Zuweisung.Text = "Kontakte zuweisen..."
        Me.Button_Zuweisung.TabIndex = 1
        Me.Button_Zuweisung.Name = "Button_Zuweisung"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'ButHinzufügenKontakt
        '
        Me.ButHinzufügenKontakt.Visible = False
        Me.ButHinzufügenKontakt.Name = "ButHinzufügenKontakt"
        '
        'DataGridView2
        '
        Me.DataGridView2.Visible = False
        Me.DataGridView2.Name = "DataGridView2"
        '
        'Button1
        '
        Me.Button1.Visible = False
        Me.Button1.Name = "Button1"
        '
        'DataGridView4
        '
        Me.DataGridView4.Visible = False
        Me.DataGridView4.Name = "DataGridView4"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        '
        'GroupBox14
        '
        Me.GroupBox14.Visible = False
        Me.GroupBox14.Name = "GroupBox14"
        '
        'GroupBox16
        '
        Me.GroupBox16.Visible = False
        Me.GroupBox16.Name = "GroupBox16"
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Visible = False
        Me.SplitContainer14.Name = "SplitContainer14"
        '
        'Button_Pferd_hinzufügen
        '
        Me.Button_Pferd_hinzufügen.Visible = False
        Me.Button_Pferd_hinzufügen.Name = "Button_Pferd_hinzufügen"
        '
        'Button_RS2_hinzufügen
        '
        Me.Button_RS2_hinzufügen.Visible = False
        Me.Button_RS2_hinzufügen.Name = "Button_RS2_hinzufügen"
        '
        'Label5
        '
        Me.Label5.Visible = False
        Me.Label5.Name = "Label5"
        '
        'Termine_Reitstunden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 620)
        Me.Text = "Reitstunde"
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button_RS2_hinzufügen)
        Me.Controls.Add(Me.Button_Pferd_hinzufügen)
        Me.Controls.Add(Me.SplitContainer14)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.ButHinzufügenKontakt)
        Me.Controls.Add(Me.ToolStrip_Kalender)
        Me.Name = "Termine_Reitstunden"
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridKontaktzuweisung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel_Knöpfe.ResumeLayout(False)
        Me.Panel_Knöpfe.PerformLayout()
        CType(Me.DataGridView_Reitstunde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Bemerkungen.ResumeLayout(False)
        Me.GroupBox_Bemerkungen.PerformLayout()
        CType(Me.NumericUpDown_Einheiten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDown_Anzahl_Reiter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox_Reitlehrer.ResumeLayout(False)
        Me.GroupBox_Reitlehrer.PerformLayout()
        Me.GroupBoxTerminDetails.ResumeLayout(False)
        Me.GroupBoxTerminDetails.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage_Zuweisung.ResumeLayout(False)
        Me.TabPage_Zuweisung.PerformLayout()
        Me.TabPage_Reitstunde.ResumeLayout(False)
        Me.TabPage_Reitstunde.PerformLayout()
        Me.TabPage_Allgemein.ResumeLayout(False)
        Me.TabPage_Allgemein.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip_Kalender.ResumeLayout(False)
        Me.ToolStrip_Kalender.PerformLayout()
        Me.ContextMenuStrip_Zuweisung_Serie.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox_Bemerkungen As System.Windows.Forms.GroupBox
    Friend WithEvents Panel_Knöpfe As System.Windows.Forms.Panel
End Class
