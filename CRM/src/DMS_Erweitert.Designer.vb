<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DMS_Erweitert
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button_Datei = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_Archivieren = New System.Windows.Forms.Button
        Me.Button_Abbrechen = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Datei"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(300, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Button_Datei
        '
        Me.Button_Datei.Location = New System.Drawing.Point(366, 10)
        Me.Button_Datei.Name = "Button_Datei"
        Me.Button_Datei.Size = New System.Drawing.Size(30, 23)
        Me.Button_Datei.TabIndex = 2
        Me.Button_Datei.Text = "..."
        Me.Button_Datei.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(57, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(290, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ein Bild wird eine Seite, eine PDF-Datei jede ihrer Seiten."
        '
        'Button_Archivieren
        '
        Me.Button_Archivieren.Location = New System.Drawing.Point(240, 68)
        Me.Button_Archivieren.Name = "Button_Archivieren"
        Me.Button_Archivieren.Size = New System.Drawing.Size(75, 23)
        Me.Button_Archivieren.TabIndex = 4
        Me.Button_Archivieren.Text = "Archivieren"
        Me.Button_Archivieren.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Location = New System.Drawing.Point(321, 68)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abbrechen.TabIndex = 5
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "PDF und Bilder|*.pdf;*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif;*.tiff|Alle Dateien|*.*"
        Me.OpenFileDialog1.Title = "Dokument archivieren"
        '
        'DMS_Erweitert
        '
        Me.AcceptButton = Me.Button_Archivieren
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Abbrechen
        Me.ClientSize = New System.Drawing.Size(408, 103)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Archivieren)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button_Datei)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DMS_Erweitert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dokument archivieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Datei As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_Archivieren As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
