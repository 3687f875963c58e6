<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Navigation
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
        Me.TreeView_Navigation = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'TreeView_Navigation
        '
        Me.TreeView_Navigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Navigation.FullRowSelect = True
        Me.TreeView_Navigation.HideSelection = False
        Me.TreeView_Navigation.ItemHeight = 22
        Me.TreeView_Navigation.Location = New System.Drawing.Point(0, 0)
        Me.TreeView_Navigation.Name = "TreeView_Navigation"
        Me.TreeView_Navigation.ShowLines = False
        Me.TreeView_Navigation.Size = New System.Drawing.Size(200, 450)
        Me.TreeView_Navigation.TabIndex = 0
        '
        'Navigation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 450)
        Me.Controls.Add(Me.TreeView_Navigation)
        Me.DockAreas = CType((((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Navigation"
        Me.ShowIcon = False
        Me.Text = "Navigation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeView_Navigation As System.Windows.Forms.TreeView
End Class
