<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Training_Board_Control
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.Label_Pferdename = New System.Windows.Forms.Label()
        Me.Label_Bemerkung = New System.Windows.Forms.Label()
        Me.Button_Entfernen = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_Zuweisung_Serie = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Serie_Zuweisen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Serie_Entfernen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Zuweisung_Serie.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Pferdename
        '
        Me.Label_Pferdename.AutoEllipsis = True
        Me.Label_Pferdename.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Pferdename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Pferdename.Location = New System.Drawing.Point(0, 0)
        Me.Label_Pferdename.Name = "Label_Pferdename"
        Me.Label_Pferdename.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        Me.Label_Pferdename.Size = New System.Drawing.Size(128, 16)
        Me.Label_Pferdename.TabIndex = 0
        '
        'Label_Bemerkung
        '
        Me.Label_Bemerkung.AutoEllipsis = True
        Me.Label_Bemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Bemerkung.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bemerkung.Location = New System.Drawing.Point(0, 16)
        Me.Label_Bemerkung.Name = "Label_Bemerkung"
        Me.Label_Bemerkung.Size = New System.Drawing.Size(128, 24)
        Me.Label_Bemerkung.TabIndex = 1
        '
        'Button_Entfernen
        '
        Me.Button_Entfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Entfernen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Entfernen.Image = My.Resources.Resources.cross
        Me.Button_Entfernen.Location = New System.Drawing.Point(112, 0)
        Me.Button_Entfernen.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_Entfernen.Name = "Button_Entfernen"
        Me.Button_Entfernen.Size = New System.Drawing.Size(16, 16)
        Me.Button_Entfernen.TabIndex = 2
        Me.Button_Entfernen.UseVisualStyleBackColor = True
        Me.Button_Entfernen.Visible = False
        '
        'ContextMenuStrip_Zuweisung_Serie
        '
        Me.ContextMenuStrip_Zuweisung_Serie.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Serie_Zuweisen, Me.ToolStripMenuItem_Serie_Entfernen})
        Me.ContextMenuStrip_Zuweisung_Serie.Name = "ContextMenuStrip_Zuweisung_Serie"
        Me.ContextMenuStrip_Zuweisung_Serie.Size = New System.Drawing.Size(310, 48)
        '
        'ToolStripMenuItem_Serie_Zuweisen
        '
        Me.ToolStripMenuItem_Serie_Zuweisen.Name = "ToolStripMenuItem_Serie_Zuweisen"
        Me.ToolStripMenuItem_Serie_Zuweisen.Size = New System.Drawing.Size(309, 22)
        Me.ToolStripMenuItem_Serie_Zuweisen.Text = "Für alle folgenden Serientermine zuweisen"
        '
        'ToolStripMenuItem_Serie_Entfernen
        '
        Me.ToolStripMenuItem_Serie_Entfernen.Name = "ToolStripMenuItem_Serie_Entfernen"
        Me.ToolStripMenuItem_Serie_Entfernen.Size = New System.Drawing.Size(309, 22)
        Me.ToolStripMenuItem_Serie_Entfernen.Text = "Aus allen folgenden Serienterminen entfernen"
        '
        'Training_Board_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContextMenuStrip = Me.ContextMenuStrip_Zuweisung_Serie
        Me.Controls.Add(Me.Button_Entfernen)
        Me.Controls.Add(Me.Label_Bemerkung)
        Me.Controls.Add(Me.Label_Pferdename)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "Training_Board_Control"
        Me.Size = New System.Drawing.Size(130, 42)
        Me.ContextMenuStrip_Zuweisung_Serie.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Pferdename As System.Windows.Forms.Label
    Friend WithEvents Label_Bemerkung As System.Windows.Forms.Label
    Friend WithEvents Button_Entfernen As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_Zuweisung_Serie As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Serie_Zuweisen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Serie_Entfernen As System.Windows.Forms.ToolStripMenuItem

End Class
