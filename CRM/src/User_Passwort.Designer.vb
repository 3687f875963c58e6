<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class User_Passwort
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
        Me.Label_Passwort_alt = New System.Windows.Forms.Label()
        Me.TextBox_Passwort_alt = New System.Windows.Forms.TextBox()
        Me.Label_Passwort_1 = New System.Windows.Forms.Label()
        Me.TextBox_Passwort_1 = New System.Windows.Forms.TextBox()
        Me.Label_Passwort_2 = New System.Windows.Forms.Label()
        Me.TextBox_Passwort_2 = New System.Windows.Forms.TextBox()
        Me.Label_Meldung = New System.Windows.Forms.Label()
        Me.Button_Speichern = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Passwort_alt
        '
        Me.Label_Passwort_alt.AutoSize = True
        Me.Label_Passwort_alt.Location = New System.Drawing.Point(12, 19)
        Me.Label_Passwort_alt.Name = "Label_Passwort_alt"
        Me.Label_Passwort_alt.Size = New System.Drawing.Size(85, 13)
        Me.Label_Passwort_alt.TabIndex = 0
        Me.Label_Passwort_alt.Text = "Altes Passwort:"
        '
        'TextBox_Passwort_alt
        '
        Me.TextBox_Passwort_alt.Location = New System.Drawing.Point(140, 16)
        Me.TextBox_Passwort_alt.Name = "TextBox_Passwort_alt"
        Me.TextBox_Passwort_alt.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Passwort_alt.TabIndex = 1
        Me.TextBox_Passwort_alt.UseSystemPasswordChar = True
        '
        'Label_Passwort_1
        '
        Me.Label_Passwort_1.AutoSize = True
        Me.Label_Passwort_1.Location = New System.Drawing.Point(12, 48)
        Me.Label_Passwort_1.Name = "Label_Passwort_1"
        Me.Label_Passwort_1.Size = New System.Drawing.Size(88, 13)
        Me.Label_Passwort_1.TabIndex = 2
        Me.Label_Passwort_1.Text = "Neues Passwort:"
        '
        'TextBox_Passwort_1
        '
        Me.TextBox_Passwort_1.Location = New System.Drawing.Point(140, 45)
        Me.TextBox_Passwort_1.Name = "TextBox_Passwort_1"
        Me.TextBox_Passwort_1.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Passwort_1.TabIndex = 3
        Me.TextBox_Passwort_1.UseSystemPasswordChar = True
        '
        'Label_Passwort_2
        '
        Me.Label_Passwort_2.AutoSize = True
        Me.Label_Passwort_2.Location = New System.Drawing.Point(12, 77)
        Me.Label_Passwort_2.Name = "Label_Passwort_2"
        Me.Label_Passwort_2.Size = New System.Drawing.Size(122, 13)
        Me.Label_Passwort_2.TabIndex = 4
        Me.Label_Passwort_2.Text = "Wiederholung Passwort:"
        '
        'TextBox_Passwort_2
        '
        Me.TextBox_Passwort_2.Location = New System.Drawing.Point(140, 74)
        Me.TextBox_Passwort_2.Name = "TextBox_Passwort_2"
        Me.TextBox_Passwort_2.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Passwort_2.TabIndex = 5
        Me.TextBox_Passwort_2.UseSystemPasswordChar = True
        '
        'Label_Meldung
        '
        Me.Label_Meldung.ForeColor = System.Drawing.Color.Red
        Me.Label_Meldung.Location = New System.Drawing.Point(12, 103)
        Me.Label_Meldung.Name = "Label_Meldung"
        Me.Label_Meldung.Size = New System.Drawing.Size(308, 30)
        Me.Label_Meldung.TabIndex = 6
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Location = New System.Drawing.Point(164, 139)
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Size = New System.Drawing.Size(75, 23)
        Me.Button_Speichern.TabIndex = 7
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Location = New System.Drawing.Point(245, 139)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 8
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'User_Passwort
        '
        Me.AcceptButton = Me.Button_Speichern
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Abbrechen
        Me.ClientSize = New System.Drawing.Size(332, 174)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.Label_Meldung)
        Me.Controls.Add(Me.TextBox_Passwort_2)
        Me.Controls.Add(Me.Label_Passwort_2)
        Me.Controls.Add(Me.TextBox_Passwort_1)
        Me.Controls.Add(Me.Label_Passwort_1)
        Me.Controls.Add(Me.TextBox_Passwort_alt)
        Me.Controls.Add(Me.Label_Passwort_alt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "User_Passwort"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mein Passwort ändern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Passwort_alt As System.Windows.Forms.Label
    Friend WithEvents TextBox_Passwort_alt As System.Windows.Forms.TextBox
    Friend WithEvents Label_Passwort_1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Passwort_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Passwort_2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Passwort_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Meldung As System.Windows.Forms.Label
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
