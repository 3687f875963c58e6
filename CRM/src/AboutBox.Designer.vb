<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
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
        Me.Label_Produkt = New System.Windows.Forms.Label()
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.Label_Copyright = New System.Windows.Forms.Label()
        Me.Label_Lizenznehmer = New System.Windows.Forms.Label()
        Me.Label_Lizenznummer = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Produkt
        '
        Me.Label_Produkt.AutoSize = True
        Me.Label_Produkt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Produkt.Location = New System.Drawing.Point(12, 12)
        Me.Label_Produkt.Name = "Label_Produkt"
        Me.Label_Produkt.Size = New System.Drawing.Size(84, 20)
        Me.Label_Produkt.TabIndex = 0
        Me.Label_Produkt.Text = "EquusCRM"
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Location = New System.Drawing.Point(14, 44)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(42, 13)
        Me.Label_Version.TabIndex = 1
        Me.Label_Version.Text = "Version"
        '
        'Label_Copyright
        '
        Me.Label_Copyright.AutoSize = True
        Me.Label_Copyright.Location = New System.Drawing.Point(14, 66)
        Me.Label_Copyright.Name = "Label_Copyright"
        Me.Label_Copyright.Size = New System.Drawing.Size(51, 13)
        Me.Label_Copyright.TabIndex = 2
        Me.Label_Copyright.Text = "Copyright"
        '
        'Label_Lizenznehmer
        '
        Me.Label_Lizenznehmer.AutoSize = True
        Me.Label_Lizenznehmer.Location = New System.Drawing.Point(14, 98)
        Me.Label_Lizenznehmer.Name = "Label_Lizenznehmer"
        Me.Label_Lizenznehmer.Size = New System.Drawing.Size(74, 13)
        Me.Label_Lizenznehmer.TabIndex = 3
        Me.Label_Lizenznehmer.Text = "Lizenznehmer:"
        '
        'Label_Lizenznummer
        '
        Me.Label_Lizenznummer.AutoSize = True
        Me.Label_Lizenznummer.Location = New System.Drawing.Point(14, 120)
        Me.Label_Lizenznummer.Name = "Label_Lizenznummer"
        Me.Label_Lizenznummer.Size = New System.Drawing.Size(78, 13)
        Me.Label_Lizenznummer.TabIndex = 4
        Me.Label_Lizenznummer.Text = "Lizenznummer:"
        '
        'Button_OK
        '
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Location = New System.Drawing.Point(245, 150)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 23)
        Me.Button_OK.TabIndex = 5
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'AboutBox
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_OK
        Me.ClientSize = New System.Drawing.Size(332, 185)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_Lizenznummer)
        Me.Controls.Add(Me.Label_Lizenznehmer)
        Me.Controls.Add(Me.Label_Copyright)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_Produkt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info über EquusCRM"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Produkt As System.Windows.Forms.Label
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents Label_Copyright As System.Windows.Forms.Label
    Friend WithEvents Label_Lizenznehmer As System.Windows.Forms.Label
    Friend WithEvents Label_Lizenznummer As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
End Class
