<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DMS_Verschieben
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DMS_Verschieben))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView_DMS_Kategorie = New System.Windows.Forms.TreeView()
        Me.GroupBoxDMS_Suche = New System.Windows.Forms.GroupBox()
        Me.TextDokumentensuche = New System.Windows.Forms.TextBox()
        Me.GroupBoxDMS_Filter = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton_Filtern_Art = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Filtern_Datum = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker_Filtern_2 = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Filtern_1 = New System.Windows.Forms.DateTimePicker()
        Me.ButtonDMS_Verschieben = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.DataGridDokumentListe = New System.Windows.Forms.DataGridView()
        Me.ImageList_DMS = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button_Auswählen = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxDMS_Suche.SuspendLayout()
        Me.GroupBoxDMS_Filter.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.DataGridDokumentListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TreeView_DMS_Kategorie)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(227, 353)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kategorien"
        '
        'TreeView_DMS_Kategorie
        '
        Me.TreeView_DMS_Kategorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_DMS_Kategorie.HideSelection = False
        Me.TreeView_DMS_Kategorie.Location = New System.Drawing.Point(3, 16)
        Me.TreeView_DMS_Kategorie.Name = "TreeView_DMS_Kategorie"
        Me.TreeView_DMS_Kategorie.Size = New System.Drawing.Size(221, 334)
        Me.TreeView_DMS_Kategorie.TabIndex = 0
        '
        'GroupBoxDMS_Suche
        '
        Me.GroupBoxDMS_Suche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDMS_Suche.Controls.Add(Me.TextDokumentensuche)
        Me.GroupBoxDMS_Suche.Location = New System.Drawing.Point(50, 172)
        Me.GroupBoxDMS_Suche.Name = "GroupBoxDMS_Suche"
        Me.GroupBoxDMS_Suche.Size = New System.Drawing.Size(227, 44)
        Me.GroupBoxDMS_Suche.TabIndex = 2
        Me.GroupBoxDMS_Suche.TabStop = False
        Me.GroupBoxDMS_Suche.Text = "Suche"
        Me.GroupBoxDMS_Suche.Visible = False
        '
        'TextDokumentensuche
        '
        Me.TextDokumentensuche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDokumentensuche.Location = New System.Drawing.Point(6, 14)
        Me.TextDokumentensuche.Name = "TextDokumentensuche"
        Me.TextDokumentensuche.Size = New System.Drawing.Size(215, 20)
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
        Me.GroupBoxDMS_Filter.Location = New System.Drawing.Point(44, 42)
        Me.GroupBoxDMS_Filter.Name = "GroupBoxDMS_Filter"
        Me.GroupBoxDMS_Filter.Size = New System.Drawing.Size(230, 80)
        Me.GroupBoxDMS_Filter.TabIndex = 1
        Me.GroupBoxDMS_Filter.TabStop = False
        Me.GroupBoxDMS_Filter.Text = "Filter"
        Me.GroupBoxDMS_Filter.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "von"
        '
        'RadioButton_Filtern_Art
        '
        Me.RadioButton_Filtern_Art.AutoSize = True
        Me.RadioButton_Filtern_Art.Checked = True
        Me.RadioButton_Filtern_Art.Location = New System.Drawing.Point(6, 14)
        Me.RadioButton_Filtern_Art.Name = "RadioButton_Filtern_Art"
        Me.RadioButton_Filtern_Art.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton_Filtern_Art.TabIndex = 1
        Me.RadioButton_Filtern_Art.TabStop = True
        Me.RadioButton_Filtern_Art.Text = "Kategorie"
        Me.RadioButton_Filtern_Art.UseVisualStyleBackColor = True
        '
        'RadioButton_Filtern_Datum
        '
        Me.RadioButton_Filtern_Datum.AutoSize = True
        Me.RadioButton_Filtern_Datum.Location = New System.Drawing.Point(6, 32)
        Me.RadioButton_Filtern_Datum.Name = "RadioButton_Filtern_Datum"
        Me.RadioButton_Filtern_Datum.Size = New System.Drawing.Size(93, 17)
        Me.RadioButton_Filtern_Datum.TabIndex = 2
        Me.RadioButton_Filtern_Datum.Text = "Datum wählen"
        Me.RadioButton_Filtern_Datum.UseVisualStyleBackColor = True
        '
        'DateTimePicker_Filtern_2
        '
        Me.DateTimePicker_Filtern_2.Enabled = False
        Me.DateTimePicker_Filtern_2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Filtern_2.Location = New System.Drawing.Point(142, 53)
        Me.DateTimePicker_Filtern_2.Name = "DateTimePicker_Filtern_2"
        Me.DateTimePicker_Filtern_2.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePicker_Filtern_2.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(119, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "bis"
        '
        'DateTimePicker_Filtern_1
        '
        Me.DateTimePicker_Filtern_1.Enabled = False
        Me.DateTimePicker_Filtern_1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Filtern_1.Location = New System.Drawing.Point(34, 53)
        Me.DateTimePicker_Filtern_1.Name = "DateTimePicker_Filtern_1"
        Me.DateTimePicker_Filtern_1.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePicker_Filtern_1.TabIndex = 3
        '
        'ButtonDMS_Verschieben
        '
        Me.ButtonDMS_Verschieben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDMS_Verschieben.Image = My.Resources.Resources.bullet_go
        Me.ButtonDMS_Verschieben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDMS_Verschieben.Location = New System.Drawing.Point(9, 325)
        Me.ButtonDMS_Verschieben.Name = "ButtonDMS_Verschieben"
        Me.ButtonDMS_Verschieben.Size = New System.Drawing.Size(88, 25)
        Me.ButtonDMS_Verschieben.TabIndex = 5
        Me.ButtonDMS_Verschieben.Text = "Verschieben"
        Me.ButtonDMS_Verschieben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonDMS_Verschieben.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox18.Controls.Add(Me.DataGridDokumentListe)
        Me.GroupBox18.Controls.Add(Me.GroupBoxDMS_Filter)
        Me.GroupBox18.Controls.Add(Me.GroupBoxDMS_Suche)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(329, 316)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Dokumentenmappen"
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
        Me.DataGridDokumentListe.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDokumentListe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridDokumentListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridDokumentListe.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridDokumentListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridDokumentListe.Location = New System.Drawing.Point(3, 16)
        Me.DataGridDokumentListe.Name = "DataGridDokumentListe"
        Me.DataGridDokumentListe.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridDokumentListe.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridDokumentListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridDokumentListe.Size = New System.Drawing.Size(323, 297)
        Me.DataGridDokumentListe.TabIndex = 0
        '
        'ImageList_DMS
        '
        Me.ImageList_DMS.ImageStream = CType(resources.GetObject("ImageList_DMS.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_DMS.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_DMS.Images.SetKeyName(0, "folder.png")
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Auswählen)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Abbrechen)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox18)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonDMS_Verschieben)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer1.Size = New System.Drawing.Size(584, 362)
        Me.SplitContainer1.SplitterDistance = 239
        Me.SplitContainer1.TabIndex = 18
        '
        'Button_Auswählen
        '
        Me.Button_Auswählen.Location = New System.Drawing.Point(179, 327)
        Me.Button_Auswählen.Name = "Button_Auswählen"
        Me.Button_Auswählen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Auswählen.TabIndex = 7
        Me.Button_Auswählen.Text = "Auswählen "
        Me.Button_Auswählen.UseVisualStyleBackColor = True
        Me.Button_Auswählen.Visible = False
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(260, 327)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 6
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'DMS_Verschieben
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "DMS_Verschieben"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokument verschieben"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBoxDMS_Suche.ResumeLayout(False)
        Me.GroupBoxDMS_Suche.PerformLayout()
        Me.GroupBoxDMS_Filter.ResumeLayout(False)
        Me.GroupBoxDMS_Filter.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.DataGridDokumentListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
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
    Friend WithEvents GroupBoxDMS_Suche As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxDMS_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents TextDokumentensuche As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker_Filtern_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonDMS_Verschieben As System.Windows.Forms.Button
    Friend WithEvents DataGridDokumentListe As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimePicker_Filtern_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton_Filtern_Art As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Filtern_Datum As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView_DMS_Kategorie As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImageList_DMS As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents Button_Auswählen As System.Windows.Forms.Button
End Class
