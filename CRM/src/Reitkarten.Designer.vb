<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reitkarten
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip_Reitkarten = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView_Reitkarten = New System.Windows.Forms.DataGridView()
        Me.GroupBox_Karte = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Termine = New System.Windows.Forms.DataGridView()
        Me.RichTextKontaktBemerkung = New System.Windows.Forms.RichTextBox()
        Me.Label_Bemerkung_Titel = New System.Windows.Forms.Label()
        Me.Label_Genutzt = New System.Windows.Forms.Label()
        Me.Label_Preis = New System.Windows.Forms.Label()
        Me.Label_Preis_Titel = New System.Windows.Forms.Label()
        Me.Label_Einheiten = New System.Windows.Forms.Label()
        Me.Label_Einheiten_Titel = New System.Windows.Forms.Label()
        Me.Label_Kontakt = New System.Windows.Forms.Label()
        Me.Label_Kontakt_Titel = New System.Windows.Forms.Label()
        Me.Label_Austellungsdatum = New System.Windows.Forms.Label()
        Me.Label_Datum_Titel = New System.Windows.Forms.Label()
        Me.Text_Nummer = New System.Windows.Forms.TextBox()
        Me.Label_Nummer_Titel = New System.Windows.Forms.Label()
        Me.GroupBox_Neu = New System.Windows.Forms.GroupBox()
        Me.Button_Ausstellen = New System.Windows.Forms.Button()
        Me.TextBox_Preis = New System.Windows.Forms.TextBox()
        Me.Label_Neu_Preis = New System.Windows.Forms.Label()
        Me.NumericUpDown_Einheiten = New System.Windows.Forms.NumericUpDown()
        Me.Label_Neu_Einheiten = New System.Windows.Forms.Label()
        Me.ComboBox_Kontakt = New System.Windows.Forms.ComboBox()
        Me.Label_Neu_Kontakt = New System.Windows.Forms.Label()
        Me.ReportDocument_Reitkarte = New ReportPrinting.ReportDocument()
        Me.ToolStrip_Reitkarten.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView_Reitkarten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Karte.SuspendLayout()
        CType(Me.DataGridView_Termine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Neu.SuspendLayout()
        CType(Me.NumericUpDown_Einheiten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Reitkarten
        '
        Me.ToolStrip_Reitkarten.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Reitkarten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Speichern, Me.ToolStripButton_Löschen, Me.ToolStripSeparator1, Me.ToolStripButton_Drucken, Me.ToolStripSeparator2, Me.ToolStripButton_Aktualisieren})
        Me.ToolStrip_Reitkarten.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Reitkarten.Name = "ToolStrip_Reitkarten"
        Me.ToolStrip_Reitkarten.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip_Reitkarten.TabIndex = 0
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButton_Speichern.Text = "Speichern"
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.cross
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripButton_Löschen.Text = "Löschen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripButton_Drucken.Text = "Drucken"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Aktualisieren
        '
        Me.ToolStripButton_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Aktualisieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Aktualisieren.Name = "ToolStripButton_Aktualisieren"
        Me.ToolStripButton_Aktualisieren.Size = New System.Drawing.Size(93, 22)
        Me.ToolStripButton_Aktualisieren.Text = "Aktualisieren"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView_Reitkarten)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Karte)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Neu)
        Me.SplitContainer1.Size = New System.Drawing.Size(900, 525)
        Me.SplitContainer1.SplitterDistance = 450
        Me.SplitContainer1.TabIndex = 1
        '
        'DataGridView_Reitkarten
        '
        Me.DataGridView_Reitkarten.AllowUserToAddRows = False
        Me.DataGridView_Reitkarten.AllowUserToDeleteRows = False
        Me.DataGridView_Reitkarten.AllowUserToResizeRows = False
        Me.DataGridView_Reitkarten.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Reitkarten.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Reitkarten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Reitkarten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Reitkarten.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Reitkarten.MultiSelect = False
        Me.DataGridView_Reitkarten.Name = "DataGridView_Reitkarten"
        Me.DataGridView_Reitkarten.ReadOnly = True
        Me.DataGridView_Reitkarten.RowHeadersVisible = False
        Me.DataGridView_Reitkarten.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Reitkarten.Size = New System.Drawing.Size(450, 525)
        Me.DataGridView_Reitkarten.TabIndex = 0
        '
        'GroupBox_Karte
        '
        Me.GroupBox_Karte.Controls.Add(Me.DataGridView_Termine)
        Me.GroupBox_Karte.Controls.Add(Me.RichTextKontaktBemerkung)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Bemerkung_Titel)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Genutzt)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Preis)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Preis_Titel)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Einheiten)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Einheiten_Titel)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Kontakt)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Kontakt_Titel)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Austellungsdatum)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Datum_Titel)
        Me.GroupBox_Karte.Controls.Add(Me.Text_Nummer)
        Me.GroupBox_Karte.Controls.Add(Me.Label_Nummer_Titel)
        Me.GroupBox_Karte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Karte.Location = New System.Drawing.Point(0, 80)
        Me.GroupBox_Karte.Name = "GroupBox_Karte"
        Me.GroupBox_Karte.Size = New System.Drawing.Size(446, 445)
        Me.GroupBox_Karte.TabIndex = 1
        Me.GroupBox_Karte.TabStop = False
        Me.GroupBox_Karte.Text = "Ausbildungskarte"
        '
        'Label_Nummer_Titel
        '
        Me.Label_Nummer_Titel.AutoSize = True
        Me.Label_Nummer_Titel.Location = New System.Drawing.Point(10, 23)
        Me.Label_Nummer_Titel.Name = "Label_Nummer_Titel"
        Me.Label_Nummer_Titel.Size = New System.Drawing.Size(49, 13)
        Me.Label_Nummer_Titel.TabIndex = 0
        Me.Label_Nummer_Titel.Text = "Nummer:"
        '
        'Text_Nummer
        '
        Me.Text_Nummer.Location = New System.Drawing.Point(110, 20)
        Me.Text_Nummer.Name = "Text_Nummer"
        Me.Text_Nummer.Size = New System.Drawing.Size(80, 20)
        Me.Text_Nummer.TabIndex = 1
        '
        'Label_Datum_Titel
        '
        Me.Label_Datum_Titel.AutoSize = True
        Me.Label_Datum_Titel.Location = New System.Drawing.Point(10, 48)
        Me.Label_Datum_Titel.Name = "Label_Datum_Titel"
        Me.Label_Datum_Titel.Size = New System.Drawing.Size(84, 13)
        Me.Label_Datum_Titel.TabIndex = 2
        Me.Label_Datum_Titel.Text = "Ausgestellt am:"
        '
        'Label_Austellungsdatum
        '
        Me.Label_Austellungsdatum.AutoSize = True
        Me.Label_Austellungsdatum.Location = New System.Drawing.Point(110, 48)
        Me.Label_Austellungsdatum.Name = "Label_Austellungsdatum"
        Me.Label_Austellungsdatum.Size = New System.Drawing.Size(0, 13)
        Me.Label_Austellungsdatum.TabIndex = 3
        '
        'Label_Kontakt_Titel
        '
        Me.Label_Kontakt_Titel.AutoSize = True
        Me.Label_Kontakt_Titel.Location = New System.Drawing.Point(10, 68)
        Me.Label_Kontakt_Titel.Name = "Label_Kontakt_Titel"
        Me.Label_Kontakt_Titel.Size = New System.Drawing.Size(84, 13)
        Me.Label_Kontakt_Titel.TabIndex = 4
        Me.Label_Kontakt_Titel.Text = "Ausgestellt für:"
        '
        'Label_Kontakt
        '
        Me.Label_Kontakt.AutoSize = True
        Me.Label_Kontakt.Location = New System.Drawing.Point(110, 68)
        Me.Label_Kontakt.Name = "Label_Kontakt"
        Me.Label_Kontakt.Size = New System.Drawing.Size(0, 13)
        Me.Label_Kontakt.TabIndex = 5
        '
        'Label_Einheiten_Titel
        '
        Me.Label_Einheiten_Titel.AutoSize = True
        Me.Label_Einheiten_Titel.Location = New System.Drawing.Point(10, 88)
        Me.Label_Einheiten_Titel.Name = "Label_Einheiten_Titel"
        Me.Label_Einheiten_Titel.Size = New System.Drawing.Size(54, 13)
        Me.Label_Einheiten_Titel.TabIndex = 6
        Me.Label_Einheiten_Titel.Text = "Einheiten:"
        '
        'Label_Einheiten
        '
        Me.Label_Einheiten.AutoSize = True
        Me.Label_Einheiten.Location = New System.Drawing.Point(110, 88)
        Me.Label_Einheiten.Name = "Label_Einheiten"
        Me.Label_Einheiten.Size = New System.Drawing.Size(0, 13)
        Me.Label_Einheiten.TabIndex = 7
        '
        'Label_Genutzt
        '
        Me.Label_Genutzt.AutoSize = True
        Me.Label_Genutzt.Location = New System.Drawing.Point(160, 88)
        Me.Label_Genutzt.Name = "Label_Genutzt"
        Me.Label_Genutzt.Size = New System.Drawing.Size(0, 13)
        Me.Label_Genutzt.TabIndex = 8
        '
        'Label_Preis_Titel
        '
        Me.Label_Preis_Titel.AutoSize = True
        Me.Label_Preis_Titel.Location = New System.Drawing.Point(10, 108)
        Me.Label_Preis_Titel.Name = "Label_Preis_Titel"
        Me.Label_Preis_Titel.Size = New System.Drawing.Size(33, 13)
        Me.Label_Preis_Titel.TabIndex = 9
        Me.Label_Preis_Titel.Text = "Preis:"
        '
        'Label_Preis
        '
        Me.Label_Preis.AutoSize = True
        Me.Label_Preis.Location = New System.Drawing.Point(110, 108)
        Me.Label_Preis.Name = "Label_Preis"
        Me.Label_Preis.Size = New System.Drawing.Size(0, 13)
        Me.Label_Preis.TabIndex = 10
        '
        'Label_Bemerkung_Titel
        '
        Me.Label_Bemerkung_Titel.AutoSize = True
        Me.Label_Bemerkung_Titel.Location = New System.Drawing.Point(10, 130)
        Me.Label_Bemerkung_Titel.Name = "Label_Bemerkung_Titel"
        Me.Label_Bemerkung_Titel.Size = New System.Drawing.Size(64, 13)
        Me.Label_Bemerkung_Titel.TabIndex = 11
        Me.Label_Bemerkung_Titel.Text = "Bemerkung:"
        '
        'RichTextKontaktBemerkung
        '
        Me.RichTextKontaktBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextKontaktBemerkung.Location = New System.Drawing.Point(13, 148)
        Me.RichTextKontaktBemerkung.Name = "RichTextKontaktBemerkung"
        Me.RichTextKontaktBemerkung.Size = New System.Drawing.Size(420, 70)
        Me.RichTextKontaktBemerkung.TabIndex = 12
        Me.RichTextKontaktBemerkung.Text = ""
        '
        'DataGridView_Termine
        '
        Me.DataGridView_Termine.AllowUserToAddRows = False
        Me.DataGridView_Termine.AllowUserToDeleteRows = False
        Me.DataGridView_Termine.AllowUserToResizeRows = False
        Me.DataGridView_Termine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Termine.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Termine.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Termine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Termine.Location = New System.Drawing.Point(13, 226)
        Me.DataGridView_Termine.MultiSelect = False
        Me.DataGridView_Termine.Name = "DataGridView_Termine"
        Me.DataGridView_Termine.ReadOnly = True
        Me.DataGridView_Termine.RowHeadersVisible = False
        Me.DataGridView_Termine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Termine.Size = New System.Drawing.Size(420, 210)
        Me.DataGridView_Termine.TabIndex = 13
        '
        'GroupBox_Neu
        '
        Me.GroupBox_Neu.Controls.Add(Me.Button_Ausstellen)
        Me.GroupBox_Neu.Controls.Add(Me.TextBox_Preis)
        Me.GroupBox_Neu.Controls.Add(Me.Label_Neu_Preis)
        Me.GroupBox_Neu.Controls.Add(Me.NumericUpDown_Einheiten)
        Me.GroupBox_Neu.Controls.Add(Me.Label_Neu_Einheiten)
        Me.GroupBox_Neu.Controls.Add(Me.ComboBox_Kontakt)
        Me.GroupBox_Neu.Controls.Add(Me.Label_Neu_Kontakt)
        Me.GroupBox_Neu.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Neu.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Neu.Name = "GroupBox_Neu"
        Me.GroupBox_Neu.Size = New System.Drawing.Size(446, 80)
        Me.GroupBox_Neu.TabIndex = 0
        Me.GroupBox_Neu.TabStop = False
        Me.GroupBox_Neu.Text = "Neue Ausbildungskarte"
        '
        'Label_Neu_Kontakt
        '
        Me.Label_Neu_Kontakt.AutoSize = True
        Me.Label_Neu_Kontakt.Location = New System.Drawing.Point(10, 23)
        Me.Label_Neu_Kontakt.Name = "Label_Neu_Kontakt"
        Me.Label_Neu_Kontakt.Size = New System.Drawing.Size(81, 13)
        Me.Label_Neu_Kontakt.TabIndex = 0
        Me.Label_Neu_Kontakt.Text = "Ausgestellt für:"
        '
        'ComboBox_Kontakt
        '
        Me.ComboBox_Kontakt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Kontakt.FormattingEnabled = True
        Me.ComboBox_Kontakt.Location = New System.Drawing.Point(110, 20)
        Me.ComboBox_Kontakt.Name = "ComboBox_Kontakt"
        Me.ComboBox_Kontakt.Size = New System.Drawing.Size(220, 21)
        Me.ComboBox_Kontakt.TabIndex = 1
        '
        'Label_Neu_Einheiten
        '
        Me.Label_Neu_Einheiten.AutoSize = True
        Me.Label_Neu_Einheiten.Location = New System.Drawing.Point(10, 51)
        Me.Label_Neu_Einheiten.Name = "Label_Neu_Einheiten"
        Me.Label_Neu_Einheiten.Size = New System.Drawing.Size(54, 13)
        Me.Label_Neu_Einheiten.TabIndex = 2
        Me.Label_Neu_Einheiten.Text = "Einheiten:"
        '
        'NumericUpDown_Einheiten
        '
        Me.NumericUpDown_Einheiten.Location = New System.Drawing.Point(110, 49)
        Me.NumericUpDown_Einheiten.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Einheiten.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Einheiten.Name = "NumericUpDown_Einheiten"
        Me.NumericUpDown_Einheiten.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_Einheiten.TabIndex = 3
        Me.NumericUpDown_Einheiten.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_Neu_Preis
        '
        Me.Label_Neu_Preis.AutoSize = True
        Me.Label_Neu_Preis.Location = New System.Drawing.Point(170, 51)
        Me.Label_Neu_Preis.Name = "Label_Neu_Preis"
        Me.Label_Neu_Preis.Size = New System.Drawing.Size(33, 13)
        Me.Label_Neu_Preis.TabIndex = 4
        Me.Label_Neu_Preis.Text = "Preis:"
        '
        'TextBox_Preis
        '
        Me.TextBox_Preis.Location = New System.Drawing.Point(210, 49)
        Me.TextBox_Preis.Name = "TextBox_Preis"
        Me.TextBox_Preis.Size = New System.Drawing.Size(60, 20)
        Me.TextBox_Preis.TabIndex = 5
        Me.TextBox_Preis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Ausstellen
        '
        Me.Button_Ausstellen.Location = New System.Drawing.Point(340, 47)
        Me.Button_Ausstellen.Name = "Button_Ausstellen"
        Me.Button_Ausstellen.Size = New System.Drawing.Size(90, 23)
        Me.Button_Ausstellen.TabIndex = 6
        Me.Button_Ausstellen.Text = "Ausstellen"
        Me.Button_Ausstellen.UseVisualStyleBackColor = True
        '
        'ReportDocument_Reitkarte
        '
        Me.ReportDocument_Reitkarte.Body = Nothing
        Me.ReportDocument_Reitkarte.DocumentName = "Ausbildungskarte"
        Me.ReportDocument_Reitkarte.PageFooter = Nothing
        Me.ReportDocument_Reitkarte.PageHeader = Nothing
        '
        'Reitkarten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 550)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip_Reitkarten)
        Me.Name = "Reitkarten"
        Me.TabText = "Ausbildungskarten"
        Me.Text = "Ausbildungskarten"
        Me.ToolStrip_Reitkarten.ResumeLayout(False)
        Me.ToolStrip_Reitkarten.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView_Reitkarten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Karte.ResumeLayout(False)
        Me.GroupBox_Karte.PerformLayout()
        CType(Me.DataGridView_Termine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Neu.ResumeLayout(False)
        Me.GroupBox_Neu.PerformLayout()
        CType(Me.NumericUpDown_Einheiten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Reitkarten As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView_Reitkarten As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox_Karte As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Termine As System.Windows.Forms.DataGridView
    Friend WithEvents RichTextKontaktBemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_Bemerkung_Titel As System.Windows.Forms.Label
    Friend WithEvents Label_Genutzt As System.Windows.Forms.Label
    Friend WithEvents Label_Preis As System.Windows.Forms.Label
    Friend WithEvents Label_Preis_Titel As System.Windows.Forms.Label
    Friend WithEvents Label_Einheiten As System.Windows.Forms.Label
    Friend WithEvents Label_Einheiten_Titel As System.Windows.Forms.Label
    Friend WithEvents Label_Kontakt As System.Windows.Forms.Label
    Friend WithEvents Label_Kontakt_Titel As System.Windows.Forms.Label
    Friend WithEvents Label_Austellungsdatum As System.Windows.Forms.Label
    Friend WithEvents Label_Datum_Titel As System.Windows.Forms.Label
    Friend WithEvents Text_Nummer As System.Windows.Forms.TextBox
    Friend WithEvents Label_Nummer_Titel As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Neu As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Ausstellen As System.Windows.Forms.Button
    Friend WithEvents TextBox_Preis As System.Windows.Forms.TextBox
    Friend WithEvents Label_Neu_Preis As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Einheiten As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Neu_Einheiten As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Kontakt As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Neu_Kontakt As System.Windows.Forms.Label
    Friend WithEvents ReportDocument_Reitkarte As ReportPrinting.ReportDocument

End Class
