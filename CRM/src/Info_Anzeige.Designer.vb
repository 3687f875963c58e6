<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Info_Anzeige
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Info_Anzeige))
        Me.Label_Überschrift = New System.Windows.Forms.Label()
        Me.Label_Inhalt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_Überschrift
        '
        Me.Label_Überschrift.AutoSize = True
        Me.Label_Überschrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Überschrift.Location = New System.Drawing.Point(12, 9)
        Me.Label_Überschrift.Name = "Label_Überschrift"
        Me.Label_Überschrift.Size = New System.Drawing.Size(88, 17)
        Me.Label_Überschrift.TabIndex = 0
        Me.Label_Überschrift.Text = "Überschrift"
        '
        'Label_Inhalt
        '
        Me.Label_Inhalt.AutoSize = True
        Me.Label_Inhalt.Location = New System.Drawing.Point(12, 50)
        Me.Label_Inhalt.Name = "Label_Inhalt"
        Me.Label_Inhalt.Size = New System.Drawing.Size(33, 13)
        Me.Label_Inhalt.TabIndex = 1
        Me.Label_Inhalt.Text = "Inhalt"
        '
        'Info_Anzeige
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(219, 280)
        Me.Controls.Add(Me.Label_Inhalt)
        Me.Controls.Add(Me.Label_Überschrift)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Info_Anzeige"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info_Anzeige"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Überschrift As System.Windows.Forms.Label
    Friend WithEvents Label_Inhalt As System.Windows.Forms.Label
End Class
