<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Termine_Pferde_Verleih
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Kunde = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Anfang = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Ende = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Pferd = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Betreff = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RichTextBox_Beschreibung = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_Status = New System.Windows.Forms.ComboBox()
        Me.Button_Speichern = New System.Windows.Forms.Button()
        Me.Button_Schließen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Kunde:"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        '
        'Label_Kunde
        '
        Me.Label_Kunde.Name = "Label_Kunde"
        Me.Label_Kunde.Location = New System.Drawing.Point(120, 15)
        Me.Label_Kunde.AutoSize = True
        Me.Label_Kunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Beginn:"
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.AutoSize = True
        '
        'DateTimePicker_Anfang
        '
        Me.DateTimePicker_Anfang.Name = "DateTimePicker_Anfang"
        Me.DateTimePicker_Anfang.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Anfang.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DateTimePicker_Anfang.Location = New System.Drawing.Point(120, 40)
        Me.DateTimePicker_Anfang.Width = 140
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Ende:"
        Me.Label3.Location = New System.Drawing.Point(12, 73)
        Me.Label3.AutoSize = True
        '
        'DateTimePicker_Ende
        '
        Me.DateTimePicker_Ende.Name = "DateTimePicker_Ende"
        Me.DateTimePicker_Ende.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Ende.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DateTimePicker_Ende.Location = New System.Drawing.Point(120, 70)
        Me.DateTimePicker_Ende.Width = 140
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Pferd:"
        Me.Label4.Location = New System.Drawing.Point(12, 103)
        Me.Label4.AutoSize = True
        '
        'ComboBox_Pferd
        '
        Me.ComboBox_Pferd.Name = "ComboBox_Pferd"
        Me.ComboBox_Pferd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Pferd.Location = New System.Drawing.Point(120, 100)
        Me.ComboBox_Pferd.Width = 300
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Betreff:"
        Me.Label5.Location = New System.Drawing.Point(12, 135)
        Me.Label5.AutoSize = True
        '
        'TextBox_Betreff
        '
        Me.TextBox_Betreff.Name = "TextBox_Betreff"
        Me.TextBox_Betreff.Location = New System.Drawing.Point(120, 132)
        Me.TextBox_Betreff.Width = 300
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Beschreibung:"
        Me.Label6.Location = New System.Drawing.Point(12, 163)
        Me.Label6.AutoSize = True
        '
        'RichTextBox_Beschreibung
        '
        Me.RichTextBox_Beschreibung.Name = "RichTextBox_Beschreibung"
        Me.RichTextBox_Beschreibung.Location = New System.Drawing.Point(120, 160)
        Me.RichTextBox_Beschreibung.Size = New System.Drawing.Size(300, 80)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Status:"
        Me.Label7.Location = New System.Drawing.Point(12, 251)
        Me.Label7.AutoSize = True
        '
        'ComboBox_Status
        '
        Me.ComboBox_Status.Name = "ComboBox_Status"
        Me.ComboBox_Status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Status.Location = New System.Drawing.Point(120, 248)
        Me.ComboBox_Status.Width = 160
        Me.ComboBox_Status.Items.AddRange(New Object() {"offen", "wird erledigt", "abgeschlossen", "warten", "verschoben"})
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.Location = New System.Drawing.Point(120, 284)
        Me.Button_Speichern.Width = 95
        '
        'Button_Schließen
        '
        Me.Button_Schließen.Name = "Button_Schließen"
        Me.Button_Schließen.Text = "Schließen"
        Me.Button_Schließen.Location = New System.Drawing.Point(225, 284)
        Me.Button_Schließen.Width = 95
        '
        'Termine_Pferde_Verleih
        '
        Me.ClientSize = New System.Drawing.Size(440, 320)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Termine_Pferde_Verleih"
        Me.Text = "Pferdeverleih"
        Me.Controls.Add(Me.Button_Schließen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.ComboBox_Status)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.RichTextBox_Beschreibung)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_Betreff)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_Pferd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker_Ende)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker_Anfang)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_Kunde)
        Me.Controls.Add(Me.Label1)

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Kunde As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Anfang As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Ende As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Pferd As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Betreff As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Beschreibung As System.Windows.Forms.RichTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Status As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Schließen As System.Windows.Forms.Button
End Class
