<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rechnung_Zahlung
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Rechnung = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Zahldatum = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Zahlbetrag = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_ZahlInfo = New System.Windows.Forms.TextBox()
        Me.Button_Buchen = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Rechnung
        '
        Me.Label_Rechnung.Location = New System.Drawing.Point(12, 12)
        Me.Label_Rechnung.Name = "Label_Rechnung"
        Me.Label_Rechnung.Size = New System.Drawing.Size(330, 34)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Bezahlt am:"
        '
        'DateTimePicker_Zahldatum
        '
        Me.DateTimePicker_Zahldatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Zahldatum.Location = New System.Drawing.Point(110, 54)
        Me.DateTimePicker_Zahldatum.Name = "DateTimePicker_Zahldatum"
        Me.DateTimePicker_Zahldatum.Size = New System.Drawing.Size(110, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Zahlbetrag (€):"
        '
        'TextBox_Zahlbetrag
        '
        Me.TextBox_Zahlbetrag.Location = New System.Drawing.Point(110, 82)
        Me.TextBox_Zahlbetrag.Name = "TextBox_Zahlbetrag"
        Me.TextBox_Zahlbetrag.Size = New System.Drawing.Size(110, 20)
        Me.TextBox_Zahlbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Zahlungsinfo:"
        '
        'TextBox_ZahlInfo
        '
        Me.TextBox_ZahlInfo.Location = New System.Drawing.Point(110, 110)
        Me.TextBox_ZahlInfo.Name = "TextBox_ZahlInfo"
        Me.TextBox_ZahlInfo.Size = New System.Drawing.Size(232, 20)
        '
        'Button_Buchen
        '
        Me.Button_Buchen.Location = New System.Drawing.Point(186, 145)
        Me.Button_Buchen.Name = "Button_Buchen"
        Me.Button_Buchen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Buchen.Text = "Buchen"
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Location = New System.Drawing.Point(267, 145)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.Text = "Abbrechen"
        '
        'Rechnung_Zahlung
        '
        Me.AcceptButton = Me.Button_Buchen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Abbrechen
        Me.ClientSize = New System.Drawing.Size(354, 180)
        Me.Controls.Add(Me.Label_Rechnung)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker_Zahldatum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Zahlbetrag)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_ZahlInfo)
        Me.Controls.Add(Me.Button_Buchen)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Rechnung_Zahlung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zahlung buchen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Rechnung As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Zahldatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Zahlbetrag As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ZahlInfo As System.Windows.Forms.TextBox
    Friend WithEvents Button_Buchen As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
