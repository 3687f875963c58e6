<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DB_Konfiguration_SQLite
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
        Me.Button_Suchen = New System.Windows.Forms.Button()
        Me.TextBox_DB_Pfad = New System.Windows.Forms.TextBox()
        Me.GroupBox_Datei = New System.Windows.Forms.GroupBox()
        Me.GroupBox_Neu = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_DB_Name_Neu = New System.Windows.Forms.TextBox()
        Me.Button_Erstellen = New System.Windows.Forms.Button()
        Me.RadioButton_Datei = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Neu = New System.Windows.Forms.RadioButton()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.Button_Weiter = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button_Backup = New System.Windows.Forms.Button()
        Me.GroupBox_Datei.SuspendLayout()
        Me.GroupBox_Neu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Suchen
        '
        Me.Button_Suchen.Location = New System.Drawing.Point(226, 17)
        Me.Button_Suchen.Name = "Button_Suchen"
        Me.Button_Suchen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Suchen.TabIndex = 0
        Me.Button_Suchen.Text = "Suchen"
        Me.Button_Suchen.UseVisualStyleBackColor = True
        '
        'TextBox_DB_Pfad
        '
        Me.TextBox_DB_Pfad.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_DB_Pfad.Name = "TextBox_DB_Pfad"
        Me.TextBox_DB_Pfad.Size = New System.Drawing.Size(214, 20)
        Me.TextBox_DB_Pfad.TabIndex = 1
        '
        'GroupBox_Datei
        '
        Me.GroupBox_Datei.Controls.Add(Me.TextBox_DB_Pfad)
        Me.GroupBox_Datei.Controls.Add(Me.Button_Suchen)
        Me.GroupBox_Datei.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox_Datei.Name = "GroupBox_Datei"
        Me.GroupBox_Datei.Size = New System.Drawing.Size(311, 52)
        Me.GroupBox_Datei.TabIndex = 2
        Me.GroupBox_Datei.TabStop = False
        Me.GroupBox_Datei.Text = "Vorhandene Datenbankdatei auswählen"
        '
        'GroupBox_Neu
        '
        Me.GroupBox_Neu.Controls.Add(Me.Label1)
        Me.GroupBox_Neu.Controls.Add(Me.TextBox_DB_Name_Neu)
        Me.GroupBox_Neu.Controls.Add(Me.Button_Erstellen)
        Me.GroupBox_Neu.Location = New System.Drawing.Point(12, 93)
        Me.GroupBox_Neu.Name = "GroupBox_Neu"
        Me.GroupBox_Neu.Size = New System.Drawing.Size(311, 66)
        Me.GroupBox_Neu.TabIndex = 3
        Me.GroupBox_Neu.TabStop = False
        Me.GroupBox_Neu.Text = "Neue Datenbank erstellen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Datenbankname"
        '
        'TextBox_DB_Name_Neu
        '
        Me.TextBox_DB_Name_Neu.Location = New System.Drawing.Point(6, 32)
        Me.TextBox_DB_Name_Neu.Name = "TextBox_DB_Name_Neu"
        Me.TextBox_DB_Name_Neu.Size = New System.Drawing.Size(214, 20)
        Me.TextBox_DB_Name_Neu.TabIndex = 1
        '
        'Button_Erstellen
        '
        Me.Button_Erstellen.Location = New System.Drawing.Point(226, 30)
        Me.Button_Erstellen.Name = "Button_Erstellen"
        Me.Button_Erstellen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Erstellen.TabIndex = 0
        Me.Button_Erstellen.Text = "Erstellen"
        Me.Button_Erstellen.UseVisualStyleBackColor = True
        '
        'RadioButton_Datei
        '
        Me.RadioButton_Datei.AutoSize = True
        Me.RadioButton_Datei.Location = New System.Drawing.Point(123, 12)
        Me.RadioButton_Datei.Name = "RadioButton_Datei"
        Me.RadioButton_Datei.Size = New System.Drawing.Size(137, 17)
        Me.RadioButton_Datei.TabIndex = 4
        Me.RadioButton_Datei.Text = "bestehende Datenbank"
        Me.RadioButton_Datei.UseVisualStyleBackColor = True
        '
        'RadioButton_Neu
        '
        Me.RadioButton_Neu.AutoSize = True
        Me.RadioButton_Neu.Checked = True
        Me.RadioButton_Neu.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton_Neu.Name = "RadioButton_Neu"
        Me.RadioButton_Neu.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton_Neu.TabIndex = 5
        Me.RadioButton_Neu.TabStop = True
        Me.RadioButton_Neu.Text = "neue Datenbank"
        Me.RadioButton_Neu.UseVisualStyleBackColor = True
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.Location = New System.Drawing.Point(248, 165)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Schliessen.TabIndex = 6
        Me.Button_Schliessen.Text = "Abbrechen"
        Me.Button_Schliessen.UseVisualStyleBackColor = True
        '
        'Button_Weiter
        '
        Me.Button_Weiter.Enabled = False
        Me.Button_Weiter.Location = New System.Drawing.Point(167, 165)
        Me.Button_Weiter.Name = "Button_Weiter"
        Me.Button_Weiter.Size = New System.Drawing.Size(75, 23)
        Me.Button_Weiter.TabIndex = 7
        Me.Button_Weiter.Text = "Weiter"
        Me.Button_Weiter.UseVisualStyleBackColor = True
        '
        'Button_Backup
        '
        Me.Button_Backup.Location = New System.Drawing.Point(18, 165)
        Me.Button_Backup.Name = "Button_Backup"
        Me.Button_Backup.Size = New System.Drawing.Size(75, 23)
        Me.Button_Backup.TabIndex = 8
        Me.Button_Backup.Text = "Backup"
        Me.Button_Backup.UseVisualStyleBackColor = True
        '
        'DB_Konfiguration_SQLite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 197)
        Me.Controls.Add(Me.Button_Backup)
        Me.Controls.Add(Me.Button_Weiter)
        Me.Controls.Add(Me.Button_Schliessen)
        Me.Controls.Add(Me.RadioButton_Neu)
        Me.Controls.Add(Me.RadioButton_Datei)
        Me.Controls.Add(Me.GroupBox_Neu)
        Me.Controls.Add(Me.GroupBox_Datei)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DB_Konfiguration_SQLite"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konfiguration der lokalen Datenbank"
        Me.GroupBox_Datei.ResumeLayout(False)
        Me.GroupBox_Datei.PerformLayout()
        Me.GroupBox_Neu.ResumeLayout(False)
        Me.GroupBox_Neu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Suchen As System.Windows.Forms.Button
    Friend WithEvents TextBox_DB_Pfad As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Datei As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Neu As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Erstellen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DB_Name_Neu As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_Datei As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Neu As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Schliessen As System.Windows.Forms.Button
    Friend WithEvents Button_Weiter As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button_Backup As Button
End Class
