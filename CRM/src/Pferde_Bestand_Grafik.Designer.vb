<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pferde_Bestand_Grafik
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pferde_Bestand_Grafik))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ImageList_Kontaktliste = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Auswahl_Kathegorie = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_Bestand_Aktualisieren = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Drucken_alle = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button_Drucken_Futterplan = New System.Windows.Forms.Button()
        Me.Button_Drucken = New System.Windows.Forms.Button()
        Me.CheckBox_Editieren = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel_Belegungen = New System.Windows.Forms.TableLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.NumericUpDown_Y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_X = New System.Windows.Forms.NumericUpDown()
        Me.ReportDocument_Bestand = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Futterplan = New ReportPrinting.ReportDocument()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ImageList_Kontaktliste
        '
        Me.ImageList_Kontaktliste.ImageStream = CType(resources.GetObject("ImageList_Kontaktliste.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Kontaktliste.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Kontaktliste.Images.SetKeyName(0, "folder_user.png")
        Me.ImageList_Kontaktliste.Images.SetKeyName(1, "folder.png")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Stall/ Kategorie "
        '
        'ComboBox_Auswahl_Kathegorie
        '
        Me.ComboBox_Auswahl_Kathegorie.FormattingEnabled = True
        Me.ComboBox_Auswahl_Kathegorie.Location = New System.Drawing.Point(100, 9)
        Me.ComboBox_Auswahl_Kathegorie.Name = "ComboBox_Auswahl_Kathegorie"
        Me.ComboBox_Auswahl_Kathegorie.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Auswahl_Kathegorie.TabIndex = 100
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(719, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Y"
        '
        'Button_Bestand_Aktualisieren
        '
        Me.Button_Bestand_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Bestand_Aktualisieren.Location = New System.Drawing.Point(282, 7)
        Me.Button_Bestand_Aktualisieren.Name = "Button_Bestand_Aktualisieren"
        Me.Button_Bestand_Aktualisieren.Size = New System.Drawing.Size(23, 23)
        Me.Button_Bestand_Aktualisieren.TabIndex = 57
        Me.Button_Bestand_Aktualisieren.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(637, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "X"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_Drucken_alle)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button_Drucken_Futterplan)
        Me.Panel1.Controls.Add(Me.Button_Drucken)
        Me.Panel1.Controls.Add(Me.CheckBox_Editieren)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Y)
        Me.Panel1.Controls.Add(Me.NumericUpDown_X)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComboBox_Auswahl_Kathegorie)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button_Bestand_Aktualisieren)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(891, 421)
        Me.Panel1.TabIndex = 59
        '
        'Button_Drucken_alle
        '
        Me.Button_Drucken_alle.Image = My.Resources.Resources.printer
        Me.Button_Drucken_alle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drucken_alle.Location = New System.Drawing.Point(548, 7)
        Me.Button_Drucken_alle.Name = "Button_Drucken_alle"
        Me.Button_Drucken_alle.Size = New System.Drawing.Size(80, 23)
        Me.Button_Drucken_alle.TabIndex = 113
        Me.Button_Drucken_alle.Text = "Alle Pläne"
        Me.Button_Drucken_alle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drucken_alle.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.bullet_go
        Me.Button3.Location = New System.Drawing.Point(227, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 23)
        Me.Button3.TabIndex = 112
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button_Drucken_Futterplan
        '
        Me.Button_Drucken_Futterplan.Image = My.Resources.Resources.printer
        Me.Button_Drucken_Futterplan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drucken_Futterplan.Location = New System.Drawing.Point(468, 7)
        Me.Button_Drucken_Futterplan.Name = "Button_Drucken_Futterplan"
        Me.Button_Drucken_Futterplan.Size = New System.Drawing.Size(80, 23)
        Me.Button_Drucken_Futterplan.TabIndex = 111
        Me.Button_Drucken_Futterplan.Text = "Futterplan"
        Me.Button_Drucken_Futterplan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drucken_Futterplan.UseVisualStyleBackColor = True
        '
        'Button_Drucken
        '
        Me.Button_Drucken.Image = My.Resources.Resources.printer
        Me.Button_Drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drucken.Location = New System.Drawing.Point(383, 7)
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Size = New System.Drawing.Size(67, 23)
        Me.Button_Drucken.TabIndex = 110
        Me.Button_Drucken.Text = "Ansicht"
        Me.Button_Drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drucken.UseVisualStyleBackColor = True
        '
        'CheckBox_Editieren
        '
        Me.CheckBox_Editieren.AutoSize = True
        Me.CheckBox_Editieren.Location = New System.Drawing.Point(311, 10)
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
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel_Belegungen)
        Me.SplitContainer1.Size = New System.Drawing.Size(885, 381)
        Me.SplitContainer1.SplitterDistance = 241
        Me.SplitContainer1.TabIndex = 108
        '
        'TableLayoutPanel_Belegungen
        '
        Me.TableLayoutPanel_Belegungen.AutoScroll = True
        Me.TableLayoutPanel_Belegungen.AutoSize = True
        Me.TableLayoutPanel_Belegungen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Belegungen.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel_Belegungen.ColumnCount = 3
        Me.TableLayoutPanel_Belegungen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Belegungen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Belegungen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Belegungen.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Belegungen.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Belegungen.Name = "TableLayoutPanel_Belegungen"
        Me.TableLayoutPanel_Belegungen.RowCount = 3
        Me.TableLayoutPanel_Belegungen.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Belegungen.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Belegungen.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Belegungen.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel_Belegungen.TabIndex = 107
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(804, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 104
        Me.Button2.Text = "Erstellen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Y
        '
        Me.NumericUpDown_Y.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Y.Location = New System.Drawing.Point(737, 8)
        Me.NumericUpDown_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Y.Name = "NumericUpDown_Y"
        Me.NumericUpDown_Y.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Y.TabIndex = 103
        Me.NumericUpDown_Y.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_X
        '
        Me.NumericUpDown_X.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_X.Location = New System.Drawing.Point(655, 8)
        Me.NumericUpDown_X.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_X.Name = "NumericUpDown_X"
        Me.NumericUpDown_X.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_X.TabIndex = 102
        Me.NumericUpDown_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'Pferde_Bestand_Grafik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(891, 421)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Pferde_Bestand_Grafik"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = "Stallplan"
        Me.Text = "Stallbelegung Grafik"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImageList_Kontaktliste As ImageList
    Friend WithEvents Label3 As Label
    Friend WithEvents Button_Bestand_Aktualisieren As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ReportDocument_Bestand As ReportPrinting.ReportDocument
    Friend WithEvents ComboBox_Auswahl_Kathegorie As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents NumericUpDown_Y As NumericUpDown
    Friend WithEvents NumericUpDown_X As NumericUpDown
    Friend WithEvents Button2 As Button
    Friend WithEvents TableLayoutPanel_Belegungen As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents CheckBox_Editieren As CheckBox
    Friend WithEvents Button_Drucken As Button
    Friend WithEvents ReportDocument_Futterplan As ReportPrinting.ReportDocument
    Friend WithEvents Button_Drucken_Futterplan As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button_Drucken_alle As Button
End Class
