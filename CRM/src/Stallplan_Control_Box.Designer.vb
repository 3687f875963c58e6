<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stallplan_Control_Box
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuBoxen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BoxZuordnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntfernenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_Box = New System.Windows.Forms.Label()
        Me.Label_Pferd = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ContextMenuBoxen
        '
        Me.ContextMenuBoxen.Name = "ContextMenuBoxen"
        Me.ContextMenuBoxen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoxZuordnenToolStripMenuItem, Me.EntfernenToolStripMenuItem})
        '
        'BoxZuordnenToolStripMenuItem
        '
        Me.BoxZuordnenToolStripMenuItem.Name = "BoxZuordnenToolStripMenuItem"
        Me.BoxZuordnenToolStripMenuItem.Text = "Box zuordnen"
        '
        'EntfernenToolStripMenuItem
        '
        Me.EntfernenToolStripMenuItem.Name = "EntfernenToolStripMenuItem"
        Me.EntfernenToolStripMenuItem.Text = "Entfernen"
        '
        'Label_Box
        '
        Me.Label_Box.Name = "Label_Box"
        Me.Label_Box.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Box.Height = 16
        Me.Label_Box.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Pferd
        '
        Me.Label_Pferd.Name = "Label_Pferd"
        Me.Label_Pferd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Pferd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Stallplan_Control_Box
        '
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContextMenuStrip = Me.ContextMenuBoxen
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "Stallplan_Control_Box"
        Me.Size = New System.Drawing.Size(110, 60)
        Me.Controls.Add(Me.Label_Pferd)
        Me.Controls.Add(Me.Label_Box)

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContextMenuBoxen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BoxZuordnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntfernenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_Box As System.Windows.Forms.Label
    Friend WithEvents Label_Pferd As System.Windows.Forms.Label
End Class
