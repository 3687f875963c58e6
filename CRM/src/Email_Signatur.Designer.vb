<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email_Signatur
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
        Me.ListBox_Signaturen = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Signatur = New System.Windows.Forms.TextBox()
        Me.CheckBox_Standard = New System.Windows.Forms.CheckBox()
        Me.Button_Neu = New System.Windows.Forms.Button()
        Me.Button_Speichern = New System.Windows.Forms.Button()
        Me.Button_Loeschen = New System.Windows.Forms.Button()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox_Signaturen
        '
        Me.ListBox_Signaturen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBox_Signaturen.Location = New System.Drawing.Point(12, 12)
        Me.ListBox_Signaturen.Name = "ListBox_Signaturen"
        Me.ListBox_Signaturen.Size = New System.Drawing.Size(160, 264)
        Me.ListBox_Signaturen.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(184, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name:"
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Name.Location = New System.Drawing.Point(250, 12)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(272, 20)
        Me.TextBox_Name.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(184, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Signatur:"
        '
        'TextBox_Signatur
        '
        Me.TextBox_Signatur.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Signatur.Location = New System.Drawing.Point(250, 38)
        Me.TextBox_Signatur.Multiline = True
        Me.TextBox_Signatur.Name = "TextBox_Signatur"
        Me.TextBox_Signatur.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Signatur.Size = New System.Drawing.Size(272, 210)
        Me.TextBox_Signatur.TabIndex = 4
        '
        'CheckBox_Standard
        '
        Me.CheckBox_Standard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Standard.AutoSize = True
        Me.CheckBox_Standard.Location = New System.Drawing.Point(250, 256)
        Me.CheckBox_Standard.Name = "CheckBox_Standard"
        Me.CheckBox_Standard.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_Standard.TabIndex = 5
        Me.CheckBox_Standard.Text = "Standard"
        Me.CheckBox_Standard.UseVisualStyleBackColor = True
        '
        'Button_Neu
        '
        Me.Button_Neu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Neu.Location = New System.Drawing.Point(12, 290)
        Me.Button_Neu.Name = "Button_Neu"
        Me.Button_Neu.Size = New System.Drawing.Size(75, 23)
        Me.Button_Neu.TabIndex = 6
        Me.Button_Neu.Text = "Neu"
        Me.Button_Neu.UseVisualStyleBackColor = True
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Speichern.Location = New System.Drawing.Point(93, 290)
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Size = New System.Drawing.Size(75, 23)
        Me.Button_Speichern.TabIndex = 7
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.UseVisualStyleBackColor = True
        '
        'Button_Loeschen
        '
        Me.Button_Loeschen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Loeschen.Location = New System.Drawing.Point(174, 290)
        Me.Button_Loeschen.Name = "Button_Loeschen"
        Me.Button_Loeschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Loeschen.TabIndex = 8
        Me.Button_Loeschen.Text = "Löschen"
        Me.Button_Loeschen.UseVisualStyleBackColor = True
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Schliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Schliessen.Location = New System.Drawing.Point(447, 290)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Schliessen.TabIndex = 9
        Me.Button_Schliessen.Text = "Schließen"
        Me.Button_Schliessen.UseVisualStyleBackColor = True
        '
        'Email_Signatur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Schliessen
        Me.ClientSize = New System.Drawing.Size(534, 325)
        Me.Controls.Add(Me.Button_Schliessen)
        Me.Controls.Add(Me.Button_Loeschen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.Button_Neu)
        Me.Controls.Add(Me.CheckBox_Standard)
        Me.Controls.Add(Me.TextBox_Signatur)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Name)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox_Signaturen)
        Me.MinimizeBox = False
        Me.Name = "Email_Signatur"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Emailsignaturen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox_Signaturen As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Signatur As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Standard As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Neu As System.Windows.Forms.Button
    Friend WithEvents Button_Speichern As System.Windows.Forms.Button
    Friend WithEvents Button_Loeschen As System.Windows.Forms.Button
    Friend WithEvents Button_Schliessen As System.Windows.Forms.Button
End Class
