<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Memos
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
        Me.Label_Datum = New System.Windows.Forms.Label
        Me.DateTimePicker_Datum = New System.Windows.Forms.DateTimePicker
        Me.RichTextBox_Memo = New System.Windows.Forms.RichTextBox
        Me.Button_Speichern = New System.Windows.Forms.Button
        Me.Button_Abbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Datum
        '
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.Location = New System.Drawing.Point(12, 15)
        Me.Label_Datum.Name = "Label_Datum"
        Me.Label_Datum.TabIndex = 0
        Me.Label_Datum.Text = "Datum"
        '
        'DateTimePicker_Datum
        '
        Me.DateTimePicker_Datum.Location = New System.Drawing.Point(60, 12)
        Me.DateTimePicker_Datum.Name = "DateTimePicker_Datum"
        Me.DateTimePicker_Datum.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePicker_Datum.TabIndex = 1
        Me.DateTimePicker_Datum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'RichTextBox_Memo
        '
        Me.RichTextBox_Memo.Location = New System.Drawing.Point(12, 40)
        Me.RichTextBox_Memo.Name = "RichTextBox_Memo"
        Me.RichTextBox_Memo.Size = New System.Drawing.Size(376, 170)
        Me.RichTextBox_Memo.TabIndex = 2
        Me.RichTextBox_Memo.Text = ""
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Location = New System.Drawing.Point(232, 220)
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Size = New System.Drawing.Size(75, 23)
        Me.Button_Speichern.TabIndex = 3
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(313, 220)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 4
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Memos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 255)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.RichTextBox_Memo)
        Me.Controls.Add(Me.DateTimePicker_Datum)
        Me.Controls.Add(Me.Label_Datum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.CancelButton = Me.Button_Abbrechen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Memos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Memo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Datum As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Datum As System.Windows.Forms.DateTimePicker
    Friend WithEvents RichTextBox_Memo As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
