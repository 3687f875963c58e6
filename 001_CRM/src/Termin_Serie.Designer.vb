<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Termin_Serie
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
        Me.components = New System.ComponentModel.Container()
        Me.Label_Alle = New System.Windows.Forms.Label()
        Me.NumericUpDown_Intervall = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_Rythmus = New System.Windows.Forms.ComboBox()
        Me.RadioButton_Anzahl = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_Anzahl = New System.Windows.Forms.NumericUpDown()
        Me.RadioButton_Enddatum = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker_Enddatum = New System.Windows.Forms.DateTimePicker()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_Intervall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Alle
        '
        Me.Label_Alle.AutoSize = True
        Me.Label_Alle.Location = New System.Drawing.Point(12, 17)
        Me.Label_Alle.Text = "Alle"
        Me.Label_Alle.Name = "Label_Alle"
        '
        'NumericUpDown_Intervall
        '
        Me.NumericUpDown_Intervall.Location = New System.Drawing.Point(90, 14)
        Me.NumericUpDown_Intervall.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Intervall.TabIndex = 0
        Me.NumericUpDown_Intervall.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Intervall.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown_Intervall.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Intervall.Name = "NumericUpDown_Intervall"
        '
        'ComboBox_Rythmus
        '
        Me.ComboBox_Rythmus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rythmus.Location = New System.Drawing.Point(156, 13)
        Me.ComboBox_Rythmus.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox_Rythmus.TabIndex = 1
        Me.ComboBox_Rythmus.Name = "ComboBox_Rythmus"
        '
        'RadioButton_Anzahl
        '
        Me.RadioButton_Anzahl.AutoSize = True
        Me.RadioButton_Anzahl.Checked = True
        Me.RadioButton_Anzahl.Location = New System.Drawing.Point(12, 50)
        Me.RadioButton_Anzahl.Text = "Anzahl Termine:"
        Me.RadioButton_Anzahl.TabIndex = 2
        Me.RadioButton_Anzahl.Name = "RadioButton_Anzahl"
        '
        'NumericUpDown_Anzahl
        '
        Me.NumericUpDown_Anzahl.Location = New System.Drawing.Point(156, 48)
        Me.NumericUpDown_Anzahl.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Anzahl.TabIndex = 3
        Me.NumericUpDown_Anzahl.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_Anzahl.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown_Anzahl.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Anzahl.Name = "NumericUpDown_Anzahl"
        '
        'RadioButton_Enddatum
        '
        Me.RadioButton_Enddatum.AutoSize = True
        Me.RadioButton_Enddatum.Location = New System.Drawing.Point(12, 80)
        Me.RadioButton_Enddatum.Text = "Endet am:"
        Me.RadioButton_Enddatum.TabIndex = 4
        Me.RadioButton_Enddatum.Name = "RadioButton_Enddatum"
        '
        'DateTimePicker_Enddatum
        '
        Me.DateTimePicker_Enddatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Enddatum.Location = New System.Drawing.Point(156, 78)
        Me.DateTimePicker_Enddatum.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker_Enddatum.TabIndex = 5
        Me.DateTimePicker_Enddatum.Name = "DateTimePicker_Enddatum"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(160, 130)
        Me.Button_OK.Size = New System.Drawing.Size(75, 25)
        Me.Button_OK.Text = "OK"
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Name = "Button_OK"
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(241, 130)
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 25)
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.TabIndex = 7
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        '
        'Termin_Serie
        '
        Me.AcceptButton = Me.Button_OK
        Me.CancelButton = Me.Button_Abbrechen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 170)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Serie festlegen"
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.DateTimePicker_Enddatum)
        Me.Controls.Add(Me.RadioButton_Enddatum)
        Me.Controls.Add(Me.NumericUpDown_Anzahl)
        Me.Controls.Add(Me.RadioButton_Anzahl)
        Me.Controls.Add(Me.ComboBox_Rythmus)
        Me.Controls.Add(Me.NumericUpDown_Intervall)
        Me.Controls.Add(Me.Label_Alle)
        Me.Name = "Termin_Serie"
        CType(Me.NumericUpDown_Anzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Intervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Alle As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Intervall As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_Rythmus As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_Anzahl As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_Anzahl As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_Enddatum As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker_Enddatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
