<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Drucken_Pferdekarte_Auswahl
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
        Me.CheckBox_Stammdaten = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Stammbaum = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Nachkommen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Impfungen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Wurmkuren = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Schmiedtermine = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Alle_Tierarzt = New System.Windows.Forms.CheckBox()
        Me.Button_Drucken = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.ReportDocument_Pferdekarte = New ReportPrinting.ReportDocument()
        Me.CheckBox_Prüfungen = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBeritt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Bemerkungen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Medikationen = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDeckblatt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Deckdaten = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CheckBox_Stammdaten
        '
        Me.CheckBox_Stammdaten.AutoSize = True
        Me.CheckBox_Stammdaten.Checked = True
        Me.CheckBox_Stammdaten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Stammdaten.Location = New System.Drawing.Point(12, 36)
        Me.CheckBox_Stammdaten.Name = "CheckBox_Stammdaten"
        Me.CheckBox_Stammdaten.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox_Stammdaten.TabIndex = 0
        Me.CheckBox_Stammdaten.Text = "Stammdaten"
        Me.CheckBox_Stammdaten.UseVisualStyleBackColor = True
        '
        'CheckBox_Stammbaum
        '
        Me.CheckBox_Stammbaum.AutoSize = True
        Me.CheckBox_Stammbaum.Location = New System.Drawing.Point(12, 59)
        Me.CheckBox_Stammbaum.Name = "CheckBox_Stammbaum"
        Me.CheckBox_Stammbaum.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_Stammbaum.TabIndex = 1
        Me.CheckBox_Stammbaum.Text = "Stammbaum"
        Me.CheckBox_Stammbaum.UseVisualStyleBackColor = True
        '
        'CheckBox_Nachkommen
        '
        Me.CheckBox_Nachkommen.AutoSize = True
        Me.CheckBox_Nachkommen.Location = New System.Drawing.Point(12, 105)
        Me.CheckBox_Nachkommen.Name = "CheckBox_Nachkommen"
        Me.CheckBox_Nachkommen.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox_Nachkommen.TabIndex = 2
        Me.CheckBox_Nachkommen.Text = "Nachkommen"
        Me.CheckBox_Nachkommen.UseVisualStyleBackColor = True
        '
        'CheckBox_Impfungen
        '
        Me.CheckBox_Impfungen.AutoSize = True
        Me.CheckBox_Impfungen.Location = New System.Drawing.Point(12, 174)
        Me.CheckBox_Impfungen.Name = "CheckBox_Impfungen"
        Me.CheckBox_Impfungen.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox_Impfungen.TabIndex = 3
        Me.CheckBox_Impfungen.Text = "Impfungen"
        Me.CheckBox_Impfungen.UseVisualStyleBackColor = True
        '
        'CheckBox_Wurmkuren
        '
        Me.CheckBox_Wurmkuren.AutoSize = True
        Me.CheckBox_Wurmkuren.Location = New System.Drawing.Point(12, 197)
        Me.CheckBox_Wurmkuren.Name = "CheckBox_Wurmkuren"
        Me.CheckBox_Wurmkuren.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox_Wurmkuren.TabIndex = 4
        Me.CheckBox_Wurmkuren.Text = "Wurmkuren"
        Me.CheckBox_Wurmkuren.UseVisualStyleBackColor = True
        '
        'CheckBox_Schmiedtermine
        '
        Me.CheckBox_Schmiedtermine.AutoSize = True
        Me.CheckBox_Schmiedtermine.Location = New System.Drawing.Point(12, 220)
        Me.CheckBox_Schmiedtermine.Name = "CheckBox_Schmiedtermine"
        Me.CheckBox_Schmiedtermine.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_Schmiedtermine.TabIndex = 5
        Me.CheckBox_Schmiedtermine.Text = "Schmiedtermine"
        Me.CheckBox_Schmiedtermine.UseVisualStyleBackColor = True
        '
        'CheckBox_Alle_Tierarzt
        '
        Me.CheckBox_Alle_Tierarzt.AutoSize = True
        Me.CheckBox_Alle_Tierarzt.Location = New System.Drawing.Point(12, 151)
        Me.CheckBox_Alle_Tierarzt.Name = "CheckBox_Alle_Tierarzt"
        Me.CheckBox_Alle_Tierarzt.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_Alle_Tierarzt.TabIndex = 6
        Me.CheckBox_Alle_Tierarzt.Text = "Alle Tierarzttermine"
        Me.CheckBox_Alle_Tierarzt.UseVisualStyleBackColor = True
        '
        'Button_Drucken
        '
        Me.Button_Drucken.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Drucken.Location = New System.Drawing.Point(12, 317)
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Size = New System.Drawing.Size(75, 23)
        Me.Button_Drucken.TabIndex = 7
        Me.Button_Drucken.Text = "Drucken"
        Me.Button_Drucken.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Abbrechen.Location = New System.Drawing.Point(116, 317)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 8
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'ReportDocument_Pferdekarte
        '
        Me.ReportDocument_Pferdekarte.Body = Nothing
        CType(Me.ReportDocument_Pferdekarte, System.Drawing.Printing.PrintDocument).DocumentName = "Pferdekarte"
        Me.ReportDocument_Pferdekarte.PageFooter = Nothing
        Me.ReportDocument_Pferdekarte.PageHeader = Nothing
        '
        'CheckBox_Prüfungen
        '
        Me.CheckBox_Prüfungen.AutoSize = True
        Me.CheckBox_Prüfungen.Location = New System.Drawing.Point(12, 289)
        Me.CheckBox_Prüfungen.Name = "CheckBox_Prüfungen"
        Me.CheckBox_Prüfungen.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox_Prüfungen.TabIndex = 9
        Me.CheckBox_Prüfungen.Text = "Turnier/ Rennen"
        Me.CheckBox_Prüfungen.UseVisualStyleBackColor = True
        Me.CheckBox_Prüfungen.Visible = False
        '
        'CheckBoxBeritt
        '
        Me.CheckBoxBeritt.AutoSize = True
        Me.CheckBoxBeritt.Location = New System.Drawing.Point(12, 243)
        Me.CheckBoxBeritt.Name = "CheckBoxBeritt"
        Me.CheckBoxBeritt.Size = New System.Drawing.Size(137, 17)
        Me.CheckBoxBeritt.TabIndex = 10
        Me.CheckBoxBeritt.Text = "Ausbildug und Training "
        Me.CheckBoxBeritt.UseVisualStyleBackColor = True
        '
        'CheckBox_Bemerkungen
        '
        Me.CheckBox_Bemerkungen.AutoSize = True
        Me.CheckBox_Bemerkungen.Checked = True
        Me.CheckBox_Bemerkungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Bemerkungen.Location = New System.Drawing.Point(12, 82)
        Me.CheckBox_Bemerkungen.Name = "CheckBox_Bemerkungen"
        Me.CheckBox_Bemerkungen.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox_Bemerkungen.TabIndex = 11
        Me.CheckBox_Bemerkungen.Text = "Bemerkungen"
        Me.CheckBox_Bemerkungen.UseVisualStyleBackColor = True
        '
        'CheckBox_Medikationen
        '
        Me.CheckBox_Medikationen.AutoSize = True
        Me.CheckBox_Medikationen.Location = New System.Drawing.Point(12, 266)
        Me.CheckBox_Medikationen.Name = "CheckBox_Medikationen"
        Me.CheckBox_Medikationen.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_Medikationen.TabIndex = 12
        Me.CheckBox_Medikationen.Text = "Medikationen"
        Me.CheckBox_Medikationen.UseVisualStyleBackColor = True
        Me.CheckBox_Medikationen.Visible = False
        '
        'CheckBoxDeckblatt
        '
        Me.CheckBoxDeckblatt.AutoSize = True
        Me.CheckBoxDeckblatt.Location = New System.Drawing.Point(12, 13)
        Me.CheckBoxDeckblatt.Name = "CheckBoxDeckblatt"
        Me.CheckBoxDeckblatt.Size = New System.Drawing.Size(72, 17)
        Me.CheckBoxDeckblatt.TabIndex = 13
        Me.CheckBoxDeckblatt.Text = "Deckblatt"
        Me.CheckBoxDeckblatt.UseVisualStyleBackColor = True
        Me.CheckBoxDeckblatt.Visible = False
        '
        'CheckBox_Deckdaten
        '
        Me.CheckBox_Deckdaten.AutoSize = True
        Me.CheckBox_Deckdaten.Location = New System.Drawing.Point(12, 128)
        Me.CheckBox_Deckdaten.Name = "CheckBox_Deckdaten"
        Me.CheckBox_Deckdaten.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox_Deckdaten.TabIndex = 14
        Me.CheckBox_Deckdaten.Text = "Deckdaten"
        Me.CheckBox_Deckdaten.UseVisualStyleBackColor = True
        '
        'Drucken_Pferdekarte_Auswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(197, 346)
        Me.Controls.Add(Me.CheckBox_Deckdaten)
        Me.Controls.Add(Me.CheckBoxDeckblatt)
        Me.Controls.Add(Me.CheckBox_Medikationen)
        Me.Controls.Add(Me.CheckBox_Bemerkungen)
        Me.Controls.Add(Me.CheckBoxBeritt)
        Me.Controls.Add(Me.CheckBox_Prüfungen)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Drucken)
        Me.Controls.Add(Me.CheckBox_Alle_Tierarzt)
        Me.Controls.Add(Me.CheckBox_Schmiedtermine)
        Me.Controls.Add(Me.CheckBox_Wurmkuren)
        Me.Controls.Add(Me.CheckBox_Impfungen)
        Me.Controls.Add(Me.CheckBox_Nachkommen)
        Me.Controls.Add(Me.CheckBox_Stammbaum)
        Me.Controls.Add(Me.CheckBox_Stammdaten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Drucken_Pferdekarte_Auswahl"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auswählen "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox_Stammdaten As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Stammbaum As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Nachkommen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Impfungen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Wurmkuren As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Schmiedtermine As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Alle_Tierarzt As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Drucken As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents ReportDocument_Pferdekarte As ReportPrinting.ReportDocument
    Friend WithEvents CheckBox_Prüfungen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBeritt As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Bemerkungen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Medikationen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDeckblatt As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Deckdaten As CheckBox
End Class
