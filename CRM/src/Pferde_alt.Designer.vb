Partial Class Pferde_alt
    Inherits Pferde

    Friend WithEvents ButKontaktSuche As System.Windows.Forms.Button
    Friend WithEvents DataGridKontaktListe As System.Windows.Forms.DataGridView
    Friend WithEvents TreeViewKontakte As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
End Class
