<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wiedervorlage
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.GroupBox_Postenliste = New System.Windows.Forms.GroupBox()
        Me.DataGrid_Wiedervorlageliste = New System.Windows.Forms.DataGridView()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.Button_Bestand_Aktualisieren = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Kurzwahl = New System.Windows.Forms.ComboBox()
        Me.Button_vor = New System.Windows.Forms.Button()
        Me.Button_zurück = New System.Windows.Forms.Button()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Postenliste.SuspendLayout()
        CType(Me.DataGrid_Wiedervorlageliste, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'GroupBox_Postenliste
        '
        Me.GroupBox_Postenliste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Postenliste.Controls.Add(Me.DataGrid_Wiedervorlageliste)
        Me.GroupBox_Postenliste.Location = New System.Drawing.Point(9, 38)
        Me.GroupBox_Postenliste.Name = "GroupBox_Postenliste"
        Me.GroupBox_Postenliste.Size = New System.Drawing.Size(804, 564)
        Me.GroupBox_Postenliste.TabIndex = 0
        Me.GroupBox_Postenliste.TabStop = False
        Me.GroupBox_Postenliste.Text = "Wiedervorlageliste"
        '
        'DataGrid_Wiedervorlageliste
        '
        Me.DataGrid_Wiedervorlageliste.AllowUserToAddRows = False
        Me.DataGrid_Wiedervorlageliste.AllowUserToDeleteRows = False
        Me.DataGrid_Wiedervorlageliste.AllowUserToResizeColumns = False
        Me.DataGrid_Wiedervorlageliste.AllowUserToResizeRows = False
        Me.DataGrid_Wiedervorlageliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid_Wiedervorlageliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGrid_Wiedervorlageliste.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGrid_Wiedervorlageliste.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGrid_Wiedervorlageliste.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGrid_Wiedervorlageliste.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGrid_Wiedervorlageliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_Wiedervorlageliste.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid_Wiedervorlageliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_Wiedervorlageliste.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGrid_Wiedervorlageliste.Location = New System.Drawing.Point(3, 16)
        Me.DataGrid_Wiedervorlageliste.MultiSelect = False
        Me.DataGrid_Wiedervorlageliste.Name = "DataGrid_Wiedervorlageliste"
        Me.DataGrid_Wiedervorlageliste.ReadOnly = True
        Me.DataGrid_Wiedervorlageliste.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGrid_Wiedervorlageliste.RowHeadersVisible = False
        Me.DataGrid_Wiedervorlageliste.RowHeadersWidth = 5
        Me.DataGrid_Wiedervorlageliste.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid_Wiedervorlageliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid_Wiedervorlageliste.Size = New System.Drawing.Size(798, 545)
        Me.DataGrid_Wiedervorlageliste.TabIndex = 99
        '
        'DateTimePicker_Von
        '
        Me.DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Von.Location = New System.Drawing.Point(185, 11)
        Me.DateTimePicker_Von.Name = "DateTimePicker_Von"
        Me.DateTimePicker_Von.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Von.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(166, 13)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Anzeige aller Wiedervorlagen von"
        '
        'DateTimePicker_Bis
        '
        Me.DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Bis.Location = New System.Drawing.Point(294, 11)
        Me.DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        Me.DateTimePicker_Bis.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Bis.TabIndex = 56
        '
        'Button_Bestand_Aktualisieren
        '
        Me.Button_Bestand_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Bestand_Aktualisieren.Location = New System.Drawing.Point(382, 9)
        Me.Button_Bestand_Aktualisieren.Name = "Button_Bestand_Aktualisieren"
        Me.Button_Bestand_Aktualisieren.Size = New System.Drawing.Size(23, 23)
        Me.Button_Bestand_Aktualisieren.TabIndex = 57
        Me.Button_Bestand_Aktualisieren.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(271, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "bis"
        '
        'ComboBox_Kurzwahl
        '
        Me.ComboBox_Kurzwahl.FormattingEnabled = True
        Me.ComboBox_Kurzwahl.Items.AddRange(New Object() {"Tag", "Monat", "Jahr"})
        Me.ComboBox_Kurzwahl.Location = New System.Drawing.Point(439, 10)
        Me.ComboBox_Kurzwahl.Name = "ComboBox_Kurzwahl"
        Me.ComboBox_Kurzwahl.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox_Kurzwahl.TabIndex = 78
        '
        'Button_vor
        '
        Me.Button_vor.Image = My.Resources.Resources.resultset_next
        Me.Button_vor.Location = New System.Drawing.Point(517, 9)
        Me.Button_vor.Name = "Button_vor"
        Me.Button_vor.Size = New System.Drawing.Size(23, 23)
        Me.Button_vor.TabIndex = 77
        Me.Button_vor.UseVisualStyleBackColor = True
        '
        'Button_zurück
        '
        Me.Button_zurück.Image = My.Resources.Resources.resultset_previous
        Me.Button_zurück.Location = New System.Drawing.Point(410, 9)
        Me.Button_zurück.Name = "Button_zurück"
        Me.Button_zurück.Size = New System.Drawing.Size(23, 23)
        Me.Button_zurück.TabIndex = 76
        Me.Button_zurück.UseVisualStyleBackColor = True
        '
        'Wiedervorlage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(825, 614)
        Me.Controls.Add(Me.ComboBox_Kurzwahl)
        Me.Controls.Add(Me.Button_vor)
        Me.Controls.Add(Me.Button_zurück)
        Me.Controls.Add(Me.DateTimePicker_Bis)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Bestand_Aktualisieren)
        Me.Controls.Add(Me.DateTimePicker_Von)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox_Postenliste)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Wiedervorlage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = ""
        Me.Text = "Wiedervorlage"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Postenliste.ResumeLayout(False)
        CType(Me.DataGrid_Wiedervorlageliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DataGrid_Wiedervorlageliste As System.Windows.Forms.DataGridView
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_Postenliste As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Bestand_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Kurzwahl As System.Windows.Forms.ComboBox
    Friend WithEvents Button_vor As System.Windows.Forms.Button
    Friend WithEvents Button_zurück As System.Windows.Forms.Button

End Class
