Partial Class MDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents GebutstageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UngeleseneEmailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumentenwiedervorlageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MandantVerwaltenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminePferdeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReitstundenHeuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AktuellerBestandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OffeneAufgabenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrächtigeStutenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineupdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FenstereinstellungenSpeichernToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BenutzerAbmeldenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeinPasswortÄndernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenbankkonfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KonfigurationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_DB_Konf As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_Lizenz As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ÜberEquusCRMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutlookAbgleichenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Neu_lizenzieren As System.Windows.Forms.Button
    Friend WithEvents LizenzierungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MySQLConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip_Navigation As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip_Nav_Uebersicht As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Nav_Kalender As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Nav_Kontakte As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Nav_Email As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Nav_DMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton_Nav_Pferdeverwaltung As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem_Nav_Pferde As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Boxen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Gastboxen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Nav_Medikation As System.Windows.Forms.ToolStripMenuItem
End Class
