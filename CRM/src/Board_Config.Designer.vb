<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Board_Config
    Inherits System.Windows.Forms.Form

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
        Me.Label_Lots = New System.Windows.Forms.Label()
        Me.NumericUpDown_Lots = New System.Windows.Forms.NumericUpDown()
        Me.Label_Reiter = New System.Windows.Forms.Label()
        Me.NumericUpDown_Reiter = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_Fuehrmaschine = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Schmied = New System.Windows.Forms.CheckBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_Lots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Reiter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Lots
        '
        Me.Label_Lots.AutoSize = True
        Me.Label_Lots.Location = New System.Drawing.Point(12, 16)
        Me.Label_Lots.Name = "Label_Lots"
        Me.Label_Lots.Size = New System.Drawing.Size(83, 13)
        Me.Label_Lots.TabIndex = 0
        Me.Label_Lots.Text = "Anzahl der Lots:"
        '
        'NumericUpDown_Lots
        '
        Me.NumericUpDown_Lots.Location = New System.Drawing.Point(150, 14)
        Me.NumericUpDown_Lots.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDown_Lots.Name = "NumericUpDown_Lots"
        Me.NumericUpDown_Lots.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Lots.TabIndex = 1
        '
        'Label_Reiter
        '
        Me.Label_Reiter.AutoSize = True
        Me.Label_Reiter.Location = New System.Drawing.Point(12, 42)
        Me.Label_Reiter.Name = "Label_Reiter"
        Me.Label_Reiter.Size = New System.Drawing.Size(93, 13)
        Me.Label_Reiter.TabIndex = 2
        Me.Label_Reiter.Text = "Anzahl der Reiter:"
        '
        'NumericUpDown_Reiter
        '
        Me.NumericUpDown_Reiter.Location = New System.Drawing.Point(150, 40)
        Me.NumericUpDown_Reiter.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_Reiter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Reiter.Name = "NumericUpDown_Reiter"
        Me.NumericUpDown_Reiter.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Reiter.TabIndex = 3
        Me.NumericUpDown_Reiter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox_Fuehrmaschine
        '
        Me.CheckBox_Fuehrmaschine.AutoSize = True
        Me.CheckBox_Fuehrmaschine.Location = New System.Drawing.Point(15, 70)
        Me.CheckBox_Fuehrmaschine.Name = "CheckBox_Fuehrmaschine"
        Me.CheckBox_Fuehrmaschine.Size = New System.Drawing.Size(152, 17)
        Me.CheckBox_Fuehrmaschine.TabIndex = 4
        Me.CheckBox_Fuehrmaschine.Text = "Führmaschine anzeigen"
        Me.CheckBox_Fuehrmaschine.UseVisualStyleBackColor = True
        '
        'CheckBox_Schmied
        '
        Me.CheckBox_Schmied.AutoSize = True
        Me.CheckBox_Schmied.Location = New System.Drawing.Point(15, 93)
        Me.CheckBox_Schmied.Name = "CheckBox_Schmied"
        Me.CheckBox_Schmied.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox_Schmied.TabIndex = 5
        Me.CheckBox_Schmied.Text = "Schmiedtermine anzeigen"
        Me.CheckBox_Schmied.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(54, 124)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 23)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Location = New System.Drawing.Point(135, 124)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 7
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Board_Config
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Abbrechen
        Me.ClientSize = New System.Drawing.Size(224, 159)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.CheckBox_Schmied)
        Me.Controls.Add(Me.CheckBox_Fuehrmaschine)
        Me.Controls.Add(Me.NumericUpDown_Reiter)
        Me.Controls.Add(Me.Label_Reiter)
        Me.Controls.Add(Me.NumericUpDown_Lots)
        Me.Controls.Add(Me.Label_Lots)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Board_Config"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Board Einstellungen"
        CType(Me.NumericUpDown_Lots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Reiter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Lots As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Lots As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Reiter As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Reiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_Fuehrmaschine As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Schmied As System.Windows.Forms.CheckBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button

End Class
