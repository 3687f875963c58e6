Partial Class MDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem_Nav_Verleihpferde As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Belegung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton_Nav_Reitstunden As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem_Reitstunden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Reitkarten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton_Nav_Finanzen As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem_Nav_Artikelliste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_offene_Posten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Postenjournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Autom_Posten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Neue_Rechnung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_ungebuchte_Rechnung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_offene_Rechnung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Rechnungsjournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Kassenbuch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton_Nav_Wiedervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Nav_Benutzerverwaltung As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button_Datenbank_konfiguration As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpfungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchmiedtermineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PluginsToolStripMenu_plugins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlugInManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BerittausbildungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerittHeuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem_Nav_Stallplan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DockPanel_Standardansicht As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents TestbuchungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrainingsboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Reitstundenboard As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents myPhoner As Phoner.CPhoner

    End Class
