<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lizenz_Seriennummer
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
        Me.Label_Hinweis = New System.Windows.Forms.Label()
        Me.Label_Seriennummer = New System.Windows.Forms.Label()
        Me.TextBox_Seriennummer = New System.Windows.Forms.TextBox()
        Me.Label_Meldung = New System.Windows.Forms.Label()
        Me.Button_Lizenzieren = New System.Windows.Forms.Button()
        Me.Button_Beenden = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Hinweis
        '
        Me.Label_Hinweis.Location = New System.Drawing.Point(12, 9)
        Me.Label_Hinweis.Name = "Label_Hinweis"
        Me.Label_Hinweis.Size = New System.Drawing.Size(348, 30)
        Me.Label_Hinweis.TabIndex = 0
        Me.Label_Hinweis.Text = "Für EquusCRM wurde keine gültige Lizenz gefunden. Bitte geben Sie Ihre Seriennummer ein."
        '
        'Label_Seriennummer
        '
        Me.Label_Seriennummer.AutoSize = True
        Me.Label_Seriennummer.Location = New System.Drawing.Point(12, 50)
        Me.Label_Seriennummer.Name = "Label_Seriennummer"
        Me.Label_Seriennummer.Size = New System.Drawing.Size(76, 13)
        Me.Label_Seriennummer.TabIndex = 1
        Me.Label_Seriennummer.Text = "Seriennummer:"
        '
        'TextBox_Seriennummer
        '
        Me.TextBox_Seriennummer.Location = New System.Drawing.Point(100, 47)
        Me.TextBox_Seriennummer.Name = "TextBox_Seriennummer"
        Me.TextBox_Seriennummer.Size = New System.Drawing.Size(260, 20)
        Me.TextBox_Seriennummer.TabIndex = 2
        '
        'Label_Meldung
        '
        Me.Label_Meldung.ForeColor = System.Drawing.Color.Red
        Me.Label_Meldung.Location = New System.Drawing.Point(12, 74)
        Me.Label_Meldung.Name = "Label_Meldung"
        Me.Label_Meldung.Size = New System.Drawing.Size(348, 20)
        Me.Label_Meldung.TabIndex = 3
        '
        'Button_Lizenzieren
        '
        Me.Button_Lizenzieren.Location = New System.Drawing.Point(164, 100)
        Me.Button_Lizenzieren.Name = "Button_Lizenzieren"
        Me.Button_Lizenzieren.Size = New System.Drawing.Size(95, 23)
        Me.Button_Lizenzieren.TabIndex = 4
        Me.Button_Lizenzieren.Text = "Lizenzieren"
        Me.Button_Lizenzieren.UseVisualStyleBackColor = True
        '
        'Button_Beenden
        '
        Me.Button_Beenden.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Beenden.Location = New System.Drawing.Point(265, 100)
        Me.Button_Beenden.Name = "Button_Beenden"
        Me.Button_Beenden.Size = New System.Drawing.Size(95, 23)
        Me.Button_Beenden.TabIndex = 5
        Me.Button_Beenden.Text = "Beenden"
        Me.Button_Beenden.UseVisualStyleBackColor = True
        '
        'Lizenz_Seriennummer
        '
        Me.AcceptButton = Me.Button_Lizenzieren
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Beenden
        Me.ClientSize = New System.Drawing.Size(372, 135)
        Me.Controls.Add(Me.Button_Beenden)
        Me.Controls.Add(Me.Button_Lizenzieren)
        Me.Controls.Add(Me.Label_Meldung)
        Me.Controls.Add(Me.TextBox_Seriennummer)
        Me.Controls.Add(Me.Label_Seriennummer)
        Me.Controls.Add(Me.Label_Hinweis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Lizenz_Seriennummer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EquusCRM Lizenzierung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Hinweis As System.Windows.Forms.Label
    Friend WithEvents Label_Seriennummer As System.Windows.Forms.Label
    Friend WithEvents TextBox_Seriennummer As System.Windows.Forms.TextBox
    Friend WithEvents Label_Meldung As System.Windows.Forms.Label
    Friend WithEvents Button_Lizenzieren As System.Windows.Forms.Button
    Friend WithEvents Button_Beenden As System.Windows.Forms.Button
End Class
