<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Posten_Journal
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
        Me.ToolStrip_Posten_Journal = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.Panel_Filter = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox_Anzeige = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Mandant = New System.Windows.Forms.ComboBox()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.DataGridView_Posten = New System.Windows.Forms.DataGridView()
        Me.Label_Summe = New System.Windows.Forms.Label()
        Me.ReportDocument_Postenjournal = New ReportPrinting.ReportDocument()
        Me.ToolStrip_Posten_Journal.SuspendLayout()
        Me.Panel_Filter.SuspendLayout()
        CType(Me.DataGridView_Posten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip_Posten_Journal
        '
        Me.ToolStrip_Posten_Journal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Drucken})
        Me.ToolStrip_Posten_Journal.Name = "ToolStrip_Posten_Journal"
        Me.ToolStrip_Posten_Journal.Size = New System.Drawing.Size(900, 25)
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Text = "Journal drucken"
        '
        'Panel_Filter
        '
        Me.Panel_Filter.Controls.Add(Me.Label1)
        Me.Panel_Filter.Controls.Add(Me.DateTimePicker_Von)
        Me.Panel_Filter.Controls.Add(Me.Label2)
        Me.Panel_Filter.Controls.Add(Me.DateTimePicker_Bis)
        Me.Panel_Filter.Controls.Add(Me.ComboBox_Anzeige)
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
        'ComboBox_Anzeige
        '
        Me.ComboBox_Anzeige.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Anzeige.Location = New System.Drawing.Point(385, 6)
        Me.ComboBox_Anzeige.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox_Anzeige.Name = "ComboBox_Anzeige"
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
        'ReportDocument_Postenjournal
        '
        Me.ReportDocument_Postenjournal.Body = Nothing
        Me.ReportDocument_Postenjournal.DocumentName = "Postenjournal"
        Me.ReportDocument_Postenjournal.PageFooter = Nothing
        Me.ReportDocument_Postenjournal.PageHeader = Nothing
        '
        'Posten_Journal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.DataGridView_Posten)
        Me.Controls.Add(Me.Label_Summe)
        Me.Controls.Add(Me.Panel_Filter)
        Me.Controls.Add(Me.ToolStrip_Posten_Journal)
        Me.Name = "Posten_Journal"
        Me.Text = "Postenjournal"
        Me.ToolStrip_Posten_Journal.ResumeLayout(False)
        Me.ToolStrip_Posten_Journal.PerformLayout()
        Me.Panel_Filter.ResumeLayout(False)
        Me.Panel_Filter.PerformLayout()
        CType(Me.DataGridView_Posten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip_Posten_Journal As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel_Filter As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox_Anzeige As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Mandant As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents DataGridView_Posten As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Summe As System.Windows.Forms.Label
    Friend WithEvents ReportDocument_Postenjournal As ReportPrinting.ReportDocument
End Class
