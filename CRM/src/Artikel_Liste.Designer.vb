<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Artikel_Liste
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip_Artikelliste = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Übernehmen = New System.Windows.Forms.ToolStripButton()
        Me.ListBox_Warengruppen = New System.Windows.Forms.ListBox()
        Me.DataGridView_Artikel = New System.Windows.Forms.DataGridView()
        Me.ReportDocument_Preisliste = New ReportPrinting.ReportDocument()
        Me.ToolStrip_Artikelliste.SuspendLayout()
        CType(Me.DataGridView_Artikel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Artikelliste
        '
        Me.ToolStrip_Artikelliste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Aktualisieren, Me.ToolStripSeparator2, Me.ToolStripButton_Drucken, Me.ToolStripSeparator3, Me.ToolStripButton_Übernehmen})
        Me.ToolStrip_Artikelliste.Name = "ToolStrip_Artikelliste"
        Me.ToolStrip_Artikelliste.Size = New System.Drawing.Size(800, 25)
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Text = "Neuer Artikel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton_Aktualisieren
        '
        Me.ToolStripButton_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Aktualisieren.Name = "ToolStripButton_Aktualisieren"
        Me.ToolStripButton_Aktualisieren.Text = "Aktualisieren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Text = "Preisliste drucken"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripButton_Übernehmen
        '
        Me.ToolStripButton_Übernehmen.Image = My.Resources.Resources.bullet_tick
        Me.ToolStripButton_Übernehmen.Name = "ToolStripButton_Übernehmen"
        Me.ToolStripButton_Übernehmen.Text = "Übernehmen"
        Me.ToolStripButton_Übernehmen.Visible = False
        '
        'ListBox_Warengruppen
        '
        Me.ListBox_Warengruppen.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBox_Warengruppen.Name = "ListBox_Warengruppen"
        Me.ListBox_Warengruppen.Size = New System.Drawing.Size(180, 475)
        '
        'DataGridView_Artikel
        '
        Me.DataGridView_Artikel.AllowUserToAddRows = False
        Me.DataGridView_Artikel.AllowUserToDeleteRows = False
        Me.DataGridView_Artikel.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Artikel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Artikel.MultiSelect = False
        Me.DataGridView_Artikel.Name = "DataGridView_Artikel"
        Me.DataGridView_Artikel.ReadOnly = True
        Me.DataGridView_Artikel.RowHeadersVisible = False
        Me.DataGridView_Artikel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ReportDocument_Preisliste
        '
        Me.ReportDocument_Preisliste.Body = Nothing
        Me.ReportDocument_Preisliste.DocumentName = "Preisliste"
        Me.ReportDocument_Preisliste.PageFooter = Nothing
        Me.ReportDocument_Preisliste.PageHeader = Nothing
        '
        'Artikel_Liste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridView_Artikel)
        Me.Controls.Add(Me.ListBox_Warengruppen)
        Me.Controls.Add(Me.ToolStrip_Artikelliste)
        Me.Name = "Artikel_Liste"
        Me.Text = "Artikelliste"
        Me.ToolStrip_Artikelliste.ResumeLayout(False)
        Me.ToolStrip_Artikelliste.PerformLayout()
        CType(Me.DataGridView_Artikel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Artikelliste As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Übernehmen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListBox_Warengruppen As System.Windows.Forms.ListBox
    Friend WithEvents DataGridView_Artikel As System.Windows.Forms.DataGridView
    Friend WithEvents ReportDocument_Preisliste As ReportPrinting.ReportDocument
End Class
