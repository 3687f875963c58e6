<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontakte_Auswahl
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
        Me.Label_Suche = New System.Windows.Forms.Label
        Me.TextBox_Suche = New System.Windows.Forms.TextBox
        Me.DataGridView_Kontakte = New System.Windows.Forms.DataGridView
        Me.Button_Übernehmen = New System.Windows.Forms.Button
        Me.Button_Abbrechen = New System.Windows.Forms.Button
        CType(Me.DataGridView_Kontakte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Suche
        '
        Me.Label_Suche.AutoSize = True
        Me.Label_Suche.Location = New System.Drawing.Point(12, 15)
        Me.Label_Suche.Name = "Label_Suche"
        Me.Label_Suche.TabIndex = 0
        Me.Label_Suche.Text = "Suche"
        '
        'TextBox_Suche
        '
        Me.TextBox_Suche.Location = New System.Drawing.Point(60, 12)
        Me.TextBox_Suche.Name = "TextBox_Suche"
        Me.TextBox_Suche.Size = New System.Drawing.Size(288, 20)
        Me.TextBox_Suche.TabIndex = 1
        '
        'DataGridView_Kontakte
        '
        Me.DataGridView_Kontakte.AllowUserToAddRows = False
        Me.DataGridView_Kontakte.AllowUserToDeleteRows = False
        Me.DataGridView_Kontakte.ReadOnly = True
        Me.DataGridView_Kontakte.RowHeadersVisible = False
        Me.DataGridView_Kontakte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Kontakte.MultiSelect = False
        Me.DataGridView_Kontakte.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Kontakte.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView_Kontakte.Location = New System.Drawing.Point(12, 40)
        Me.DataGridView_Kontakte.Name = "DataGridView_Kontakte"
        Me.DataGridView_Kontakte.Size = New System.Drawing.Size(336, 310)
        Me.DataGridView_Kontakte.TabIndex = 2
        '
        'Button_Übernehmen
        '
        Me.Button_Übernehmen.Location = New System.Drawing.Point(192, 362)
        Me.Button_Übernehmen.Name = "Button_Übernehmen"
        Me.Button_Übernehmen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Übernehmen.TabIndex = 3
        Me.Button_Übernehmen.Text = "Übernehmen"
        Me.Button_Übernehmen.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(273, 362)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 4
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Kontakte_Auswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 397)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Übernehmen)
        Me.Controls.Add(Me.DataGridView_Kontakte)
        Me.Controls.Add(Me.TextBox_Suche)
        Me.Controls.Add(Me.Label_Suche)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.AcceptButton = Me.Button_Übernehmen
        Me.CancelButton = Me.Button_Abbrechen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kontakte_Auswahl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kontakt auswählen"
        CType(Me.DataGridView_Kontakte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Suche As System.Windows.Forms.Label
    Friend WithEvents TextBox_Suche As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView_Kontakte As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Übernehmen As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
