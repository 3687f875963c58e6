<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Drucken_Vorschau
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
        Me.ToolStrip_Vorschau = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Zurück = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel_Seite = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton_Weiter = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewControl_Vorschau = New System.Windows.Forms.PrintPreviewControl()
        Me.PrintDialog_Vorschau = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip_Vorschau.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip_Vorschau
        '
        Me.ToolStrip_Vorschau.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Vorschau.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Drucken, Me.ToolStripSeparator1, Me.ToolStripButton_Zurück, Me.ToolStripLabel_Seite, Me.ToolStripButton_Weiter})
        Me.ToolStrip_Vorschau.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_Vorschau.Name = "ToolStrip_Vorschau"
        Me.ToolStrip_Vorschau.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip_Vorschau.TabIndex = 0
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Size = New System.Drawing.Size(55, 22)
        Me.ToolStripButton_Drucken.Text = "Drucken"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Zurück
        '
        Me.ToolStripButton_Zurück.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Zurück.Name = "ToolStripButton_Zurück"
        Me.ToolStripButton_Zurück.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Zurück.Text = "<"
        Me.ToolStripButton_Zurück.ToolTipText = "Vorherige Seite"
        '
        'ToolStripLabel_Seite
        '
        Me.ToolStripLabel_Seite.Name = "ToolStripLabel_Seite"
        Me.ToolStripLabel_Seite.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripLabel_Seite.Text = "Seite 1"
        '
        'ToolStripButton_Weiter
        '
        Me.ToolStripButton_Weiter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Weiter.Name = "ToolStripButton_Weiter"
        Me.ToolStripButton_Weiter.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Weiter.Text = ">"
        Me.ToolStripButton_Weiter.ToolTipText = "Nächste Seite"
        '
        'PrintPreviewControl_Vorschau
        '
        Me.PrintPreviewControl_Vorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl_Vorschau.Location = New System.Drawing.Point(0, 25)
        Me.PrintPreviewControl_Vorschau.Name = "PrintPreviewControl_Vorschau"
        Me.PrintPreviewControl_Vorschau.Size = New System.Drawing.Size(784, 536)
        Me.PrintPreviewControl_Vorschau.TabIndex = 1
        '
        'PrintDialog_Vorschau
        '
        Me.PrintDialog_Vorschau.UseEXDialog = True
        '
        'Drucken_Vorschau
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.PrintPreviewControl_Vorschau)
        Me.Controls.Add(Me.ToolStrip_Vorschau)
        Me.Name = "Drucken_Vorschau"
        Me.Text = "Druckvorschau"
        Me.ToolStrip_Vorschau.ResumeLayout(False)
        Me.ToolStrip_Vorschau.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Vorschau As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Zurück As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel_Seite As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton_Weiter As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewControl_Vorschau As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintDialog_Vorschau As System.Windows.Forms.PrintDialog
End Class
