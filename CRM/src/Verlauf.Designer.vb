<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verlauf
    Inherits System.Windows.Forms.Form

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
        Me.Label_Text = New System.Windows.Forms.Label()
        Me.ProgressBar_Verlauf = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'Label_Text
        '
        Me.Label_Text.AutoSize = True
        Me.Label_Text.Location = New System.Drawing.Point(12, 14)
        Me.Label_Text.Name = "Label_Text"
        Me.Label_Text.Size = New System.Drawing.Size(0, 13)
        Me.Label_Text.TabIndex = 0
        '
        'ProgressBar_Verlauf
        '
        Me.ProgressBar_Verlauf.Location = New System.Drawing.Point(12, 38)
        Me.ProgressBar_Verlauf.Name = "ProgressBar_Verlauf"
        Me.ProgressBar_Verlauf.Size = New System.Drawing.Size(360, 23)
        Me.ProgressBar_Verlauf.TabIndex = 1
        '
        'Verlauf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 75)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar_Verlauf)
        Me.Controls.Add(Me.Label_Text)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Verlauf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verlauf"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Text As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Verlauf As System.Windows.Forms.ProgressBar
End Class
