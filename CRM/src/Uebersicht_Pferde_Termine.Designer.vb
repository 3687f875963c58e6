<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Übersicht_Pferde_Termine
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.DataGridView_Liste = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Liste
        '
        Me.DataGridView_Liste.AllowUserToAddRows = False
        Me.DataGridView_Liste.AllowUserToDeleteRows = False
        Me.DataGridView_Liste.AllowUserToResizeRows = False
        Me.DataGridView_Liste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Liste.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView_Liste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Liste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Liste.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Liste.MultiSelect = False
        Me.DataGridView_Liste.Name = "DataGridView_Liste"
        Me.DataGridView_Liste.ReadOnly = True
        Me.DataGridView_Liste.RowHeadersVisible = False
        Me.DataGridView_Liste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Liste.Size = New System.Drawing.Size(300, 400)
        Me.DataGridView_Liste.TabIndex = 0
        '
        'Übersicht_Pferde_Termine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 400)
        Me.Controls.Add(Me.DataGridView_Liste)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Übersicht_Pferde_Termine"
        Me.ShowIcon = False
        Me.Text = "Termine Pferde"
        CType(Me.DataGridView_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Liste As System.Windows.Forms.DataGridView
End Class
