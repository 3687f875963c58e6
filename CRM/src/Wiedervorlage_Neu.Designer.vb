<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wiedervorlage_Neu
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
        Me.Label_Titel = New System.Windows.Forms.Label
        Me.TextBox_Titel = New System.Windows.Forms.TextBox
        Me.Label_Datum = New System.Windows.Forms.Label
        Me.DateTimePicker_Datum = New System.Windows.Forms.DateTimePicker
        Me.Label_Faellig = New System.Windows.Forms.Label
        Me.DateTimePicker_Faellig = New System.Windows.Forms.DateTimePicker
        Me.Label_Grund = New System.Windows.Forms.Label
        Me.TextBox_Grund = New System.Windows.Forms.TextBox
        Me.Label_Aktion = New System.Windows.Forms.Label
        Me.TextBox_Aktion = New System.Windows.Forms.TextBox
        Me.CheckBox_Erledigt = New System.Windows.Forms.CheckBox
        Me.Button_Speichern = New System.Windows.Forms.Button
        Me.Button_Abbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Titel
        '
        Me.Label_Titel.AutoSize = True
        Me.Label_Titel.Location = New System.Drawing.Point(12, 15)
        Me.Label_Titel.Name = "Label_Titel"
        Me.Label_Titel.TabIndex = 0
        Me.Label_Titel.Text = "Titel"
        '
        'TextBox_Titel
        '
        Me.TextBox_Titel.Location = New System.Drawing.Point(110, 12)
        Me.TextBox_Titel.Name = "TextBox_Titel"
        Me.TextBox_Titel.Size = New System.Drawing.Size(298, 20)
        Me.TextBox_Titel.TabIndex = 1
        '
        'Label_Datum
        '
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.Location = New System.Drawing.Point(12, 41)
        Me.Label_Datum.Name = "Label_Datum"
        Me.Label_Datum.TabIndex = 2
        Me.Label_Datum.Text = "Vorlage am"
        '
        'DateTimePicker_Datum
        '
        Me.DateTimePicker_Datum.Location = New System.Drawing.Point(110, 38)
        Me.DateTimePicker_Datum.Name = "DateTimePicker_Datum"
        Me.DateTimePicker_Datum.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePicker_Datum.TabIndex = 3
        Me.DateTimePicker_Datum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label_Faellig
        '
        Me.Label_Faellig.AutoSize = True
        Me.Label_Faellig.Location = New System.Drawing.Point(12, 67)
        Me.Label_Faellig.Name = "Label_Faellig"
        Me.Label_Faellig.TabIndex = 4
        Me.Label_Faellig.Text = "Fällig am"
        '
        'DateTimePicker_Faellig
        '
        Me.DateTimePicker_Faellig.Location = New System.Drawing.Point(110, 64)
        Me.DateTimePicker_Faellig.Name = "DateTimePicker_Faellig"
        Me.DateTimePicker_Faellig.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePicker_Faellig.TabIndex = 5
        Me.DateTimePicker_Faellig.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label_Grund
        '
        Me.Label_Grund.AutoSize = True
        Me.Label_Grund.Location = New System.Drawing.Point(12, 93)
        Me.Label_Grund.Name = "Label_Grund"
        Me.Label_Grund.TabIndex = 6
        Me.Label_Grund.Text = "Grund"
        '
        'TextBox_Grund
        '
        Me.TextBox_Grund.Location = New System.Drawing.Point(110, 90)
        Me.TextBox_Grund.Name = "TextBox_Grund"
        Me.TextBox_Grund.Size = New System.Drawing.Size(298, 60)
        Me.TextBox_Grund.TabIndex = 7
        Me.TextBox_Grund.Multiline = True
        Me.TextBox_Grund.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Aktion
        '
        Me.Label_Aktion.AutoSize = True
        Me.Label_Aktion.Location = New System.Drawing.Point(12, 159)
        Me.Label_Aktion.Name = "Label_Aktion"
        Me.Label_Aktion.TabIndex = 8
        Me.Label_Aktion.Text = "Aktion"
        '
        'TextBox_Aktion
        '
        Me.TextBox_Aktion.Location = New System.Drawing.Point(110, 156)
        Me.TextBox_Aktion.Name = "TextBox_Aktion"
        Me.TextBox_Aktion.Size = New System.Drawing.Size(298, 60)
        Me.TextBox_Aktion.TabIndex = 9
        Me.TextBox_Aktion.Multiline = True
        Me.TextBox_Aktion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'CheckBox_Erledigt
        '
        Me.CheckBox_Erledigt.AutoSize = True
        Me.CheckBox_Erledigt.Location = New System.Drawing.Point(110, 225)
        Me.CheckBox_Erledigt.Name = "CheckBox_Erledigt"
        Me.CheckBox_Erledigt.TabIndex = 10
        Me.CheckBox_Erledigt.Text = "Erledigt"
        Me.CheckBox_Erledigt.UseVisualStyleBackColor = True
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Location = New System.Drawing.Point(252, 262)
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Size = New System.Drawing.Size(75, 23)
        Me.Button_Speichern.TabIndex = 11
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(333, 262)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 12
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Wiedervorlage_Neu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 297)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.CheckBox_Erledigt)
        Me.Controls.Add(Me.TextBox_Aktion)
        Me.Controls.Add(Me.Label_Aktion)
        Me.Controls.Add(Me.TextBox_Grund)
        Me.Controls.Add(Me.Label_Grund)
        Me.Controls.Add(Me.DateTimePicker_Faellig)
        Me.Controls.Add(Me.Label_Faellig)
        Me.Controls.Add(Me.DateTimePicker_Datum)
        Me.Controls.Add(Me.Label_Datum)
        Me.Controls.Add(Me.TextBox_Titel)
        Me.Controls.Add(Me.Label_Titel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.CancelButton = Me.Button_Abbrechen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Wiedervorlage_Neu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Wiedervorlage"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Titel As System.Windows.Forms.Label
    Friend WithEvents TextBox_Titel As System.Windows.Forms.TextBox
    Friend WithEvents Label_Datum As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Datum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Faellig As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Faellig As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Grund As System.Windows.Forms.Label
    Friend WithEvents TextBox_Grund As System.Windows.Forms.TextBox
    Friend WithEvents Label_Aktion As System.Windows.Forms.Label
    Friend WithEvents TextBox_Aktion As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Erledigt As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
