<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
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
        Me.Label_Benutzername = New System.Windows.Forms.Label()
        Me.TextBox_Benutzername = New System.Windows.Forms.TextBox()
        Me.Label_Passwort = New System.Windows.Forms.Label()
        Me.TextBox_Passwort = New System.Windows.Forms.TextBox()
        Me.Label_Meldung = New System.Windows.Forms.Label()
        Me.Button_Anmelden = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Benutzername
        '
        Me.Label_Benutzername.AutoSize = True
        Me.Label_Benutzername.Location = New System.Drawing.Point(12, 19)
        Me.Label_Benutzername.Name = "Label_Benutzername"
        Me.Label_Benutzername.Size = New System.Drawing.Size(78, 13)
        Me.Label_Benutzername.TabIndex = 0
        Me.Label_Benutzername.Text = "Benutzername:"
        '
        'TextBox_Benutzername
        '
        Me.TextBox_Benutzername.Location = New System.Drawing.Point(100, 16)
        Me.TextBox_Benutzername.Name = "TextBox_Benutzername"
        Me.TextBox_Benutzername.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Benutzername.TabIndex = 1
        '
        'Label_Passwort
        '
        Me.Label_Passwort.AutoSize = True
        Me.Label_Passwort.Location = New System.Drawing.Point(12, 48)
        Me.Label_Passwort.Name = "Label_Passwort"
        Me.Label_Passwort.Size = New System.Drawing.Size(53, 13)
        Me.Label_Passwort.TabIndex = 2
        Me.Label_Passwort.Text = "Passwort:"
        '
        'TextBox_Passwort
        '
        Me.TextBox_Passwort.Location = New System.Drawing.Point(100, 45)
        Me.TextBox_Passwort.Name = "TextBox_Passwort"
        Me.TextBox_Passwort.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Passwort.TabIndex = 3
        Me.TextBox_Passwort.UseSystemPasswordChar = True
        '
        'Label_Meldung
        '
        Me.Label_Meldung.ForeColor = System.Drawing.Color.Red
        Me.Label_Meldung.Location = New System.Drawing.Point(12, 74)
        Me.Label_Meldung.Name = "Label_Meldung"
        Me.Label_Meldung.Size = New System.Drawing.Size(268, 30)
        Me.Label_Meldung.TabIndex = 4
        '
        'Button_Anmelden
        '
        Me.Button_Anmelden.Location = New System.Drawing.Point(124, 110)
        Me.Button_Anmelden.Name = "Button_Anmelden"
        Me.Button_Anmelden.Size = New System.Drawing.Size(75, 23)
        Me.Button_Anmelden.TabIndex = 5
        Me.Button_Anmelden.Text = "Anmelden"
        Me.Button_Anmelden.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Location = New System.Drawing.Point(205, 110)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 6
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'LoginForm
        '
        Me.AcceptButton = Me.Button_Anmelden
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Abbrechen
        Me.ClientSize = New System.Drawing.Size(292, 145)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Anmelden)
        Me.Controls.Add(Me.Label_Meldung)
        Me.Controls.Add(Me.TextBox_Passwort)
        Me.Controls.Add(Me.Label_Passwort)
        Me.Controls.Add(Me.TextBox_Benutzername)
        Me.Controls.Add(Me.Label_Benutzername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EquusCRM Anmeldung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Benutzername As System.Windows.Forms.Label
    Friend WithEvents TextBox_Benutzername As System.Windows.Forms.TextBox
    Friend WithEvents Label_Passwort As System.Windows.Forms.Label
    Friend WithEvents TextBox_Passwort As System.Windows.Forms.TextBox
    Friend WithEvents Label_Meldung As System.Windows.Forms.Label
    Friend WithEvents Button_Anmelden As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
