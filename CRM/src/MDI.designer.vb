Partial Class MDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BenutzerAbmeldenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeinPasswortÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MandantVerwaltenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenbankkonfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KonfigurationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MySQLConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SchließenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜbersichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.OffeneAufgabenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OffeneTermineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DokumentenwiedervorlageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UngeleseneEmailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GebutstageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminePferdeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReitstundenHeuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerittHeuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuellerBestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpfungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchmiedtermineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrächtigeStutenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailKontenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSignaturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannereinstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuelleWählToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.FenstereinstellungenSpeichernToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineupdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlugInManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutlookAbgleichenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜberEquusCRMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LizenzierungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestbuchungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PluginsToolStripMenu_plugins = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusEmail = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatus_Fehler = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusDatenbank = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripPhoner = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel_Telefon_Status = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel_Telefon_Richtung = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox_Nummer = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton_Telefon_Annehmen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Telefon_Auflegen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel_Zeit = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel_Telefon_Name = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBut_Telefon_Kontaktkarte = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_DB_Konf = New System.Windows.Forms.Panel()
        Me.Button_Datenbank_konfiguration = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_Lizenz = New System.Windows.Forms.Panel()
        Me.Button_Neu_lizenzieren = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip_Navigation = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStrip_Nav_Uebersicht = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Nav_Kontakte = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Nav_Kalender = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Nav_Email = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Nav_DMS = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem_Nav_Pferde = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Boxen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Gastboxen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Medikation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Verleihpferde = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Belegung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Stallplan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton_Nav_Reitstunden = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem_Reitstunden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Reitstundenboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Reitkarten = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerittausbildungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrainingsboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton_Nav_Finanzen = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem_Nav_Neue_Rechnung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Artikelliste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_offene_Posten = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Postenjournal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Autom_Posten = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_ungebuchte_Rechnung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_offene_Rechnung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Rechnungsjournal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Nav_Kassenbuch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Nav_Wiedervorlage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Nav_Benutzerverwaltung = New System.Windows.Forms.ToolStripButton()
        Me.DockPanel_Standardansicht = New WeifenLuo.WinFormsUI.Docking.DockPanel()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStripPhoner.SuspendLayout()
        Me.Panel_DB_Konf.SuspendLayout()
        Me.Panel_Lizenz.SuspendLayout()
        Me.ToolStrip_Navigation.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.ExtrasToolStripMenuItem, Me.PluginsToolStripMenu_plugins})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1198, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BenutzerAbmeldenToolStripMenuItem, Me.MeinPasswortÄndernToolStripMenuItem, Me.ToolStripSeparator13, Me.MandantVerwaltenToolStripMenuItem, Me.DatenbankkonfigurationToolStripMenuItem, Me.ToolStripSeparator3, Me.SchließenToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(46, 20)
        Me.FileMenu.Text = "&Datei"
        '
        'BenutzerAbmeldenToolStripMenuItem
        '
        Me.BenutzerAbmeldenToolStripMenuItem.Name = "BenutzerAbmeldenToolStripMenuItem"
        Me.BenutzerAbmeldenToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.BenutzerAbmeldenToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.BenutzerAbmeldenToolStripMenuItem.Text = "Benutzer abmelden"
        '
        'MeinPasswortÄndernToolStripMenuItem
        '
        Me.MeinPasswortÄndernToolStripMenuItem.Name = "MeinPasswortÄndernToolStripMenuItem"
        Me.MeinPasswortÄndernToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.MeinPasswortÄndernToolStripMenuItem.Text = "Mein Passwort ändern"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(239, 6)
        '
        'MandantVerwaltenToolStripMenuItem
        '
        Me.MandantVerwaltenToolStripMenuItem.Name = "MandantVerwaltenToolStripMenuItem"
        Me.MandantVerwaltenToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.MandantVerwaltenToolStripMenuItem.Text = "Firmendaten konfigurieren"
        '
        'DatenbankkonfigurationToolStripMenuItem
        '
        Me.DatenbankkonfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KonfigurationToolStripMenuItem1, Me.UpdateToolStripMenuItem1, Me.MySQLConfigToolStripMenuItem})
        Me.DatenbankkonfigurationToolStripMenuItem.Name = "DatenbankkonfigurationToolStripMenuItem"
        Me.DatenbankkonfigurationToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.DatenbankkonfigurationToolStripMenuItem.Text = "Datenbank"
        '
        'KonfigurationToolStripMenuItem1
        '
        Me.KonfigurationToolStripMenuItem1.Name = "KonfigurationToolStripMenuItem1"
        Me.KonfigurationToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.KonfigurationToolStripMenuItem1.Text = "Konfiguration"
        '
        'UpdateToolStripMenuItem1
        '
        Me.UpdateToolStripMenuItem1.Name = "UpdateToolStripMenuItem1"
        Me.UpdateToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.UpdateToolStripMenuItem1.Text = "Update"
        Me.UpdateToolStripMenuItem1.Visible = False
        '
        'MySQLConfigToolStripMenuItem
        '
        Me.MySQLConfigToolStripMenuItem.Name = "MySQLConfigToolStripMenuItem"
        Me.MySQLConfigToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.MySQLConfigToolStripMenuItem.Text = "MySQL Config"
        Me.MySQLConfigToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(239, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'SchließenToolStripMenuItem
        '
        Me.SchließenToolStripMenuItem.Name = "SchließenToolStripMenuItem"
        Me.SchließenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.SchließenToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.SchließenToolStripMenuItem.Text = "Schließen"
        Me.SchließenToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(239, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExitToolStripMenuItem.Text = "&Beenden"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(75, 20)
        Me.EditMenu.Text = "&Bearbeiten"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CutToolStripMenuItem.Text = "&Ausschneiden"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CopyToolStripMenuItem.Text = "&Kopieren"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.PasteToolStripMenuItem.Text = "&Einfügen"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜbersichtToolStripMenuItem, Me.NavigationToolStripMenuItem, Me.ToolStripSeparator6, Me.OffeneAufgabenToolStripMenuItem, Me.OffeneTermineToolStripMenuItem, Me.DokumentenwiedervorlageToolStripMenuItem, Me.UngeleseneEmailsToolStripMenuItem, Me.GebutstageToolStripMenuItem, Me.TerminePferdeToolStripMenuItem, Me.ReitstundenHeuteToolStripMenuItem, Me.BerittHeuteToolStripMenuItem, Me.AktuellerBestandToolStripMenuItem, Me.ImpfungenToolStripMenuItem, Me.SchmiedtermineToolStripMenuItem, Me.TrächtigeStutenToolStripMenuItem, Me.ToolStripSeparator18, Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(59, 20)
        Me.ViewMenu.Text = "&Ansicht"
        '
        'ÜbersichtToolStripMenuItem
        '
        Me.ÜbersichtToolStripMenuItem.Image = CType(resources.GetObject("ÜbersichtToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÜbersichtToolStripMenuItem.Name = "ÜbersichtToolStripMenuItem"
        Me.ÜbersichtToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ÜbersichtToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ÜbersichtToolStripMenuItem.Text = "EquusCRM Übersicht"
        '
        'NavigationToolStripMenuItem
        '
        Me.NavigationToolStripMenuItem.Name = "NavigationToolStripMenuItem"
        Me.NavigationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NavigationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.NavigationToolStripMenuItem.Text = "Navigation einblenden"
        Me.NavigationToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(210, 6)
        '
        'OffeneAufgabenToolStripMenuItem
        '
        Me.OffeneAufgabenToolStripMenuItem.Name = "OffeneAufgabenToolStripMenuItem"
        Me.OffeneAufgabenToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.OffeneAufgabenToolStripMenuItem.Text = "Offene Aufgaben"
        '
        'OffeneTermineToolStripMenuItem
        '
        Me.OffeneTermineToolStripMenuItem.Name = "OffeneTermineToolStripMenuItem"
        Me.OffeneTermineToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.OffeneTermineToolStripMenuItem.Text = "Offene Termine"
        '
        'DokumentenwiedervorlageToolStripMenuItem
        '
        Me.DokumentenwiedervorlageToolStripMenuItem.Name = "DokumentenwiedervorlageToolStripMenuItem"
        Me.DokumentenwiedervorlageToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DokumentenwiedervorlageToolStripMenuItem.Text = "Meine Wiedervorlagen"
        '
        'UngeleseneEmailsToolStripMenuItem
        '
        Me.UngeleseneEmailsToolStripMenuItem.Image = CType(resources.GetObject("UngeleseneEmailsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UngeleseneEmailsToolStripMenuItem.Name = "UngeleseneEmailsToolStripMenuItem"
        Me.UngeleseneEmailsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.UngeleseneEmailsToolStripMenuItem.Text = "Ungelesene Emails"
        '
        'GebutstageToolStripMenuItem
        '
        Me.GebutstageToolStripMenuItem.Name = "GebutstageToolStripMenuItem"
        Me.GebutstageToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.GebutstageToolStripMenuItem.Text = "Gebutstage"
        '
        'TerminePferdeToolStripMenuItem
        '
        Me.TerminePferdeToolStripMenuItem.Name = "TerminePferdeToolStripMenuItem"
        Me.TerminePferdeToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.TerminePferdeToolStripMenuItem.Text = "Termine Pferde"
        '
        'ReitstundenHeuteToolStripMenuItem
        '
        Me.ReitstundenHeuteToolStripMenuItem.Name = "ReitstundenHeuteToolStripMenuItem"
        Me.ReitstundenHeuteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ReitstundenHeuteToolStripMenuItem.Text = "Reitstunden Heute"
        '
        'BerittHeuteToolStripMenuItem
        '
        Me.BerittHeuteToolStripMenuItem.Name = "BerittHeuteToolStripMenuItem"
        Me.BerittHeuteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.BerittHeuteToolStripMenuItem.Text = "Ausbildung Heute"
        '
        'AktuellerBestandToolStripMenuItem
        '
        Me.AktuellerBestandToolStripMenuItem.Name = "AktuellerBestandToolStripMenuItem"
        Me.AktuellerBestandToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AktuellerBestandToolStripMenuItem.Text = "Aktueller Bestand"
        '
        'ImpfungenToolStripMenuItem
        '
        Me.ImpfungenToolStripMenuItem.Name = "ImpfungenToolStripMenuItem"
        Me.ImpfungenToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ImpfungenToolStripMenuItem.Text = "Impfungen"
        '
        'SchmiedtermineToolStripMenuItem
        '
        Me.SchmiedtermineToolStripMenuItem.Name = "SchmiedtermineToolStripMenuItem"
        Me.SchmiedtermineToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SchmiedtermineToolStripMenuItem.Text = "Schmiedtermine"
        '
        'TrächtigeStutenToolStripMenuItem
        '
        Me.TrächtigeStutenToolStripMenuItem.Name = "TrächtigeStutenToolStripMenuItem"
        Me.TrächtigeStutenToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.TrächtigeStutenToolStripMenuItem.Text = "Trächtige Stuten"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(210, 6)
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Symbolleiste"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.StatusBarToolStripMenuItem.Text = "Status&leiste"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailKontenToolStripMenuItem, Me.EmailSignaturenToolStripMenuItem, Me.ScannereinstellungToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(90, 20)
        Me.ToolsMenu.Text = "&Einstellungen"
        '
        'EmailKontenToolStripMenuItem
        '
        Me.EmailKontenToolStripMenuItem.Name = "EmailKontenToolStripMenuItem"
        Me.EmailKontenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EmailKontenToolStripMenuItem.Text = "Kontoeinstellungen"
        '
        'EmailSignaturenToolStripMenuItem
        '
        Me.EmailSignaturenToolStripMenuItem.Name = "EmailSignaturenToolStripMenuItem"
        Me.EmailSignaturenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EmailSignaturenToolStripMenuItem.Text = "Signaturen"
        '
        'ScannereinstellungToolStripMenuItem
        '
        Me.ScannereinstellungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuelleWählToolStripMenuItem, Me.ScanControlToolStripMenuItem})
        Me.ScannereinstellungToolStripMenuItem.Name = "ScannereinstellungToolStripMenuItem"
        Me.ScannereinstellungToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ScannereinstellungToolStripMenuItem.Text = "Scannereinstellung"
        '
        'QuelleWählToolStripMenuItem
        '
        Me.QuelleWählToolStripMenuItem.Name = "QuelleWählToolStripMenuItem"
        Me.QuelleWählToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.QuelleWählToolStripMenuItem.Text = "Quelle wählen"
        '
        'ScanControlToolStripMenuItem
        '
        Me.ScanControlToolStripMenuItem.Name = "ScanControlToolStripMenuItem"
        Me.ScanControlToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ScanControlToolStripMenuItem.Text = "Scan Control"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.DToolStripMenuItem, Me.FenstereinstellungenSpeichernToolStripMenuItem1, Me.WToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(57, 20)
        Me.WindowsMenu.Text = "&Fenster"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Image = CType(resources.GetObject("CascadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.CascadeToolStripMenuItem.Text = "Ü&berlappend"
        Me.CascadeToolStripMenuItem.Visible = False
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Image = CType(resources.GetObject("TileVerticalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.TileVerticalToolStripMenuItem.Text = "&Nebeneinander"
        Me.TileVerticalToolStripMenuItem.Visible = False
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Image = CType(resources.GetObject("TileHorizontalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "&Untereinander"
        Me.TileHorizontalToolStripMenuItem.Visible = False
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Image = CType(resources.GetObject("CloseAllToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.[End]), System.Windows.Forms.Keys)
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.CloseAllToolStripMenuItem.Text = "&Alle schließen"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "Symbole &anordnen"
        Me.ArrangeIconsToolStripMenuItem.Visible = False
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        Me.DToolStripMenuItem.Size = New System.Drawing.Size(234, 6)
        '
        'FenstereinstellungenSpeichernToolStripMenuItem1
        '
        Me.FenstereinstellungenSpeichernToolStripMenuItem1.Name = "FenstereinstellungenSpeichernToolStripMenuItem1"
        Me.FenstereinstellungenSpeichernToolStripMenuItem1.Size = New System.Drawing.Size(237, 22)
        Me.FenstereinstellungenSpeichernToolStripMenuItem1.Text = "Fenstereinstellungen speichern"
        '
        'WToolStripMenuItem
        '
        Me.WToolStripMenuItem.Name = "WToolStripMenuItem"
        Me.WToolStripMenuItem.Size = New System.Drawing.Size(234, 6)
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineupdateToolStripMenuItem, Me.PlugInManagerToolStripMenuItem, Me.TestToolStripMenuItem, Me.OutlookAbgleichenToolStripMenuItem, Me.ToolStripSeparator4, Me.ÜberEquusCRMToolStripMenuItem, Me.LizenzierungToolStripMenuItem, Me.TestbuchungToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'OnlineupdateToolStripMenuItem
        '
        Me.OnlineupdateToolStripMenuItem.Name = "OnlineupdateToolStripMenuItem"
        Me.OnlineupdateToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OnlineupdateToolStripMenuItem.Text = "Starte Onlineupdate"
        '
        'PlugInManagerToolStripMenuItem
        '
        Me.PlugInManagerToolStripMenuItem.Name = "PlugInManagerToolStripMenuItem"
        Me.PlugInManagerToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PlugInManagerToolStripMenuItem.Text = "PlugIn Manager"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.TestToolStripMenuItem.Text = "SQL-Server suchen"
        Me.TestToolStripMenuItem.Visible = False
        '
        'OutlookAbgleichenToolStripMenuItem
        '
        Me.OutlookAbgleichenToolStripMenuItem.Name = "OutlookAbgleichenToolStripMenuItem"
        Me.OutlookAbgleichenToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OutlookAbgleichenToolStripMenuItem.Text = "Outlook abgleichen"
        Me.OutlookAbgleichenToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(180, 6)
        '
        'ÜberEquusCRMToolStripMenuItem
        '
        Me.ÜberEquusCRMToolStripMenuItem.Name = "ÜberEquusCRMToolStripMenuItem"
        Me.ÜberEquusCRMToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ÜberEquusCRMToolStripMenuItem.Text = "Info über EquusCRM"
        '
        'LizenzierungToolStripMenuItem
        '
        Me.LizenzierungToolStripMenuItem.Name = "LizenzierungToolStripMenuItem"
        Me.LizenzierungToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.LizenzierungToolStripMenuItem.Text = "Lizenzierung"
        '
        'TestbuchungToolStripMenuItem
        '
        Me.TestbuchungToolStripMenuItem.Name = "TestbuchungToolStripMenuItem"
        Me.TestbuchungToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.TestbuchungToolStripMenuItem.Text = "Testbuchung"
        Me.TestbuchungToolStripMenuItem.Visible = False
        '
        'PluginsToolStripMenu_plugins
        '
        Me.PluginsToolStripMenu_plugins.Name = "PluginsToolStripMenu_plugins"
        Me.PluginsToolStripMenu_plugins.Size = New System.Drawing.Size(58, 20)
        Me.PluginsToolStripMenu_plugins.Text = "Plugins"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel6, Me.ToolStripStatusEmail, Me.ToolStripStatus_Fehler, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel3, Me.ToolStripStatusDatenbank})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 697)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1198, 24)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(23, 19)
        Me.ToolStripStatusLabel2.Text = "    "
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(23, 19)
        Me.ToolStripStatusLabel6.Text = "    "
        '
        'ToolStripStatusEmail
        '
        Me.ToolStripStatusEmail.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusEmail.Name = "ToolStripStatusEmail"
        Me.ToolStripStatusEmail.Size = New System.Drawing.Size(931, 19)
        Me.ToolStripStatusEmail.Spring = True
        Me.ToolStripStatusEmail.Text = "    "
        Me.ToolStripStatusEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatus_Fehler
        '
        Me.ToolStripStatus_Fehler.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatus_Fehler.Name = "ToolStripStatus_Fehler"
        Me.ToolStripStatus_Fehler.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatus_Fehler.Text = "Kein Fehler!"
        Me.ToolStripStatus_Fehler.Visible = False
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Minimum = 1
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 18)
        Me.ToolStripProgressBar1.Step = 1
        Me.ToolStripProgressBar1.Value = 1
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(29, 19)
        Me.ToolStripStatusLabel3.Text = "      "
        Me.ToolStripStatusLabel3.Visible = False
        '
        'ToolStripStatusDatenbank
        '
        Me.ToolStripStatusDatenbank.Name = "ToolStripStatusDatenbank"
        Me.ToolStripStatusDatenbank.Size = New System.Drawing.Size(104, 19)
        Me.ToolStripStatusDatenbank.Text = "Datenbankgroesse"
        Me.ToolStripStatusDatenbank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripPhoner
        '
        Me.ToolStripPhoner.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripPhoner.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel_Telefon_Status, Me.ToolStripSeparator14, Me.ToolStripLabel_Telefon_Richtung, Me.ToolStripSeparator15, Me.ToolStripTextBox_Nummer, Me.ToolStripButton_Telefon_Annehmen, Me.ToolStripSeparator11, Me.ToolStripButton_Telefon_Auflegen, Me.ToolStripSeparator2, Me.ToolStripLabel_Zeit, Me.ToolStripLabel_Telefon_Name, Me.ToolStripSeparator12, Me.ToolStripBut_Telefon_Kontaktkarte})
        Me.ToolStripPhoner.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStripPhoner.Location = New System.Drawing.Point(92, 415)
        Me.ToolStripPhoner.Name = "ToolStripPhoner"
        Me.ToolStripPhoner.Size = New System.Drawing.Size(697, 39)
        Me.ToolStripPhoner.TabIndex = 11
        Me.ToolStripPhoner.Text = "Anrufe"
        Me.ToolStripPhoner.Visible = False
        '
        'ToolStripLabel_Telefon_Status
        '
        Me.ToolStripLabel_Telefon_Status.AutoSize = False
        Me.ToolStripLabel_Telefon_Status.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel_Telefon_Status.Name = "ToolStripLabel_Telefon_Status"
        Me.ToolStripLabel_Telefon_Status.Size = New System.Drawing.Size(50, 36)
        Me.ToolStripLabel_Telefon_Status.Text = "Standby"
        Me.ToolStripLabel_Telefon_Status.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel_Telefon_Richtung
        '
        Me.ToolStripLabel_Telefon_Richtung.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel_Telefon_Richtung.Name = "ToolStripLabel_Telefon_Richtung"
        Me.ToolStripLabel_Telefon_Richtung.Size = New System.Drawing.Size(67, 36)
        Me.ToolStripLabel_Telefon_Richtung.Text = "Ausgehend"
        Me.ToolStripLabel_Telefon_Richtung.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripTextBox_Nummer
        '
        Me.ToolStripTextBox_Nummer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripTextBox_Nummer.Name = "ToolStripTextBox_Nummer"
        Me.ToolStripTextBox_Nummer.Size = New System.Drawing.Size(141, 39)
        '
        'ToolStripButton_Telefon_Annehmen
        '
        Me.ToolStripButton_Telefon_Annehmen.Image = CType(resources.GetObject("ToolStripButton_Telefon_Annehmen.Image"), System.Drawing.Image)
        Me.ToolStripButton_Telefon_Annehmen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Telefon_Annehmen.Name = "ToolStripButton_Telefon_Annehmen"
        Me.ToolStripButton_Telefon_Annehmen.Size = New System.Drawing.Size(67, 36)
        Me.ToolStripButton_Telefon_Annehmen.Text = "Wählen"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Telefon_Auflegen
        '
        Me.ToolStripButton_Telefon_Auflegen.Image = CType(resources.GetObject("ToolStripButton_Telefon_Auflegen.Image"), System.Drawing.Image)
        Me.ToolStripButton_Telefon_Auflegen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Telefon_Auflegen.Name = "ToolStripButton_Telefon_Auflegen"
        Me.ToolStripButton_Telefon_Auflegen.Size = New System.Drawing.Size(75, 36)
        Me.ToolStripButton_Telefon_Auflegen.Text = "Auflegen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel_Zeit
        '
        Me.ToolStripLabel_Zeit.Name = "ToolStripLabel_Zeit"
        Me.ToolStripLabel_Zeit.Size = New System.Drawing.Size(10, 36)
        Me.ToolStripLabel_Zeit.Text = " "
        '
        'ToolStripLabel_Telefon_Name
        '
        Me.ToolStripLabel_Telefon_Name.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripLabel_Telefon_Name.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel_Telefon_Name.Name = "ToolStripLabel_Telefon_Name"
        Me.ToolStripLabel_Telefon_Name.Size = New System.Drawing.Size(144, 36)
        Me.ToolStripLabel_Telefon_Name.Text = "Kein Anruf eingegangen."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripBut_Telefon_Kontaktkarte
        '
        Me.ToolStripBut_Telefon_Kontaktkarte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripBut_Telefon_Kontaktkarte.Image = CType(resources.GetObject("ToolStripBut_Telefon_Kontaktkarte.Image"), System.Drawing.Image)
        Me.ToolStripBut_Telefon_Kontaktkarte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBut_Telefon_Kontaktkarte.Name = "ToolStripBut_Telefon_Kontaktkarte"
        Me.ToolStripBut_Telefon_Kontaktkarte.Size = New System.Drawing.Size(99, 36)
        Me.ToolStripBut_Telefon_Kontaktkarte.Text = "Zur Kontaktkarte"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'Panel_DB_Konf
        '
        Me.Panel_DB_Konf.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_DB_Konf.Controls.Add(Me.Button_Datenbank_konfiguration)
        Me.Panel_DB_Konf.Controls.Add(Me.Label1)
        Me.Panel_DB_Konf.Location = New System.Drawing.Point(22, 86)
        Me.Panel_DB_Konf.Name = "Panel_DB_Konf"
        Me.Panel_DB_Konf.Size = New System.Drawing.Size(359, 108)
        Me.Panel_DB_Konf.TabIndex = 19
        '
        'Button_Datenbank_konfiguration
        '
        Me.Button_Datenbank_konfiguration.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Datenbank_konfiguration.Location = New System.Drawing.Point(23, 68)
        Me.Button_Datenbank_konfiguration.Name = "Button_Datenbank_konfiguration"
        Me.Button_Datenbank_konfiguration.Size = New System.Drawing.Size(190, 23)
        Me.Button_Datenbank_konfiguration.TabIndex = 1
        Me.Button_Datenbank_konfiguration.Text = "Datenbankkonfiguration"
        Me.Button_Datenbank_konfiguration.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(311, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Es konnte keine Verbindung zur Datenbank hergestellt werden. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Konfiguri" & _
    "eren Sie die Datenbankeinstellungen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Panel_Lizenz
        '
        Me.Panel_Lizenz.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_Lizenz.Controls.Add(Me.Button_Neu_lizenzieren)
        Me.Panel_Lizenz.Controls.Add(Me.Label2)
        Me.Panel_Lizenz.Location = New System.Drawing.Point(396, 86)
        Me.Panel_Lizenz.Name = "Panel_Lizenz"
        Me.Panel_Lizenz.Size = New System.Drawing.Size(400, 214)
        Me.Panel_Lizenz.TabIndex = 22
        '
        'Button_Neu_lizenzieren
        '
        Me.Button_Neu_lizenzieren.Location = New System.Drawing.Point(23, 165)
        Me.Button_Neu_lizenzieren.Name = "Button_Neu_lizenzieren"
        Me.Button_Neu_lizenzieren.Size = New System.Drawing.Size(166, 23)
        Me.Button_Neu_lizenzieren.TabIndex = 1
        Me.Button_Neu_lizenzieren.Text = "Neu Lizenzieren..."
        Me.Button_Neu_lizenzieren.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label2.Location = New System.Drawing.Point(20, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(337, 142)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'ToolStrip_Navigation
        '
        Me.ToolStrip_Navigation.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Navigation.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip_Navigation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ToolStrip_Nav_Uebersicht, Me.ToolStripSeparator7, Me.ToolStripButton_Nav_Kontakte, Me.ToolStripSeparator20, Me.ToolStripButton_Nav_Kalender, Me.ToolStripSeparator19, Me.ToolStripButton_Nav_Email, Me.ToolStripSeparator17, Me.ToolStripButton_Nav_DMS, Me.ToolStripSeparator16, Me.ToolStripSplitButton_Nav_Pferdeverwaltung, Me.ToolStripSeparator10, Me.ToolStripSplitButton_Nav_Reitstunden, Me.ToolStripSeparator9, Me.ToolStripSplitButton_Nav_Finanzen, Me.ToolStripSeparator8, Me.ToolStripButton_Nav_Wiedervorlage, Me.ToolStripSeparator1, Me.ToolStripButton_Nav_Benutzerverwaltung})
        Me.ToolStrip_Navigation.Location = New System.Drawing.Point(9, 24)
        Me.ToolStrip_Navigation.Name = "ToolStrip_Navigation"
        Me.ToolStrip_Navigation.Size = New System.Drawing.Size(1190, 39)
        Me.ToolStrip_Navigation.Stretch = True
        Me.ToolStrip_Navigation.TabIndex = 31
        Me.ToolStrip_Navigation.Text = "ToolStrip1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.house
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(48, 36)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton_Test"
        Me.ToolStripSplitButton1.Visible = False
        '
        'ToolStrip_Nav_Uebersicht
        '
        Me.ToolStrip_Nav_Uebersicht.Image = CType(resources.GetObject("ToolStrip_Nav_Uebersicht.Image"), System.Drawing.Image)
        Me.ToolStrip_Nav_Uebersicht.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStrip_Nav_Uebersicht.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Nav_Uebersicht.Name = "ToolStrip_Nav_Uebersicht"
        Me.ToolStrip_Nav_Uebersicht.Size = New System.Drawing.Size(93, 36)
        Me.ToolStrip_Nav_Uebersicht.Text = "Übersicht"
        Me.ToolStrip_Nav_Uebersicht.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Nav_Kontakte
        '
        Me.ToolStripButton_Nav_Kontakte.Image = CType(resources.GetObject("ToolStripButton_Nav_Kontakte.Image"), System.Drawing.Image)
        Me.ToolStripButton_Nav_Kontakte.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_Nav_Kontakte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Nav_Kontakte.Name = "ToolStripButton_Nav_Kontakte"
        Me.ToolStripButton_Nav_Kontakte.Size = New System.Drawing.Size(90, 36)
        Me.ToolStripButton_Nav_Kontakte.Text = "Kontakte"
        Me.ToolStripButton_Nav_Kontakte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Nav_Kalender
        '
        Me.ToolStripButton_Nav_Kalender.Image = CType(resources.GetObject("ToolStripButton_Nav_Kalender.Image"), System.Drawing.Image)
        Me.ToolStripButton_Nav_Kalender.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_Nav_Kalender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Nav_Kalender.Name = "ToolStripButton_Nav_Kalender"
        Me.ToolStripButton_Nav_Kalender.Size = New System.Drawing.Size(89, 36)
        Me.ToolStripButton_Nav_Kalender.Text = "Kalender"
        Me.ToolStripButton_Nav_Kalender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Nav_Email
        '
        Me.ToolStripButton_Nav_Email.Image = CType(resources.GetObject("ToolStripButton_Nav_Email.Image"), System.Drawing.Image)
        Me.ToolStripButton_Nav_Email.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_Nav_Email.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Nav_Email.Name = "ToolStripButton_Nav_Email"
        Me.ToolStripButton_Nav_Email.Size = New System.Drawing.Size(72, 36)
        Me.ToolStripButton_Nav_Email.Text = "Email"
        Me.ToolStripButton_Nav_Email.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Nav_DMS
        '
        Me.ToolStripButton_Nav_DMS.Image = CType(resources.GetObject("ToolStripButton_Nav_DMS.Image"), System.Drawing.Image)
        Me.ToolStripButton_Nav_DMS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_Nav_DMS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Nav_DMS.Name = "ToolStripButton_Nav_DMS"
        Me.ToolStripButton_Nav_DMS.Size = New System.Drawing.Size(105, 36)
        Me.ToolStripButton_Nav_DMS.Text = "Dokumente"
        Me.ToolStripButton_Nav_DMS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSplitButton_Nav_Pferdeverwaltung
        '
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownButtonWidth = 25
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Nav_Pferde, Me.ToolStripMenuItem_Nav_Boxen, Me.ToolStripMenuItem_Nav_Gastboxen, Me.ToolStripMenuItem_Nav_Medikation, Me.ToolStripMenuItem_Nav_Verleihpferde, Me.ToolStripMenuItem_Nav_Belegung, Me.ToolStripMenuItem_Nav_Stallplan})
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.Image = CType(resources.GetObject("ToolStripSplitButton_Nav_Pferdeverwaltung.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.Name = "ToolStripSplitButton_Nav_Pferdeverwaltung"
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.Size = New System.Drawing.Size(162, 36)
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.Text = "Pferdeverwaltung"
        Me.ToolStripSplitButton_Nav_Pferdeverwaltung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripMenuItem_Nav_Pferde
        '
        Me.ToolStripMenuItem_Nav_Pferde.AutoSize = False
        Me.ToolStripMenuItem_Nav_Pferde.Name = "ToolStripMenuItem_Nav_Pferde"
        Me.ToolStripMenuItem_Nav_Pferde.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Pferde.Text = "Pferde"
        '
        'ToolStripMenuItem_Nav_Boxen
        '
        Me.ToolStripMenuItem_Nav_Boxen.AutoSize = False
        Me.ToolStripMenuItem_Nav_Boxen.Name = "ToolStripMenuItem_Nav_Boxen"
        Me.ToolStripMenuItem_Nav_Boxen.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Boxen.Text = "Boxen"
        '
        'ToolStripMenuItem_Nav_Gastboxen
        '
        Me.ToolStripMenuItem_Nav_Gastboxen.AutoSize = False
        Me.ToolStripMenuItem_Nav_Gastboxen.Name = "ToolStripMenuItem_Nav_Gastboxen"
        Me.ToolStripMenuItem_Nav_Gastboxen.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Gastboxen.Text = "Gastboxen"
        Me.ToolStripMenuItem_Nav_Gastboxen.Visible = False
        '
        'ToolStripMenuItem_Nav_Medikation
        '
        Me.ToolStripMenuItem_Nav_Medikation.AutoSize = False
        Me.ToolStripMenuItem_Nav_Medikation.Name = "ToolStripMenuItem_Nav_Medikation"
        Me.ToolStripMenuItem_Nav_Medikation.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Medikation.Text = "Medikationen/Bestandsbuch"
        '
        'ToolStripMenuItem_Nav_Verleihpferde
        '
        Me.ToolStripMenuItem_Nav_Verleihpferde.AutoSize = False
        Me.ToolStripMenuItem_Nav_Verleihpferde.Name = "ToolStripMenuItem_Nav_Verleihpferde"
        Me.ToolStripMenuItem_Nav_Verleihpferde.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Verleihpferde.Text = "Verleihpferde"
        '
        'ToolStripMenuItem_Nav_Belegung
        '
        Me.ToolStripMenuItem_Nav_Belegung.AutoSize = False
        Me.ToolStripMenuItem_Nav_Belegung.Name = "ToolStripMenuItem_Nav_Belegung"
        Me.ToolStripMenuItem_Nav_Belegung.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Belegung.Text = "Belegungsübersicht"
        '
        'ToolStripMenuItem_Nav_Stallplan
        '
        Me.ToolStripMenuItem_Nav_Stallplan.AutoSize = False
        Me.ToolStripMenuItem_Nav_Stallplan.Name = "ToolStripMenuItem_Nav_Stallplan"
        Me.ToolStripMenuItem_Nav_Stallplan.Size = New System.Drawing.Size(226, 35)
        Me.ToolStripMenuItem_Nav_Stallplan.Text = "Stallplan"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSplitButton_Nav_Reitstunden
        '
        Me.ToolStripSplitButton_Nav_Reitstunden.DropDownButtonWidth = 25
        Me.ToolStripSplitButton_Nav_Reitstunden.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Reitstunden, Me.ToolStripMenuItem_Reitstundenboard, Me.ToolStripMenuItem_Reitkarten, Me.BerittausbildungToolStripMenuItem, Me.TrainingsboardToolStripMenuItem})
        Me.ToolStripSplitButton_Nav_Reitstunden.Image = CType(resources.GetObject("ToolStripSplitButton_Nav_Reitstunden.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton_Nav_Reitstunden.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton_Nav_Reitstunden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton_Nav_Reitstunden.Name = "ToolStripSplitButton_Nav_Reitstunden"
        Me.ToolStripSplitButton_Nav_Reitstunden.Size = New System.Drawing.Size(130, 36)
        Me.ToolStripSplitButton_Nav_Reitstunden.Text = "Ausbildung"
        Me.ToolStripSplitButton_Nav_Reitstunden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripMenuItem_Reitstunden
        '
        Me.ToolStripMenuItem_Reitstunden.AutoSize = False
        Me.ToolStripMenuItem_Reitstunden.Name = "ToolStripMenuItem_Reitstunden"
        Me.ToolStripMenuItem_Reitstunden.Size = New System.Drawing.Size(152, 35)
        Me.ToolStripMenuItem_Reitstunden.Text = "Reitstunden"
        '
        'ToolStripMenuItem_Reitstundenboard
        '
        Me.ToolStripMenuItem_Reitstundenboard.AutoSize = False
        Me.ToolStripMenuItem_Reitstundenboard.Name = "ToolStripMenuItem_Reitstundenboard"
        Me.ToolStripMenuItem_Reitstundenboard.Size = New System.Drawing.Size(204, 35)
        Me.ToolStripMenuItem_Reitstundenboard.Text = "Reitstundenboard"
        '
        'ToolStripMenuItem_Reitkarten
        '
        Me.ToolStripMenuItem_Reitkarten.AutoSize = False
        Me.ToolStripMenuItem_Reitkarten.Name = "ToolStripMenuItem_Reitkarten"
        Me.ToolStripMenuItem_Reitkarten.Size = New System.Drawing.Size(152, 35)
        Me.ToolStripMenuItem_Reitkarten.Text = "Ausbildungskarten"
        '
        'BerittausbildungToolStripMenuItem
        '
        Me.BerittausbildungToolStripMenuItem.AutoSize = False
        Me.BerittausbildungToolStripMenuItem.Name = "BerittausbildungToolStripMenuItem"
        Me.BerittausbildungToolStripMenuItem.Size = New System.Drawing.Size(205, 35)
        Me.BerittausbildungToolStripMenuItem.Text = "Ausbildung und Training"
        '
        'TrainingsboardToolStripMenuItem
        '
        Me.TrainingsboardToolStripMenuItem.AutoSize = False
        Me.TrainingsboardToolStripMenuItem.Name = "TrainingsboardToolStripMenuItem"
        Me.TrainingsboardToolStripMenuItem.Size = New System.Drawing.Size(204, 35)
        Me.TrainingsboardToolStripMenuItem.Text = "Trainingsboard"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSplitButton_Nav_Finanzen
        '
        Me.ToolStripSplitButton_Nav_Finanzen.DropDownButtonWidth = 25
        Me.ToolStripSplitButton_Nav_Finanzen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Nav_Neue_Rechnung, Me.ToolStripMenuItem_Nav_Artikelliste, Me.ToolStripMenuItem_Nav_offene_Posten, Me.ToolStripMenuItem_Nav_Postenjournal, Me.ToolStripMenuItem_Nav_Autom_Posten, Me.ToolStripMenuItem_Nav_ungebuchte_Rechnung, Me.ToolStripMenuItem_Nav_offene_Rechnung, Me.ToolStripMenuItem_Nav_Rechnungsjournal, Me.ToolStripMenuItem_Nav_Kassenbuch})
        Me.ToolStripSplitButton_Nav_Finanzen.Image = CType(resources.GetObject("ToolStripSplitButton_Nav_Finanzen.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton_Nav_Finanzen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton_Nav_Finanzen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton_Nav_Finanzen.Name = "ToolStripSplitButton_Nav_Finanzen"
        Me.ToolStripSplitButton_Nav_Finanzen.Size = New System.Drawing.Size(116, 36)
        Me.ToolStripSplitButton_Nav_Finanzen.Text = "Finanzen"
        Me.ToolStripSplitButton_Nav_Finanzen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripMenuItem_Nav_Neue_Rechnung
        '
        Me.ToolStripMenuItem_Nav_Neue_Rechnung.AutoSize = False
        Me.ToolStripMenuItem_Nav_Neue_Rechnung.Name = "ToolStripMenuItem_Nav_Neue_Rechnung"
        Me.ToolStripMenuItem_Nav_Neue_Rechnung.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_Neue_Rechnung.Text = "Neue Rechnung"
        '
        'ToolStripMenuItem_Nav_Artikelliste
        '
        Me.ToolStripMenuItem_Nav_Artikelliste.AutoSize = False
        Me.ToolStripMenuItem_Nav_Artikelliste.Name = "ToolStripMenuItem_Nav_Artikelliste"
        Me.ToolStripMenuItem_Nav_Artikelliste.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_Artikelliste.Text = "Artikelliste"
        '
        'ToolStripMenuItem_Nav_offene_Posten
        '
        Me.ToolStripMenuItem_Nav_offene_Posten.AutoSize = False
        Me.ToolStripMenuItem_Nav_offene_Posten.Name = "ToolStripMenuItem_Nav_offene_Posten"
        Me.ToolStripMenuItem_Nav_offene_Posten.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_offene_Posten.Text = "Offene Posten"
        '
        'ToolStripMenuItem_Nav_Postenjournal
        '
        Me.ToolStripMenuItem_Nav_Postenjournal.AutoSize = False
        Me.ToolStripMenuItem_Nav_Postenjournal.Name = "ToolStripMenuItem_Nav_Postenjournal"
        Me.ToolStripMenuItem_Nav_Postenjournal.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_Postenjournal.Text = "Postenjournal"
        '
        'ToolStripMenuItem_Nav_Autom_Posten
        '
        Me.ToolStripMenuItem_Nav_Autom_Posten.AutoSize = False
        Me.ToolStripMenuItem_Nav_Autom_Posten.Name = "ToolStripMenuItem_Nav_Autom_Posten"
        Me.ToolStripMenuItem_Nav_Autom_Posten.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_Autom_Posten.Text = "Autom. Posten"
        '
        'ToolStripMenuItem_Nav_ungebuchte_Rechnung
        '
        Me.ToolStripMenuItem_Nav_ungebuchte_Rechnung.AutoSize = False
        Me.ToolStripMenuItem_Nav_ungebuchte_Rechnung.Name = "ToolStripMenuItem_Nav_ungebuchte_Rechnung"
        Me.ToolStripMenuItem_Nav_ungebuchte_Rechnung.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_ungebuchte_Rechnung.Text = "Ungebuchte Rechungen"
        '
        'ToolStripMenuItem_Nav_offene_Rechnung
        '
        Me.ToolStripMenuItem_Nav_offene_Rechnung.AutoSize = False
        Me.ToolStripMenuItem_Nav_offene_Rechnung.Name = "ToolStripMenuItem_Nav_offene_Rechnung"
        Me.ToolStripMenuItem_Nav_offene_Rechnung.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_offene_Rechnung.Text = "Offene Rechnungen"
        '
        'ToolStripMenuItem_Nav_Rechnungsjournal
        '
        Me.ToolStripMenuItem_Nav_Rechnungsjournal.AutoSize = False
        Me.ToolStripMenuItem_Nav_Rechnungsjournal.Name = "ToolStripMenuItem_Nav_Rechnungsjournal"
        Me.ToolStripMenuItem_Nav_Rechnungsjournal.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_Rechnungsjournal.Text = "Rechnungsjournal"
        '
        'ToolStripMenuItem_Nav_Kassenbuch
        '
        Me.ToolStripMenuItem_Nav_Kassenbuch.AutoSize = False
        Me.ToolStripMenuItem_Nav_Kassenbuch.Name = "ToolStripMenuItem_Nav_Kassenbuch"
        Me.ToolStripMenuItem_Nav_Kassenbuch.Size = New System.Drawing.Size(202, 35)
        Me.ToolStripMenuItem_Nav_Kassenbuch.Text = "Kassenbuch"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Nav_Wiedervorlage
        '
        Me.ToolStripButton_Nav_Wiedervorlage.Image = CType(resources.GetObject("ToolStripButton_Nav_Wiedervorlage.Image"), System.Drawing.Image)
        Me.ToolStripButton_Nav_Wiedervorlage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_Nav_Wiedervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Nav_Wiedervorlage.Name = "ToolStripButton_Nav_Wiedervorlage"
        Me.ToolStripButton_Nav_Wiedervorlage.Size = New System.Drawing.Size(119, 36)
        Me.ToolStripButton_Nav_Wiedervorlage.Text = "Wiedervorlage"
        Me.ToolStripButton_Nav_Wiedervorlage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton_Nav_Benutzerverwaltung
        '
        Me.ToolStripButton_Nav_Benutzerverwaltung.Image = CType(resources.GetObject("ToolStripButton_Nav_Benutzerverwaltung.Image"), System.Drawing.Image)
        Me.ToolStripButton_Nav_Benutzerverwaltung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_Nav_Benutzerverwaltung.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Nav_Benutzerverwaltung.Name = "ToolStripButton_Nav_Benutzerverwaltung"
        Me.ToolStripButton_Nav_Benutzerverwaltung.Size = New System.Drawing.Size(148, 36)
        Me.ToolStripButton_Nav_Benutzerverwaltung.Text = "Benutzerverwaltung"
        Me.ToolStripButton_Nav_Benutzerverwaltung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DockPanel_Standardansicht
        '
        Me.DockPanel_Standardansicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockPanel_Standardansicht.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.DockingWindow
        Me.DockPanel_Standardansicht.Location = New System.Drawing.Point(0, 0)
        Me.DockPanel_Standardansicht.Name = "DockPanel_Standardansicht"
        Me.DockPanel_Standardansicht.Size = New System.Drawing.Size(1198, 721)
        Me.DockPanel_Standardansicht.TabIndex = 34
        Me.DockPanel_Standardansicht.Theme = Me.vS2015BlueTheme1
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1198, 721)
        Me.Controls.Add(Me.ToolStripPhoner)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Panel_Lizenz)
        Me.Controls.Add(Me.ToolStrip_Navigation)
        Me.Controls.Add(Me.Panel_DB_Konf)
        Me.Controls.Add(Me.DockPanel_Standardansicht)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.MinimumSize = New System.Drawing.Size(798, 758)
        Me.Name = "MDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EquusCRM"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStripPhoner.ResumeLayout(False)
        Me.ToolStripPhoner.PerformLayout()
        Me.Panel_DB_Konf.ResumeLayout(False)
        Me.Panel_Lizenz.ResumeLayout(False)
        Me.ToolStrip_Navigation.ResumeLayout(False)
        Me.ToolStrip_Navigation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
