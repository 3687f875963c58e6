<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Termine_Besamung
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
        Me.Label_Stute = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Datum = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Art = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Hengst = New System.Windows.Forms.ComboBox()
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
        Me.Label1.Text = "Stute:"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        '
        'Label_Stute
        '
        Me.Label_Stute.Name = "Label_Stute"
        Me.Label_Stute.Location = New System.Drawing.Point(120, 15)
        Me.Label_Stute.AutoSize = True
        Me.Label_Stute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Datum:"
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.AutoSize = True
        '
        'DateTimePicker_Datum
        '
        Me.DateTimePicker_Datum.Name = "DateTimePicker_Datum"
        Me.DateTimePicker_Datum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Datum.Location = New System.Drawing.Point(120, 40)
        Me.DateTimePicker_Datum.Width = 100
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Art:"
        Me.Label3.Location = New System.Drawing.Point(12, 73)
        Me.Label3.AutoSize = True
        '
        'ComboBox_Art
        '
        Me.ComboBox_Art.Name = "ComboBox_Art"
        Me.ComboBox_Art.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Art.Location = New System.Drawing.Point(120, 70)
        Me.ComboBox_Art.Width = 160
        Me.ComboBox_Art.Items.AddRange(New Object() {"Besamung FS/TG", "Natursprung"})
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Hengst:"
        Me.Label4.Location = New System.Drawing.Point(12, 103)
        Me.Label4.AutoSize = True
        '
        'ComboBox_Hengst
        '
        Me.ComboBox_Hengst.Name = "ComboBox_Hengst"
        Me.ComboBox_Hengst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Hengst.Location = New System.Drawing.Point(120, 100)
        Me.ComboBox_Hengst.Width = 300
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
        'Termine_Besamung
        '
        Me.ClientSize = New System.Drawing.Size(440, 320)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Termine_Besamung"
        Me.Text = "Besamung"
        Me.Controls.Add(Me.Button_Schließen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.ComboBox_Status)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.RichTextBox_Beschreibung)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_Betreff)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_Hengst)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox_Art)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker_Datum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_Stute)
        Me.Controls.Add(Me.Label1)

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Stute As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Datum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Art As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Hengst As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Betreff As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Beschreibung As System.Windows.Forms.RichTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Status As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Schließen As System.Windows.Forms.Button
End Class
