<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kassenbuch
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip_Kassenbuch = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Einnahme = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Ausgabe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.Panel_Filter = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.Label_Anfangsbestand = New System.Windows.Forms.Label()
        Me.DataGridView_Kasse = New System.Windows.Forms.DataGridView()
        Me.Label_Summe = New System.Windows.Forms.Label()
        Me.ReportDocument_Kassenbuch = New ReportPrinting.ReportDocument()
        Me.ToolStrip_Kassenbuch.SuspendLayout()
        Me.Panel_Filter.SuspendLayout()
        CType(Me.DataGridView_Kasse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Kassenbuch
        '
        Me.ToolStrip_Kassenbuch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Einnahme, Me.ToolStripSeparator1, Me.ToolStripButton_Ausgabe, Me.ToolStripSeparator2, Me.ToolStripButton_Drucken})
        Me.ToolStrip_Kassenbuch.Name = "ToolStrip_Kassenbuch"
        Me.ToolStrip_Kassenbuch.Size = New System.Drawing.Size(800, 25)
        '
        'ToolStripButton_Einnahme
        '
        Me.ToolStripButton_Einnahme.Image = My.Resources.Resources.coins_add
        Me.ToolStripButton_Einnahme.Name = "ToolStripButton_Einnahme"
        Me.ToolStripButton_Einnahme.Text = "Einnahme buchen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton_Ausgabe
        '
        Me.ToolStripButton_Ausgabe.Image = My.Resources.Resources.coins
        Me.ToolStripButton_Ausgabe.Name = "ToolStripButton_Ausgabe"
        Me.ToolStripButton_Ausgabe.Text = "Ausgabe buchen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Text = "Kassenbuch drucken"
        '
        'Panel_Filter
        '
        Me.Panel_Filter.Controls.Add(Me.Label1)
        Me.Panel_Filter.Controls.Add(Me.DateTimePicker_Von)
        Me.Panel_Filter.Controls.Add(Me.Label2)
        Me.Panel_Filter.Controls.Add(Me.DateTimePicker_Bis)
        Me.Panel_Filter.Controls.Add(Me.Button_Aktualisieren)
        Me.Panel_Filter.Controls.Add(Me.Label_Anfangsbestand)
        Me.Panel_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Filter.Name = "Panel_Filter"
        Me.Panel_Filter.Size = New System.Drawing.Size(800, 34)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Bezahlt von:"
        '
        'DateTimePicker_Von
        '
        Me.DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Von.Location = New System.Drawing.Point(130, 6)
        Me.DateTimePicker_Von.Size = New System.Drawing.Size(100, 21)
        Me.DateTimePicker_Von.Name = "DateTimePicker_Von"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "bis:"
        '
        'DateTimePicker_Bis
        '
        Me.DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Bis.Location = New System.Drawing.Point(270, 6)
        Me.DateTimePicker_Bis.Size = New System.Drawing.Size(100, 21)
        Me.DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(385, 5)
        Me.Button_Aktualisieren.Size = New System.Drawing.Size(90, 23)
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Text = "Aktualisieren"
        '
        'Label_Anfangsbestand
        '
        Me.Label_Anfangsbestand.AutoSize = True
        Me.Label_Anfangsbestand.Location = New System.Drawing.Point(490, 10)
        Me.Label_Anfangsbestand.Name = "Label_Anfangsbestand"
        Me.Label_Anfangsbestand.Text = "Anfangsbestand:"
        '
        'DataGridView_Kasse
        '
        Me.DataGridView_Kasse.AllowUserToAddRows = False
        Me.DataGridView_Kasse.AllowUserToDeleteRows = False
        Me.DataGridView_Kasse.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Kasse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Kasse.MultiSelect = False
        Me.DataGridView_Kasse.Name = "DataGridView_Kasse"
        Me.DataGridView_Kasse.ReadOnly = True
        Me.DataGridView_Kasse.RowHeadersVisible = False
        Me.DataGridView_Kasse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label_Summe
        '
        Me.Label_Summe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_Summe.Name = "Label_Summe"
        Me.Label_Summe.Size = New System.Drawing.Size(800, 24)
        Me.Label_Summe.Text = "0,00 €"
        Me.Label_Summe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReportDocument_Kassenbuch
        '
        Me.ReportDocument_Kassenbuch.Body = Nothing
        Me.ReportDocument_Kassenbuch.DocumentName = "Kassenbuch"
        Me.ReportDocument_Kassenbuch.PageFooter = Nothing
        Me.ReportDocument_Kassenbuch.PageHeader = Nothing
        '
        'Kassenbuch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridView_Kasse)
        Me.Controls.Add(Me.Label_Summe)
        Me.Controls.Add(Me.Panel_Filter)
        Me.Controls.Add(Me.ToolStrip_Kassenbuch)
        Me.Name = "Kassenbuch"
        Me.Text = "Kassenbuch"
        Me.ToolStrip_Kassenbuch.ResumeLayout(False)
        Me.ToolStrip_Kassenbuch.PerformLayout()
        Me.Panel_Filter.ResumeLayout(False)
        Me.Panel_Filter.PerformLayout()
        CType(Me.DataGridView_Kasse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Kassenbuch As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Einnahme As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Ausgabe As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel_Filter As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents Label_Anfangsbestand As System.Windows.Forms.Label
    Friend WithEvents DataGridView_Kasse As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Summe As System.Windows.Forms.Label
    Friend WithEvents ReportDocument_Kassenbuch As ReportPrinting.ReportDocument
End Class
