<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DMS_Kat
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
        Me.TextDMS_Art_Hintzufügen = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextDMS_Art_Hintzufügen
        '
        Me.TextDMS_Art_Hintzufügen.Location = New System.Drawing.Point(12, 12)
        Me.TextDMS_Art_Hintzufügen.Name = "TextDMS_Art_Hintzufügen"
        Me.TextDMS_Art_Hintzufügen.Size = New System.Drawing.Size(209, 20)
        Me.TextDMS_Art_Hintzufügen.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(227, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Hinzufügen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DMS_Art
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 43)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextDMS_Art_Hintzufügen)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DMS_Art"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokumentenkategorie hinzufügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextDMS_Art_Hintzufügen As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
