<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontakt_Zuweisung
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
        Me.Button_Hinzufügen = New System.Windows.Forms.Button
        Me.Button_Entfernen = New System.Windows.Forms.Button
        Me.Label_Zugewiesen = New System.Windows.Forms.Label
        Me.DataGridView_Zugewiesen = New System.Windows.Forms.DataGridView
        Me.Button_Schließen = New System.Windows.Forms.Button
        CType(Me.DataGridView_Kontakte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_Zugewiesen, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TextBox_Suche.Size = New System.Drawing.Size(240, 20)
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
        Me.DataGridView_Kontakte.Size = New System.Drawing.Size(288, 330)
        Me.DataGridView_Kontakte.TabIndex = 2
        '
        'Button_Hinzufügen
        '
        Me.Button_Hinzufügen.Location = New System.Drawing.Point(306, 160)
        Me.Button_Hinzufügen.Name = "Button_Hinzufügen"
        Me.Button_Hinzufügen.Size = New System.Drawing.Size(30, 23)
        Me.Button_Hinzufügen.TabIndex = 3
        Me.Button_Hinzufügen.Text = ">"
        Me.Button_Hinzufügen.UseVisualStyleBackColor = True
        '
        'Button_Entfernen
        '
        Me.Button_Entfernen.Location = New System.Drawing.Point(306, 190)
        Me.Button_Entfernen.Name = "Button_Entfernen"
        Me.Button_Entfernen.Size = New System.Drawing.Size(30, 23)
        Me.Button_Entfernen.TabIndex = 4
        Me.Button_Entfernen.Text = "<"
        Me.Button_Entfernen.UseVisualStyleBackColor = True
        '
        'Label_Zugewiesen
        '
        Me.Label_Zugewiesen.AutoSize = True
        Me.Label_Zugewiesen.Location = New System.Drawing.Point(342, 15)
        Me.Label_Zugewiesen.Name = "Label_Zugewiesen"
        Me.Label_Zugewiesen.TabIndex = 5
        Me.Label_Zugewiesen.Text = "Zugewiesen"
        '
        'DataGridView_Zugewiesen
        '
        Me.DataGridView_Zugewiesen.AllowUserToAddRows = False
        Me.DataGridView_Zugewiesen.AllowUserToDeleteRows = False
        Me.DataGridView_Zugewiesen.ReadOnly = True
        Me.DataGridView_Zugewiesen.RowHeadersVisible = False
        Me.DataGridView_Zugewiesen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Zugewiesen.MultiSelect = False
        Me.DataGridView_Zugewiesen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Zugewiesen.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView_Zugewiesen.Location = New System.Drawing.Point(342, 40)
        Me.DataGridView_Zugewiesen.Name = "DataGridView_Zugewiesen"
        Me.DataGridView_Zugewiesen.Size = New System.Drawing.Size(266, 330)
        Me.DataGridView_Zugewiesen.TabIndex = 6
        '
        'Button_Schließen
        '
        Me.Button_Schließen.Location = New System.Drawing.Point(533, 385)
        Me.Button_Schließen.Name = "Button_Schließen"
        Me.Button_Schließen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Schließen.TabIndex = 7
        Me.Button_Schließen.Text = "Schließen"
        Me.Button_Schließen.UseVisualStyleBackColor = True
        '
        'Kontakt_Zuweisung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 420)
        Me.Controls.Add(Me.Button_Schließen)
        Me.Controls.Add(Me.DataGridView_Zugewiesen)
        Me.Controls.Add(Me.Label_Zugewiesen)
        Me.Controls.Add(Me.Button_Entfernen)
        Me.Controls.Add(Me.Button_Hinzufügen)
        Me.Controls.Add(Me.DataGridView_Kontakte)
        Me.Controls.Add(Me.TextBox_Suche)
        Me.Controls.Add(Me.Label_Suche)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.CancelButton = Me.Button_Schließen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kontakt_Zuweisung"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kontakte zuweisen"
        CType(Me.DataGridView_Kontakte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_Zugewiesen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Suche As System.Windows.Forms.Label
    Friend WithEvents TextBox_Suche As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView_Kontakte As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Hinzufügen As System.Windows.Forms.Button
    Friend WithEvents Button_Entfernen As System.Windows.Forms.Button
    Friend WithEvents Label_Zugewiesen As System.Windows.Forms.Label
    Friend WithEvents DataGridView_Zugewiesen As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Schließen As System.Windows.Forms.Button
End Class
