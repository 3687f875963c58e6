<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Drucken_Boxenschild_Auswahl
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
        Me.CheckBox_Stammdaten = New System.Windows.Forms.CheckBox
        Me.CheckBox_Besitzer = New System.Windows.Forms.CheckBox
        Me.CheckBox_Tierarzt = New System.Windows.Forms.CheckBox
        Me.Button_Drucken = New System.Windows.Forms.Button
        Me.Button_Abbrechen = New System.Windows.Forms.Button
        Me.ReportDocument_Pferdekarte = New ReportPrinting.ReportDocument
        Me.CheckBox_Schmied = New System.Windows.Forms.CheckBox
        Me.CheckBox_Besitzerdaten = New System.Windows.Forms.CheckBox
        Me.CheckBox_Stammbaum = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'CheckBox_Stammdaten
        '
        Me.CheckBox_Stammdaten.AutoSize = True
        Me.CheckBox_Stammdaten.Checked = True
        Me.CheckBox_Stammdaten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Stammdaten.Location = New System.Drawing.Point(12, 8)
        Me.CheckBox_Stammdaten.Name = "CheckBox_Stammdaten"
        Me.CheckBox_Stammdaten.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox_Stammdaten.TabIndex = 0
        Me.CheckBox_Stammdaten.Text = "Stammdaten"
        Me.CheckBox_Stammdaten.UseVisualStyleBackColor = True
        '
        'CheckBox_Besitzer
        '
        Me.CheckBox_Besitzer.AutoSize = True
        Me.CheckBox_Besitzer.Checked = True
        Me.CheckBox_Besitzer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Besitzer.Location = New System.Drawing.Point(12, 54)
        Me.CheckBox_Besitzer.Name = "CheckBox_Besitzer"
        Me.CheckBox_Besitzer.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox_Besitzer.TabIndex = 1
        Me.CheckBox_Besitzer.Text = "Besitzer"
        Me.CheckBox_Besitzer.UseVisualStyleBackColor = True
        '
        'CheckBox_Tierarzt
        '
        Me.CheckBox_Tierarzt.AutoSize = True
        Me.CheckBox_Tierarzt.Checked = True
        Me.CheckBox_Tierarzt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Tierarzt.Location = New System.Drawing.Point(12, 100)
        Me.CheckBox_Tierarzt.Name = "CheckBox_Tierarzt"
        Me.CheckBox_Tierarzt.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox_Tierarzt.TabIndex = 2
        Me.CheckBox_Tierarzt.Text = "Tierarzt"
        Me.CheckBox_Tierarzt.UseVisualStyleBackColor = True
        '
        'Button_Drucken
        '
        Me.Button_Drucken.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Drucken.Location = New System.Drawing.Point(12, 171)
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Size = New System.Drawing.Size(75, 23)
        Me.Button_Drucken.TabIndex = 7
        Me.Button_Drucken.Text = "Drucken"
        Me.Button_Drucken.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Abbrechen.Location = New System.Drawing.Point(110, 171)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 8
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'ReportDocument_Pferdekarte
        '
        Me.ReportDocument_Pferdekarte.Body = Nothing
        Me.ReportDocument_Pferdekarte.DocumentName = "Pferdekarte"
        Me.ReportDocument_Pferdekarte.PageFooter = Nothing
        Me.ReportDocument_Pferdekarte.PageHeader = Nothing
        '
        'CheckBox_Schmied
        '
        Me.CheckBox_Schmied.AutoSize = True
        Me.CheckBox_Schmied.Checked = True
        Me.CheckBox_Schmied.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Schmied.Location = New System.Drawing.Point(12, 77)
        Me.CheckBox_Schmied.Name = "CheckBox_Schmied"
        Me.CheckBox_Schmied.Size = New System.Drawing.Size(67, 17)
        Me.CheckBox_Schmied.TabIndex = 11
        Me.CheckBox_Schmied.Text = "Schmied"
        Me.CheckBox_Schmied.UseVisualStyleBackColor = True
        '
        'CheckBox_Besitzerdaten
        '
        Me.CheckBox_Besitzerdaten.AutoSize = True
        Me.CheckBox_Besitzerdaten.Location = New System.Drawing.Point(12, 123)
        Me.CheckBox_Besitzerdaten.Name = "CheckBox_Besitzerdaten"
        Me.CheckBox_Besitzerdaten.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_Besitzerdaten.TabIndex = 14
        Me.CheckBox_Besitzerdaten.Text = "Besitzerdaten"
        Me.CheckBox_Besitzerdaten.UseVisualStyleBackColor = True
        '
        'CheckBox_Stammbaum
        '
        Me.CheckBox_Stammbaum.AutoSize = True
        Me.CheckBox_Stammbaum.Checked = True
        Me.CheckBox_Stammbaum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Stammbaum.Location = New System.Drawing.Point(12, 31)
        Me.CheckBox_Stammbaum.Name = "CheckBox_Stammbaum"
        Me.CheckBox_Stammbaum.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_Stammbaum.TabIndex = 15
        Me.CheckBox_Stammbaum.Text = "Stammbaum"
        Me.CheckBox_Stammbaum.UseVisualStyleBackColor = True
        '
        'Drucken_Boxenschild_Auswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(197, 206)
        Me.Controls.Add(Me.CheckBox_Stammbaum)
        Me.Controls.Add(Me.CheckBox_Besitzerdaten)
        Me.Controls.Add(Me.CheckBox_Schmied)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Drucken)
        Me.Controls.Add(Me.CheckBox_Tierarzt)
        Me.Controls.Add(Me.CheckBox_Besitzer)
        Me.Controls.Add(Me.CheckBox_Stammdaten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Drucken_Boxenschild_Auswahl"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auswählen "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox_Stammdaten As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Besitzer As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tierarzt As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Drucken As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents ReportDocument_Pferdekarte As ReportPrinting.ReportDocument
    Friend WithEvents CheckBox_Schmied As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Besitzerdaten As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Stammbaum As System.Windows.Forms.CheckBox
End Class
