<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pferde_Bestandsbuch
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.Panel_Auswahl = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.Button_Neu = New System.Windows.Forms.Button()
        Me.Button_Drucken = New System.Windows.Forms.Button()
        Me.DataGridView_Bestandsbuch = New System.Windows.Forms.DataGridView()
        Me.ReportDocument_Bestandsbuch = New ReportPrinting.ReportDocument()
        Me.SuspendLayout()
        '
        'Panel_Auswahl
        '
        Me.Panel_Auswahl.Name = "Panel_Auswahl"
        Me.Panel_Auswahl.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Auswahl.Height = 34
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Zeitraum:"
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.AutoSize = True
        '
        'DateTimePicker_Von
        '
        Me.DateTimePicker_Von.Name = "DateTimePicker_Von"
        Me.DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Von.Location = New System.Drawing.Point(70, 6)
        Me.DateTimePicker_Von.Width = 100
        '
        'DateTimePicker_Bis
        '
        Me.DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        Me.DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Bis.Location = New System.Drawing.Point(180, 6)
        Me.DateTimePicker_Bis.Width = 100
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Text = "Aktualisieren"
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(295, 5)
        Me.Button_Aktualisieren.Width = 95
        '
        'Button_Neu
        '
        Me.Button_Neu.Name = "Button_Neu"
        Me.Button_Neu.Text = "Neue Medikation"
        Me.Button_Neu.Location = New System.Drawing.Point(395, 5)
        Me.Button_Neu.Width = 110
        '
        'Button_Drucken
        '
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Text = "Drucken"
        Me.Button_Drucken.Location = New System.Drawing.Point(510, 5)
        Me.Button_Drucken.Width = 95
        '
        'DataGridView_Bestandsbuch
        '
        Me.DataGridView_Bestandsbuch.Name = "DataGridView_Bestandsbuch"
        Me.DataGridView_Bestandsbuch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Bestandsbuch.AllowUserToAddRows = False
        Me.DataGridView_Bestandsbuch.ReadOnly = True
        Me.DataGridView_Bestandsbuch.RowHeadersVisible = False
        Me.DataGridView_Bestandsbuch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Bestandsbuch.MultiSelect = False
        Me.DataGridView_Bestandsbuch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Bestandsbuch.BackgroundColor = System.Drawing.SystemColors.Window
        '
        'ReportDocument_Bestandsbuch
        '
        '
        'Pferde_Bestandsbuch
        '
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Name = "Pferde_Bestandsbuch"
        Me.TabText = "Bestandsbuch"
        Me.Text = "Medikationen/Bestandsbuch"
        Me.Controls.Add(Me.DataGridView_Bestandsbuch)
        Me.Panel_Auswahl.Controls.Add(Me.Button_Drucken)
        Me.Panel_Auswahl.Controls.Add(Me.Button_Neu)
        Me.Panel_Auswahl.Controls.Add(Me.Button_Aktualisieren)
        Me.Panel_Auswahl.Controls.Add(Me.DateTimePicker_Bis)
        Me.Panel_Auswahl.Controls.Add(Me.DateTimePicker_Von)
        Me.Panel_Auswahl.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_Auswahl)

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel_Auswahl As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents Button_Neu As System.Windows.Forms.Button
    Friend WithEvents Button_Drucken As System.Windows.Forms.Button
    Friend WithEvents DataGridView_Bestandsbuch As System.Windows.Forms.DataGridView
    Friend WithEvents ReportDocument_Bestandsbuch As ReportPrinting.ReportDocument
End Class
