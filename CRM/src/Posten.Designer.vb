<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Posten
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
        Me.ToolStrip_Posten = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neuer_Posten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Ausgabe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.Panel_Filter = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.Comboox_Auswahl = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Mandant = New System.Windows.Forms.ComboBox()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.DataGridView_Posten = New System.Windows.Forms.DataGridView()
        Me.Label_Summe = New System.Windows.Forms.Label()
        Me.ReportDocument_offene_Posten = New ReportPrinting.ReportDocument()
        Me.ToolStrip_Posten.SuspendLayout()
        Me.Panel_Filter.SuspendLayout()
        CType(Me.DataGridView_Posten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Posten
        '
        Me.ToolStrip_Posten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neuer_Posten, Me.ToolStripSeparator1, Me.ToolStripButton_Ausgabe, Me.ToolStripSeparator2, Me.ToolStripButton_Drucken})
        Me.ToolStrip_Posten.Name = "ToolStrip_Posten"
        Me.ToolStrip_Posten.Size = New System.Drawing.Size(900, 25)
        '
        'ToolStripButton_Neuer_Posten
        '
        Me.ToolStripButton_Neuer_Posten.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neuer_Posten.Name = "ToolStripButton_Neuer_Posten"
        Me.ToolStripButton_Neuer_Posten.Text = "Neuer Posten"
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
        Me.ToolStripButton_Drucken.Text = "Liste drucken"
        '
        'Panel_Filter
        '
        Me.Panel_Filter.Controls.Add(Me.Label1)
        Me.Panel_Filter.Controls.Add(Me.DateTimePicker_Von)
        Me.Panel_Filter.Controls.Add(Me.Label2)
        Me.Panel_Filter.Controls.Add(Me.DateTimePicker_Bis)
        Me.Panel_Filter.Controls.Add(Me.Comboox_Auswahl)
        Me.Panel_Filter.Controls.Add(Me.ComboBox_Mandant)
        Me.Panel_Filter.Controls.Add(Me.Button_Aktualisieren)
        Me.Panel_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Filter.Name = "Panel_Filter"
        Me.Panel_Filter.Size = New System.Drawing.Size(900, 34)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Datum von:"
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
        'Comboox_Auswahl
        '
        Me.Comboox_Auswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboox_Auswahl.Location = New System.Drawing.Point(385, 6)
        Me.Comboox_Auswahl.Size = New System.Drawing.Size(110, 21)
        Me.Comboox_Auswahl.Name = "Comboox_Auswahl"
        '
        'ComboBox_Mandant
        '
        Me.ComboBox_Mandant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Mandant.Location = New System.Drawing.Point(505, 6)
        Me.ComboBox_Mandant.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_Mandant.Name = "ComboBox_Mandant"
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(665, 5)
        Me.Button_Aktualisieren.Size = New System.Drawing.Size(90, 23)
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Text = "Aktualisieren"
        '
        'DataGridView_Posten
        '
        Me.DataGridView_Posten.AllowUserToAddRows = False
        Me.DataGridView_Posten.AllowUserToDeleteRows = False
        Me.DataGridView_Posten.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Posten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Posten.MultiSelect = False
        Me.DataGridView_Posten.Name = "DataGridView_Posten"
        Me.DataGridView_Posten.ReadOnly = True
        Me.DataGridView_Posten.RowHeadersVisible = False
        Me.DataGridView_Posten.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label_Summe
        '
        Me.Label_Summe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_Summe.Name = "Label_Summe"
        Me.Label_Summe.Size = New System.Drawing.Size(900, 24)
        Me.Label_Summe.Text = "0,00 €"
        Me.Label_Summe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReportDocument_offene_Posten
        '
        Me.ReportDocument_offene_Posten.Body = Nothing
        Me.ReportDocument_offene_Posten.DocumentName = "Offene Posten"
        Me.ReportDocument_offene_Posten.PageFooter = Nothing
        Me.ReportDocument_offene_Posten.PageHeader = Nothing
        '
        'Posten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.DataGridView_Posten)
        Me.Controls.Add(Me.Label_Summe)
        Me.Controls.Add(Me.Panel_Filter)
        Me.Controls.Add(Me.ToolStrip_Posten)
        Me.Name = "Posten"
        Me.Text = "Offene Posten"
        Me.ToolStrip_Posten.ResumeLayout(False)
        Me.ToolStrip_Posten.PerformLayout()
        Me.Panel_Filter.ResumeLayout(False)
        Me.Panel_Filter.PerformLayout()
        CType(Me.DataGridView_Posten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Posten As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neuer_Posten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Ausgabe As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel_Filter As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Comboox_Auswahl As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Mandant As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents DataGridView_Posten As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Summe As System.Windows.Forms.Label
    Friend WithEvents ReportDocument_offene_Posten As ReportPrinting.ReportDocument
End Class
