<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Beritt_Liste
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
        Me.ToolStrip_Liste = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Öffnen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.Panel_Zeitraum = New System.Windows.Forms.Panel()
        Me.Label_Von = New System.Windows.Forms.Label()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.Label_Bis = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.DataGridView_Beritt = New System.Windows.Forms.DataGridView()
        Me.ReportDocument_Beritt = New ReportPrinting.ReportDocument()
        Me.ToolStrip_Liste.SuspendLayout()
        Me.Panel_Zeitraum.SuspendLayout()
        CType(Me.DataGridView_Beritt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Liste
        '
        Me.ToolStrip_Liste.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Liste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripButton_Öffnen, Me.ToolStripSeparator1, Me.ToolStripButton_Drucken, Me.ToolStripSeparator2, Me.ToolStripButton_Aktualisieren})
        Me.ToolStrip_Liste.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Liste.Name = "ToolStrip_Liste"
        Me.ToolStrip_Liste.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip_Liste.TabIndex = 0
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.date_add
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripButton_Neu.Text = "Neu"
        '
        'ToolStripButton_Öffnen
        '
        Me.ToolStripButton_Öffnen.Image = My.Resources.Resources.date_edit
        Me.ToolStripButton_Öffnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Öffnen.Name = "ToolStripButton_Öffnen"
        Me.ToolStripButton_Öffnen.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripButton_Öffnen.Text = "Öffnen"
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
        'Panel_Zeitraum
        '
        Me.Panel_Zeitraum.Controls.Add(Me.DateTimePicker_Bis)
        Me.Panel_Zeitraum.Controls.Add(Me.Label_Bis)
        Me.Panel_Zeitraum.Controls.Add(Me.DateTimePicker_Von)
        Me.Panel_Zeitraum.Controls.Add(Me.Label_Von)
        Me.Panel_Zeitraum.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Zeitraum.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Zeitraum.Name = "Panel_Zeitraum"
        Me.Panel_Zeitraum.Size = New System.Drawing.Size(800, 32)
        Me.Panel_Zeitraum.TabIndex = 1
        '
        'Label_Von
        '
        Me.Label_Von.AutoSize = True
        Me.Label_Von.Location = New System.Drawing.Point(6, 9)
        Me.Label_Von.Name = "Label_Von"
        Me.Label_Von.Size = New System.Drawing.Size(26, 13)
        Me.Label_Von.TabIndex = 0
        Me.Label_Von.Text = "Von"
        '
        'DateTimePicker_Von
        '
        Me.DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Von.Location = New System.Drawing.Point(38, 5)
        Me.DateTimePicker_Von.Name = "DateTimePicker_Von"
        Me.DateTimePicker_Von.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker_Von.TabIndex = 1
        '
        'Label_Bis
        '
        Me.Label_Bis.AutoSize = True
        Me.Label_Bis.Location = New System.Drawing.Point(145, 9)
        Me.Label_Bis.Name = "Label_Bis"
        Me.Label_Bis.Size = New System.Drawing.Size(21, 13)
        Me.Label_Bis.TabIndex = 2
        Me.Label_Bis.Text = "bis"
        '
        'DateTimePicker_Bis
        '
        Me.DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Bis.Location = New System.Drawing.Point(172, 5)
        Me.DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        Me.DateTimePicker_Bis.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker_Bis.TabIndex = 3
        '
        'DataGridView_Beritt
        '
        Me.DataGridView_Beritt.AllowUserToAddRows = False
        Me.DataGridView_Beritt.AllowUserToDeleteRows = False
        Me.DataGridView_Beritt.AllowUserToResizeRows = False
        Me.DataGridView_Beritt.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Beritt.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Beritt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Beritt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Beritt.Location = New System.Drawing.Point(0, 57)
        Me.DataGridView_Beritt.MultiSelect = False
        Me.DataGridView_Beritt.Name = "DataGridView_Beritt"
        Me.DataGridView_Beritt.ReadOnly = True
        Me.DataGridView_Beritt.RowHeadersVisible = False
        Me.DataGridView_Beritt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Beritt.Size = New System.Drawing.Size(800, 393)
        Me.DataGridView_Beritt.TabIndex = 2
        '
        'ReportDocument_Beritt
        '
        Me.ReportDocument_Beritt.Body = Nothing
        Me.ReportDocument_Beritt.DocumentName = "Ausbildung und Training"
        Me.ReportDocument_Beritt.PageFooter = Nothing
        Me.ReportDocument_Beritt.PageHeader = Nothing
        '
        'Beritt_Liste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.DataGridView_Beritt)
        Me.Controls.Add(Me.Panel_Zeitraum)
        Me.Controls.Add(Me.ToolStrip_Liste)
        Me.Name = "Beritt_Liste"
        Me.TabText = "Ausbildung und Training"
        Me.Text = "Ausbildung und Training"
        Me.ToolStrip_Liste.ResumeLayout(False)
        Me.ToolStrip_Liste.PerformLayout()
        Me.Panel_Zeitraum.ResumeLayout(False)
        Me.Panel_Zeitraum.PerformLayout()
        CType(Me.DataGridView_Beritt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Liste As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Öffnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel_Zeitraum As System.Windows.Forms.Panel
    Friend WithEvents Label_Von As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Bis As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridView_Beritt As System.Windows.Forms.DataGridView
    Friend WithEvents ReportDocument_Beritt As ReportPrinting.ReportDocument

End Class
