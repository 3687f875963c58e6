<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reitstunden_Board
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reitstunden_Board))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ImageList_Kontaktliste = New System.Windows.Forms.ImageList(Me.components)
        Me.Button_Bestand_Aktualisieren = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Editieren = New System.Windows.Forms.Button()
        Me.Button_Trainingsplan = New System.Windows.Forms.Button()
        Me.ComboBox_Trainer = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Button_Drucken = New System.Windows.Forms.Button()
        Me.CheckBox_Editieren = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_Lots_FM = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel_Belegungen = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_FM = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel_Spare = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_Schmied = New System.Windows.Forms.TableLayoutPanel()
        Me.ReportDocument_Bestand = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Futterplan = New ReportPrinting.ReportDocument()
        Me.Timer_Refresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer_Lots_FM.Panel1.SuspendLayout()
        Me.SplitContainer_Lots_FM.Panel2.SuspendLayout()
        Me.SplitContainer_Lots_FM.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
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
        'ImageList_Kontaktliste
        '
        Me.ImageList_Kontaktliste.ImageStream = CType(resources.GetObject("ImageList_Kontaktliste.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Kontaktliste.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Kontaktliste.Images.SetKeyName(0, "folder_user.png")
        Me.ImageList_Kontaktliste.Images.SetKeyName(1, "folder.png")
        '
        'Button_Bestand_Aktualisieren
        '
        Me.Button_Bestand_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Bestand_Aktualisieren.Location = New System.Drawing.Point(340, 8)
        Me.Button_Bestand_Aktualisieren.Name = "Button_Bestand_Aktualisieren"
        Me.Button_Bestand_Aktualisieren.Size = New System.Drawing.Size(23, 23)
        Me.Button_Bestand_Aktualisieren.TabIndex = 57
        Me.Button_Bestand_Aktualisieren.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_Editieren)
        Me.Panel1.Controls.Add(Me.Button_Trainingsplan)
        Me.Panel1.Controls.Add(Me.ComboBox_Trainer)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Button_Drucken)
        Me.Panel1.Controls.Add(Me.CheckBox_Editieren)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Controls.Add(Me.Button_Bestand_Aktualisieren)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(946, 645)
        Me.Panel1.TabIndex = 59
        '
        'Button_Editieren
        '
        Me.Button_Editieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Editieren.Image = My.Resources.Resources.system_settings
        Me.Button_Editieren.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Editieren.Location = New System.Drawing.Point(909, 7)
        Me.Button_Editieren.Name = "Button_Editieren"
        Me.Button_Editieren.Size = New System.Drawing.Size(25, 25)
        Me.Button_Editieren.TabIndex = 117
        Me.Button_Editieren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Editieren.UseVisualStyleBackColor = True
        '
        'Button_Trainingsplan
        '
        Me.Button_Trainingsplan.Location = New System.Drawing.Point(615, 8)
        Me.Button_Trainingsplan.Name = "Button_Trainingsplan"
        Me.Button_Trainingsplan.Size = New System.Drawing.Size(90, 23)
        Me.Button_Trainingsplan.TabIndex = 118
        Me.Button_Trainingsplan.Text = "Trainingsplan"
        Me.Button_Trainingsplan.UseVisualStyleBackColor = True
        '
        'ComboBox_Trainer
        '
        Me.ComboBox_Trainer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_Trainer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Trainer.DisplayMember = "123"
        Me.ComboBox_Trainer.DropDownHeight = 120
        Me.ComboBox_Trainer.DropDownWidth = 200
        Me.ComboBox_Trainer.FormattingEnabled = True
        Me.ComboBox_Trainer.IntegralHeight = False
        Me.ComboBox_Trainer.Location = New System.Drawing.Point(499, 10)
        Me.ComboBox_Trainer.Name = "ComboBox_Trainer"
        Me.ComboBox_Trainer.Size = New System.Drawing.Size(109, 21)
        Me.ComboBox_Trainer.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(444, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "Reitlehrer"
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.resultset_previous
        Me.Button3.Location = New System.Drawing.Point(4, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 23)
        Me.Button3.TabIndex = 113
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.resultset_next
        Me.Button2.Location = New System.Drawing.Point(122, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(23, 23)
        Me.Button2.TabIndex = 112
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(32, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(85, 20)
        Me.DateTimePicker1.TabIndex = 111
        '
        'Button_Drucken
        '
        Me.Button_Drucken.Image = My.Resources.Resources.printer
        Me.Button_Drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drucken.Location = New System.Drawing.Point(369, 8)
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Size = New System.Drawing.Size(67, 23)
        Me.Button_Drucken.TabIndex = 110
        Me.Button_Drucken.Text = "Ansicht"
        Me.Button_Drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drucken.UseVisualStyleBackColor = True
        '
        'CheckBox_Editieren
        '
        Me.CheckBox_Editieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Editieren.AutoSize = True
        Me.CheckBox_Editieren.Location = New System.Drawing.Point(836, 11)
        Me.CheckBox_Editieren.Name = "CheckBox_Editieren"
        Me.CheckBox_Editieren.Size = New System.Drawing.Size(67, 17)
        Me.CheckBox_Editieren.TabIndex = 109
        Me.CheckBox_Editieren.Text = "Editieren"
        Me.CheckBox_Editieren.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 37)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer_Lots_FM)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(940, 605)
        Me.SplitContainer1.SplitterDistance = 732
        Me.SplitContainer1.TabIndex = 108
        '
        'SplitContainer_Lots_FM
        '
        Me.SplitContainer_Lots_FM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer_Lots_FM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Lots_FM.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_Lots_FM.Name = "SplitContainer_Lots_FM"
        '
        'SplitContainer_Lots_FM.Panel1
        '
        Me.SplitContainer_Lots_FM.Panel1.Controls.Add(Me.TableLayoutPanel_Belegungen)
        '
        'SplitContainer_Lots_FM.Panel2
        '
        Me.SplitContainer_Lots_FM.Panel2.Controls.Add(Me.TableLayoutPanel_FM)
        Me.SplitContainer_Lots_FM.Size = New System.Drawing.Size(732, 605)
        Me.SplitContainer_Lots_FM.SplitterDistance = 566
        Me.SplitContainer_Lots_FM.TabIndex = 0
        '
        'TableLayoutPanel_Belegungen
        '
        Me.TableLayoutPanel_Belegungen.AllowDrop = True
        Me.TableLayoutPanel_Belegungen.AutoScroll = True
        Me.TableLayoutPanel_Belegungen.AutoSize = True
        Me.TableLayoutPanel_Belegungen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Belegungen.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_Belegungen.ColumnCount = 1
        Me.TableLayoutPanel_Belegungen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Belegungen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Belegungen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Belegungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Belegungen.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Belegungen.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Belegungen.Name = "TableLayoutPanel_Belegungen"
        Me.TableLayoutPanel_Belegungen.RowCount = 1
        Me.TableLayoutPanel_Belegungen.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Belegungen.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Belegungen.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Belegungen.Size = New System.Drawing.Size(564, 603)
        Me.TableLayoutPanel_Belegungen.TabIndex = 108
        '
        'TableLayoutPanel_FM
        '
        Me.TableLayoutPanel_FM.AllowDrop = True
        Me.TableLayoutPanel_FM.AutoScroll = True
        Me.TableLayoutPanel_FM.AutoSize = True
        Me.TableLayoutPanel_FM.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_FM.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_FM.ColumnCount = 1
        Me.TableLayoutPanel_FM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_FM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_FM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_FM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_FM.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_FM.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_FM.Name = "TableLayoutPanel_FM"
        Me.TableLayoutPanel_FM.RowCount = 1
        Me.TableLayoutPanel_FM.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_FM.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_FM.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_FM.Size = New System.Drawing.Size(160, 603)
        Me.TableLayoutPanel_FM.TabIndex = 108
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel_Spare)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel_Schmied)
        Me.SplitContainer2.Size = New System.Drawing.Size(204, 605)
        Me.SplitContainer2.SplitterDistance = 352
        Me.SplitContainer2.TabIndex = 0
        '
        'TableLayoutPanel_Spare
        '
        Me.TableLayoutPanel_Spare.AllowDrop = True
        Me.TableLayoutPanel_Spare.AutoScroll = True
        Me.TableLayoutPanel_Spare.AutoSize = True
        Me.TableLayoutPanel_Spare.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Spare.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_Spare.ColumnCount = 1
        Me.TableLayoutPanel_Spare.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Spare.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Spare.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Spare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Spare.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Spare.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Spare.Name = "TableLayoutPanel_Spare"
        Me.TableLayoutPanel_Spare.RowCount = 1
        Me.TableLayoutPanel_Spare.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Spare.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Spare.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Spare.Size = New System.Drawing.Size(202, 350)
        Me.TableLayoutPanel_Spare.TabIndex = 108
        '
        'TableLayoutPanel_Schmied
        '
        Me.TableLayoutPanel_Schmied.AllowDrop = True
        Me.TableLayoutPanel_Schmied.AutoScroll = True
        Me.TableLayoutPanel_Schmied.AutoSize = True
        Me.TableLayoutPanel_Schmied.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Schmied.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_Schmied.ColumnCount = 1
        Me.TableLayoutPanel_Schmied.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Schmied.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Schmied.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Schmied.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Schmied.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Schmied.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Schmied.MinimumSize = New System.Drawing.Size(30, 150)
        Me.TableLayoutPanel_Schmied.Name = "TableLayoutPanel_Schmied"
        Me.TableLayoutPanel_Schmied.RowCount = 1
        Me.TableLayoutPanel_Schmied.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Schmied.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Schmied.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Schmied.Size = New System.Drawing.Size(202, 247)
        Me.TableLayoutPanel_Schmied.TabIndex = 109
        '
        'ReportDocument_Bestand
        '
        Me.ReportDocument_Bestand.Body = Nothing
        Me.ReportDocument_Bestand.DocumentName = "Belegungsliste"
        Me.ReportDocument_Bestand.PageFooter = Nothing
        Me.ReportDocument_Bestand.PageHeader = Nothing
        '
        'ReportDocument_Futterplan
        '
        Me.ReportDocument_Futterplan.Body = Nothing
        Me.ReportDocument_Futterplan.DocumentName = "Futterplan"
        Me.ReportDocument_Futterplan.DocumentUnit = System.Drawing.GraphicsUnit.Millimeter
        Me.ReportDocument_Futterplan.PageFooter = Nothing
        Me.ReportDocument_Futterplan.PageHeader = Nothing
        '
        'Timer_Refresh
        '
        Me.Timer_Refresh.Enabled = True
        Me.Timer_Refresh.Interval = 2000
        '
        'Reitstunden_Board
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(946, 645)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Reitstunden_Board"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = "Reitstundenboard"
        Me.Text = "Reitstundenboard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer_Lots_FM.Panel1.ResumeLayout(False)
        Me.SplitContainer_Lots_FM.Panel1.PerformLayout()
        Me.SplitContainer_Lots_FM.Panel2.ResumeLayout(False)
        Me.SplitContainer_Lots_FM.Panel2.PerformLayout()
        Me.SplitContainer_Lots_FM.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_Kontaktliste As System.Windows.Forms.ImageList
    Friend WithEvents Button_Bestand_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents ReportDocument_Bestand As ReportPrinting.ReportDocument
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CheckBox_Editieren As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Drucken As System.Windows.Forms.Button
    Friend WithEvents ReportDocument_Futterplan As ReportPrinting.ReportDocument
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel_Spare As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel_Schmied As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Trainer As System.Windows.Forms.ComboBox
    Friend WithEvents Timer_Refresh As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer_Lots_FM As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel_Belegungen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel_FM As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Editieren As System.Windows.Forms.Button
    Friend WithEvents Button_Trainingsplan As System.Windows.Forms.Button
End Class
