Partial Class EquusUser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Kann mit dem Windows Form-Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EquusUser))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.LabNameORG2 = New System.Windows.Forms.Label()
        Me.Label_von = New System.Windows.Forms.Label()
        Me.Lab_Name = New System.Windows.Forms.Label()
        Me.Text_Username = New System.Windows.Forms.TextBox()
        Me.Text_Nachname = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.DataGrid_User = New System.Windows.Forms.DataGridView()
        Me.Label_bis = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Trainer = New System.Windows.Forms.CheckBox()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_Telefon = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox_RL = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip_User = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Ändern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Schliessen = New System.Windows.Forms.ToolStripButton()
        Me.TextBox_Passwort_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Passwort_2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.TextBox_Vorname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Benutzer = New System.Windows.Forms.TabPage()
        Me.TabPage_Rechte = New System.Windows.Forms.TabPage()
        Me.TabControl_Rechte = New System.Windows.Forms.TabControl()
        Me.TabPage_Rechte_Allgemeines = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Allgemein = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Fensteeinstellungen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Datenbankkonfiguration = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Allgemein_PluginManager = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Allgemein_Scanner = New System.Windows.Forms.CheckBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.CheckBox_Allgemein_Mandant = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_Navigation = New System.Windows.Forms.TabPage()
        Me.GroupBox_Navigation_Rechte = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Nav_Stallplan = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_AusbildungTraining = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Benutzerverwaltung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Wiedervorlage = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Kassenbuch = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Artikelverwaltung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Rechnungsjournal = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_geb_Rechnungen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_ungb_Rechnungen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_neue_Rechnungen = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_Navigation_alle_löschen = New System.Windows.Forms.Button()
        Me.Button_Navigation_alle_setzen = New System.Windows.Forms.Button()
        Me.CheckBox_Navigation_Autom_Posten = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Postenjournal = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_offene_Posten = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Finanzen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Reitkarte = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Reitstundenliste = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Ausbildung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Bestandsbuch = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Gastboxen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Belegung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Boxen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Pferde = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Pferdeverwaltung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Email = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_DMS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Termine = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Navigation_Kontakte = New System.Windows.Forms.CheckBox()
        Me.TabPage_Rechte_Kontakte = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Kontakt = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Kontakt_Ressourcen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Details = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Kategorie_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Kategorie_umbenennen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Kategorie_neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Memo = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Neu_Person = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kontakt_Neu_Kontakt = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Kontakt_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_Kontakt_setzen = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_Kalender_Aufgaben = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Kalender_Aufgaben = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_Benutzer_Zuweisung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_Benutzer = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Aufgabe_Zuweisung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Aufgabe_Details = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Aufgabe_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Aufgabe_ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Aufgabe_neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_Zuweisung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_Details = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Termine_Neu = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Kalender_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_Kalender_setzen = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_DMS = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_DMS = New System.Windows.Forms.GroupBox()
        Me.CheckBox_DMS_Doku_anzeigen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Kategorie_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Kategorie_umbenennen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Kategorie_neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Doku_Drucken = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Doku_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Doku_archivieren = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMS_Neu = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_DMS_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_DMS_setzen = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_Email = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Email = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Email_Datei_versenden = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_Datei_öffnen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_HTML = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_Signatur = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_Konto = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Email_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_Email_setzen = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_Pferde = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox_Rechte_Pferde = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Pferd_Neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Frei_01 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Notiz = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Drucken = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Kategorie_Neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Details = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Kategorie_Umbenennen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Pferd_Kategorie_Löschen = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Rechte_Boxen = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Stallplan_editieren = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Belegungsübersicht = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Kategorie_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Belegen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Kategorie_Umbenennen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Boxen_Kategorie_Neu = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Rechte_Bestandsbuch = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Medikation_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Medikation_Neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Medikation_Drucken = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Medikation_Ändern = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Pferd_Reiten_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_Pferd_Reiten_setzen = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_Reiten = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Reiten = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Reiten_Vorlagen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Reiten_Preise = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Reiten_löschen = New System.Windows.Forms.Button()
        Me.CheckBox_Reitstunden_Drucken = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Reiten_setzen = New System.Windows.Forms.Button()
        Me.CheckBox_Reitkarte_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Reitkarte_Neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Reitkarte_Ändern = New System.Windows.Forms.CheckBox()
        Me.TabPage_Rechte_Finanzen = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Finanzen = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Finanzen_APosten_Neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Finanzen_APosten_Löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Finanzen_Zahlung_buchen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Finanzen_Posten_Stornieren = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Finanzen_APosten_Ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Finanzen_Posten_Neu = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Finanzen_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_Finanzen_setzen = New System.Windows.Forms.Button()
        Me.TabPage_Rechte_Artikel = New System.Windows.Forms.TabPage()
        Me.GroupBox_Rechte_Artikel = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Rechte_Artikel_WG_neu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Artikel_WG_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Artikel_löschen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Artikel_ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Artikel_WG_ändern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Rechte_Artikel_neu = New System.Windows.Forms.CheckBox()
        Me.Button_Rechte_Artikel_löschen = New System.Windows.Forms.Button()
        Me.Button_Rechte_Artikel_setzen = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGrid_User, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip_User.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Benutzer.SuspendLayout()
        Me.TabPage_Rechte.SuspendLayout()
        Me.TabControl_Rechte.SuspendLayout()
        Me.TabPage_Rechte_Allgemeines.SuspendLayout()
        Me.GroupBox_Rechte_Allgemein.SuspendLayout()
        Me.TabPage_Rechte_Navigation.SuspendLayout()
        Me.GroupBox_Navigation_Rechte.SuspendLayout()
        Me.TabPage_Rechte_Kontakte.SuspendLayout()
        Me.GroupBox_Rechte_Kontakt.SuspendLayout()
        Me.TabPage_Rechte_Kalender_Aufgaben.SuspendLayout()
        Me.GroupBox_Rechte_Kalender_Aufgaben.SuspendLayout()
        Me.TabPage_Rechte_DMS.SuspendLayout()
        Me.GroupBox_Rechte_DMS.SuspendLayout()
        Me.TabPage_Rechte_Email.SuspendLayout()
        Me.GroupBox_Rechte_Email.SuspendLayout()
        Me.TabPage_Rechte_Pferde.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox_Rechte_Pferde.SuspendLayout()
        Me.GroupBox_Rechte_Boxen.SuspendLayout()
        Me.GroupBox_Rechte_Bestandsbuch.SuspendLayout()
        Me.TabPage_Rechte_Reiten.SuspendLayout()
        Me.GroupBox_Rechte_Reiten.SuspendLayout()
        Me.TabPage_Rechte_Finanzen.SuspendLayout()
        Me.GroupBox_Rechte_Finanzen.SuspendLayout()
        Me.TabPage_Rechte_Artikel.SuspendLayout()
        Me.GroupBox_Rechte_Artikel.SuspendLayout()
        Me.SuspendLayout()
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(700, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        'ToolStripProgressBar1
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Value = 100
        Me.ToolStripProgressBar1.Visible = False
        'DateiToolStripMenuItem
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        'BearbeitenToolStripMenuItem
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        'ButHinzufügenKontakt
        Me.ButHinzufügenKontakt.Location = New System.Drawing.Point(6, 117)
        Me.ButHinzufügenKontakt.Name = "ButHinzufügenKontakt"
        Me.ButHinzufügenKontakt.Size = New System.Drawing.Size(75, 23)
        Me.ButHinzufügenKontakt.TabIndex = 2
        Me.ButHinzufügenKontakt.Text = "Hinzufügen"
        Me.ButHinzufügenKontakt.UseVisualStyleBackColor = True
        'DataGridView2
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.Size = New System.Drawing.Size(263, 90)
        Me.DataGridView2.TabIndex = 1
        'Button1
        Me.Button1.Location = New System.Drawing.Point(6, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Hinzufügen"
        Me.Button1.UseVisualStyleBackColor = True
        'DataGridView4
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView4.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView4.Size = New System.Drawing.Size(190, 85)
        Me.DataGridView4.TabIndex = 1
        'LabNameORG2
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(7, 76)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(75, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Benutzername"
        'Label_von
        Me.Label_von.AutoSize = True
        Me.Label_von.Location = New System.Drawing.Point(7, 106)
        Me.Label_von.Name = "Label_von"
        Me.Label_von.Size = New System.Drawing.Size(55, 13)
        Me.Label_von.TabIndex = 28
        Me.Label_von.Text = "Gültig von"
        'Lab_Name
        Me.Lab_Name.AutoSize = True
        Me.Lab_Name.Location = New System.Drawing.Point(7, 50)
        Me.Lab_Name.Name = "Lab_Name"
        Me.Lab_Name.Size = New System.Drawing.Size(59, 13)
        Me.Lab_Name.TabIndex = 29
        Me.Lab_Name.Text = "Nachname"
        'Text_Username
        Me.Text_Username.Location = New System.Drawing.Point(88, 73)
        Me.Text_Username.Name = "Text_Username"
        Me.Text_Username.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Username.Size = New System.Drawing.Size(253, 20)
        Me.Text_Username.TabIndex = 2
        'Text_Nachname
        Me.Text_Nachname.Location = New System.Drawing.Point(88, 47)
        Me.Text_Nachname.Name = "Text_Nachname"
        Me.Text_Nachname.Size = New System.Drawing.Size(253, 20)
        Me.Text_Nachname.TabIndex = 1
        'GroupBox20
        Me.GroupBox20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox20.Controls.Add(Me.DataGrid_User)
        Me.GroupBox20.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(308, 681)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Benutzerliste"
        'DataGrid_User
        Me.DataGrid_User.AllowUserToAddRows = False
        Me.DataGrid_User.AllowUserToDeleteRows = False
        Me.DataGrid_User.AllowUserToResizeColumns = False
        Me.DataGrid_User.AllowUserToResizeRows = False
        Me.DataGrid_User.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid_User.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGrid_User.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGrid_User.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGrid_User.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGrid_User.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_User.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_User.GridColor = System.Drawing.SystemColors.Control
        Me.DataGrid_User.Location = New System.Drawing.Point(3, 16)
        Me.DataGrid_User.Name = "DataGrid_User"
        Me.DataGrid_User.ReadOnly = True
        Me.DataGrid_User.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGrid_User.RowHeadersVisible = False
        Me.DataGrid_User.RowHeadersWidth = 5
        Me.DataGrid_User.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid_User.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGrid_User.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid_User.Size = New System.Drawing.Size(302, 662)
        Me.DataGrid_User.TabIndex = 8
        'Label_bis
        Me.Label_bis.AutoSize = True
        Me.Label_bis.Location = New System.Drawing.Point(202, 106)
        Me.Label_bis.Name = "Label_bis"
        Me.Label_bis.Size = New System.Drawing.Size(20, 13)
        Me.Label_bis.TabIndex = 64
        Me.Label_bis.Text = "bis"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.CheckBox_Trainer)
        Me.GroupBox1.Controls.Add(Me.TextBox_Email)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBox_Telefon)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CheckBox_RL)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ToolStrip_User)
        Me.GroupBox1.Controls.Add(Me.TextBox_Passwort_1)
        Me.GroupBox1.Controls.Add(Me.TextBox_Passwort_2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker_bis)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker_von)
        Me.GroupBox1.Controls.Add(Me.TextBox_Vorname)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Lab_Name)
        Me.GroupBox1.Controls.Add(Me.Label_bis)
        Me.GroupBox1.Controls.Add(Me.Text_Username)
        Me.GroupBox1.Controls.Add(Me.Text_Nachname)
        Me.GroupBox1.Controls.Add(Me.Label_von)
        Me.GroupBox1.Controls.Add(Me.LabNameORG2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(518, 649)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Benutzerdetails"
        'CheckBox_Trainer
        Me.CheckBox_Trainer.AutoSize = True
        Me.CheckBox_Trainer.Location = New System.Drawing.Point(132, 225)
        Me.CheckBox_Trainer.Name = "CheckBox_Trainer"
        Me.CheckBox_Trainer.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_Trainer.TabIndex = 76
        Me.CheckBox_Trainer.Text = "ist Trainer"
        Me.CheckBox_Trainer.UseVisualStyleBackColor = True
        'TextBox_Email
        Me.TextBox_Email.Location = New System.Drawing.Point(88, 278)
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(253, 20)
        Me.TextBox_Email.TabIndex = 75
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 281)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "Email"
        'TextBox_Telefon
        Me.TextBox_Telefon.Location = New System.Drawing.Point(88, 252)
        Me.TextBox_Telefon.Name = "TextBox_Telefon"
        Me.TextBox_Telefon.Size = New System.Drawing.Size(253, 20)
        Me.TextBox_Telefon.TabIndex = 73
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 255)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Telefon"
        'CheckBox_RL
        Me.CheckBox_RL.AutoSize = True
        Me.CheckBox_RL.Location = New System.Drawing.Point(10, 225)
        Me.CheckBox_RL.Name = "CheckBox_RL"
        Me.CheckBox_RL.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_RL.TabIndex = 7
        Me.CheckBox_RL.Text = "ist Ausbilder/Reiter"
        Me.CheckBox_RL.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 380)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "120 ist der nächste"
        Me.Label6.Visible = False
        'ToolStrip_User
        Me.ToolStrip_User.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_User.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Speichern, Me.ToolStripSeparator2, Me.ToolStripButton_Ändern, Me.ToolStripSeparator3, Me.ToolStripButton_Löschen, Me.ToolStripSeparator4, Me.ToolStripButton_Schliessen})
        Me.ToolStrip_User.Location = New System.Drawing.Point(10, 548)
        Me.ToolStrip_User.Name = "ToolStrip_User"
        Me.ToolStrip_User.Size = New System.Drawing.Size(466, 35)
        Me.ToolStrip_User.TabIndex = 67
        Me.ToolStrip_User.Text = "ToolStrip1"
        'ToolStripButton_Neu
        Me.ToolStripButton_Neu.AutoSize = False
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Size = New System.Drawing.Size(108, 32)
        Me.ToolStripButton_Neu.Text = "Neuer Benutzer"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        'ToolStripButton_Speichern
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.bullet_tick
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Speichern.Text = "Speichern"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        'ToolStripButton_Ändern
        Me.ToolStripButton_Ändern.Image = My.Resources.Resources.pencil
        Me.ToolStripButton_Ändern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Ändern.Name = "ToolStripButton_Ändern"
        Me.ToolStripButton_Ändern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Ändern.Text = "Speichern"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        'ToolStripButton_Löschen
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton_Löschen.Text = "Löschen"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        'ToolStripButton_Schliessen
        Me.ToolStripButton_Schliessen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Schliessen.Image = CType(resources.GetObject("ToolStripButton_Schliessen.Image"), System.Drawing.Image)
        Me.ToolStripButton_Schliessen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Schliessen.Name = "ToolStripButton_Schliessen"
        Me.ToolStripButton_Schliessen.Size = New System.Drawing.Size(62, 32)
        Me.ToolStripButton_Schliessen.Text = "Schließen"
        'TextBox_Passwort_1
        Me.TextBox_Passwort_1.Location = New System.Drawing.Point(132, 157)
        Me.TextBox_Passwort_1.Name = "TextBox_Passwort_1"
        Me.TextBox_Passwort_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Passwort_1.Size = New System.Drawing.Size(209, 20)
        Me.TextBox_Passwort_1.TabIndex = 5
        'TextBox_Passwort_2
        Me.TextBox_Passwort_2.Location = New System.Drawing.Point(132, 183)
        Me.TextBox_Passwort_2.Name = "TextBox_Passwort_2"
        Me.TextBox_Passwort_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Passwort_2.Size = New System.Drawing.Size(209, 20)
        Me.TextBox_Passwort_2.TabIndex = 6
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Wiederholung Passwort"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Passwort"
        'DateTimePicker_bis
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(241, 102)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker_bis.TabIndex = 4
        'DateTimePicker_von
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_von.Location = New System.Drawing.Point(88, 102)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker_von.TabIndex = 3
        'TextBox_Vorname
        Me.TextBox_Vorname.Location = New System.Drawing.Point(88, 21)
        Me.TextBox_Vorname.Name = "TextBox_Vorname"
        Me.TextBox_Vorname.Size = New System.Drawing.Size(253, 20)
        Me.TextBox_Vorname.TabIndex = 0
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Vorname"
        'Panel1
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.GroupBox20)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(940, 705)
        Me.Panel1.TabIndex = 68
        'TabControl1
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Benutzer)
        Me.TabControl1.Controls.Add(Me.TabPage_Rechte)
        Me.TabControl1.Location = New System.Drawing.Point(326, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(532, 681)
        Me.TabControl1.TabIndex = 68
        'TabPage_Benutzer
        Me.TabPage_Benutzer.Controls.Add(Me.GroupBox1)
        Me.TabPage_Benutzer.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Benutzer.Name = "TabPage_Benutzer"
        Me.TabPage_Benutzer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Benutzer.Size = New System.Drawing.Size(524, 655)
        Me.TabPage_Benutzer.TabIndex = 0
        Me.TabPage_Benutzer.Text = "Benutzer"
        Me.TabPage_Benutzer.UseVisualStyleBackColor = True
        'TabPage_Rechte
        Me.TabPage_Rechte.Controls.Add(Me.TabControl_Rechte)
        Me.TabPage_Rechte.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Rechte.Name = "TabPage_Rechte"
        Me.TabPage_Rechte.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte.Size = New System.Drawing.Size(524, 655)
        Me.TabPage_Rechte.TabIndex = 1
        Me.TabPage_Rechte.Text = "Benutzerrechte"
        Me.TabPage_Rechte.UseVisualStyleBackColor = True
        'TabControl_Rechte
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Allgemeines)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Navigation)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Kontakte)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Kalender_Aufgaben)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_DMS)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Email)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Pferde)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Reiten)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Finanzen)
        Me.TabControl_Rechte.Controls.Add(Me.TabPage_Rechte_Artikel)
        Me.TabControl_Rechte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Rechte.Location = New System.Drawing.Point(3, 3)
        Me.TabControl_Rechte.Multiline = True
        Me.TabControl_Rechte.Name = "TabControl_Rechte"
        Me.TabControl_Rechte.SelectedIndex = 0
        Me.TabControl_Rechte.Size = New System.Drawing.Size(518, 649)
        Me.TabControl_Rechte.TabIndex = 0
        'TabPage_Rechte_Allgemeines
        Me.TabPage_Rechte_Allgemeines.Controls.Add(Me.GroupBox_Rechte_Allgemein)
        Me.TabPage_Rechte_Allgemeines.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Allgemeines.Name = "TabPage_Rechte_Allgemeines"
        Me.TabPage_Rechte_Allgemeines.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Allgemeines.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Allgemeines.TabIndex = 8
        Me.TabPage_Rechte_Allgemeines.Text = "Allgemeines"
        Me.TabPage_Rechte_Allgemeines.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Allgemein
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.CheckBox_Fensteeinstellungen)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.CheckBox_Datenbankkonfiguration)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.CheckBox_Allgemein_PluginManager)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.CheckBox_Allgemein_Scanner)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.Button9)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.Button8)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.CheckBox_Allgemein_Mandant)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.Button6)
        Me.GroupBox_Rechte_Allgemein.Controls.Add(Me.Button7)
        Me.GroupBox_Rechte_Allgemein.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Allgemein.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_Allgemein.Name = "GroupBox_Rechte_Allgemein"
        Me.GroupBox_Rechte_Allgemein.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_Allgemein.TabIndex = 3
        Me.GroupBox_Rechte_Allgemein.TabStop = False
        'CheckBox_Fensteeinstellungen
        Me.CheckBox_Fensteeinstellungen.AutoSize = True
        Me.CheckBox_Fensteeinstellungen.Checked = True
        Me.CheckBox_Fensteeinstellungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Fensteeinstellungen.Location = New System.Drawing.Point(6, 134)
        Me.CheckBox_Fensteeinstellungen.Name = "CheckBox_Fensteeinstellungen"
        Me.CheckBox_Fensteeinstellungen.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox_Fensteeinstellungen.TabIndex = 47
        Me.CheckBox_Fensteeinstellungen.Text = "Fenstereinstellungen"
        Me.CheckBox_Fensteeinstellungen.UseVisualStyleBackColor = True
        'CheckBox_Datenbankkonfiguration
        Me.CheckBox_Datenbankkonfiguration.AutoSize = True
        Me.CheckBox_Datenbankkonfiguration.Checked = True
        Me.CheckBox_Datenbankkonfiguration.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Datenbankkonfiguration.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Datenbankkonfiguration.Name = "CheckBox_Datenbankkonfiguration"
        Me.CheckBox_Datenbankkonfiguration.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox_Datenbankkonfiguration.TabIndex = 46
        Me.CheckBox_Datenbankkonfiguration.Tag = "116"
        Me.CheckBox_Datenbankkonfiguration.Text = "Datenbankkonfiguration"
        Me.CheckBox_Datenbankkonfiguration.UseVisualStyleBackColor = True
        'CheckBox_Allgemein_PluginManager
        Me.CheckBox_Allgemein_PluginManager.AutoSize = True
        Me.CheckBox_Allgemein_PluginManager.Checked = True
        Me.CheckBox_Allgemein_PluginManager.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Allgemein_PluginManager.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Allgemein_PluginManager.Name = "CheckBox_Allgemein_PluginManager"
        Me.CheckBox_Allgemein_PluginManager.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_Allgemein_PluginManager.TabIndex = 45
        Me.CheckBox_Allgemein_PluginManager.Tag = "112"
        Me.CheckBox_Allgemein_PluginManager.Text = "PlugIn Manager"
        Me.CheckBox_Allgemein_PluginManager.UseVisualStyleBackColor = True
        'CheckBox_Allgemein_Scanner
        Me.CheckBox_Allgemein_Scanner.AutoSize = True
        Me.CheckBox_Allgemein_Scanner.Checked = True
        Me.CheckBox_Allgemein_Scanner.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Allgemein_Scanner.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Allgemein_Scanner.Name = "CheckBox_Allgemein_Scanner"
        Me.CheckBox_Allgemein_Scanner.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_Allgemein_Scanner.TabIndex = 43
        Me.CheckBox_Allgemein_Scanner.Tag = "110"
        Me.CheckBox_Allgemein_Scanner.Text = "Scannerkonfiguration"
        Me.CheckBox_Allgemein_Scanner.UseVisualStyleBackColor = True
        'Button9
        Me.Button9.Location = New System.Drawing.Point(373, 42)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(115, 23)
        Me.Button9.TabIndex = 42
        Me.Button9.Text = "Rechte übernehmen"
        Me.Button9.UseVisualStyleBackColor = True
        'Button8
        Me.Button8.Location = New System.Drawing.Point(373, 13)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(115, 23)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "Rechte kopieren"
        Me.Button8.UseVisualStyleBackColor = True
        'CheckBox_Allgemein_Mandant
        Me.CheckBox_Allgemein_Mandant.AutoSize = True
        Me.CheckBox_Allgemein_Mandant.Checked = True
        Me.CheckBox_Allgemein_Mandant.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Allgemein_Mandant.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Allgemein_Mandant.Name = "CheckBox_Allgemein_Mandant"
        Me.CheckBox_Allgemein_Mandant.Size = New System.Drawing.Size(148, 17)
        Me.CheckBox_Allgemein_Mandant.TabIndex = 23
        Me.CheckBox_Allgemein_Mandant.Tag = "72"
        Me.CheckBox_Allgemein_Mandant.Text = "Firmendaten konfigurieren"
        Me.CheckBox_Allgemein_Mandant.UseVisualStyleBackColor = True
        'Button6
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(413, 42)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 22
        Me.Button6.Text = "Alle löschen"
        Me.Button6.UseVisualStyleBackColor = True
        'Button7
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(413, 13)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 21
        Me.Button7.Text = "Alle setzen"
        Me.Button7.UseVisualStyleBackColor = True
        'TabPage_Rechte_Navigation
        Me.TabPage_Rechte_Navigation.Controls.Add(Me.GroupBox_Navigation_Rechte)
        Me.TabPage_Rechte_Navigation.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Navigation.Name = "TabPage_Rechte_Navigation"
        Me.TabPage_Rechte_Navigation.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Navigation.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Navigation.TabIndex = 0
        Me.TabPage_Rechte_Navigation.Text = "Navigation"
        Me.TabPage_Rechte_Navigation.UseVisualStyleBackColor = True
        'GroupBox_Navigation_Rechte
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Nav_Stallplan)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_AusbildungTraining)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Benutzerverwaltung)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Wiedervorlage)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Kassenbuch)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Artikelverwaltung)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Rechnungsjournal)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_geb_Rechnungen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_ungb_Rechnungen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_neue_Rechnungen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.Label5)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.Button_Navigation_alle_löschen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.Button_Navigation_alle_setzen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Autom_Posten)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Postenjournal)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_offene_Posten)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Finanzen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Reitkarte)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Reitstundenliste)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Ausbildung)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Bestandsbuch)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Gastboxen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Belegung)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Boxen)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Pferde)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Pferdeverwaltung)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Email)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_DMS)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Termine)
        Me.GroupBox_Navigation_Rechte.Controls.Add(Me.CheckBox_Navigation_Kontakte)
        Me.GroupBox_Navigation_Rechte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Navigation_Rechte.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Navigation_Rechte.Name = "GroupBox_Navigation_Rechte"
        Me.GroupBox_Navigation_Rechte.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Navigation_Rechte.TabIndex = 0
        Me.GroupBox_Navigation_Rechte.TabStop = False
        'CheckBox_Nav_Stallplan
        Me.CheckBox_Nav_Stallplan.AutoSize = True
        Me.CheckBox_Nav_Stallplan.Checked = True
        Me.CheckBox_Nav_Stallplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Nav_Stallplan.Location = New System.Drawing.Point(26, 243)
        Me.CheckBox_Nav_Stallplan.Name = "CheckBox_Nav_Stallplan"
        Me.CheckBox_Nav_Stallplan.Size = New System.Drawing.Size(66, 17)
        Me.CheckBox_Nav_Stallplan.TabIndex = 110
        Me.CheckBox_Nav_Stallplan.Text = "Stallplan"
        Me.CheckBox_Nav_Stallplan.UseVisualStyleBackColor = True
        'CheckBox_Navigation_AusbildungTraining
        Me.CheckBox_Navigation_AusbildungTraining.AutoSize = True
        Me.CheckBox_Navigation_AusbildungTraining.Checked = True
        Me.CheckBox_Navigation_AusbildungTraining.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_AusbildungTraining.Location = New System.Drawing.Point(26, 335)
        Me.CheckBox_Navigation_AusbildungTraining.Name = "CheckBox_Navigation_AusbildungTraining"
        Me.CheckBox_Navigation_AusbildungTraining.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox_Navigation_AusbildungTraining.TabIndex = 28
        Me.CheckBox_Navigation_AusbildungTraining.Tag = "109"
        Me.CheckBox_Navigation_AusbildungTraining.Text = "Ausbildung und Training"
        Me.CheckBox_Navigation_AusbildungTraining.UseVisualStyleBackColor = True
        'CheckBox_Benutzerverwaltung
        Me.CheckBox_Benutzerverwaltung.AutoSize = True
        Me.CheckBox_Benutzerverwaltung.Checked = True
        Me.CheckBox_Benutzerverwaltung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Benutzerverwaltung.Location = New System.Drawing.Point(367, 128)
        Me.CheckBox_Benutzerverwaltung.Name = "CheckBox_Benutzerverwaltung"
        Me.CheckBox_Benutzerverwaltung.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox_Benutzerverwaltung.TabIndex = 26
        Me.CheckBox_Benutzerverwaltung.Tag = "108"
        Me.CheckBox_Benutzerverwaltung.Text = "Benutzerverwaltung"
        Me.CheckBox_Benutzerverwaltung.UseVisualStyleBackColor = True
        'CheckBox_Wiedervorlage
        Me.CheckBox_Wiedervorlage.AutoSize = True
        Me.CheckBox_Wiedervorlage.Checked = True
        Me.CheckBox_Wiedervorlage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Wiedervorlage.Location = New System.Drawing.Point(367, 105)
        Me.CheckBox_Wiedervorlage.Name = "CheckBox_Wiedervorlage"
        Me.CheckBox_Wiedervorlage.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox_Wiedervorlage.TabIndex = 44
        Me.CheckBox_Wiedervorlage.Tag = "111"
        Me.CheckBox_Wiedervorlage.Text = "Wiedervorlage"
        Me.CheckBox_Wiedervorlage.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Kassenbuch
        Me.CheckBox_Navigation_Kassenbuch.AutoSize = True
        Me.CheckBox_Navigation_Kassenbuch.Checked = True
        Me.CheckBox_Navigation_Kassenbuch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Kassenbuch.Location = New System.Drawing.Point(199, 312)
        Me.CheckBox_Navigation_Kassenbuch.Name = "CheckBox_Navigation_Kassenbuch"
        Me.CheckBox_Navigation_Kassenbuch.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox_Navigation_Kassenbuch.TabIndex = 27
        Me.CheckBox_Navigation_Kassenbuch.Text = "Kassenbuch"
        Me.CheckBox_Navigation_Kassenbuch.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Artikelverwaltung
        Me.CheckBox_Navigation_Artikelverwaltung.AutoSize = True
        Me.CheckBox_Navigation_Artikelverwaltung.Checked = True
        Me.CheckBox_Navigation_Artikelverwaltung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Artikelverwaltung.Location = New System.Drawing.Point(199, 128)
        Me.CheckBox_Navigation_Artikelverwaltung.Name = "CheckBox_Navigation_Artikelverwaltung"
        Me.CheckBox_Navigation_Artikelverwaltung.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox_Navigation_Artikelverwaltung.TabIndex = 26
        Me.CheckBox_Navigation_Artikelverwaltung.Tag = "106"
        Me.CheckBox_Navigation_Artikelverwaltung.Text = "Artikelverwaltung"
        Me.CheckBox_Navigation_Artikelverwaltung.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Rechnungsjournal
        Me.CheckBox_Navigation_Rechnungsjournal.AutoSize = True
        Me.CheckBox_Navigation_Rechnungsjournal.Checked = True
        Me.CheckBox_Navigation_Rechnungsjournal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Rechnungsjournal.Location = New System.Drawing.Point(199, 289)
        Me.CheckBox_Navigation_Rechnungsjournal.Name = "CheckBox_Navigation_Rechnungsjournal"
        Me.CheckBox_Navigation_Rechnungsjournal.Size = New System.Drawing.Size(112, 17)
        Me.CheckBox_Navigation_Rechnungsjournal.TabIndex = 25
        Me.CheckBox_Navigation_Rechnungsjournal.Tag = "90"
        Me.CheckBox_Navigation_Rechnungsjournal.Text = "Rechnungsjournal"
        Me.CheckBox_Navigation_Rechnungsjournal.UseVisualStyleBackColor = True
        'CheckBox_Navigation_geb_Rechnungen
        Me.CheckBox_Navigation_geb_Rechnungen.AutoSize = True
        Me.CheckBox_Navigation_geb_Rechnungen.Checked = True
        Me.CheckBox_Navigation_geb_Rechnungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_geb_Rechnungen.Location = New System.Drawing.Point(199, 266)
        Me.CheckBox_Navigation_geb_Rechnungen.Name = "CheckBox_Navigation_geb_Rechnungen"
        Me.CheckBox_Navigation_geb_Rechnungen.Size = New System.Drawing.Size(138, 17)
        Me.CheckBox_Navigation_geb_Rechnungen.TabIndex = 24
        Me.CheckBox_Navigation_geb_Rechnungen.Tag = "89"
        Me.CheckBox_Navigation_geb_Rechnungen.Text = "Gebuchte Rechnungen"
        Me.CheckBox_Navigation_geb_Rechnungen.UseVisualStyleBackColor = True
        'CheckBox_Navigation_ungb_Rechnungen
        Me.CheckBox_Navigation_ungb_Rechnungen.AutoSize = True
        Me.CheckBox_Navigation_ungb_Rechnungen.Checked = True
        Me.CheckBox_Navigation_ungb_Rechnungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_ungb_Rechnungen.Location = New System.Drawing.Point(199, 243)
        Me.CheckBox_Navigation_ungb_Rechnungen.Name = "CheckBox_Navigation_ungb_Rechnungen"
        Me.CheckBox_Navigation_ungb_Rechnungen.Size = New System.Drawing.Size(150, 17)
        Me.CheckBox_Navigation_ungb_Rechnungen.TabIndex = 23
        Me.CheckBox_Navigation_ungb_Rechnungen.Tag = "88"
        Me.CheckBox_Navigation_ungb_Rechnungen.Text = "Ungebuchte Rechnungen"
        Me.CheckBox_Navigation_ungb_Rechnungen.UseVisualStyleBackColor = True
        'CheckBox_Navigation_neue_Rechnungen
        Me.CheckBox_Navigation_neue_Rechnungen.AutoSize = True
        Me.CheckBox_Navigation_neue_Rechnungen.Checked = True
        Me.CheckBox_Navigation_neue_Rechnungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_neue_Rechnungen.Location = New System.Drawing.Point(199, 220)
        Me.CheckBox_Navigation_neue_Rechnungen.Name = "CheckBox_Navigation_neue_Rechnungen"
        Me.CheckBox_Navigation_neue_Rechnungen.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_Navigation_neue_Rechnungen.TabIndex = 22
        Me.CheckBox_Navigation_neue_Rechnungen.Tag = "87"
        Me.CheckBox_Navigation_neue_Rechnungen.Text = "Neue Rechnungen"
        Me.CheckBox_Navigation_neue_Rechnungen.UseVisualStyleBackColor = True
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.LightCoral
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(180, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(209, 76)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Bitte beachten Sie, das hier nur die" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Menüpunkte ausgeblendet werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "D" & _
    "ie hat keine weitere Auwirkung auf die" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rechtevergabe. Bitte kontrollieren Sie die" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "entsprechende Rechtevergabe."
        'Button_Navigation_alle_löschen
        Me.Button_Navigation_alle_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Navigation_alle_löschen.Name = "Button_Navigation_alle_löschen"
        Me.Button_Navigation_alle_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Navigation_alle_löschen.TabIndex = 20
        Me.Button_Navigation_alle_löschen.Text = "Alle löschen"
        Me.Button_Navigation_alle_löschen.UseVisualStyleBackColor = True
        'Button_Navigation_alle_setzen
        Me.Button_Navigation_alle_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Navigation_alle_setzen.Name = "Button_Navigation_alle_setzen"
        Me.Button_Navigation_alle_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Navigation_alle_setzen.TabIndex = 19
        Me.Button_Navigation_alle_setzen.Text = "Alle setzen"
        Me.Button_Navigation_alle_setzen.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Autom_Posten
        Me.CheckBox_Navigation_Autom_Posten.AutoSize = True
        Me.CheckBox_Navigation_Autom_Posten.Checked = True
        Me.CheckBox_Navigation_Autom_Posten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Autom_Posten.Location = New System.Drawing.Point(199, 197)
        Me.CheckBox_Navigation_Autom_Posten.Name = "CheckBox_Navigation_Autom_Posten"
        Me.CheckBox_Navigation_Autom_Posten.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox_Navigation_Autom_Posten.TabIndex = 16
        Me.CheckBox_Navigation_Autom_Posten.Tag = "16"
        Me.CheckBox_Navigation_Autom_Posten.Text = "Autom. Posten"
        Me.CheckBox_Navigation_Autom_Posten.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Postenjournal
        Me.CheckBox_Navigation_Postenjournal.AutoSize = True
        Me.CheckBox_Navigation_Postenjournal.Checked = True
        Me.CheckBox_Navigation_Postenjournal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Postenjournal.Location = New System.Drawing.Point(199, 174)
        Me.CheckBox_Navigation_Postenjournal.Name = "CheckBox_Navigation_Postenjournal"
        Me.CheckBox_Navigation_Postenjournal.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_Navigation_Postenjournal.TabIndex = 15
        Me.CheckBox_Navigation_Postenjournal.Tag = "15"
        Me.CheckBox_Navigation_Postenjournal.Text = "Postenjournal"
        Me.CheckBox_Navigation_Postenjournal.UseVisualStyleBackColor = True
        'CheckBox_Navigation_offene_Posten
        Me.CheckBox_Navigation_offene_Posten.AutoSize = True
        Me.CheckBox_Navigation_offene_Posten.Checked = True
        Me.CheckBox_Navigation_offene_Posten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_offene_Posten.Location = New System.Drawing.Point(199, 151)
        Me.CheckBox_Navigation_offene_Posten.Name = "CheckBox_Navigation_offene_Posten"
        Me.CheckBox_Navigation_offene_Posten.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox_Navigation_offene_Posten.TabIndex = 14
        Me.CheckBox_Navigation_offene_Posten.Tag = "14"
        Me.CheckBox_Navigation_offene_Posten.Text = "Offene Posten"
        Me.CheckBox_Navigation_offene_Posten.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Finanzen
        Me.CheckBox_Navigation_Finanzen.AutoSize = True
        Me.CheckBox_Navigation_Finanzen.Checked = True
        Me.CheckBox_Navigation_Finanzen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Finanzen.Location = New System.Drawing.Point(180, 105)
        Me.CheckBox_Navigation_Finanzen.Name = "CheckBox_Navigation_Finanzen"
        Me.CheckBox_Navigation_Finanzen.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_Navigation_Finanzen.TabIndex = 13
        Me.CheckBox_Navigation_Finanzen.Tag = "13"
        Me.CheckBox_Navigation_Finanzen.Text = "Finanzen"
        Me.CheckBox_Navigation_Finanzen.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Reitkarte
        Me.CheckBox_Navigation_Reitkarte.AutoSize = True
        Me.CheckBox_Navigation_Reitkarte.Checked = True
        Me.CheckBox_Navigation_Reitkarte.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Reitkarte.Location = New System.Drawing.Point(26, 312)
        Me.CheckBox_Navigation_Reitkarte.Name = "CheckBox_Navigation_Reitkarte"
        Me.CheckBox_Navigation_Reitkarte.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_Navigation_Reitkarte.TabIndex = 12
        Me.CheckBox_Navigation_Reitkarte.Tag = "12"
        Me.CheckBox_Navigation_Reitkarte.Text = "Ausbildungskarten"
        Me.CheckBox_Navigation_Reitkarte.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Reitstundenliste
        Me.CheckBox_Navigation_Reitstundenliste.AutoSize = True
        Me.CheckBox_Navigation_Reitstundenliste.Checked = True
        Me.CheckBox_Navigation_Reitstundenliste.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Reitstundenliste.Location = New System.Drawing.Point(26, 289)
        Me.CheckBox_Navigation_Reitstundenliste.Name = "CheckBox_Navigation_Reitstundenliste"
        Me.CheckBox_Navigation_Reitstundenliste.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_Navigation_Reitstundenliste.TabIndex = 11
        Me.CheckBox_Navigation_Reitstundenliste.Tag = "11"
        Me.CheckBox_Navigation_Reitstundenliste.Text = "Reitstundenliste"
        Me.CheckBox_Navigation_Reitstundenliste.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Ausbildung
        Me.CheckBox_Navigation_Ausbildung.AutoSize = True
        Me.CheckBox_Navigation_Ausbildung.Checked = True
        Me.CheckBox_Navigation_Ausbildung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Ausbildung.Location = New System.Drawing.Point(7, 266)
        Me.CheckBox_Navigation_Ausbildung.Name = "CheckBox_Navigation_Ausbildung"
        Me.CheckBox_Navigation_Ausbildung.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_Navigation_Ausbildung.TabIndex = 10
        Me.CheckBox_Navigation_Ausbildung.Tag = "10"
        Me.CheckBox_Navigation_Ausbildung.Text = "Ausbildung"
        Me.CheckBox_Navigation_Ausbildung.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Bestandsbuch
        Me.CheckBox_Navigation_Bestandsbuch.AutoSize = True
        Me.CheckBox_Navigation_Bestandsbuch.Checked = True
        Me.CheckBox_Navigation_Bestandsbuch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Bestandsbuch.Location = New System.Drawing.Point(26, 220)
        Me.CheckBox_Navigation_Bestandsbuch.Name = "CheckBox_Navigation_Bestandsbuch"
        Me.CheckBox_Navigation_Bestandsbuch.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox_Navigation_Bestandsbuch.TabIndex = 9
        Me.CheckBox_Navigation_Bestandsbuch.Tag = "9"
        Me.CheckBox_Navigation_Bestandsbuch.Text = "Bestandsbuch"
        Me.CheckBox_Navigation_Bestandsbuch.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Gastboxen
        Me.CheckBox_Navigation_Gastboxen.AutoSize = True
        Me.CheckBox_Navigation_Gastboxen.Checked = True
        Me.CheckBox_Navigation_Gastboxen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Gastboxen.Location = New System.Drawing.Point(26, 197)
        Me.CheckBox_Navigation_Gastboxen.Name = "CheckBox_Navigation_Gastboxen"
        Me.CheckBox_Navigation_Gastboxen.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox_Navigation_Gastboxen.TabIndex = 8
        Me.CheckBox_Navigation_Gastboxen.Tag = "8"
        Me.CheckBox_Navigation_Gastboxen.Text = "Gastboxen"
        Me.CheckBox_Navigation_Gastboxen.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Belegung
        Me.CheckBox_Navigation_Belegung.AutoSize = True
        Me.CheckBox_Navigation_Belegung.Checked = True
        Me.CheckBox_Navigation_Belegung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Belegung.Location = New System.Drawing.Point(26, 174)
        Me.CheckBox_Navigation_Belegung.Name = "CheckBox_Navigation_Belegung"
        Me.CheckBox_Navigation_Belegung.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox_Navigation_Belegung.TabIndex = 7
        Me.CheckBox_Navigation_Belegung.Tag = "7"
        Me.CheckBox_Navigation_Belegung.Text = "Belegungsübersicht"
        Me.CheckBox_Navigation_Belegung.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Boxen
        Me.CheckBox_Navigation_Boxen.AutoSize = True
        Me.CheckBox_Navigation_Boxen.Checked = True
        Me.CheckBox_Navigation_Boxen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Boxen.Location = New System.Drawing.Point(26, 151)
        Me.CheckBox_Navigation_Boxen.Name = "CheckBox_Navigation_Boxen"
        Me.CheckBox_Navigation_Boxen.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox_Navigation_Boxen.TabIndex = 6
        Me.CheckBox_Navigation_Boxen.Tag = "6"
        Me.CheckBox_Navigation_Boxen.Text = "Boxen"
        Me.CheckBox_Navigation_Boxen.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Pferde
        Me.CheckBox_Navigation_Pferde.AutoSize = True
        Me.CheckBox_Navigation_Pferde.Checked = True
        Me.CheckBox_Navigation_Pferde.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Pferde.Location = New System.Drawing.Point(26, 128)
        Me.CheckBox_Navigation_Pferde.Name = "CheckBox_Navigation_Pferde"
        Me.CheckBox_Navigation_Pferde.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_Navigation_Pferde.TabIndex = 5
        Me.CheckBox_Navigation_Pferde.Tag = "5"
        Me.CheckBox_Navigation_Pferde.Text = "Pferde"
        Me.CheckBox_Navigation_Pferde.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Pferdeverwaltung
        Me.CheckBox_Navigation_Pferdeverwaltung.AutoSize = True
        Me.CheckBox_Navigation_Pferdeverwaltung.Checked = True
        Me.CheckBox_Navigation_Pferdeverwaltung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Pferdeverwaltung.Location = New System.Drawing.Point(7, 105)
        Me.CheckBox_Navigation_Pferdeverwaltung.Name = "CheckBox_Navigation_Pferdeverwaltung"
        Me.CheckBox_Navigation_Pferdeverwaltung.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_Navigation_Pferdeverwaltung.TabIndex = 4
        Me.CheckBox_Navigation_Pferdeverwaltung.Tag = "4"
        Me.CheckBox_Navigation_Pferdeverwaltung.Text = "Pferdeverwaltung"
        Me.CheckBox_Navigation_Pferdeverwaltung.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Email
        Me.CheckBox_Navigation_Email.AutoSize = True
        Me.CheckBox_Navigation_Email.Checked = True
        Me.CheckBox_Navigation_Email.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Email.Location = New System.Drawing.Point(7, 82)
        Me.CheckBox_Navigation_Email.Name = "CheckBox_Navigation_Email"
        Me.CheckBox_Navigation_Email.Size = New System.Drawing.Size(51, 17)
        Me.CheckBox_Navigation_Email.TabIndex = 3
        Me.CheckBox_Navigation_Email.Tag = "3"
        Me.CheckBox_Navigation_Email.Text = "Email"
        Me.CheckBox_Navigation_Email.UseVisualStyleBackColor = True
        'CheckBox_Navigation_DMS
        Me.CheckBox_Navigation_DMS.AutoSize = True
        Me.CheckBox_Navigation_DMS.Checked = True
        Me.CheckBox_Navigation_DMS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_DMS.Location = New System.Drawing.Point(7, 59)
        Me.CheckBox_Navigation_DMS.Name = "CheckBox_Navigation_DMS"
        Me.CheckBox_Navigation_DMS.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox_Navigation_DMS.TabIndex = 2
        Me.CheckBox_Navigation_DMS.Tag = "2"
        Me.CheckBox_Navigation_DMS.Text = "Dokumentenverwaltung"
        Me.CheckBox_Navigation_DMS.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Termine
        Me.CheckBox_Navigation_Termine.AutoSize = True
        Me.CheckBox_Navigation_Termine.Checked = True
        Me.CheckBox_Navigation_Termine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Termine.Location = New System.Drawing.Point(7, 36)
        Me.CheckBox_Navigation_Termine.Name = "CheckBox_Navigation_Termine"
        Me.CheckBox_Navigation_Termine.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_Navigation_Termine.TabIndex = 1
        Me.CheckBox_Navigation_Termine.Tag = "1"
        Me.CheckBox_Navigation_Termine.Text = "Termine"
        Me.CheckBox_Navigation_Termine.UseVisualStyleBackColor = True
        'CheckBox_Navigation_Kontakte
        Me.CheckBox_Navigation_Kontakte.AutoSize = True
        Me.CheckBox_Navigation_Kontakte.Checked = True
        Me.CheckBox_Navigation_Kontakte.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Navigation_Kontakte.Location = New System.Drawing.Point(7, 13)
        Me.CheckBox_Navigation_Kontakte.Name = "CheckBox_Navigation_Kontakte"
        Me.CheckBox_Navigation_Kontakte.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_Navigation_Kontakte.TabIndex = 0
        Me.CheckBox_Navigation_Kontakte.Tag = "0"
        Me.CheckBox_Navigation_Kontakte.Text = "Kontakte"
        Me.CheckBox_Navigation_Kontakte.UseVisualStyleBackColor = True
        'TabPage_Rechte_Kontakte
        Me.TabPage_Rechte_Kontakte.Controls.Add(Me.GroupBox_Rechte_Kontakt)
        Me.TabPage_Rechte_Kontakte.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Kontakte.Name = "TabPage_Rechte_Kontakte"
        Me.TabPage_Rechte_Kontakte.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Kontakte.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Kontakte.TabIndex = 2
        Me.TabPage_Rechte_Kontakte.Text = "Kontakte"
        Me.TabPage_Rechte_Kontakte.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Kontakt
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Ressourcen)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Details)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Kategorie_löschen)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Kategorie_umbenennen)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Kategorie_neu)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Memo)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Löschen)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Ändern)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Neu_Person)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.CheckBox_Kontakt_Neu_Kontakt)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.Button_Rechte_Kontakt_löschen)
        Me.GroupBox_Rechte_Kontakt.Controls.Add(Me.Button_Rechte_Kontakt_setzen)
        Me.GroupBox_Rechte_Kontakt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Kontakt.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_Kontakt.Name = "GroupBox_Rechte_Kontakt"
        Me.GroupBox_Rechte_Kontakt.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_Kontakt.TabIndex = 0
        Me.GroupBox_Rechte_Kontakt.TabStop = False
        'CheckBox_Kontakt_Ressourcen
        Me.CheckBox_Kontakt_Ressourcen.AutoSize = True
        Me.CheckBox_Kontakt_Ressourcen.Checked = True
        Me.CheckBox_Kontakt_Ressourcen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Ressourcen.Location = New System.Drawing.Point(207, 65)
        Me.CheckBox_Kontakt_Ressourcen.Name = "CheckBox_Kontakt_Ressourcen"
        Me.CheckBox_Kontakt_Ressourcen.Size = New System.Drawing.Size(160, 17)
        Me.CheckBox_Kontakt_Ressourcen.TabIndex = 32
        Me.CheckBox_Kontakt_Ressourcen.Tag = "113"
        Me.CheckBox_Kontakt_Ressourcen.Text = "Ressource erstellen/ ändern"
        Me.CheckBox_Kontakt_Ressourcen.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Details
        Me.CheckBox_Kontakt_Details.AutoSize = True
        Me.CheckBox_Kontakt_Details.Checked = True
        Me.CheckBox_Kontakt_Details.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Details.Location = New System.Drawing.Point(207, 19)
        Me.CheckBox_Kontakt_Details.Name = "CheckBox_Kontakt_Details"
        Me.CheckBox_Kontakt_Details.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox_Kontakt_Details.TabIndex = 31
        Me.CheckBox_Kontakt_Details.Tag = "22"
        Me.CheckBox_Kontakt_Details.Text = "Kontaktdetails ansehen"
        Me.CheckBox_Kontakt_Details.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Kategorie_löschen
        Me.CheckBox_Kontakt_Kategorie_löschen.AutoSize = True
        Me.CheckBox_Kontakt_Kategorie_löschen.Checked = True
        Me.CheckBox_Kontakt_Kategorie_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Kategorie_löschen.Location = New System.Drawing.Point(6, 205)
        Me.CheckBox_Kontakt_Kategorie_löschen.Name = "CheckBox_Kontakt_Kategorie_löschen"
        Me.CheckBox_Kontakt_Kategorie_löschen.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_Kontakt_Kategorie_löschen.TabIndex = 30
        Me.CheckBox_Kontakt_Kategorie_löschen.Tag = "25"
        Me.CheckBox_Kontakt_Kategorie_löschen.Text = "Kategorie löschen"
        Me.CheckBox_Kontakt_Kategorie_löschen.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Kategorie_umbenennen
        Me.CheckBox_Kontakt_Kategorie_umbenennen.AutoSize = True
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Checked = True
        Me.CheckBox_Kontakt_Kategorie_umbenennen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Enabled = False
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Location = New System.Drawing.Point(6, 182)
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Name = "CheckBox_Kontakt_Kategorie_umbenennen"
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_Kontakt_Kategorie_umbenennen.TabIndex = 29
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Tag = "24"
        Me.CheckBox_Kontakt_Kategorie_umbenennen.Text = "Kategorie umbenennen"
        Me.CheckBox_Kontakt_Kategorie_umbenennen.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Kategorie_neu
        Me.CheckBox_Kontakt_Kategorie_neu.AutoSize = True
        Me.CheckBox_Kontakt_Kategorie_neu.Checked = True
        Me.CheckBox_Kontakt_Kategorie_neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Kategorie_neu.Location = New System.Drawing.Point(6, 159)
        Me.CheckBox_Kontakt_Kategorie_neu.Name = "CheckBox_Kontakt_Kategorie_neu"
        Me.CheckBox_Kontakt_Kategorie_neu.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox_Kontakt_Kategorie_neu.TabIndex = 28
        Me.CheckBox_Kontakt_Kategorie_neu.Tag = "23"
        Me.CheckBox_Kontakt_Kategorie_neu.Text = "Neue Kategorie"
        Me.CheckBox_Kontakt_Kategorie_neu.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Memo
        Me.CheckBox_Kontakt_Memo.AutoSize = True
        Me.CheckBox_Kontakt_Memo.Checked = True
        Me.CheckBox_Kontakt_Memo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Memo.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Kontakt_Memo.Name = "CheckBox_Kontakt_Memo"
        Me.CheckBox_Kontakt_Memo.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox_Kontakt_Memo.TabIndex = 27
        Me.CheckBox_Kontakt_Memo.Tag = "21"
        Me.CheckBox_Kontakt_Memo.Text = "Notiz erstellen"
        Me.CheckBox_Kontakt_Memo.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Löschen
        Me.CheckBox_Kontakt_Löschen.AutoSize = True
        Me.CheckBox_Kontakt_Löschen.Checked = True
        Me.CheckBox_Kontakt_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Löschen.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Kontakt_Löschen.Name = "CheckBox_Kontakt_Löschen"
        Me.CheckBox_Kontakt_Löschen.Size = New System.Drawing.Size(162, 17)
        Me.CheckBox_Kontakt_Löschen.TabIndex = 26
        Me.CheckBox_Kontakt_Löschen.Tag = "20"
        Me.CheckBox_Kontakt_Löschen.Text = "Kontakte/ Personen löschen"
        Me.CheckBox_Kontakt_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Ändern
        Me.CheckBox_Kontakt_Ändern.AutoSize = True
        Me.CheckBox_Kontakt_Ändern.Checked = True
        Me.CheckBox_Kontakt_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Ändern.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Kontakt_Ändern.Name = "CheckBox_Kontakt_Ändern"
        Me.CheckBox_Kontakt_Ändern.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox_Kontakt_Ändern.TabIndex = 25
        Me.CheckBox_Kontakt_Ändern.Tag = "19"
        Me.CheckBox_Kontakt_Ändern.Text = "Änderungen speichern"
        Me.CheckBox_Kontakt_Ändern.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Neu_Person
        Me.CheckBox_Kontakt_Neu_Person.AutoSize = True
        Me.CheckBox_Kontakt_Neu_Person.Checked = True
        Me.CheckBox_Kontakt_Neu_Person.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Neu_Person.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Kontakt_Neu_Person.Name = "CheckBox_Kontakt_Neu_Person"
        Me.CheckBox_Kontakt_Neu_Person.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox_Kontakt_Neu_Person.TabIndex = 24
        Me.CheckBox_Kontakt_Neu_Person.Tag = "18"
        Me.CheckBox_Kontakt_Neu_Person.Text = "Neue Personen anlegen"
        Me.CheckBox_Kontakt_Neu_Person.UseVisualStyleBackColor = True
        'CheckBox_Kontakt_Neu_Kontakt
        Me.CheckBox_Kontakt_Neu_Kontakt.AutoSize = True
        Me.CheckBox_Kontakt_Neu_Kontakt.Checked = True
        Me.CheckBox_Kontakt_Neu_Kontakt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Kontakt_Neu_Kontakt.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Kontakt_Neu_Kontakt.Name = "CheckBox_Kontakt_Neu_Kontakt"
        Me.CheckBox_Kontakt_Neu_Kontakt.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox_Kontakt_Neu_Kontakt.TabIndex = 23
        Me.CheckBox_Kontakt_Neu_Kontakt.Tag = "17"
        Me.CheckBox_Kontakt_Neu_Kontakt.Text = "Neue Kontakte anlegen"
        Me.CheckBox_Kontakt_Neu_Kontakt.UseVisualStyleBackColor = True
        'Button_Rechte_Kontakt_löschen
        Me.Button_Rechte_Kontakt_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Kontakt_löschen.Name = "Button_Rechte_Kontakt_löschen"
        Me.Button_Rechte_Kontakt_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Kontakt_löschen.TabIndex = 22
        Me.Button_Rechte_Kontakt_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Kontakt_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_Kontakt_setzen
        Me.Button_Rechte_Kontakt_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Kontakt_setzen.Name = "Button_Rechte_Kontakt_setzen"
        Me.Button_Rechte_Kontakt_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Kontakt_setzen.TabIndex = 21
        Me.Button_Rechte_Kontakt_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Kontakt_setzen.UseVisualStyleBackColor = True
        'TabPage_Rechte_Kalender_Aufgaben
        Me.TabPage_Rechte_Kalender_Aufgaben.Controls.Add(Me.GroupBox_Rechte_Kalender_Aufgaben)
        Me.TabPage_Rechte_Kalender_Aufgaben.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Kalender_Aufgaben.Name = "TabPage_Rechte_Kalender_Aufgaben"
        Me.TabPage_Rechte_Kalender_Aufgaben.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Kalender_Aufgaben.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Kalender_Aufgaben.TabIndex = 3
        Me.TabPage_Rechte_Kalender_Aufgaben.Text = "Kalender und Aufgaben"
        Me.TabPage_Rechte_Kalender_Aufgaben.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Kalender_Aufgaben
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Aufgabe_Benutzer_Zuweisen)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_Benutzer_Zuweisung)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_Benutzer)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Aufgabe_Zuweisung)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Aufgabe_Details)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Aufgabe_löschen)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Aufgabe_ändern)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Aufgabe_neu)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_Zuweisung)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_Details)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_löschen)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_ändern)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.CheckBox_Termine_Neu)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.Button_Rechte_Kalender_löschen)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Controls.Add(Me.Button_Rechte_Kalender_setzen)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Kalender_Aufgaben.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_Kalender_Aufgaben.Name = "GroupBox_Rechte_Kalender_Aufgaben"
        Me.GroupBox_Rechte_Kalender_Aufgaben.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_Kalender_Aufgaben.TabIndex = 1
        Me.GroupBox_Rechte_Kalender_Aufgaben.TabStop = False
        'CheckBox_Aufgabe_Benutzer_Zuweisen
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.AutoSize = True
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.Checked = True
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.Location = New System.Drawing.Point(6, 323)
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.Name = "CheckBox_Aufgabe_Benutzer_Zuweisen"
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.Size = New System.Drawing.Size(215, 17)
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.TabIndex = 35
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.Tag = "74"
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.Text = "Aufgaben an andere Benutzer zuweisen"
        Me.CheckBox_Aufgabe_Benutzer_Zuweisen.UseVisualStyleBackColor = True
        'CheckBox_Termine_Benutzer_Zuweisung
        Me.CheckBox_Termine_Benutzer_Zuweisung.AutoSize = True
        Me.CheckBox_Termine_Benutzer_Zuweisung.Checked = True
        Me.CheckBox_Termine_Benutzer_Zuweisung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_Benutzer_Zuweisung.Location = New System.Drawing.Point(6, 157)
        Me.CheckBox_Termine_Benutzer_Zuweisung.Name = "CheckBox_Termine_Benutzer_Zuweisung"
        Me.CheckBox_Termine_Benutzer_Zuweisung.Size = New System.Drawing.Size(207, 17)
        Me.CheckBox_Termine_Benutzer_Zuweisung.TabIndex = 34
        Me.CheckBox_Termine_Benutzer_Zuweisung.Tag = "73"
        Me.CheckBox_Termine_Benutzer_Zuweisung.Text = "Termine an andere Benutzer zuweisen"
        Me.CheckBox_Termine_Benutzer_Zuweisung.UseVisualStyleBackColor = True
        'CheckBox_Termine_Benutzer
        Me.CheckBox_Termine_Benutzer.AutoSize = True
        Me.CheckBox_Termine_Benutzer.Checked = True
        Me.CheckBox_Termine_Benutzer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_Benutzer.Location = New System.Drawing.Point(6, 134)
        Me.CheckBox_Termine_Benutzer.Name = "CheckBox_Termine_Benutzer"
        Me.CheckBox_Termine_Benutzer.Size = New System.Drawing.Size(194, 17)
        Me.CheckBox_Termine_Benutzer.TabIndex = 33
        Me.CheckBox_Termine_Benutzer.Tag = "72"
        Me.CheckBox_Termine_Benutzer.Text = "Termine anderer Benutzer anzeigen"
        Me.CheckBox_Termine_Benutzer.UseVisualStyleBackColor = True
        'CheckBox_Aufgabe_Zuweisung
        Me.CheckBox_Aufgabe_Zuweisung.AutoSize = True
        Me.CheckBox_Aufgabe_Zuweisung.Checked = True
        Me.CheckBox_Aufgabe_Zuweisung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Aufgabe_Zuweisung.Location = New System.Drawing.Point(6, 300)
        Me.CheckBox_Aufgabe_Zuweisung.Name = "CheckBox_Aufgabe_Zuweisung"
        Me.CheckBox_Aufgabe_Zuweisung.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox_Aufgabe_Zuweisung.TabIndex = 32
        Me.CheckBox_Aufgabe_Zuweisung.Tag = "35"
        Me.CheckBox_Aufgabe_Zuweisung.Text = "Zuweisung ändern"
        Me.CheckBox_Aufgabe_Zuweisung.UseVisualStyleBackColor = True
        'CheckBox_Aufgabe_Details
        Me.CheckBox_Aufgabe_Details.AutoSize = True
        Me.CheckBox_Aufgabe_Details.Checked = True
        Me.CheckBox_Aufgabe_Details.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Aufgabe_Details.Location = New System.Drawing.Point(6, 277)
        Me.CheckBox_Aufgabe_Details.Name = "CheckBox_Aufgabe_Details"
        Me.CheckBox_Aufgabe_Details.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox_Aufgabe_Details.TabIndex = 31
        Me.CheckBox_Aufgabe_Details.Tag = "34"
        Me.CheckBox_Aufgabe_Details.Text = "Aufgabendetails ansehen"
        Me.CheckBox_Aufgabe_Details.UseVisualStyleBackColor = True
        'CheckBox_Aufgabe_löschen
        Me.CheckBox_Aufgabe_löschen.AutoSize = True
        Me.CheckBox_Aufgabe_löschen.Checked = True
        Me.CheckBox_Aufgabe_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Aufgabe_löschen.Location = New System.Drawing.Point(6, 254)
        Me.CheckBox_Aufgabe_löschen.Name = "CheckBox_Aufgabe_löschen"
        Me.CheckBox_Aufgabe_löschen.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox_Aufgabe_löschen.TabIndex = 30
        Me.CheckBox_Aufgabe_löschen.Tag = "33"
        Me.CheckBox_Aufgabe_löschen.Text = "Aufgabe löschen"
        Me.CheckBox_Aufgabe_löschen.UseVisualStyleBackColor = True
        'CheckBox_Aufgabe_ändern
        Me.CheckBox_Aufgabe_ändern.AutoSize = True
        Me.CheckBox_Aufgabe_ändern.Checked = True
        Me.CheckBox_Aufgabe_ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Aufgabe_ändern.Location = New System.Drawing.Point(6, 231)
        Me.CheckBox_Aufgabe_ändern.Name = "CheckBox_Aufgabe_ändern"
        Me.CheckBox_Aufgabe_ändern.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox_Aufgabe_ändern.TabIndex = 29
        Me.CheckBox_Aufgabe_ändern.Tag = "32"
        Me.CheckBox_Aufgabe_ändern.Text = "Aufgabe ändern"
        Me.CheckBox_Aufgabe_ändern.UseVisualStyleBackColor = True
        'CheckBox_Aufgabe_neu
        Me.CheckBox_Aufgabe_neu.AutoSize = True
        Me.CheckBox_Aufgabe_neu.Checked = True
        Me.CheckBox_Aufgabe_neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Aufgabe_neu.Location = New System.Drawing.Point(6, 208)
        Me.CheckBox_Aufgabe_neu.Name = "CheckBox_Aufgabe_neu"
        Me.CheckBox_Aufgabe_neu.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox_Aufgabe_neu.TabIndex = 28
        Me.CheckBox_Aufgabe_neu.Tag = "31"
        Me.CheckBox_Aufgabe_neu.Text = "Neue Aufgabe"
        Me.CheckBox_Aufgabe_neu.UseVisualStyleBackColor = True
        'CheckBox_Termine_Zuweisung
        Me.CheckBox_Termine_Zuweisung.AutoSize = True
        Me.CheckBox_Termine_Zuweisung.Checked = True
        Me.CheckBox_Termine_Zuweisung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_Zuweisung.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Termine_Zuweisung.Name = "CheckBox_Termine_Zuweisung"
        Me.CheckBox_Termine_Zuweisung.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox_Termine_Zuweisung.TabIndex = 27
        Me.CheckBox_Termine_Zuweisung.Tag = "30"
        Me.CheckBox_Termine_Zuweisung.Text = "Zuweisungen ändern"
        Me.CheckBox_Termine_Zuweisung.UseVisualStyleBackColor = True
        'CheckBox_Termine_Details
        Me.CheckBox_Termine_Details.AutoSize = True
        Me.CheckBox_Termine_Details.Checked = True
        Me.CheckBox_Termine_Details.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_Details.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Termine_Details.Name = "CheckBox_Termine_Details"
        Me.CheckBox_Termine_Details.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_Termine_Details.TabIndex = 26
        Me.CheckBox_Termine_Details.Tag = "29"
        Me.CheckBox_Termine_Details.Text = "Termindetails ansehen"
        Me.CheckBox_Termine_Details.UseVisualStyleBackColor = True
        'CheckBox_Termine_löschen
        Me.CheckBox_Termine_löschen.AutoSize = True
        Me.CheckBox_Termine_löschen.Checked = True
        Me.CheckBox_Termine_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Termine_löschen.Name = "CheckBox_Termine_löschen"
        Me.CheckBox_Termine_löschen.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox_Termine_löschen.TabIndex = 25
        Me.CheckBox_Termine_löschen.Tag = "28"
        Me.CheckBox_Termine_löschen.Text = "Termin löschen"
        Me.CheckBox_Termine_löschen.UseVisualStyleBackColor = True
        'CheckBox_Termine_ändern
        Me.CheckBox_Termine_ändern.AutoSize = True
        Me.CheckBox_Termine_ändern.Checked = True
        Me.CheckBox_Termine_ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Termine_ändern.Name = "CheckBox_Termine_ändern"
        Me.CheckBox_Termine_ändern.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox_Termine_ändern.TabIndex = 24
        Me.CheckBox_Termine_ändern.Tag = "27"
        Me.CheckBox_Termine_ändern.Text = "Termin ändern"
        Me.CheckBox_Termine_ändern.UseVisualStyleBackColor = True
        'CheckBox_Termine_Neu
        Me.CheckBox_Termine_Neu.AutoSize = True
        Me.CheckBox_Termine_Neu.Checked = True
        Me.CheckBox_Termine_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Termine_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Termine_Neu.Name = "CheckBox_Termine_Neu"
        Me.CheckBox_Termine_Neu.Size = New System.Drawing.Size(332, 17)
        Me.CheckBox_Termine_Neu.TabIndex = 23
        Me.CheckBox_Termine_Neu.Tag = "26"
        Me.CheckBox_Termine_Neu.Text = "Neuer Termin, Termin kopieren und neue Reitstunde/ Ausbidung"
        Me.CheckBox_Termine_Neu.UseVisualStyleBackColor = True
        'Button_Rechte_Kalender_löschen
        Me.Button_Rechte_Kalender_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Kalender_löschen.Name = "Button_Rechte_Kalender_löschen"
        Me.Button_Rechte_Kalender_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Kalender_löschen.TabIndex = 22
        Me.Button_Rechte_Kalender_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Kalender_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_Kalender_setzen
        Me.Button_Rechte_Kalender_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Kalender_setzen.Name = "Button_Rechte_Kalender_setzen"
        Me.Button_Rechte_Kalender_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Kalender_setzen.TabIndex = 21
        Me.Button_Rechte_Kalender_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Kalender_setzen.UseVisualStyleBackColor = True
        'TabPage_Rechte_DMS
        Me.TabPage_Rechte_DMS.Controls.Add(Me.GroupBox_Rechte_DMS)
        Me.TabPage_Rechte_DMS.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_DMS.Name = "TabPage_Rechte_DMS"
        Me.TabPage_Rechte_DMS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_DMS.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_DMS.TabIndex = 4
        Me.TabPage_Rechte_DMS.Text = "Dokumentenverwaltung"
        Me.TabPage_Rechte_DMS.UseVisualStyleBackColor = True
        'GroupBox_Rechte_DMS
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Doku_anzeigen)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Kategorie_löschen)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Kategorie_umbenennen)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Kategorie_neu)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Doku_Drucken)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Doku_löschen)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Doku_archivieren)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Löschen)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Ändern)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.CheckBox_DMS_Neu)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.Button_Rechte_DMS_löschen)
        Me.GroupBox_Rechte_DMS.Controls.Add(Me.Button_Rechte_DMS_setzen)
        Me.GroupBox_Rechte_DMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_DMS.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_DMS.Name = "GroupBox_Rechte_DMS"
        Me.GroupBox_Rechte_DMS.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_DMS.TabIndex = 2
        Me.GroupBox_Rechte_DMS.TabStop = False
        'CheckBox_DMS_Doku_anzeigen
        Me.CheckBox_DMS_Doku_anzeigen.AutoSize = True
        Me.CheckBox_DMS_Doku_anzeigen.Checked = True
        Me.CheckBox_DMS_Doku_anzeigen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Doku_anzeigen.Location = New System.Drawing.Point(6, 103)
        Me.CheckBox_DMS_Doku_anzeigen.Name = "CheckBox_DMS_Doku_anzeigen"
        Me.CheckBox_DMS_Doku_anzeigen.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_DMS_Doku_anzeigen.TabIndex = 34
        Me.CheckBox_DMS_Doku_anzeigen.Tag = "78"
        Me.CheckBox_DMS_Doku_anzeigen.Text = "Dokumente anzeigen"
        Me.CheckBox_DMS_Doku_anzeigen.UseVisualStyleBackColor = True
        'CheckBox_DMS_Kategorie_löschen
        Me.CheckBox_DMS_Kategorie_löschen.AutoSize = True
        Me.CheckBox_DMS_Kategorie_löschen.Checked = True
        Me.CheckBox_DMS_Kategorie_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Kategorie_löschen.Location = New System.Drawing.Point(6, 272)
        Me.CheckBox_DMS_Kategorie_löschen.Name = "CheckBox_DMS_Kategorie_löschen"
        Me.CheckBox_DMS_Kategorie_löschen.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_DMS_Kategorie_löschen.TabIndex = 33
        Me.CheckBox_DMS_Kategorie_löschen.Tag = "84"
        Me.CheckBox_DMS_Kategorie_löschen.Text = "Kategorie löschen"
        Me.CheckBox_DMS_Kategorie_löschen.UseVisualStyleBackColor = True
        'CheckBox_DMS_Kategorie_umbenennen
        Me.CheckBox_DMS_Kategorie_umbenennen.AutoSize = True
        Me.CheckBox_DMS_Kategorie_umbenennen.Checked = True
        Me.CheckBox_DMS_Kategorie_umbenennen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Kategorie_umbenennen.Enabled = False
        Me.CheckBox_DMS_Kategorie_umbenennen.Location = New System.Drawing.Point(6, 249)
        Me.CheckBox_DMS_Kategorie_umbenennen.Name = "CheckBox_DMS_Kategorie_umbenennen"
        Me.CheckBox_DMS_Kategorie_umbenennen.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_DMS_Kategorie_umbenennen.TabIndex = 32
        Me.CheckBox_DMS_Kategorie_umbenennen.Tag = "83"
        Me.CheckBox_DMS_Kategorie_umbenennen.Text = "Kategorie umbenennen"
        Me.CheckBox_DMS_Kategorie_umbenennen.UseVisualStyleBackColor = True
        'CheckBox_DMS_Kategorie_neu
        Me.CheckBox_DMS_Kategorie_neu.AutoSize = True
        Me.CheckBox_DMS_Kategorie_neu.Checked = True
        Me.CheckBox_DMS_Kategorie_neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Kategorie_neu.Location = New System.Drawing.Point(6, 226)
        Me.CheckBox_DMS_Kategorie_neu.Name = "CheckBox_DMS_Kategorie_neu"
        Me.CheckBox_DMS_Kategorie_neu.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox_DMS_Kategorie_neu.TabIndex = 31
        Me.CheckBox_DMS_Kategorie_neu.Tag = "82"
        Me.CheckBox_DMS_Kategorie_neu.Text = "Neue Kategorie"
        Me.CheckBox_DMS_Kategorie_neu.UseVisualStyleBackColor = True
        'CheckBox_DMS_Doku_Drucken
        Me.CheckBox_DMS_Doku_Drucken.AutoSize = True
        Me.CheckBox_DMS_Doku_Drucken.Checked = True
        Me.CheckBox_DMS_Doku_Drucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Doku_Drucken.Location = New System.Drawing.Point(6, 172)
        Me.CheckBox_DMS_Doku_Drucken.Name = "CheckBox_DMS_Doku_Drucken"
        Me.CheckBox_DMS_Doku_Drucken.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox_DMS_Doku_Drucken.TabIndex = 28
        Me.CheckBox_DMS_Doku_Drucken.Tag = "81"
        Me.CheckBox_DMS_Doku_Drucken.Text = "Dokumente drucken"
        Me.CheckBox_DMS_Doku_Drucken.UseVisualStyleBackColor = True
        'CheckBox_DMS_Doku_löschen
        Me.CheckBox_DMS_Doku_löschen.AutoSize = True
        Me.CheckBox_DMS_Doku_löschen.Checked = True
        Me.CheckBox_DMS_Doku_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Doku_löschen.Location = New System.Drawing.Point(6, 126)
        Me.CheckBox_DMS_Doku_löschen.Name = "CheckBox_DMS_Doku_löschen"
        Me.CheckBox_DMS_Doku_löschen.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox_DMS_Doku_löschen.TabIndex = 27
        Me.CheckBox_DMS_Doku_löschen.Tag = "79"
        Me.CheckBox_DMS_Doku_löschen.Text = "Dokumente löschen"
        Me.CheckBox_DMS_Doku_löschen.UseVisualStyleBackColor = True
        'CheckBox_DMS_Doku_archivieren
        Me.CheckBox_DMS_Doku_archivieren.AutoSize = True
        Me.CheckBox_DMS_Doku_archivieren.Checked = True
        Me.CheckBox_DMS_Doku_archivieren.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Doku_archivieren.Location = New System.Drawing.Point(6, 149)
        Me.CheckBox_DMS_Doku_archivieren.Name = "CheckBox_DMS_Doku_archivieren"
        Me.CheckBox_DMS_Doku_archivieren.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_DMS_Doku_archivieren.TabIndex = 26
        Me.CheckBox_DMS_Doku_archivieren.Tag = "80"
        Me.CheckBox_DMS_Doku_archivieren.Text = "Dokumente archivieren"
        Me.CheckBox_DMS_Doku_archivieren.UseVisualStyleBackColor = True
        'CheckBox_DMS_Löschen
        Me.CheckBox_DMS_Löschen.AutoSize = True
        Me.CheckBox_DMS_Löschen.Checked = True
        Me.CheckBox_DMS_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_DMS_Löschen.Name = "CheckBox_DMS_Löschen"
        Me.CheckBox_DMS_Löschen.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox_DMS_Löschen.TabIndex = 25
        Me.CheckBox_DMS_Löschen.Tag = "77"
        Me.CheckBox_DMS_Löschen.Text = "Dokumentenmappe löschen"
        Me.CheckBox_DMS_Löschen.UseVisualStyleBackColor = True
        'CheckBox_DMS_Ändern
        Me.CheckBox_DMS_Ändern.AutoSize = True
        Me.CheckBox_DMS_Ändern.Checked = True
        Me.CheckBox_DMS_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_DMS_Ändern.Name = "CheckBox_DMS_Ändern"
        Me.CheckBox_DMS_Ändern.Size = New System.Drawing.Size(155, 17)
        Me.CheckBox_DMS_Ändern.TabIndex = 24
        Me.CheckBox_DMS_Ändern.Tag = "76"
        Me.CheckBox_DMS_Ändern.Text = "Dokumentenmappe ändern"
        Me.CheckBox_DMS_Ändern.UseVisualStyleBackColor = True
        'CheckBox_DMS_Neu
        Me.CheckBox_DMS_Neu.AutoSize = True
        Me.CheckBox_DMS_Neu.Checked = True
        Me.CheckBox_DMS_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DMS_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_DMS_Neu.Name = "CheckBox_DMS_Neu"
        Me.CheckBox_DMS_Neu.Size = New System.Drawing.Size(190, 17)
        Me.CheckBox_DMS_Neu.TabIndex = 23
        Me.CheckBox_DMS_Neu.Tag = "75"
        Me.CheckBox_DMS_Neu.Text = "Neue Dokumentenmappe erstellen"
        Me.CheckBox_DMS_Neu.UseVisualStyleBackColor = True
        'Button_Rechte_DMS_löschen
        Me.Button_Rechte_DMS_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_DMS_löschen.Name = "Button_Rechte_DMS_löschen"
        Me.Button_Rechte_DMS_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_DMS_löschen.TabIndex = 22
        Me.Button_Rechte_DMS_löschen.Text = "Alle löschen"
        Me.Button_Rechte_DMS_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_DMS_setzen
        Me.Button_Rechte_DMS_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_DMS_setzen.Name = "Button_Rechte_DMS_setzen"
        Me.Button_Rechte_DMS_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_DMS_setzen.TabIndex = 21
        Me.Button_Rechte_DMS_setzen.Text = "Alle setzen"
        Me.Button_Rechte_DMS_setzen.UseVisualStyleBackColor = True
        'TabPage_Rechte_Email
        Me.TabPage_Rechte_Email.Controls.Add(Me.GroupBox_Rechte_Email)
        Me.TabPage_Rechte_Email.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Email.Name = "TabPage_Rechte_Email"
        Me.TabPage_Rechte_Email.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Email.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Email.TabIndex = 5
        Me.TabPage_Rechte_Email.Text = "Email"
        Me.TabPage_Rechte_Email.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Email
        Me.GroupBox_Rechte_Email.Controls.Add(Me.CheckBox_Email_Datei_versenden)
        Me.GroupBox_Rechte_Email.Controls.Add(Me.CheckBox_Email_Datei_öffnen)
        Me.GroupBox_Rechte_Email.Controls.Add(Me.CheckBox_Email_HTML)
        Me.GroupBox_Rechte_Email.Controls.Add(Me.CheckBox_Email_Signatur)
        Me.GroupBox_Rechte_Email.Controls.Add(Me.CheckBox_Email_Konto)
        Me.GroupBox_Rechte_Email.Controls.Add(Me.Button_Rechte_Email_löschen)
        Me.GroupBox_Rechte_Email.Controls.Add(Me.Button_Rechte_Email_setzen)
        Me.GroupBox_Rechte_Email.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Email.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_Email.Name = "GroupBox_Rechte_Email"
        Me.GroupBox_Rechte_Email.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_Email.TabIndex = 3
        Me.GroupBox_Rechte_Email.TabStop = False
        'CheckBox_Email_Datei_versenden
        Me.CheckBox_Email_Datei_versenden.AutoSize = True
        Me.CheckBox_Email_Datei_versenden.Checked = True
        Me.CheckBox_Email_Datei_versenden.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Email_Datei_versenden.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Email_Datei_versenden.Name = "CheckBox_Email_Datei_versenden"
        Me.CheckBox_Email_Datei_versenden.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox_Email_Datei_versenden.TabIndex = 27
        Me.CheckBox_Email_Datei_versenden.Tag = "40"
        Me.CheckBox_Email_Datei_versenden.Text = "Dateianhänge versenden"
        Me.CheckBox_Email_Datei_versenden.UseVisualStyleBackColor = True
        'CheckBox_Email_Datei_öffnen
        Me.CheckBox_Email_Datei_öffnen.AutoSize = True
        Me.CheckBox_Email_Datei_öffnen.Checked = True
        Me.CheckBox_Email_Datei_öffnen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Email_Datei_öffnen.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Email_Datei_öffnen.Name = "CheckBox_Email_Datei_öffnen"
        Me.CheckBox_Email_Datei_öffnen.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox_Email_Datei_öffnen.TabIndex = 26
        Me.CheckBox_Email_Datei_öffnen.Tag = "39"
        Me.CheckBox_Email_Datei_öffnen.Text = "Dateianhänge öffnen"
        Me.CheckBox_Email_Datei_öffnen.UseVisualStyleBackColor = True
        'CheckBox_Email_HTML
        Me.CheckBox_Email_HTML.AutoSize = True
        Me.CheckBox_Email_HTML.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Email_HTML.Name = "CheckBox_Email_HTML"
        Me.CheckBox_Email_HTML.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox_Email_HTML.TabIndex = 25
        Me.CheckBox_Email_HTML.Tag = "38"
        Me.CheckBox_Email_HTML.Text = "Html Mails öffnen"
        Me.CheckBox_Email_HTML.UseVisualStyleBackColor = True
        'CheckBox_Email_Signatur
        Me.CheckBox_Email_Signatur.AutoSize = True
        Me.CheckBox_Email_Signatur.Checked = True
        Me.CheckBox_Email_Signatur.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Email_Signatur.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Email_Signatur.Name = "CheckBox_Email_Signatur"
        Me.CheckBox_Email_Signatur.Size = New System.Drawing.Size(153, 17)
        Me.CheckBox_Email_Signatur.TabIndex = 24
        Me.CheckBox_Email_Signatur.Tag = "37"
        Me.CheckBox_Email_Signatur.Text = "Emailsignaturen bearbeiten"
        Me.CheckBox_Email_Signatur.UseVisualStyleBackColor = True
        'CheckBox_Email_Konto
        Me.CheckBox_Email_Konto.AutoSize = True
        Me.CheckBox_Email_Konto.Checked = True
        Me.CheckBox_Email_Konto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Email_Konto.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Email_Konto.Name = "CheckBox_Email_Konto"
        Me.CheckBox_Email_Konto.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox_Email_Konto.TabIndex = 23
        Me.CheckBox_Email_Konto.Tag = "36"
        Me.CheckBox_Email_Konto.Text = "Emailkonten bearbeiten"
        Me.CheckBox_Email_Konto.UseVisualStyleBackColor = True
        'Button_Rechte_Email_löschen
        Me.Button_Rechte_Email_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Email_löschen.Name = "Button_Rechte_Email_löschen"
        Me.Button_Rechte_Email_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Email_löschen.TabIndex = 22
        Me.Button_Rechte_Email_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Email_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_Email_setzen
        Me.Button_Rechte_Email_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Email_setzen.Name = "Button_Rechte_Email_setzen"
        Me.Button_Rechte_Email_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Email_setzen.TabIndex = 21
        Me.Button_Rechte_Email_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Email_setzen.UseVisualStyleBackColor = True
        'TabPage_Rechte_Pferde
        Me.TabPage_Rechte_Pferde.Controls.Add(Me.GroupBox3)
        Me.TabPage_Rechte_Pferde.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Pferde.Name = "TabPage_Rechte_Pferde"
        Me.TabPage_Rechte_Pferde.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Pferde.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Pferde.TabIndex = 6
        Me.TabPage_Rechte_Pferde.Text = "Pferde"
        Me.TabPage_Rechte_Pferde.UseVisualStyleBackColor = True
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.GroupBox_Rechte_Pferde)
        Me.GroupBox3.Controls.Add(Me.GroupBox_Rechte_Boxen)
        Me.GroupBox3.Controls.Add(Me.GroupBox_Rechte_Bestandsbuch)
        Me.GroupBox3.Controls.Add(Me.Button_Rechte_Pferd_Reiten_löschen)
        Me.GroupBox3.Controls.Add(Me.Button_Rechte_Pferd_Reiten_setzen)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        'GroupBox_Rechte_Pferde
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Neu)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Ändern)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Löschen)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Frei_01)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Notiz)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Drucken)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Kategorie_Neu)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Details)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Kategorie_Umbenennen)
        Me.GroupBox_Rechte_Pferde.Controls.Add(Me.CheckBox_Pferd_Kategorie_Löschen)
        Me.GroupBox_Rechte_Pferde.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox_Rechte_Pferde.Name = "GroupBox_Rechte_Pferde"
        Me.GroupBox_Rechte_Pferde.Size = New System.Drawing.Size(397, 136)
        Me.GroupBox_Rechte_Pferde.TabIndex = 47
        Me.GroupBox_Rechte_Pferde.TabStop = False
        Me.GroupBox_Rechte_Pferde.Text = "Pferde"
        'CheckBox_Pferd_Neu
        Me.CheckBox_Pferd_Neu.AutoSize = True
        Me.CheckBox_Pferd_Neu.Checked = True
        Me.CheckBox_Pferd_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Pferd_Neu.Name = "CheckBox_Pferd_Neu"
        Me.CheckBox_Pferd_Neu.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox_Pferd_Neu.TabIndex = 23
        Me.CheckBox_Pferd_Neu.Tag = "41"
        Me.CheckBox_Pferd_Neu.Text = "Neues Pferd anlegen"
        Me.CheckBox_Pferd_Neu.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Ändern
        Me.CheckBox_Pferd_Ändern.AutoSize = True
        Me.CheckBox_Pferd_Ändern.Checked = True
        Me.CheckBox_Pferd_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Pferd_Ändern.Name = "CheckBox_Pferd_Ändern"
        Me.CheckBox_Pferd_Ändern.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox_Pferd_Ändern.TabIndex = 25
        Me.CheckBox_Pferd_Ändern.Tag = "42"
        Me.CheckBox_Pferd_Ändern.Text = "Änderungen speichern"
        Me.CheckBox_Pferd_Ändern.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Löschen
        Me.CheckBox_Pferd_Löschen.AutoSize = True
        Me.CheckBox_Pferd_Löschen.Checked = True
        Me.CheckBox_Pferd_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Pferd_Löschen.Name = "CheckBox_Pferd_Löschen"
        Me.CheckBox_Pferd_Löschen.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_Pferd_Löschen.TabIndex = 26
        Me.CheckBox_Pferd_Löschen.Tag = "43"
        Me.CheckBox_Pferd_Löschen.Text = "Pferd löschen"
        Me.CheckBox_Pferd_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Frei_01
        Me.CheckBox_Pferd_Frei_01.AutoSize = True
        Me.CheckBox_Pferd_Frei_01.Checked = True
        Me.CheckBox_Pferd_Frei_01.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Frei_01.Location = New System.Drawing.Point(216, 42)
        Me.CheckBox_Pferd_Frei_01.Name = "CheckBox_Pferd_Frei_01"
        Me.CheckBox_Pferd_Frei_01.Size = New System.Drawing.Size(43, 17)
        Me.CheckBox_Pferd_Frei_01.TabIndex = 44
        Me.CheckBox_Pferd_Frei_01.Tag = "46"
        Me.CheckBox_Pferd_Frei_01.Text = "Frei"
        Me.CheckBox_Pferd_Frei_01.UseVisualStyleBackColor = True
        Me.CheckBox_Pferd_Frei_01.Visible = False
        'CheckBox_Pferd_Notiz
        Me.CheckBox_Pferd_Notiz.AutoSize = True
        Me.CheckBox_Pferd_Notiz.Checked = True
        Me.CheckBox_Pferd_Notiz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Notiz.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Pferd_Notiz.Name = "CheckBox_Pferd_Notiz"
        Me.CheckBox_Pferd_Notiz.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox_Pferd_Notiz.TabIndex = 27
        Me.CheckBox_Pferd_Notiz.Tag = "44"
        Me.CheckBox_Pferd_Notiz.Text = "Notiz erstellen"
        Me.CheckBox_Pferd_Notiz.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Drucken
        Me.CheckBox_Pferd_Drucken.AutoSize = True
        Me.CheckBox_Pferd_Drucken.Checked = True
        Me.CheckBox_Pferd_Drucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Drucken.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Pferd_Drucken.Name = "CheckBox_Pferd_Drucken"
        Me.CheckBox_Pferd_Drucken.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox_Pferd_Drucken.TabIndex = 32
        Me.CheckBox_Pferd_Drucken.Tag = "45"
        Me.CheckBox_Pferd_Drucken.Text = "Pferdedaten drucken"
        Me.CheckBox_Pferd_Drucken.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Kategorie_Neu
        Me.CheckBox_Pferd_Kategorie_Neu.AutoSize = True
        Me.CheckBox_Pferd_Kategorie_Neu.Checked = True
        Me.CheckBox_Pferd_Kategorie_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Kategorie_Neu.Location = New System.Drawing.Point(216, 65)
        Me.CheckBox_Pferd_Kategorie_Neu.Name = "CheckBox_Pferd_Kategorie_Neu"
        Me.CheckBox_Pferd_Kategorie_Neu.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox_Pferd_Kategorie_Neu.TabIndex = 28
        Me.CheckBox_Pferd_Kategorie_Neu.Tag = "48"
        Me.CheckBox_Pferd_Kategorie_Neu.Text = "Neue Kategorie"
        Me.CheckBox_Pferd_Kategorie_Neu.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Details
        Me.CheckBox_Pferd_Details.AutoSize = True
        Me.CheckBox_Pferd_Details.Checked = True
        Me.CheckBox_Pferd_Details.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Details.Location = New System.Drawing.Point(217, 19)
        Me.CheckBox_Pferd_Details.Name = "CheckBox_Pferd_Details"
        Me.CheckBox_Pferd_Details.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_Pferd_Details.TabIndex = 31
        Me.CheckBox_Pferd_Details.Tag = "47"
        Me.CheckBox_Pferd_Details.Text = "Pferdedetails ansehen"
        Me.CheckBox_Pferd_Details.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Kategorie_Umbenennen
        Me.CheckBox_Pferd_Kategorie_Umbenennen.AutoSize = True
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Checked = True
        Me.CheckBox_Pferd_Kategorie_Umbenennen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Enabled = False
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Location = New System.Drawing.Point(216, 88)
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Name = "CheckBox_Pferd_Kategorie_Umbenennen"
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_Pferd_Kategorie_Umbenennen.TabIndex = 29
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Tag = "49"
        Me.CheckBox_Pferd_Kategorie_Umbenennen.Text = "Kategorie umbenennen"
        Me.CheckBox_Pferd_Kategorie_Umbenennen.UseVisualStyleBackColor = True
        'CheckBox_Pferd_Kategorie_Löschen
        Me.CheckBox_Pferd_Kategorie_Löschen.AutoSize = True
        Me.CheckBox_Pferd_Kategorie_Löschen.Checked = True
        Me.CheckBox_Pferd_Kategorie_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Pferd_Kategorie_Löschen.Location = New System.Drawing.Point(216, 111)
        Me.CheckBox_Pferd_Kategorie_Löschen.Name = "CheckBox_Pferd_Kategorie_Löschen"
        Me.CheckBox_Pferd_Kategorie_Löschen.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_Pferd_Kategorie_Löschen.TabIndex = 30
        Me.CheckBox_Pferd_Kategorie_Löschen.Tag = "50"
        Me.CheckBox_Pferd_Kategorie_Löschen.Text = "Kategorie löschen"
        Me.CheckBox_Pferd_Kategorie_Löschen.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Boxen
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Stallplan_editieren)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Belegungsübersicht)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Neu)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Ändern)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Löschen)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Kategorie_Löschen)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Belegen)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Kategorie_Umbenennen)
        Me.GroupBox_Rechte_Boxen.Controls.Add(Me.CheckBox_Boxen_Kategorie_Neu)
        Me.GroupBox_Rechte_Boxen.Location = New System.Drawing.Point(6, 155)
        Me.GroupBox_Rechte_Boxen.Name = "GroupBox_Rechte_Boxen"
        Me.GroupBox_Rechte_Boxen.Size = New System.Drawing.Size(397, 135)
        Me.GroupBox_Rechte_Boxen.TabIndex = 46
        Me.GroupBox_Rechte_Boxen.TabStop = False
        Me.GroupBox_Rechte_Boxen.Text = "Boxen"
        'CheckBox_Stallplan_editieren
        Me.CheckBox_Stallplan_editieren.AutoSize = True
        Me.CheckBox_Stallplan_editieren.Checked = True
        Me.CheckBox_Stallplan_editieren.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Stallplan_editieren.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Stallplan_editieren.Name = "CheckBox_Stallplan_editieren"
        Me.CheckBox_Stallplan_editieren.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_Stallplan_editieren.TabIndex = 109
        Me.CheckBox_Stallplan_editieren.Text = "Stallplan editieren"
        Me.CheckBox_Stallplan_editieren.UseVisualStyleBackColor = True
        'CheckBox_Belegungsübersicht
        Me.CheckBox_Belegungsübersicht.AutoSize = True
        Me.CheckBox_Belegungsübersicht.Checked = True
        Me.CheckBox_Belegungsübersicht.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Belegungsübersicht.Location = New System.Drawing.Point(216, 19)
        Me.CheckBox_Belegungsübersicht.Name = "CheckBox_Belegungsübersicht"
        Me.CheckBox_Belegungsübersicht.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox_Belegungsübersicht.TabIndex = 40
        Me.CheckBox_Belegungsübersicht.Tag = "114"
        Me.CheckBox_Belegungsübersicht.Text = "Belegungsübersicht drucken"
        Me.CheckBox_Belegungsübersicht.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Neu
        Me.CheckBox_Boxen_Neu.AutoSize = True
        Me.CheckBox_Boxen_Neu.Checked = True
        Me.CheckBox_Boxen_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Boxen_Neu.Name = "CheckBox_Boxen_Neu"
        Me.CheckBox_Boxen_Neu.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox_Boxen_Neu.TabIndex = 33
        Me.CheckBox_Boxen_Neu.Tag = "51"
        Me.CheckBox_Boxen_Neu.Text = "Neue Box ablegen"
        Me.CheckBox_Boxen_Neu.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Ändern
        Me.CheckBox_Boxen_Ändern.AutoSize = True
        Me.CheckBox_Boxen_Ändern.Checked = True
        Me.CheckBox_Boxen_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Boxen_Ändern.Name = "CheckBox_Boxen_Ändern"
        Me.CheckBox_Boxen_Ändern.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox_Boxen_Ändern.TabIndex = 34
        Me.CheckBox_Boxen_Ändern.Tag = "52"
        Me.CheckBox_Boxen_Ändern.Text = "Änderungen speichern"
        Me.CheckBox_Boxen_Ändern.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Löschen
        Me.CheckBox_Boxen_Löschen.AutoSize = True
        Me.CheckBox_Boxen_Löschen.Checked = True
        Me.CheckBox_Boxen_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Boxen_Löschen.Name = "CheckBox_Boxen_Löschen"
        Me.CheckBox_Boxen_Löschen.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_Boxen_Löschen.TabIndex = 35
        Me.CheckBox_Boxen_Löschen.Tag = "53"
        Me.CheckBox_Boxen_Löschen.Text = "Box löschen"
        Me.CheckBox_Boxen_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Kategorie_Löschen
        Me.CheckBox_Boxen_Kategorie_Löschen.AutoSize = True
        Me.CheckBox_Boxen_Kategorie_Löschen.Checked = True
        Me.CheckBox_Boxen_Kategorie_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Kategorie_Löschen.Location = New System.Drawing.Point(216, 88)
        Me.CheckBox_Boxen_Kategorie_Löschen.Name = "CheckBox_Boxen_Kategorie_Löschen"
        Me.CheckBox_Boxen_Kategorie_Löschen.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_Boxen_Kategorie_Löschen.TabIndex = 39
        Me.CheckBox_Boxen_Kategorie_Löschen.Tag = "57"
        Me.CheckBox_Boxen_Kategorie_Löschen.Text = "Kategorie löschen"
        Me.CheckBox_Boxen_Kategorie_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Belegen
        Me.CheckBox_Boxen_Belegen.AutoSize = True
        Me.CheckBox_Boxen_Belegen.Checked = True
        Me.CheckBox_Boxen_Belegen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Belegen.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Boxen_Belegen.Name = "CheckBox_Boxen_Belegen"
        Me.CheckBox_Boxen_Belegen.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox_Boxen_Belegen.TabIndex = 36
        Me.CheckBox_Boxen_Belegen.Tag = "54"
        Me.CheckBox_Boxen_Belegen.Text = "Boxen belegen"
        Me.CheckBox_Boxen_Belegen.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Kategorie_Umbenennen
        Me.CheckBox_Boxen_Kategorie_Umbenennen.AutoSize = True
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Checked = True
        Me.CheckBox_Boxen_Kategorie_Umbenennen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Enabled = False
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Location = New System.Drawing.Point(216, 65)
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Name = "CheckBox_Boxen_Kategorie_Umbenennen"
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_Boxen_Kategorie_Umbenennen.TabIndex = 38
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Tag = "56"
        Me.CheckBox_Boxen_Kategorie_Umbenennen.Text = "Kategorie umbenennen"
        Me.CheckBox_Boxen_Kategorie_Umbenennen.UseVisualStyleBackColor = True
        'CheckBox_Boxen_Kategorie_Neu
        Me.CheckBox_Boxen_Kategorie_Neu.AutoSize = True
        Me.CheckBox_Boxen_Kategorie_Neu.Checked = True
        Me.CheckBox_Boxen_Kategorie_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Boxen_Kategorie_Neu.Location = New System.Drawing.Point(216, 42)
        Me.CheckBox_Boxen_Kategorie_Neu.Name = "CheckBox_Boxen_Kategorie_Neu"
        Me.CheckBox_Boxen_Kategorie_Neu.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox_Boxen_Kategorie_Neu.TabIndex = 37
        Me.CheckBox_Boxen_Kategorie_Neu.Tag = "55"
        Me.CheckBox_Boxen_Kategorie_Neu.Text = "Neue Kategorie"
        Me.CheckBox_Boxen_Kategorie_Neu.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Bestandsbuch
        Me.GroupBox_Rechte_Bestandsbuch.Controls.Add(Me.CheckBox_Medikation_Löschen)
        Me.GroupBox_Rechte_Bestandsbuch.Controls.Add(Me.CheckBox_Medikation_Neu)
        Me.GroupBox_Rechte_Bestandsbuch.Controls.Add(Me.CheckBox_Medikation_Drucken)
        Me.GroupBox_Rechte_Bestandsbuch.Controls.Add(Me.CheckBox_Medikation_Ändern)
        Me.GroupBox_Rechte_Bestandsbuch.Location = New System.Drawing.Point(6, 296)
        Me.GroupBox_Rechte_Bestandsbuch.Name = "GroupBox_Rechte_Bestandsbuch"
        Me.GroupBox_Rechte_Bestandsbuch.Size = New System.Drawing.Size(204, 116)
        Me.GroupBox_Rechte_Bestandsbuch.TabIndex = 45
        Me.GroupBox_Rechte_Bestandsbuch.TabStop = False
        Me.GroupBox_Rechte_Bestandsbuch.Text = "Bestandsbuch"
        'CheckBox_Medikation_Löschen
        Me.CheckBox_Medikation_Löschen.AutoSize = True
        Me.CheckBox_Medikation_Löschen.Checked = True
        Me.CheckBox_Medikation_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Medikation_Löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Medikation_Löschen.Name = "CheckBox_Medikation_Löschen"
        Me.CheckBox_Medikation_Löschen.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox_Medikation_Löschen.TabIndex = 42
        Me.CheckBox_Medikation_Löschen.Tag = "60"
        Me.CheckBox_Medikation_Löschen.Text = "Medikationseinträge löschen"
        Me.CheckBox_Medikation_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Medikation_Neu
        Me.CheckBox_Medikation_Neu.AutoSize = True
        Me.CheckBox_Medikation_Neu.Checked = True
        Me.CheckBox_Medikation_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Medikation_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Medikation_Neu.Name = "CheckBox_Medikation_Neu"
        Me.CheckBox_Medikation_Neu.Size = New System.Drawing.Size(154, 17)
        Me.CheckBox_Medikation_Neu.TabIndex = 40
        Me.CheckBox_Medikation_Neu.Tag = "58"
        Me.CheckBox_Medikation_Neu.Text = "Neue Medikation eintragen"
        Me.CheckBox_Medikation_Neu.UseVisualStyleBackColor = True
        'CheckBox_Medikation_Drucken
        Me.CheckBox_Medikation_Drucken.AutoSize = True
        Me.CheckBox_Medikation_Drucken.Checked = True
        Me.CheckBox_Medikation_Drucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Medikation_Drucken.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Medikation_Drucken.Name = "CheckBox_Medikation_Drucken"
        Me.CheckBox_Medikation_Drucken.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_Medikation_Drucken.TabIndex = 43
        Me.CheckBox_Medikation_Drucken.Tag = "61"
        Me.CheckBox_Medikation_Drucken.Text = "Bestandsbuch drucken"
        Me.CheckBox_Medikation_Drucken.UseVisualStyleBackColor = True
        'CheckBox_Medikation_Ändern
        Me.CheckBox_Medikation_Ändern.AutoSize = True
        Me.CheckBox_Medikation_Ändern.Checked = True
        Me.CheckBox_Medikation_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Medikation_Ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Medikation_Ändern.Name = "CheckBox_Medikation_Ändern"
        Me.CheckBox_Medikation_Ändern.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox_Medikation_Ändern.TabIndex = 41
        Me.CheckBox_Medikation_Ändern.Tag = "59"
        Me.CheckBox_Medikation_Ändern.Text = "Medikationen änden"
        Me.CheckBox_Medikation_Ändern.UseVisualStyleBackColor = True
        'Button_Rechte_Pferd_Reiten_löschen
        Me.Button_Rechte_Pferd_Reiten_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Pferd_Reiten_löschen.Name = "Button_Rechte_Pferd_Reiten_löschen"
        Me.Button_Rechte_Pferd_Reiten_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Pferd_Reiten_löschen.TabIndex = 22
        Me.Button_Rechte_Pferd_Reiten_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Pferd_Reiten_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_Pferd_Reiten_setzen
        Me.Button_Rechte_Pferd_Reiten_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Pferd_Reiten_setzen.Name = "Button_Rechte_Pferd_Reiten_setzen"
        Me.Button_Rechte_Pferd_Reiten_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Pferd_Reiten_setzen.TabIndex = 21
        Me.Button_Rechte_Pferd_Reiten_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Pferd_Reiten_setzen.UseVisualStyleBackColor = True
        'TabPage_Rechte_Reiten
        Me.TabPage_Rechte_Reiten.Controls.Add(Me.GroupBox_Rechte_Reiten)
        Me.TabPage_Rechte_Reiten.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Reiten.Name = "TabPage_Rechte_Reiten"
        Me.TabPage_Rechte_Reiten.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Reiten.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Reiten.TabIndex = 9
        Me.TabPage_Rechte_Reiten.Text = "Reiten"
        Me.TabPage_Rechte_Reiten.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Reiten
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.CheckBox_Reiten_Vorlagen)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.CheckBox_Reiten_Preise)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.Button_Rechte_Reiten_löschen)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.CheckBox_Reitstunden_Drucken)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.Button_Rechte_Reiten_setzen)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.CheckBox_Reitkarte_Löschen)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.CheckBox_Reitkarte_Neu)
        Me.GroupBox_Rechte_Reiten.Controls.Add(Me.CheckBox_Reitkarte_Ändern)
        Me.GroupBox_Rechte_Reiten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Reiten.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_Reiten.Name = "GroupBox_Rechte_Reiten"
        Me.GroupBox_Rechte_Reiten.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_Reiten.TabIndex = 48
        Me.GroupBox_Rechte_Reiten.TabStop = False
        Me.GroupBox_Rechte_Reiten.Text = "Ausbildungskarten"
        'CheckBox_Reiten_Vorlagen
        Me.CheckBox_Reiten_Vorlagen.AutoSize = True
        Me.CheckBox_Reiten_Vorlagen.Checked = True
        Me.CheckBox_Reiten_Vorlagen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Reiten_Vorlagen.Location = New System.Drawing.Point(6, 134)
        Me.CheckBox_Reiten_Vorlagen.Name = "CheckBox_Reiten_Vorlagen"
        Me.CheckBox_Reiten_Vorlagen.Size = New System.Drawing.Size(353, 17)
        Me.CheckBox_Reiten_Vorlagen.TabIndex = 52
        Me.CheckBox_Reiten_Vorlagen.Tag = "115"
        Me.CheckBox_Reiten_Vorlagen.Text = "Vorlagen für Ausbildungskarten und Reitstunden erstellen und ändern"
        Me.CheckBox_Reiten_Vorlagen.UseVisualStyleBackColor = True
        'CheckBox_Reiten_Preise
        Me.CheckBox_Reiten_Preise.AutoSize = True
        Me.CheckBox_Reiten_Preise.Checked = True
        Me.CheckBox_Reiten_Preise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Reiten_Preise.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Reiten_Preise.Name = "CheckBox_Reiten_Preise"
        Me.CheckBox_Reiten_Preise.Size = New System.Drawing.Size(271, 17)
        Me.CheckBox_Reiten_Preise.TabIndex = 51
        Me.CheckBox_Reiten_Preise.Tag = "86"
        Me.CheckBox_Reiten_Preise.Text = "Preise von Ausbildungskarte und Reitstunde ändern"
        Me.CheckBox_Reiten_Preise.UseVisualStyleBackColor = True
        'Button_Rechte_Reiten_löschen
        Me.Button_Rechte_Reiten_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Reiten_löschen.Name = "Button_Rechte_Reiten_löschen"
        Me.Button_Rechte_Reiten_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Reiten_löschen.TabIndex = 50
        Me.Button_Rechte_Reiten_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Reiten_löschen.UseVisualStyleBackColor = True
        'CheckBox_Reitstunden_Drucken
        Me.CheckBox_Reitstunden_Drucken.AutoSize = True
        Me.CheckBox_Reitstunden_Drucken.Checked = True
        Me.CheckBox_Reitstunden_Drucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Reitstunden_Drucken.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox_Reitstunden_Drucken.Name = "CheckBox_Reitstunden_Drucken"
        Me.CheckBox_Reitstunden_Drucken.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox_Reitstunden_Drucken.TabIndex = 46
        Me.CheckBox_Reitstunden_Drucken.Tag = "65"
        Me.CheckBox_Reitstunden_Drucken.Text = "Reitstundenliste drucken"
        Me.CheckBox_Reitstunden_Drucken.UseVisualStyleBackColor = True
        'Button_Rechte_Reiten_setzen
        Me.Button_Rechte_Reiten_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Reiten_setzen.Name = "Button_Rechte_Reiten_setzen"
        Me.Button_Rechte_Reiten_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Reiten_setzen.TabIndex = 49
        Me.Button_Rechte_Reiten_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Reiten_setzen.UseVisualStyleBackColor = True
        'CheckBox_Reitkarte_Löschen
        Me.CheckBox_Reitkarte_Löschen.AutoSize = True
        Me.CheckBox_Reitkarte_Löschen.Checked = True
        Me.CheckBox_Reitkarte_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Reitkarte_Löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Reitkarte_Löschen.Name = "CheckBox_Reitkarte_Löschen"
        Me.CheckBox_Reitkarte_Löschen.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox_Reitkarte_Löschen.TabIndex = 45
        Me.CheckBox_Reitkarte_Löschen.Tag = "64"
        Me.CheckBox_Reitkarte_Löschen.Text = "Ausbildungskarte löschen"
        Me.CheckBox_Reitkarte_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Reitkarte_Neu
        Me.CheckBox_Reitkarte_Neu.AutoSize = True
        Me.CheckBox_Reitkarte_Neu.Checked = True
        Me.CheckBox_Reitkarte_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Reitkarte_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Reitkarte_Neu.Name = "CheckBox_Reitkarte_Neu"
        Me.CheckBox_Reitkarte_Neu.Size = New System.Drawing.Size(178, 17)
        Me.CheckBox_Reitkarte_Neu.TabIndex = 43
        Me.CheckBox_Reitkarte_Neu.Tag = "62"
        Me.CheckBox_Reitkarte_Neu.Text = "Neue Ausbildungskarte erstellen"
        Me.CheckBox_Reitkarte_Neu.UseVisualStyleBackColor = True
        'CheckBox_Reitkarte_Ändern
        Me.CheckBox_Reitkarte_Ändern.AutoSize = True
        Me.CheckBox_Reitkarte_Ändern.Checked = True
        Me.CheckBox_Reitkarte_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Reitkarte_Ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Reitkarte_Ändern.Name = "CheckBox_Reitkarte_Ändern"
        Me.CheckBox_Reitkarte_Ändern.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox_Reitkarte_Ändern.TabIndex = 44
        Me.CheckBox_Reitkarte_Ändern.Tag = "63"
        Me.CheckBox_Reitkarte_Ändern.Text = "Bemerkungen änden"
        Me.CheckBox_Reitkarte_Ändern.UseVisualStyleBackColor = True
        'TabPage_Rechte_Finanzen
        Me.TabPage_Rechte_Finanzen.Controls.Add(Me.GroupBox_Rechte_Finanzen)
        Me.TabPage_Rechte_Finanzen.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Finanzen.Name = "TabPage_Rechte_Finanzen"
        Me.TabPage_Rechte_Finanzen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rechte_Finanzen.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Finanzen.TabIndex = 7
        Me.TabPage_Rechte_Finanzen.Text = "Finanzen"
        Me.TabPage_Rechte_Finanzen.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Finanzen
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_ändern)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnun_drucken)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Rechte_Finanzen_Rechnung_buchen)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Finanzen_APosten_Neu)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Finanzen_APosten_Löschen)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Finanzen_Zahlung_buchen)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Finanzen_Posten_Stornieren)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Finanzen_APosten_Ändern)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.CheckBox_Finanzen_Posten_Neu)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.Button_Rechte_Finanzen_löschen)
        Me.GroupBox_Rechte_Finanzen.Controls.Add(Me.Button_Rechte_Finanzen_setzen)
        Me.GroupBox_Rechte_Finanzen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Finanzen.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Rechte_Finanzen.Name = "GroupBox_Rechte_Finanzen"
        Me.GroupBox_Rechte_Finanzen.Size = New System.Drawing.Size(504, 599)
        Me.GroupBox_Rechte_Finanzen.TabIndex = 1
        Me.GroupBox_Rechte_Finanzen.TabStop = False
        'CheckBox_Rechte_Finanzen_Rechnung_ändern
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.Location = New System.Drawing.Point(6, 203)
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.Name = "CheckBox_Rechte_Finanzen_Rechnung_ändern"
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.Size = New System.Drawing.Size(112, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.TabIndex = 38
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.Text = "Rechnung ändern"
        Me.CheckBox_Rechte_Finanzen_Rechnung_ändern.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Location = New System.Drawing.Point(6, 410)
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Name = "CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal"
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Size = New System.Drawing.Size(154, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.TabIndex = 37
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Text = "Rechnungsjournal drucken"
        Me.CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_Liste_offene
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Location = New System.Drawing.Point(6, 387)
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Name = "CheckBox_Rechte_Finanzen_Rechnung_Liste_offene"
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Size = New System.Drawing.Size(191, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.TabIndex = 36
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Text = "Liste offener Rechnungen drucken"
        Me.CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_anzeigen
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Location = New System.Drawing.Point(6, 318)
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Name = "CheckBox_Rechte_Finanzen_Rechnung_anzeigen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Size = New System.Drawing.Size(153, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.TabIndex = 35
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Text = "Rechnungsbeleg anzeigen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_anzeigen.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnun_drucken
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.Location = New System.Drawing.Point(6, 364)
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.Name = "CheckBox_Rechte_Finanzen_Rechnun_drucken"
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.Size = New System.Drawing.Size(149, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.TabIndex = 34
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.Text = "Rechnungsbeleg drucken"
        Me.CheckBox_Rechte_Finanzen_Rechnun_drucken.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_stornieren
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.Location = New System.Drawing.Point(6, 272)
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.Name = "CheckBox_Rechte_Finanzen_Rechnung_stornieren"
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.TabIndex = 33
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.Text = "Rechnung stornieren"
        Me.CheckBox_Rechte_Finanzen_Rechnung_stornieren.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_bezahlt
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Location = New System.Drawing.Point(6, 295)
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Name = "CheckBox_Rechte_Finanzen_Rechnung_bezahlt"
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.TabIndex = 32
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Text = "Rechnung als bezahlt buchen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_bezahlt.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Location = New System.Drawing.Point(6, 226)
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Name = "CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Size = New System.Drawing.Size(219, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.TabIndex = 31
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Text = "Gespeicherten Rechnungsbeleg löschen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Finanzen_Rechnung_buchen
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.AutoSize = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.Checked = True
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.Location = New System.Drawing.Point(6, 249)
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.Name = "CheckBox_Rechte_Finanzen_Rechnung_buchen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.TabIndex = 30
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.Text = "Rechnung buchen"
        Me.CheckBox_Rechte_Finanzen_Rechnung_buchen.UseVisualStyleBackColor = True
        'CheckBox_Finanzen_APosten_Neu
        Me.CheckBox_Finanzen_APosten_Neu.AutoSize = True
        Me.CheckBox_Finanzen_APosten_Neu.Checked = True
        Me.CheckBox_Finanzen_APosten_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Finanzen_APosten_Neu.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Finanzen_APosten_Neu.Name = "CheckBox_Finanzen_APosten_Neu"
        Me.CheckBox_Finanzen_APosten_Neu.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox_Finanzen_APosten_Neu.TabIndex = 28
        Me.CheckBox_Finanzen_APosten_Neu.Tag = "69"
        Me.CheckBox_Finanzen_APosten_Neu.Text = "Autom. Posten erstellen"
        Me.CheckBox_Finanzen_APosten_Neu.UseVisualStyleBackColor = True
        'CheckBox_Finanzen_APosten_Löschen
        Me.CheckBox_Finanzen_APosten_Löschen.AutoSize = True
        Me.CheckBox_Finanzen_APosten_Löschen.Checked = True
        Me.CheckBox_Finanzen_APosten_Löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Finanzen_APosten_Löschen.Location = New System.Drawing.Point(6, 157)
        Me.CheckBox_Finanzen_APosten_Löschen.Name = "CheckBox_Finanzen_APosten_Löschen"
        Me.CheckBox_Finanzen_APosten_Löschen.Size = New System.Drawing.Size(135, 17)
        Me.CheckBox_Finanzen_APosten_Löschen.TabIndex = 27
        Me.CheckBox_Finanzen_APosten_Löschen.Tag = "71"
        Me.CheckBox_Finanzen_APosten_Löschen.Text = "Autom. Posten löschen"
        Me.CheckBox_Finanzen_APosten_Löschen.UseVisualStyleBackColor = True
        'CheckBox_Finanzen_Zahlung_buchen
        Me.CheckBox_Finanzen_Zahlung_buchen.AutoSize = True
        Me.CheckBox_Finanzen_Zahlung_buchen.Checked = True
        Me.CheckBox_Finanzen_Zahlung_buchen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Finanzen_Zahlung_buchen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Finanzen_Zahlung_buchen.Name = "CheckBox_Finanzen_Zahlung_buchen"
        Me.CheckBox_Finanzen_Zahlung_buchen.Size = New System.Drawing.Size(116, 17)
        Me.CheckBox_Finanzen_Zahlung_buchen.TabIndex = 26
        Me.CheckBox_Finanzen_Zahlung_buchen.Tag = "68"
        Me.CheckBox_Finanzen_Zahlung_buchen.Text = "Zahlungen buchen"
        Me.CheckBox_Finanzen_Zahlung_buchen.UseVisualStyleBackColor = True
        'CheckBox_Finanzen_Posten_Stornieren
        Me.CheckBox_Finanzen_Posten_Stornieren.AutoSize = True
        Me.CheckBox_Finanzen_Posten_Stornieren.Checked = True
        Me.CheckBox_Finanzen_Posten_Stornieren.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Finanzen_Posten_Stornieren.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Finanzen_Posten_Stornieren.Name = "CheckBox_Finanzen_Posten_Stornieren"
        Me.CheckBox_Finanzen_Posten_Stornieren.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox_Finanzen_Posten_Stornieren.TabIndex = 25
        Me.CheckBox_Finanzen_Posten_Stornieren.Tag = "67"
        Me.CheckBox_Finanzen_Posten_Stornieren.Text = "Posten stornieren"
        Me.CheckBox_Finanzen_Posten_Stornieren.UseVisualStyleBackColor = True
        'CheckBox_Finanzen_APosten_Ändern
        Me.CheckBox_Finanzen_APosten_Ändern.AutoSize = True
        Me.CheckBox_Finanzen_APosten_Ändern.Checked = True
        Me.CheckBox_Finanzen_APosten_Ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Finanzen_APosten_Ändern.Location = New System.Drawing.Point(6, 134)
        Me.CheckBox_Finanzen_APosten_Ändern.Name = "CheckBox_Finanzen_APosten_Ändern"
        Me.CheckBox_Finanzen_APosten_Ändern.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_Finanzen_APosten_Ändern.TabIndex = 24
        Me.CheckBox_Finanzen_APosten_Ändern.Tag = "70"
        Me.CheckBox_Finanzen_APosten_Ändern.Text = "Autom. Posten ändern"
        Me.CheckBox_Finanzen_APosten_Ändern.UseVisualStyleBackColor = True
        'CheckBox_Finanzen_Posten_Neu
        Me.CheckBox_Finanzen_Posten_Neu.AutoSize = True
        Me.CheckBox_Finanzen_Posten_Neu.Checked = True
        Me.CheckBox_Finanzen_Posten_Neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Finanzen_Posten_Neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Finanzen_Posten_Neu.Name = "CheckBox_Finanzen_Posten_Neu"
        Me.CheckBox_Finanzen_Posten_Neu.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox_Finanzen_Posten_Neu.TabIndex = 23
        Me.CheckBox_Finanzen_Posten_Neu.Tag = "66"
        Me.CheckBox_Finanzen_Posten_Neu.Text = "Neue Posten erstellen"
        Me.CheckBox_Finanzen_Posten_Neu.UseVisualStyleBackColor = True
        'Button_Rechte_Finanzen_löschen
        Me.Button_Rechte_Finanzen_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Finanzen_löschen.Name = "Button_Rechte_Finanzen_löschen"
        Me.Button_Rechte_Finanzen_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Finanzen_löschen.TabIndex = 22
        Me.Button_Rechte_Finanzen_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Finanzen_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_Finanzen_setzen
        Me.Button_Rechte_Finanzen_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Finanzen_setzen.Name = "Button_Rechte_Finanzen_setzen"
        Me.Button_Rechte_Finanzen_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Finanzen_setzen.TabIndex = 21
        Me.Button_Rechte_Finanzen_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Finanzen_setzen.UseVisualStyleBackColor = True
        'TabPage_Rechte_Artikel
        Me.TabPage_Rechte_Artikel.Controls.Add(Me.GroupBox_Rechte_Artikel)
        Me.TabPage_Rechte_Artikel.Location = New System.Drawing.Point(4, 40)
        Me.TabPage_Rechte_Artikel.Name = "TabPage_Rechte_Artikel"
        Me.TabPage_Rechte_Artikel.Size = New System.Drawing.Size(510, 605)
        Me.TabPage_Rechte_Artikel.TabIndex = 10
        Me.TabPage_Rechte_Artikel.Text = "Artikelverwaltung"
        Me.TabPage_Rechte_Artikel.UseVisualStyleBackColor = True
        'GroupBox_Rechte_Artikel
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.CheckBox_Rechte_Artikel_WG_neu)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.CheckBox_Rechte_Artikel_WG_löschen)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.CheckBox_Rechte_Artikel_löschen)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.CheckBox_Rechte_Artikel_ändern)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.CheckBox_Rechte_Artikel_WG_ändern)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.CheckBox_Rechte_Artikel_neu)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.Button_Rechte_Artikel_löschen)
        Me.GroupBox_Rechte_Artikel.Controls.Add(Me.Button_Rechte_Artikel_setzen)
        Me.GroupBox_Rechte_Artikel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Rechte_Artikel.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Rechte_Artikel.Name = "GroupBox_Rechte_Artikel"
        Me.GroupBox_Rechte_Artikel.Size = New System.Drawing.Size(510, 605)
        Me.GroupBox_Rechte_Artikel.TabIndex = 2
        Me.GroupBox_Rechte_Artikel.TabStop = False
        'CheckBox_Rechte_Artikel_WG_neu
        Me.CheckBox_Rechte_Artikel_WG_neu.AutoSize = True
        Me.CheckBox_Rechte_Artikel_WG_neu.Checked = True
        Me.CheckBox_Rechte_Artikel_WG_neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Artikel_WG_neu.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox_Rechte_Artikel_WG_neu.Name = "CheckBox_Rechte_Artikel_WG_neu"
        Me.CheckBox_Rechte_Artikel_WG_neu.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_Rechte_Artikel_WG_neu.TabIndex = 28
        Me.CheckBox_Rechte_Artikel_WG_neu.Tag = "103"
        Me.CheckBox_Rechte_Artikel_WG_neu.Text = "Warengruppe anlegen"
        Me.CheckBox_Rechte_Artikel_WG_neu.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Artikel_WG_löschen
        Me.CheckBox_Rechte_Artikel_WG_löschen.AutoSize = True
        Me.CheckBox_Rechte_Artikel_WG_löschen.Checked = True
        Me.CheckBox_Rechte_Artikel_WG_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Artikel_WG_löschen.Location = New System.Drawing.Point(6, 157)
        Me.CheckBox_Rechte_Artikel_WG_löschen.Name = "CheckBox_Rechte_Artikel_WG_löschen"
        Me.CheckBox_Rechte_Artikel_WG_löschen.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_Rechte_Artikel_WG_löschen.TabIndex = 27
        Me.CheckBox_Rechte_Artikel_WG_löschen.Tag = "105"
        Me.CheckBox_Rechte_Artikel_WG_löschen.Text = "Warengruppe löschen"
        Me.CheckBox_Rechte_Artikel_WG_löschen.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Artikel_löschen
        Me.CheckBox_Rechte_Artikel_löschen.AutoSize = True
        Me.CheckBox_Rechte_Artikel_löschen.Checked = True
        Me.CheckBox_Rechte_Artikel_löschen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Artikel_löschen.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Rechte_Artikel_löschen.Name = "CheckBox_Rechte_Artikel_löschen"
        Me.CheckBox_Rechte_Artikel_löschen.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox_Rechte_Artikel_löschen.TabIndex = 26
        Me.CheckBox_Rechte_Artikel_löschen.Tag = "102"
        Me.CheckBox_Rechte_Artikel_löschen.Text = "Artikel löschen"
        Me.CheckBox_Rechte_Artikel_löschen.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Artikel_ändern
        Me.CheckBox_Rechte_Artikel_ändern.AutoSize = True
        Me.CheckBox_Rechte_Artikel_ändern.Checked = True
        Me.CheckBox_Rechte_Artikel_ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Artikel_ändern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Rechte_Artikel_ändern.Name = "CheckBox_Rechte_Artikel_ändern"
        Me.CheckBox_Rechte_Artikel_ändern.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_Rechte_Artikel_ändern.TabIndex = 25
        Me.CheckBox_Rechte_Artikel_ändern.Tag = "101"
        Me.CheckBox_Rechte_Artikel_ändern.Text = "Artikel ändern"
        Me.CheckBox_Rechte_Artikel_ändern.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Artikel_WG_ändern
        Me.CheckBox_Rechte_Artikel_WG_ändern.AutoSize = True
        Me.CheckBox_Rechte_Artikel_WG_ändern.Checked = True
        Me.CheckBox_Rechte_Artikel_WG_ändern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Artikel_WG_ändern.Enabled = False
        Me.CheckBox_Rechte_Artikel_WG_ändern.Location = New System.Drawing.Point(6, 134)
        Me.CheckBox_Rechte_Artikel_WG_ändern.Name = "CheckBox_Rechte_Artikel_WG_ändern"
        Me.CheckBox_Rechte_Artikel_WG_ändern.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_Rechte_Artikel_WG_ändern.TabIndex = 24
        Me.CheckBox_Rechte_Artikel_WG_ändern.Tag = "104"
        Me.CheckBox_Rechte_Artikel_WG_ändern.Text = "Warengruppe ändern"
        Me.CheckBox_Rechte_Artikel_WG_ändern.UseVisualStyleBackColor = True
        'CheckBox_Rechte_Artikel_neu
        Me.CheckBox_Rechte_Artikel_neu.AutoSize = True
        Me.CheckBox_Rechte_Artikel_neu.Checked = True
        Me.CheckBox_Rechte_Artikel_neu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Rechte_Artikel_neu.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Rechte_Artikel_neu.Name = "CheckBox_Rechte_Artikel_neu"
        Me.CheckBox_Rechte_Artikel_neu.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox_Rechte_Artikel_neu.TabIndex = 23
        Me.CheckBox_Rechte_Artikel_neu.Tag = "100"
        Me.CheckBox_Rechte_Artikel_neu.Text = "Neuer Artikel anlegen"
        Me.CheckBox_Rechte_Artikel_neu.UseVisualStyleBackColor = True
        'Button_Rechte_Artikel_löschen
        Me.Button_Rechte_Artikel_löschen.Location = New System.Drawing.Point(413, 42)
        Me.Button_Rechte_Artikel_löschen.Name = "Button_Rechte_Artikel_löschen"
        Me.Button_Rechte_Artikel_löschen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Artikel_löschen.TabIndex = 22
        Me.Button_Rechte_Artikel_löschen.Text = "Alle löschen"
        Me.Button_Rechte_Artikel_löschen.UseVisualStyleBackColor = True
        'Button_Rechte_Artikel_setzen
        Me.Button_Rechte_Artikel_setzen.Location = New System.Drawing.Point(413, 13)
        Me.Button_Rechte_Artikel_setzen.Name = "Button_Rechte_Artikel_setzen"
        Me.Button_Rechte_Artikel_setzen.Size = New System.Drawing.Size(75, 23)
        Me.Button_Rechte_Artikel_setzen.TabIndex = 21
        Me.Button_Rechte_Artikel_setzen.Text = "Alle setzen"
        Me.Button_Rechte_Artikel_setzen.UseVisualStyleBackColor = True
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(6, 256)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Tag = "35"
        Me.CheckBox1.Text = "Zuweisung ändern"
        Me.CheckBox1.UseVisualStyleBackColor = True
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(6, 233)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox2.TabIndex = 31
        Me.CheckBox2.Tag = "34"
        Me.CheckBox2.Text = "Aufgabendetails ansehen"
        Me.CheckBox2.UseVisualStyleBackColor = True
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(6, 210)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox3.TabIndex = 30
        Me.CheckBox3.Tag = "33"
        Me.CheckBox3.Text = "Aufgabe löschen"
        Me.CheckBox3.UseVisualStyleBackColor = True
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(6, 187)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox4.TabIndex = 29
        Me.CheckBox4.Tag = "32"
        Me.CheckBox4.Text = "Aufgabe ändern"
        Me.CheckBox4.UseVisualStyleBackColor = True
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(6, 164)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox5.TabIndex = 28
        Me.CheckBox5.Tag = "31"
        Me.CheckBox5.Text = "Neue Aufgabe"
        Me.CheckBox5.UseVisualStyleBackColor = True
        'CheckBox6
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(6, 111)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox6.TabIndex = 27
        Me.CheckBox6.Tag = "30"
        Me.CheckBox6.Text = "Zuweisungen ändern"
        Me.CheckBox6.UseVisualStyleBackColor = True
        'CheckBox7
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Location = New System.Drawing.Point(6, 88)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox7.TabIndex = 26
        Me.CheckBox7.Tag = "29"
        Me.CheckBox7.Text = "Termindetails ansehen"
        Me.CheckBox7.UseVisualStyleBackColor = True
        'CheckBox8
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox8.TabIndex = 25
        Me.CheckBox8.Tag = "28"
        Me.CheckBox8.Text = "Termin löschen"
        Me.CheckBox8.UseVisualStyleBackColor = True
        'CheckBox9
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox9.TabIndex = 24
        Me.CheckBox9.Tag = "27"
        Me.CheckBox9.Text = "Termin ändern"
        Me.CheckBox9.UseVisualStyleBackColor = True
        'CheckBox10
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(193, 17)
        Me.CheckBox10.TabIndex = 23
        Me.CheckBox10.Tag = "26"
        Me.CheckBox10.Text = "Neuer Termin oder Termin kopieren"
        Me.CheckBox10.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.Location = New System.Drawing.Point(413, 42)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Alle löschen"
        Me.Button2.UseVisualStyleBackColor = True
        'Button3
        Me.Button3.Location = New System.Drawing.Point(413, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "Alle setzen"
        Me.Button3.UseVisualStyleBackColor = True
        'CheckBox11
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(190, 17)
        Me.CheckBox11.TabIndex = 23
        Me.CheckBox11.Tag = "36"
        Me.CheckBox11.Text = "Neue Dokumentenmappe erstellen"
        Me.CheckBox11.UseVisualStyleBackColor = True
        'Button4
        Me.Button4.Location = New System.Drawing.Point(413, 42)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Alle löschen"
        Me.Button4.UseVisualStyleBackColor = True
        'Button5
        Me.Button5.Location = New System.Drawing.Point(413, 13)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 21
        Me.Button5.Text = "Alle setzen"
        Me.Button5.UseVisualStyleBackColor = True
        'EquusUser
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(940, 705)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EquusUser"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benutzerverwaltung"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGrid_User, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip_User.ResumeLayout(False)
        Me.ToolStrip_User.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Benutzer.ResumeLayout(False)
        Me.TabPage_Rechte.ResumeLayout(False)
        Me.TabControl_Rechte.ResumeLayout(False)
        Me.TabPage_Rechte_Allgemeines.ResumeLayout(False)
        Me.GroupBox_Rechte_Allgemein.ResumeLayout(False)
        Me.GroupBox_Rechte_Allgemein.PerformLayout()
        Me.TabPage_Rechte_Navigation.ResumeLayout(False)
        Me.GroupBox_Navigation_Rechte.ResumeLayout(False)
        Me.GroupBox_Navigation_Rechte.PerformLayout()
        Me.TabPage_Rechte_Kontakte.ResumeLayout(False)
        Me.GroupBox_Rechte_Kontakt.ResumeLayout(False)
        Me.GroupBox_Rechte_Kontakt.PerformLayout()
        Me.TabPage_Rechte_Kalender_Aufgaben.ResumeLayout(False)
        Me.GroupBox_Rechte_Kalender_Aufgaben.ResumeLayout(False)
        Me.GroupBox_Rechte_Kalender_Aufgaben.PerformLayout()
        Me.TabPage_Rechte_DMS.ResumeLayout(False)
        Me.GroupBox_Rechte_DMS.ResumeLayout(False)
        Me.GroupBox_Rechte_DMS.PerformLayout()
        Me.TabPage_Rechte_Email.ResumeLayout(False)
        Me.GroupBox_Rechte_Email.ResumeLayout(False)
        Me.GroupBox_Rechte_Email.PerformLayout()
        Me.TabPage_Rechte_Pferde.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox_Rechte_Pferde.ResumeLayout(False)
        Me.GroupBox_Rechte_Pferde.PerformLayout()
        Me.GroupBox_Rechte_Boxen.ResumeLayout(False)
        Me.GroupBox_Rechte_Boxen.PerformLayout()
        Me.GroupBox_Rechte_Bestandsbuch.ResumeLayout(False)
        Me.GroupBox_Rechte_Bestandsbuch.PerformLayout()
        Me.TabPage_Rechte_Reiten.ResumeLayout(False)
        Me.GroupBox_Rechte_Reiten.ResumeLayout(False)
        Me.GroupBox_Rechte_Reiten.PerformLayout()
        Me.TabPage_Rechte_Finanzen.ResumeLayout(False)
        Me.GroupBox_Rechte_Finanzen.ResumeLayout(False)
        Me.GroupBox_Rechte_Finanzen.PerformLayout()
        Me.TabPage_Rechte_Artikel.ResumeLayout(False)
        Me.GroupBox_Rechte_Artikel.ResumeLayout(False)
        Me.GroupBox_Rechte_Artikel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
