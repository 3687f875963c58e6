<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DB_Konfiguration_MYSQL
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
        Me.GroupBox_Server = New System.Windows.Forms.GroupBox()
        Me.Label_Server = New System.Windows.Forms.Label()
        Me.TextBox_Server = New System.Windows.Forms.TextBox()
        Me.Label_Datenbank = New System.Windows.Forms.Label()
        Me.TextBox_Datenbank = New System.Windows.Forms.TextBox()
        Me.Label_Benutzer = New System.Windows.Forms.Label()
        Me.TextBox_Benutzer = New System.Windows.Forms.TextBox()
        Me.Label_Passwort = New System.Windows.Forms.Label()
        Me.TextBox_Passwort = New System.Windows.Forms.TextBox()
        Me.Button_Tabellen = New System.Windows.Forms.Button()
        Me.Button_Weiter = New System.Windows.Forms.Button()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.GroupBox_Server.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Server
        '
        Me.Label_Server.AutoSize = True
        Me.Label_Server.Location = New System.Drawing.Point(6, 25)
        Me.Label_Server.Name = "Label_Server"
        Me.Label_Server.Size = New System.Drawing.Size(80, 13)
        Me.Label_Server.TabIndex = 0
        Me.Label_Server.Text = "Server"
        '
        'TextBox_Server
        '
        Me.TextBox_Server.Location = New System.Drawing.Point(92, 22)
        Me.TextBox_Server.Name = "TextBox_Server"
        Me.TextBox_Server.Size = New System.Drawing.Size(271, 20)
        Me.TextBox_Server.TabIndex = 1
        '
        'Label_Datenbank
        '
        Me.Label_Datenbank.AutoSize = True
        Me.Label_Datenbank.Location = New System.Drawing.Point(6, 51)
        Me.Label_Datenbank.Name = "Label_Datenbank"
        Me.Label_Datenbank.Size = New System.Drawing.Size(80, 13)
        Me.Label_Datenbank.TabIndex = 2
        Me.Label_Datenbank.Text = "Datenbank"
        '
        'TextBox_Datenbank
        '
        Me.TextBox_Datenbank.Location = New System.Drawing.Point(92, 48)
        Me.TextBox_Datenbank.Name = "TextBox_Datenbank"
        Me.TextBox_Datenbank.Size = New System.Drawing.Size(271, 20)
        Me.TextBox_Datenbank.TabIndex = 3
        '
        'Label_Benutzer
        '
        Me.Label_Benutzer.AutoSize = True
        Me.Label_Benutzer.Location = New System.Drawing.Point(6, 77)
        Me.Label_Benutzer.Name = "Label_Benutzer"
        Me.Label_Benutzer.Size = New System.Drawing.Size(80, 13)
        Me.Label_Benutzer.TabIndex = 4
        Me.Label_Benutzer.Text = "Benutzer"
        '
        'TextBox_Benutzer
        '
        Me.TextBox_Benutzer.Location = New System.Drawing.Point(92, 74)
        Me.TextBox_Benutzer.Name = "TextBox_Benutzer"
        Me.TextBox_Benutzer.Size = New System.Drawing.Size(271, 20)
        Me.TextBox_Benutzer.TabIndex = 5
        '
        'Label_Passwort
        '
        Me.Label_Passwort.AutoSize = True
        Me.Label_Passwort.Location = New System.Drawing.Point(6, 103)
        Me.Label_Passwort.Name = "Label_Passwort"
        Me.Label_Passwort.Size = New System.Drawing.Size(80, 13)
        Me.Label_Passwort.TabIndex = 6
        Me.Label_Passwort.Text = "Passwort"
        '
        'TextBox_Passwort
        '
        Me.TextBox_Passwort.Location = New System.Drawing.Point(92, 100)
        Me.TextBox_Passwort.Name = "TextBox_Passwort"
        Me.TextBox_Passwort.Size = New System.Drawing.Size(271, 20)
        Me.TextBox_Passwort.TabIndex = 7
        Me.TextBox_Passwort.UseSystemPasswordChar = True
        '
        'GroupBox_Server
        '
        Me.GroupBox_Server.Controls.Add(Me.TextBox_Passwort)
        Me.GroupBox_Server.Controls.Add(Me.Label_Passwort)
        Me.GroupBox_Server.Controls.Add(Me.TextBox_Benutzer)
        Me.GroupBox_Server.Controls.Add(Me.Label_Benutzer)
        Me.GroupBox_Server.Controls.Add(Me.TextBox_Datenbank)
        Me.GroupBox_Server.Controls.Add(Me.Label_Datenbank)
        Me.GroupBox_Server.Controls.Add(Me.TextBox_Server)
        Me.GroupBox_Server.Controls.Add(Me.Label_Server)
        Me.GroupBox_Server.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_Server.Name = "GroupBox_Server"
        Me.GroupBox_Server.Size = New System.Drawing.Size(379, 132)
        Me.GroupBox_Server.TabIndex = 0
        Me.GroupBox_Server.TabStop = False
        Me.GroupBox_Server.Text = "MySQL-Server"
        '
        'Button_Tabellen
        '
        Me.Button_Tabellen.Location = New System.Drawing.Point(12, 150)
        Me.Button_Tabellen.Name = "Button_Tabellen"
        Me.Button_Tabellen.Size = New System.Drawing.Size(120, 23)
        Me.Button_Tabellen.TabIndex = 1
        Me.Button_Tabellen.Text = "Tabellen erstellen"
        Me.Button_Tabellen.UseVisualStyleBackColor = True
        '
        'Button_Weiter
        '
        Me.Button_Weiter.Location = New System.Drawing.Point(235, 150)
        Me.Button_Weiter.Name = "Button_Weiter"
        Me.Button_Weiter.Size = New System.Drawing.Size(75, 23)
        Me.Button_Weiter.TabIndex = 2
        Me.Button_Weiter.Text = "Weiter"
        Me.Button_Weiter.UseVisualStyleBackColor = True
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.Location = New System.Drawing.Point(316, 150)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Schliessen.TabIndex = 3
        Me.Button_Schliessen.Text = "Abbrechen"
        Me.Button_Schliessen.UseVisualStyleBackColor = True
        '
        'DB_Konfiguration_MYSQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 182)
        Me.Controls.Add(Me.Button_Schliessen)
        Me.Controls.Add(Me.Button_Weiter)
        Me.Controls.Add(Me.Button_Tabellen)
        Me.Controls.Add(Me.GroupBox_Server)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DB_Konfiguration_MYSQL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konfiguration der MySQL-Datenbank"
        Me.GroupBox_Server.ResumeLayout(False)
        Me.GroupBox_Server.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_Server As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Server As System.Windows.Forms.Label
    Friend WithEvents TextBox_Server As System.Windows.Forms.TextBox
    Friend WithEvents Label_Datenbank As System.Windows.Forms.Label
    Friend WithEvents TextBox_Datenbank As System.Windows.Forms.TextBox
    Friend WithEvents Label_Benutzer As System.Windows.Forms.Label
    Friend WithEvents TextBox_Benutzer As System.Windows.Forms.TextBox
    Friend WithEvents Label_Passwort As System.Windows.Forms.Label
    Friend WithEvents TextBox_Passwort As System.Windows.Forms.TextBox
    Friend WithEvents Button_Tabellen As System.Windows.Forms.Button
    Friend WithEvents Button_Weiter As System.Windows.Forms.Button
    Friend WithEvents Button_Schliessen As System.Windows.Forms.Button
End Class
