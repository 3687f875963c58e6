<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reitstunden_Label_Control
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
        Me.Label_Pferdename = New System.Windows.Forms.Label()
        Me.Label_Bemerkung = New System.Windows.Forms.Label()
        Me.Button_Entfernen = New System.Windows.Forms.Button()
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
        Me.Label_Pferdename.Size = New System.Drawing.Size(118, 16)
        Me.Label_Pferdename.TabIndex = 0
        '
        'Label_Bemerkung
        '
        Me.Label_Bemerkung.AutoEllipsis = True
        Me.Label_Bemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Bemerkung.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bemerkung.Location = New System.Drawing.Point(0, 16)
        Me.Label_Bemerkung.Name = "Label_Bemerkung"
        Me.Label_Bemerkung.Size = New System.Drawing.Size(118, 18)
        Me.Label_Bemerkung.TabIndex = 1
        '
        'Button_Entfernen
        '
        Me.Button_Entfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Entfernen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Entfernen.Image = My.Resources.Resources.cross
        Me.Button_Entfernen.Location = New System.Drawing.Point(102, 0)
        Me.Button_Entfernen.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_Entfernen.Name = "Button_Entfernen"
        Me.Button_Entfernen.Size = New System.Drawing.Size(16, 16)
        Me.Button_Entfernen.TabIndex = 2
        Me.Button_Entfernen.UseVisualStyleBackColor = True
        Me.Button_Entfernen.Visible = False
        '
        'Reitstunden_Label_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Button_Entfernen)
        Me.Controls.Add(Me.Label_Bemerkung)
        Me.Controls.Add(Me.Label_Pferdename)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "Reitstunden_Label_Control"
        Me.Size = New System.Drawing.Size(120, 36)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Pferdename As System.Windows.Forms.Label
    Friend WithEvents Label_Bemerkung As System.Windows.Forms.Label
    Friend WithEvents Button_Entfernen As System.Windows.Forms.Button

End Class
