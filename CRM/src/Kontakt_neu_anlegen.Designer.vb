<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontakt_neu_anlegen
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Firma1 = New System.Windows.Forms.Label
        Me.TextBox_Firma1 = New System.Windows.Forms.TextBox
        Me.Label_Firma2 = New System.Windows.Forms.Label
        Me.TextBox_Firma2 = New System.Windows.Forms.TextBox
        Me.Label_Nachname = New System.Windows.Forms.Label
        Me.TextBox_Nachname = New System.Windows.Forms.TextBox
        Me.Label_Vorname = New System.Windows.Forms.Label
        Me.TextBox_Vorname = New System.Windows.Forms.TextBox
        Me.Label_Strasse = New System.Windows.Forms.Label
        Me.TextBox_Strasse = New System.Windows.Forms.TextBox
        Me.Label_PLZ_Ort = New System.Windows.Forms.Label
        Me.TextBox_PLZ = New System.Windows.Forms.TextBox
        Me.TextBox_Ort = New System.Windows.Forms.TextBox
        Me.Label_Telefon = New System.Windows.Forms.Label
        Me.TextBox_Telefon = New System.Windows.Forms.TextBox
        Me.Label_Handy = New System.Windows.Forms.Label
        Me.TextBox_Handy = New System.Windows.Forms.TextBox
        Me.Label_Email = New System.Windows.Forms.Label
        Me.TextBox_Email = New System.Windows.Forms.TextBox
        Me.CheckBoxBG = New System.Windows.Forms.CheckBox
        Me.Label_Rabatt = New System.Windows.Forms.Label
        Me.TextBox_Rabatt = New System.Windows.Forms.TextBox
        Me.Button_Speichern = New System.Windows.Forms.Button
        Me.Button_Abbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Firma1
        '
        Me.Label_Firma1.AutoSize = True
        Me.Label_Firma1.Location = New System.Drawing.Point(12, 15)
        Me.Label_Firma1.Name = "Label_Firma1"
        Me.Label_Firma1.TabIndex = 0
        Me.Label_Firma1.Text = "Firma"
        '
        'TextBox_Firma1
        '
        Me.TextBox_Firma1.Location = New System.Drawing.Point(110, 12)
        Me.TextBox_Firma1.Name = "TextBox_Firma1"
        Me.TextBox_Firma1.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Firma1.TabIndex = 1
        '
        'Label_Firma2
        '
        Me.Label_Firma2.AutoSize = True
        Me.Label_Firma2.Location = New System.Drawing.Point(12, 41)
        Me.Label_Firma2.Name = "Label_Firma2"
        Me.Label_Firma2.TabIndex = 2
        Me.Label_Firma2.Text = "Firma 2"
        '
        'TextBox_Firma2
        '
        Me.TextBox_Firma2.Location = New System.Drawing.Point(110, 38)
        Me.TextBox_Firma2.Name = "TextBox_Firma2"
        Me.TextBox_Firma2.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Firma2.TabIndex = 3
        '
        'Label_Nachname
        '
        Me.Label_Nachname.AutoSize = True
        Me.Label_Nachname.Location = New System.Drawing.Point(12, 67)
        Me.Label_Nachname.Name = "Label_Nachname"
        Me.Label_Nachname.TabIndex = 4
        Me.Label_Nachname.Text = "Nachname"
        '
        'TextBox_Nachname
        '
        Me.TextBox_Nachname.Location = New System.Drawing.Point(110, 64)
        Me.TextBox_Nachname.Name = "TextBox_Nachname"
        Me.TextBox_Nachname.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Nachname.TabIndex = 5
        '
        'Label_Vorname
        '
        Me.Label_Vorname.AutoSize = True
        Me.Label_Vorname.Location = New System.Drawing.Point(12, 93)
        Me.Label_Vorname.Name = "Label_Vorname"
        Me.Label_Vorname.TabIndex = 6
        Me.Label_Vorname.Text = "Vorname"
        '
        'TextBox_Vorname
        '
        Me.TextBox_Vorname.Location = New System.Drawing.Point(110, 90)
        Me.TextBox_Vorname.Name = "TextBox_Vorname"
        Me.TextBox_Vorname.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Vorname.TabIndex = 7
        '
        'Label_Strasse
        '
        Me.Label_Strasse.AutoSize = True
        Me.Label_Strasse.Location = New System.Drawing.Point(12, 119)
        Me.Label_Strasse.Name = "Label_Strasse"
        Me.Label_Strasse.TabIndex = 8
        Me.Label_Strasse.Text = "Straße"
        '
        'TextBox_Strasse
        '
        Me.TextBox_Strasse.Location = New System.Drawing.Point(110, 116)
        Me.TextBox_Strasse.Name = "TextBox_Strasse"
        Me.TextBox_Strasse.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Strasse.TabIndex = 9
        '
        'Label_PLZ_Ort
        '
        Me.Label_PLZ_Ort.AutoSize = True
        Me.Label_PLZ_Ort.Location = New System.Drawing.Point(12, 145)
        Me.Label_PLZ_Ort.Name = "Label_PLZ_Ort"
        Me.Label_PLZ_Ort.TabIndex = 10
        Me.Label_PLZ_Ort.Text = "PLZ / Ort"
        '
        'TextBox_PLZ
        '
        Me.TextBox_PLZ.Location = New System.Drawing.Point(110, 142)
        Me.TextBox_PLZ.Name = "TextBox_PLZ"
        Me.TextBox_PLZ.Size = New System.Drawing.Size(60, 20)
        Me.TextBox_PLZ.TabIndex = 11
        '
        'TextBox_Ort
        '
        Me.TextBox_Ort.Location = New System.Drawing.Point(176, 142)
        Me.TextBox_Ort.Name = "TextBox_Ort"
        Me.TextBox_Ort.Size = New System.Drawing.Size(224, 20)
        Me.TextBox_Ort.TabIndex = 12
        '
        'Label_Telefon
        '
        Me.Label_Telefon.AutoSize = True
        Me.Label_Telefon.Location = New System.Drawing.Point(12, 171)
        Me.Label_Telefon.Name = "Label_Telefon"
        Me.Label_Telefon.TabIndex = 13
        Me.Label_Telefon.Text = "Telefon"
        '
        'TextBox_Telefon
        '
        Me.TextBox_Telefon.Location = New System.Drawing.Point(110, 168)
        Me.TextBox_Telefon.Name = "TextBox_Telefon"
        Me.TextBox_Telefon.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Telefon.TabIndex = 14
        '
        'Label_Handy
        '
        Me.Label_Handy.AutoSize = True
        Me.Label_Handy.Location = New System.Drawing.Point(12, 197)
        Me.Label_Handy.Name = "Label_Handy"
        Me.Label_Handy.TabIndex = 15
        Me.Label_Handy.Text = "Handy"
        '
        'TextBox_Handy
        '
        Me.TextBox_Handy.Location = New System.Drawing.Point(110, 194)
        Me.TextBox_Handy.Name = "TextBox_Handy"
        Me.TextBox_Handy.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Handy.TabIndex = 16
        '
        'Label_Email
        '
        Me.Label_Email.AutoSize = True
        Me.Label_Email.Location = New System.Drawing.Point(12, 223)
        Me.Label_Email.Name = "Label_Email"
        Me.Label_Email.TabIndex = 17
        Me.Label_Email.Text = "Email"
        '
        'TextBox_Email
        '
        Me.TextBox_Email.Location = New System.Drawing.Point(110, 220)
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(290, 20)
        Me.TextBox_Email.TabIndex = 18
        '
        'CheckBoxBG
        '
        Me.CheckBoxBG.AutoSize = True
        Me.CheckBoxBG.Location = New System.Drawing.Point(110, 248)
        Me.CheckBoxBG.Name = "CheckBoxBG"
        Me.CheckBoxBG.TabIndex = 19
        Me.CheckBoxBG.Text = "Besitzergemeinschaft"
        Me.CheckBoxBG.UseVisualStyleBackColor = True
        '
        'Label_Rabatt
        '
        Me.Label_Rabatt.AutoSize = True
        Me.Label_Rabatt.Location = New System.Drawing.Point(260, 249)
        Me.Label_Rabatt.Name = "Label_Rabatt"
        Me.Label_Rabatt.TabIndex = 20
        Me.Label_Rabatt.Text = "Rabatt %"
        '
        'TextBox_Rabatt
        '
        Me.TextBox_Rabatt.Location = New System.Drawing.Point(320, 246)
        Me.TextBox_Rabatt.Name = "TextBox_Rabatt"
        Me.TextBox_Rabatt.Size = New System.Drawing.Size(80, 20)
        Me.TextBox_Rabatt.TabIndex = 21
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Location = New System.Drawing.Point(244, 286)
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Size = New System.Drawing.Size(75, 23)
        Me.Button_Speichern.TabIndex = 22
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(325, 286)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 23
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Kontakt_neu_anlegen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 321)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.TextBox_Rabatt)
        Me.Controls.Add(Me.Label_Rabatt)
        Me.Controls.Add(Me.CheckBoxBG)
        Me.Controls.Add(Me.TextBox_Email)
        Me.Controls.Add(Me.Label_Email)
        Me.Controls.Add(Me.TextBox_Handy)
        Me.Controls.Add(Me.Label_Handy)
        Me.Controls.Add(Me.TextBox_Telefon)
        Me.Controls.Add(Me.Label_Telefon)
        Me.Controls.Add(Me.TextBox_Ort)
        Me.Controls.Add(Me.TextBox_PLZ)
        Me.Controls.Add(Me.Label_PLZ_Ort)
        Me.Controls.Add(Me.TextBox_Strasse)
        Me.Controls.Add(Me.Label_Strasse)
        Me.Controls.Add(Me.TextBox_Vorname)
        Me.Controls.Add(Me.Label_Vorname)
        Me.Controls.Add(Me.TextBox_Nachname)
        Me.Controls.Add(Me.Label_Nachname)
        Me.Controls.Add(Me.TextBox_Firma2)
        Me.Controls.Add(Me.Label_Firma2)
        Me.Controls.Add(Me.TextBox_Firma1)
        Me.Controls.Add(Me.Label_Firma1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.AcceptButton = Me.Button_Speichern
        Me.CancelButton = Me.Button_Abbrechen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kontakt_neu_anlegen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neuen Kontakt anlegen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Firma1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Firma1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Firma2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Firma2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Nachname As System.Windows.Forms.Label
    Friend WithEvents TextBox_Nachname As System.Windows.Forms.TextBox
    Friend WithEvents Label_Vorname As System.Windows.Forms.Label
    Friend WithEvents TextBox_Vorname As System.Windows.Forms.TextBox
    Friend WithEvents Label_Strasse As System.Windows.Forms.Label
    Friend WithEvents TextBox_Strasse As System.Windows.Forms.TextBox
    Friend WithEvents Label_PLZ_Ort As System.Windows.Forms.Label
    Friend WithEvents TextBox_PLZ As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ort As System.Windows.Forms.TextBox
    Friend WithEvents Label_Telefon As System.Windows.Forms.Label
    Friend WithEvents TextBox_Telefon As System.Windows.Forms.TextBox
    Friend WithEvents Label_Handy As System.Windows.Forms.Label
    Friend WithEvents TextBox_Handy As System.Windows.Forms.TextBox
    Friend WithEvents Label_Email As System.Windows.Forms.Label
    Friend WithEvents TextBox_Email As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxBG As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Rabatt As System.Windows.Forms.Label
    Friend WithEvents TextBox_Rabatt As System.Windows.Forms.TextBox
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
