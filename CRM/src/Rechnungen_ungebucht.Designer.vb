<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rechnungen_ungebucht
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
        Me.ToolStrip_Rechnungen_ungebucht = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView_Rechnungen = New System.Windows.Forms.DataGridView()
        Me.ToolStrip_Rechnungen_ungebucht.SuspendLayout()
        CType(Me.DataGridView_Rechnungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Rechnungen_ungebucht
        '
        Me.ToolStrip_Rechnungen_ungebucht.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Aktualisieren})
        Me.ToolStrip_Rechnungen_ungebucht.Name = "ToolStrip_Rechnungen_ungebucht"
        Me.ToolStrip_Rechnungen_ungebucht.Size = New System.Drawing.Size(800, 25)
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Text = "Neue Rechnung"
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
        'DataGridView_Rechnungen
        '
        Me.DataGridView_Rechnungen.AllowUserToAddRows = False
        Me.DataGridView_Rechnungen.AllowUserToDeleteRows = False
        Me.DataGridView_Rechnungen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Rechnungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Rechnungen.MultiSelect = False
        Me.DataGridView_Rechnungen.Name = "DataGridView_Rechnungen"
        Me.DataGridView_Rechnungen.ReadOnly = True
        Me.DataGridView_Rechnungen.RowHeadersVisible = False
        Me.DataGridView_Rechnungen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Rechnungen_ungebucht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridView_Rechnungen)
        Me.Controls.Add(Me.ToolStrip_Rechnungen_ungebucht)
        Me.Name = "Rechnungen_ungebucht"
        Me.Text = "Ungebuchte Rechnungen"
        Me.ToolStrip_Rechnungen_ungebucht.ResumeLayout(False)
        Me.ToolStrip_Rechnungen_ungebucht.PerformLayout()
        CType(Me.DataGridView_Rechnungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Rechnungen_ungebucht As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView_Rechnungen As System.Windows.Forms.DataGridView
End Class
