Partial Class Kontakt
    Inherits Kontakt_Basis

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kontakt))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.TreeViewKontakte = New System.Windows.Forms.TreeView
        Me.ContextMenuKontakt_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList_Kontaktliste = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TextBox_UstID = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox_Kontakt_Pferde = New System.Windows.Forms.GroupBox
        Me.DataGridView_Pferd = New System.Windows.Forms.DataGridView
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.CheckBoxKontakt_MailingFlag = New System.Windows.Forms.CheckBox
        Me.Panel_Plugin = New System.Windows.Forms.Panel
        Me.CheckBox_B2B = New System.Windows.Forms.CheckBox
        Me.TextBox_Anteil = New System.Windows.Forms.TextBox
        Me.CheckBoxBG = New System.Windows.Forms.CheckBox
        Me.TextBox_Rabatt = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBox_Reitschüler = New System.Windows.Forms.CheckBox
        Me.CheckBox_Einsteller = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox_Sprachcode = New System.Windows.Forms.ComboBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ComboBox_Zahlart = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ComboBox_Abrechnung = New System.Windows.Forms.ComboBox
        Me.GroupBox_Sonder = New System.Windows.Forms.GroupBox
        Me.CheckBox_Ermäßigter_Preis = New System.Windows.Forms.CheckBox
        Me.CheckBox_Mitglied_RV = New System.Windows.Forms.CheckBox
        Me.CheckBox_Lieferant = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ButKontaktEmail3 = New System.Windows.Forms.Button
        Me.TextEmail3 = New System.Windows.Forms.TextBox
        Me.ButKontaktEmail2 = New System.Windows.Forms.Button
        Me.TextEmail2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button_Telefon2 = New System.Windows.Forms.Button
        Me.TextTelefon2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Butt_Kontakt_Handy = New System.Windows.Forms.Button
        Me.Butt_Kontakt_Telefon = New System.Windows.Forms.Button
        Me.TextBriefanrede = New System.Windows.Forms.TextBox
        Me.LabBriefanrede = New System.Windows.Forms.Label
        Me.LabKategorie = New System.Windows.Forms.Label
        Me.ComboBox_Kontakt_Kategorie = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RichTextKontaktBemerkung = New System.Windows.Forms.RichTextBox
        Me.CheckBoxPersonen = New System.Windows.Forms.CheckBox
        Me.TextGeburtstag = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.LabKontaktID = New System.Windows.Forms.Label
        Me.LabNameORG1 = New System.Windows.Forms.Label
        Me.ButKontaktEmail = New System.Windows.Forms.Button
        Me.LabNameORG2 = New System.Windows.Forms.Label
        Me.LabNachname = New System.Windows.Forms.Label
        Me.ButKontaktHomepage = New System.Windows.Forms.Button
        Me.LabVorname = New System.Windows.Forms.Label
        Me.LabStrasse = New System.Windows.Forms.Label
        Me.TextFirma1 = New System.Windows.Forms.TextBox
        Me.TextFirma2 = New System.Windows.Forms.TextBox
        Me.TextHomepage = New System.Windows.Forms.TextBox
        Me.TextNachname = New System.Windows.Forms.TextBox
        Me.TextEmail = New System.Windows.Forms.TextBox
        Me.TextVorname = New System.Windows.Forms.TextBox
        Me.TextStrasse = New System.Windows.Forms.TextBox
        Me.TextHandy = New System.Windows.Forms.TextBox
        Me.LabPLZ = New System.Windows.Forms.Label
        Me.TextTelefon = New System.Windows.Forms.TextBox
        Me.LabOrt = New System.Windows.Forms.Label
        Me.LabHomepage = New System.Windows.Forms.Label
        Me.TextPLZ = New System.Windows.Forms.TextBox
        Me.LabEmail = New System.Windows.Forms.Label
        Me.TextOrt = New System.Windows.Forms.TextBox
        Me.LabHandy = New System.Windows.Forms.Label
        Me.TextKontaktnummer = New System.Windows.Forms.TextBox
        Me.LabTelefon = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button_Anteile_berechnen = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ButtHinzufügenKontakt = New System.Windows.Forms.Button
        Me.DataPersonen = New System.Windows.Forms.DataGridView
        Me.ButKontaktAbbrechen = New System.Windows.Forms.Button
        Me.ButKontaktÜbersicht = New System.Windows.Forms.Button
        Me.ButKontaktDetails = New System.Windows.Forms.Button
        Me.ToolStrip_Kontakte = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Ändern = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Memo_neu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_NeuerPosten = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_AllePostenBerechnen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Widervorlage = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton_Drucken = New System.Windows.Forms.ToolStripDropDownButton
        Me.TelefonlisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KontaktkarteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.OffenePostenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ErledigtePostenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton_Erweitert = New System.Windows.Forms.ToolStripDropDownButton
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage_Termine = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.DataGridKontaktTermine = New System.Windows.Forms.DataGridView
        Me.TabPage_Dokumente = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.DataGridViewKontakte_DMS = New System.Windows.Forms.DataGridView
        Me.TabPage_Posten = New System.Windows.Forms.TabPage
        Me.CheckBox_nur_offene_Posten = New System.Windows.Forms.CheckBox
        Me.Label_Saldo = New System.Windows.Forms.Label
        Me.Label_Gesamt = New System.Windows.Forms.Label
        Me.Comboox_Auswahl = New System.Windows.Forms.ComboBox
        Me.Button_Posten_Umbuchen = New System.Windows.Forms.Button
        Me.GroupBox_Posten = New System.Windows.Forms.GroupBox
        Me.DataGridView_Postenliste = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip_Posten = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PostenBezahlenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PostenStornierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage_Kundenkonto = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.TabPage_Reitstunden = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.DataGridView_Reitstunden = New System.Windows.Forms.DataGridView
        Me.TabPage_Leihpferde = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.DataGridView_Leihpferde = New System.Windows.Forms.DataGridView
        Me.TabPage_Notizen = New System.Windows.Forms.TabPage
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip_Memo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LöschenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TextSuche = New System.Windows.Forms.TextBox
        Me.ButKontaktSuche = New System.Windows.Forms.Button
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.DataGridKontaktListe = New System.Windows.Forms.DataGridView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Button_vor = New System.Windows.Forms.Button
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker
        Me.Button_zurück = New System.Windows.Forms.Button
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboBox_Kurzwahl = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Button_Bestand_Aktualisieren = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ReportDocument_offene_Posten = New ReportPrinting.ReportDocument
        Me.ReportDocument_erledigte_Posten = New ReportPrinting.ReportDocument
        Me.ReportDocument_Kontaktkarte = New ReportPrinting.ReportDocument
        Me.ReportDocument_Telefonliste = New ReportPrinting.ReportDocument
        Me.ContextMenuStrip_Personen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InKontaktUmwandelnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportDocument_Quittung = New ReportPrinting.ReportDocument
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.ContextMenuKontakt_Kat.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox_Kontakt_Pferde.SuspendLayout()
        CType(Me.DataGridView_Pferd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox_Sonder.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataPersonen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_Kontakte.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage_Termine.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Dokumente.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Posten.SuspendLayout()
        Me.GroupBox_Posten.SuspendLayout()
        CType(Me.DataGridView_Postenliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Posten.SuspendLayout()
        Me.TabPage_Kundenkonto.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Reitstunden.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView_Reitstunden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Leihpferde.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridView_Leihpferde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Notizen.SuspendLayout()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Memo.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip_Personen.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(700, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Value = 100
        Me.ToolStripProgressBar1.Visible = False
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'ButHinzufügenKontakt
        '
        Me.ButHinzufügenKontakt.Location = New System.Drawing.Point(6, 117)
        Me.ButHinzufügenKontakt.Name = "ButHinzufügenKontakt"
        Me.ButHinzufügenKontakt.Size = New System.Drawing.Size(75, 23)
        Me.ButHinzufügenKontakt.TabIndex = 2
        Me.ButHinzufügenKontakt.Text = "Hinzufügen"
        Me.ButHinzufügenKontakt.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.Size = New System.Drawing.Size(263, 90)
        Me.DataGridView2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Hinzufügen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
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
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView4.Size = New System.Drawing.Size(190, 85)
        Me.DataGridView4.TabIndex = 1
        '
        'GroupBox21
        '
        Me.GroupBox21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox21.Controls.Add(Me.TreeViewKontakte)
        Me.GroupBox21.Location = New System.Drawing.Point(3, 56)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(211, 0)
        Me.GroupBox21.TabIndex = 52
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Kategorien"
        '
        'TreeViewKontakte
        '
        Me.TreeViewKontakte.ContextMenuStrip = Me.ContextMenuKontakt_Kat
        Me.TreeViewKontakte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewKontakte.HideSelection = False
        Me.TreeViewKontakte.HotTracking = True
        Me.TreeViewKontakte.ImageIndex = 0
        Me.TreeViewKontakte.ImageList = Me.ImageList_Kontaktliste
        Me.TreeViewKontakte.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewKontakte.Name = "TreeViewKontakte"
        Me.TreeViewKontakte.SelectedImageIndex = 0
        Me.TreeViewKontakte.Size = New System.Drawing.Size(205, 0)
        Me.TreeViewKontakte.TabIndex = 52
        '
        'ContextMenuKontakt_Kat
        '
        Me.ContextMenuKontakt_Kat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueKategorieToolStripMenuItem, Me.UmbenennenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.ContextMenuKontakt_Kat.Name = "ContextMenuKaontakt_Kat"
        Me.ContextMenuKontakt_Kat.Size = New System.Drawing.Size(147, 70)
        '
        'NeueKategorieToolStripMenuItem
        '
        Me.NeueKategorieToolStripMenuItem.Image = My.Resources.Resources.bullet_plus
        Me.NeueKategorieToolStripMenuItem.Name = "NeueKategorieToolStripMenuItem"
        Me.NeueKategorieToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NeueKategorieToolStripMenuItem.Text = "Neu"
        '
        'UmbenennenToolStripMenuItem
        '
        Me.UmbenennenToolStripMenuItem.Name = "UmbenennenToolStripMenuItem"
        Me.UmbenennenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.UmbenennenToolStripMenuItem.Text = "Umbenennen"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Image = My.Resources.Resources.bullet_cross
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LöschenToolStripMenuItem.Text = "Löschen"
        '
        'ImageList_Kontaktliste
        '
        Me.ImageList_Kontaktliste.ImageStream = CType(resources.GetObject("ImageList_Kontaktliste.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Kontaktliste.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Kontaktliste.Images.SetKeyName(0, "folder_user.png")
        Me.ImageList_Kontaktliste.Images.SetKeyName(1, "folder.png")
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(7, 12)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(570, 294)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1086, 308)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1078, 282)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Allgemeine Daten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox_UstID)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.GroupBox_Kontakt_Pferde)
        Me.GroupBox4.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox4.Controls.Add(Me.CheckBoxKontakt_MailingFlag)
        Me.GroupBox4.Controls.Add(Me.Panel_Plugin)
        Me.GroupBox4.Controls.Add(Me.CheckBox_B2B)
        Me.GroupBox4.Controls.Add(Me.TextBox_Anteil)
        Me.GroupBox4.Controls.Add(Me.CheckBoxBG)
        Me.GroupBox4.Controls.Add(Me.TextBox_Rabatt)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Reitschüler)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Einsteller)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Sprachcode)
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox_Sonder)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Lieferant)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.ButKontaktEmail3)
        Me.GroupBox4.Controls.Add(Me.TextEmail3)
        Me.GroupBox4.Controls.Add(Me.ButKontaktEmail2)
        Me.GroupBox4.Controls.Add(Me.TextEmail2)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Button_Telefon2)
        Me.GroupBox4.Controls.Add(Me.TextTelefon2)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Butt_Kontakt_Handy)
        Me.GroupBox4.Controls.Add(Me.Butt_Kontakt_Telefon)
        Me.GroupBox4.Controls.Add(Me.TextBriefanrede)
        Me.GroupBox4.Controls.Add(Me.LabBriefanrede)
        Me.GroupBox4.Controls.Add(Me.LabKategorie)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Kontakt_Kategorie)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.RichTextKontaktBemerkung)
        Me.GroupBox4.Controls.Add(Me.CheckBoxPersonen)
        Me.GroupBox4.Controls.Add(Me.TextGeburtstag)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.LabKontaktID)
        Me.GroupBox4.Controls.Add(Me.LabNameORG1)
        Me.GroupBox4.Controls.Add(Me.ButKontaktEmail)
        Me.GroupBox4.Controls.Add(Me.LabNameORG2)
        Me.GroupBox4.Controls.Add(Me.LabNachname)
        Me.GroupBox4.Controls.Add(Me.ButKontaktHomepage)
        Me.GroupBox4.Controls.Add(Me.LabVorname)
        Me.GroupBox4.Controls.Add(Me.LabStrasse)
        Me.GroupBox4.Controls.Add(Me.TextFirma1)
        Me.GroupBox4.Controls.Add(Me.TextFirma2)
        Me.GroupBox4.Controls.Add(Me.TextHomepage)
        Me.GroupBox4.Controls.Add(Me.TextNachname)
        Me.GroupBox4.Controls.Add(Me.TextEmail)
        Me.GroupBox4.Controls.Add(Me.TextVorname)
        Me.GroupBox4.Controls.Add(Me.TextStrasse)
        Me.GroupBox4.Controls.Add(Me.TextHandy)
        Me.GroupBox4.Controls.Add(Me.LabPLZ)
        Me.GroupBox4.Controls.Add(Me.TextTelefon)
        Me.GroupBox4.Controls.Add(Me.LabOrt)
        Me.GroupBox4.Controls.Add(Me.LabHomepage)
        Me.GroupBox4.Controls.Add(Me.TextPLZ)
        Me.GroupBox4.Controls.Add(Me.LabEmail)
        Me.GroupBox4.Controls.Add(Me.TextOrt)
        Me.GroupBox4.Controls.Add(Me.LabHandy)
        Me.GroupBox4.Controls.Add(Me.TextKontaktnummer)
        Me.GroupBox4.Controls.Add(Me.LabTelefon)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1072, 276)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Kontaktdaten"
        '
        'TextBox_UstID
        '
        Me.TextBox_UstID.Location = New System.Drawing.Point(364, 178)
        Me.TextBox_UstID.Name = "TextBox_UstID"
        Me.TextBox_UstID.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_UstID.TabIndex = 143
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(289, 181)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 142
        Me.Label11.Text = "USt.ID"
        '
        'GroupBox_Kontakt_Pferde
        '
        Me.GroupBox_Kontakt_Pferde.Controls.Add(Me.DataGridView_Pferd)
        Me.GroupBox_Kontakt_Pferde.Location = New System.Drawing.Point(726, 22)
        Me.GroupBox_Kontakt_Pferde.Name = "GroupBox_Kontakt_Pferde"
        Me.GroupBox_Kontakt_Pferde.Size = New System.Drawing.Size(133, 247)
        Me.GroupBox_Kontakt_Pferde.TabIndex = 141
        Me.GroupBox_Kontakt_Pferde.TabStop = False
        Me.GroupBox_Kontakt_Pferde.Text = "Meine Pferde"
        '
        'DataGridView_Pferd
        '
        Me.DataGridView_Pferd.AllowUserToAddRows = False
        Me.DataGridView_Pferd.AllowUserToDeleteRows = False
        Me.DataGridView_Pferd.AllowUserToResizeColumns = False
        Me.DataGridView_Pferd.AllowUserToResizeRows = False
        Me.DataGridView_Pferd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Pferd.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Pferd.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Pferd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Pferd.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Pferd.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pferd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Pferd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Pferd.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Pferd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Pferd.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Pferd.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Pferd.Name = "DataGridView_Pferd"
        Me.DataGridView_Pferd.ReadOnly = True
        Me.DataGridView_Pferd.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pferd.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Pferd.RowHeadersVisible = False
        Me.DataGridView_Pferd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Pferd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Pferd.Size = New System.Drawing.Size(127, 228)
        Me.DataGridView_Pferd.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(373, 3)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(76, 20)
        Me.DateTimePicker1.TabIndex = 140
        Me.DateTimePicker1.Visible = False
        '
        'CheckBoxKontakt_MailingFlag
        '
        Me.CheckBoxKontakt_MailingFlag.AutoSize = True
        Me.CheckBoxKontakt_MailingFlag.Location = New System.Drawing.Point(640, 173)
        Me.CheckBoxKontakt_MailingFlag.Name = "CheckBoxKontakt_MailingFlag"
        Me.CheckBoxKontakt_MailingFlag.Size = New System.Drawing.Size(59, 17)
        Me.CheckBoxKontakt_MailingFlag.TabIndex = 19
        Me.CheckBoxKontakt_MailingFlag.Text = "Mailing"
        Me.CheckBoxKontakt_MailingFlag.UseVisualStyleBackColor = True
        Me.CheckBoxKontakt_MailingFlag.Visible = False
        '
        'Panel_Plugin
        '
        Me.Panel_Plugin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Plugin.Location = New System.Drawing.Point(872, 19)
        Me.Panel_Plugin.Name = "Panel_Plugin"
        Me.Panel_Plugin.Size = New System.Drawing.Size(194, 250)
        Me.Panel_Plugin.TabIndex = 139
        '
        'CheckBox_B2B
        '
        Me.CheckBox_B2B.AutoSize = True
        Me.CheckBox_B2B.Location = New System.Drawing.Point(559, 172)
        Me.CheckBox_B2B.Name = "CheckBox_B2B"
        Me.CheckBox_B2B.Size = New System.Drawing.Size(46, 17)
        Me.CheckBox_B2B.TabIndex = 104
        Me.CheckBox_B2B.Text = "B2B"
        Me.CheckBox_B2B.UseVisualStyleBackColor = True
        '
        'TextBox_Anteil
        '
        Me.TextBox_Anteil.Location = New System.Drawing.Point(682, 192)
        Me.TextBox_Anteil.Name = "TextBox_Anteil"
        Me.TextBox_Anteil.Size = New System.Drawing.Size(38, 20)
        Me.TextBox_Anteil.TabIndex = 138
        '
        'CheckBoxBG
        '
        Me.CheckBoxBG.AutoSize = True
        Me.CheckBoxBG.Location = New System.Drawing.Point(559, 195)
        Me.CheckBoxBG.Name = "CheckBoxBG"
        Me.CheckBoxBG.Size = New System.Drawing.Size(126, 17)
        Me.CheckBoxBG.TabIndex = 137
        Me.CheckBoxBG.Text = "Besitzergemeinschaft"
        Me.CheckBoxBG.UseVisualStyleBackColor = True
        '
        'TextBox_Rabatt
        '
        Me.TextBox_Rabatt.Location = New System.Drawing.Point(657, 251)
        Me.TextBox_Rabatt.Name = "TextBox_Rabatt"
        Me.TextBox_Rabatt.Size = New System.Drawing.Size(57, 20)
        Me.TextBox_Rabatt.TabIndex = 136
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(571, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 135
        Me.Label9.Text = "Rabattsatz"
        '
        'CheckBox_Reitschüler
        '
        Me.CheckBox_Reitschüler.AutoSize = True
        Me.CheckBox_Reitschüler.Location = New System.Drawing.Point(640, 150)
        Me.CheckBox_Reitschüler.Name = "CheckBox_Reitschüler"
        Me.CheckBox_Reitschüler.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox_Reitschüler.TabIndex = 134
        Me.CheckBox_Reitschüler.Text = "Reitschüler"
        Me.CheckBox_Reitschüler.UseVisualStyleBackColor = True
        '
        'CheckBox_Einsteller
        '
        Me.CheckBox_Einsteller.AutoSize = True
        Me.CheckBox_Einsteller.Location = New System.Drawing.Point(559, 149)
        Me.CheckBox_Einsteller.Name = "CheckBox_Einsteller"
        Me.CheckBox_Einsteller.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox_Einsteller.TabIndex = 133
        Me.CheckBox_Einsteller.Text = "Einsteller"
        Me.CheckBox_Einsteller.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(569, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Sprachcode"
        '
        'ComboBox_Sprachcode
        '
        Me.ComboBox_Sprachcode.FormattingEnabled = True
        Me.ComboBox_Sprachcode.Items.AddRange(New Object() {"DE", "EN"})
        Me.ComboBox_Sprachcode.Location = New System.Drawing.Point(657, 223)
        Me.ComboBox_Sprachcode.Name = "ComboBox_Sprachcode"
        Me.ComboBox_Sprachcode.Size = New System.Drawing.Size(57, 21)
        Me.ComboBox_Sprachcode.TabIndex = 131
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ComboBox_Zahlart)
        Me.GroupBox10.Location = New System.Drawing.Point(559, 72)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(161, 48)
        Me.GroupBox10.TabIndex = 114
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Bevozugte Zahlart"
        '
        'ComboBox_Zahlart
        '
        Me.ComboBox_Zahlart.FormattingEnabled = True
        Me.ComboBox_Zahlart.Location = New System.Drawing.Point(7, 18)
        Me.ComboBox_Zahlart.Name = "ComboBox_Zahlart"
        Me.ComboBox_Zahlart.Size = New System.Drawing.Size(148, 21)
        Me.ComboBox_Zahlart.TabIndex = 113
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ComboBox_Abrechnung)
        Me.GroupBox5.Location = New System.Drawing.Point(559, 22)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(161, 47)
        Me.GroupBox5.TabIndex = 112
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Abrechnungsart"
        '
        'ComboBox_Abrechnung
        '
        Me.ComboBox_Abrechnung.FormattingEnabled = True
        Me.ComboBox_Abrechnung.Items.AddRange(New Object() {"Einzel (Standard)", "Monatlich", "Pauschale"})
        Me.ComboBox_Abrechnung.Location = New System.Drawing.Point(7, 17)
        Me.ComboBox_Abrechnung.Name = "ComboBox_Abrechnung"
        Me.ComboBox_Abrechnung.Size = New System.Drawing.Size(148, 21)
        Me.ComboBox_Abrechnung.TabIndex = 110
        '
        'GroupBox_Sonder
        '
        Me.GroupBox_Sonder.Controls.Add(Me.CheckBox_Ermäßigter_Preis)
        Me.GroupBox_Sonder.Controls.Add(Me.CheckBox_Mitglied_RV)
        Me.GroupBox_Sonder.Location = New System.Drawing.Point(729, 199)
        Me.GroupBox_Sonder.Name = "GroupBox_Sonder"
        Me.GroupBox_Sonder.Size = New System.Drawing.Size(130, 73)
        Me.GroupBox_Sonder.TabIndex = 106
        Me.GroupBox_Sonder.TabStop = False
        Me.GroupBox_Sonder.Text = "Erweitert"
        '
        'CheckBox_Ermäßigter_Preis
        '
        Me.CheckBox_Ermäßigter_Preis.AutoSize = True
        Me.CheckBox_Ermäßigter_Preis.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Ermäßigter_Preis.Name = "CheckBox_Ermäßigter_Preis"
        Me.CheckBox_Ermäßigter_Preis.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox_Ermäßigter_Preis.TabIndex = 1
        Me.CheckBox_Ermäßigter_Preis.Text = "Ermäßigter Preis"
        Me.CheckBox_Ermäßigter_Preis.UseVisualStyleBackColor = True
        '
        'CheckBox_Mitglied_RV
        '
        Me.CheckBox_Mitglied_RV.AutoSize = True
        Me.CheckBox_Mitglied_RV.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Mitglied_RV.Name = "CheckBox_Mitglied_RV"
        Me.CheckBox_Mitglied_RV.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_Mitglied_RV.TabIndex = 0
        Me.CheckBox_Mitglied_RV.Text = "Reitvereinmitglied"
        Me.CheckBox_Mitglied_RV.UseVisualStyleBackColor = True
        '
        'CheckBox_Lieferant
        '
        Me.CheckBox_Lieferant.AutoSize = True
        Me.CheckBox_Lieferant.Location = New System.Drawing.Point(640, 128)
        Me.CheckBox_Lieferant.Name = "CheckBox_Lieferant"
        Me.CheckBox_Lieferant.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox_Lieferant.TabIndex = 105
        Me.CheckBox_Lieferant.Text = "ist Lieferant"
        Me.CheckBox_Lieferant.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(462, 181)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "* sind Pflichtfelder"
        '
        'ButKontaktEmail3
        '
        Me.ButKontaktEmail3.Image = My.Resources.Resources.email
        Me.ButKontaktEmail3.Location = New System.Drawing.Point(525, 72)
        Me.ButKontaktEmail3.Name = "ButKontaktEmail3"
        Me.ButKontaktEmail3.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktEmail3.TabIndex = 81
        Me.ButKontaktEmail3.UseVisualStyleBackColor = True
        '
        'TextEmail3
        '
        Me.TextEmail3.Location = New System.Drawing.Point(364, 74)
        Me.TextEmail3.Name = "TextEmail3"
        Me.TextEmail3.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail3.TabIndex = 15
        '
        'ButKontaktEmail2
        '
        Me.ButKontaktEmail2.Image = My.Resources.Resources.email
        Me.ButKontaktEmail2.Location = New System.Drawing.Point(525, 46)
        Me.ButKontaktEmail2.Name = "ButKontaktEmail2"
        Me.ButKontaktEmail2.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktEmail2.TabIndex = 79
        Me.ButKontaktEmail2.UseVisualStyleBackColor = True
        '
        'TextEmail2
        '
        Me.TextEmail2.Location = New System.Drawing.Point(364, 48)
        Me.TextEmail2.Name = "TextEmail2"
        Me.TextEmail2.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail2.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(289, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Email 3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(289, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Email 2"
        '
        'Button_Telefon2
        '
        Me.Button_Telefon2.Image = CType(resources.GetObject("Button_Telefon2.Image"), System.Drawing.Image)
        Me.Button_Telefon2.Location = New System.Drawing.Point(247, 227)
        Me.Button_Telefon2.Name = "Button_Telefon2"
        Me.Button_Telefon2.Size = New System.Drawing.Size(28, 22)
        Me.Button_Telefon2.TabIndex = 75
        Me.Button_Telefon2.UseVisualStyleBackColor = True
        Me.Button_Telefon2.Visible = False
        '
        'TextTelefon2
        '
        Me.TextTelefon2.Location = New System.Drawing.Point(86, 227)
        Me.TextTelefon2.Name = "TextTelefon2"
        Me.TextTelefon2.Size = New System.Drawing.Size(155, 20)
        Me.TextTelefon2.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Telefon 2"
        '
        'Butt_Kontakt_Handy
        '
        Me.Butt_Kontakt_Handy.Image = CType(resources.GetObject("Butt_Kontakt_Handy.Image"), System.Drawing.Image)
        Me.Butt_Kontakt_Handy.Location = New System.Drawing.Point(247, 253)
        Me.Butt_Kontakt_Handy.Name = "Butt_Kontakt_Handy"
        Me.Butt_Kontakt_Handy.Size = New System.Drawing.Size(28, 22)
        Me.Butt_Kontakt_Handy.TabIndex = 53
        Me.Butt_Kontakt_Handy.UseVisualStyleBackColor = True
        Me.Butt_Kontakt_Handy.Visible = False
        '
        'Butt_Kontakt_Telefon
        '
        Me.Butt_Kontakt_Telefon.Image = CType(resources.GetObject("Butt_Kontakt_Telefon.Image"), System.Drawing.Image)
        Me.Butt_Kontakt_Telefon.Location = New System.Drawing.Point(247, 201)
        Me.Butt_Kontakt_Telefon.Name = "Butt_Kontakt_Telefon"
        Me.Butt_Kontakt_Telefon.Size = New System.Drawing.Size(28, 22)
        Me.Butt_Kontakt_Telefon.TabIndex = 72
        Me.Butt_Kontakt_Telefon.UseVisualStyleBackColor = True
        Me.Butt_Kontakt_Telefon.Visible = False
        '
        'TextBriefanrede
        '
        Me.TextBriefanrede.Location = New System.Drawing.Point(364, 152)
        Me.TextBriefanrede.Name = "TextBriefanrede"
        Me.TextBriefanrede.Size = New System.Drawing.Size(189, 20)
        Me.TextBriefanrede.TabIndex = 20
        '
        'LabBriefanrede
        '
        Me.LabBriefanrede.AutoSize = True
        Me.LabBriefanrede.Location = New System.Drawing.Point(289, 159)
        Me.LabBriefanrede.Name = "LabBriefanrede"
        Me.LabBriefanrede.Size = New System.Drawing.Size(61, 13)
        Me.LabBriefanrede.TabIndex = 69
        Me.LabBriefanrede.Text = "Briefanrede"
        '
        'LabKategorie
        '
        Me.LabKategorie.AutoSize = True
        Me.LabKategorie.Location = New System.Drawing.Point(289, 131)
        Me.LabKategorie.Name = "LabKategorie"
        Me.LabKategorie.Size = New System.Drawing.Size(52, 13)
        Me.LabKategorie.TabIndex = 68
        Me.LabKategorie.Text = "Kategorie"
        '
        'ComboBox_Kontakt_Kategorie
        '
        Me.ComboBox_Kontakt_Kategorie.FormattingEnabled = True
        Me.ComboBox_Kontakt_Kategorie.Location = New System.Drawing.Point(364, 127)
        Me.ComboBox_Kontakt_Kategorie.Name = "ComboBox_Kontakt_Kategorie"
        Me.ComboBox_Kontakt_Kategorie.Size = New System.Drawing.Size(155, 21)
        Me.ComboBox_Kontakt_Kategorie.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(289, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Bemerkungen"
        '
        'RichTextKontaktBemerkung
        '
        Me.RichTextKontaktBemerkung.Location = New System.Drawing.Point(292, 223)
        Me.RichTextKontaktBemerkung.Name = "RichTextKontaktBemerkung"
        Me.RichTextKontaktBemerkung.Size = New System.Drawing.Size(261, 50)
        Me.RichTextKontaktBemerkung.TabIndex = 21
        Me.RichTextKontaktBemerkung.Text = ""
        '
        'CheckBoxPersonen
        '
        Me.CheckBoxPersonen.AutoSize = True
        Me.CheckBoxPersonen.Location = New System.Drawing.Point(559, 128)
        Me.CheckBoxPersonen.Name = "CheckBoxPersonen"
        Me.CheckBoxPersonen.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxPersonen.TabIndex = 18
        Me.CheckBoxPersonen.Text = "Einzel"
        Me.CheckBoxPersonen.UseVisualStyleBackColor = True
        '
        'TextGeburtstag
        '
        Me.TextGeburtstag.Location = New System.Drawing.Point(211, 22)
        Me.TextGeburtstag.Name = "TextGeburtstag"
        Me.TextGeburtstag.Size = New System.Drawing.Size(64, 20)
        Me.TextGeburtstag.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(138, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Geburtstag"
        '
        'LabKontaktID
        '
        Me.LabKontaktID.AutoSize = True
        Me.LabKontaktID.Location = New System.Drawing.Point(6, 29)
        Me.LabKontaktID.Name = "LabKontaktID"
        Me.LabKontaktID.Size = New System.Drawing.Size(61, 13)
        Me.LabKontaktID.TabIndex = 40
        Me.LabKontaktID.Text = "Kontakt Nr."
        '
        'LabNameORG1
        '
        Me.LabNameORG1.AutoSize = True
        Me.LabNameORG1.Location = New System.Drawing.Point(6, 55)
        Me.LabNameORG1.Name = "LabNameORG1"
        Me.LabNameORG1.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG1.TabIndex = 26
        Me.LabNameORG1.Text = "Firma 1"
        '
        'ButKontaktEmail
        '
        Me.ButKontaktEmail.Image = My.Resources.Resources.email
        Me.ButKontaktEmail.Location = New System.Drawing.Point(525, 20)
        Me.ButKontaktEmail.Name = "ButKontaktEmail"
        Me.ButKontaktEmail.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktEmail.TabIndex = 54
        Me.ButKontaktEmail.UseVisualStyleBackColor = True
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(6, 81)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Firma 2"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(6, 107)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(63, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Nachname*"
        '
        'ButKontaktHomepage
        '
        Me.ButKontaktHomepage.Image = My.Resources.Resources.house
        Me.ButKontaktHomepage.Location = New System.Drawing.Point(525, 98)
        Me.ButKontaktHomepage.Name = "ButKontaktHomepage"
        Me.ButKontaktHomepage.Size = New System.Drawing.Size(28, 22)
        Me.ButKontaktHomepage.TabIndex = 53
        Me.ButKontaktHomepage.UseVisualStyleBackColor = True
        '
        'LabVorname
        '
        Me.LabVorname.AutoSize = True
        Me.LabVorname.Location = New System.Drawing.Point(6, 133)
        Me.LabVorname.Name = "LabVorname"
        Me.LabVorname.Size = New System.Drawing.Size(53, 13)
        Me.LabVorname.TabIndex = 29
        Me.LabVorname.Text = "Vorname*"
        '
        'LabStrasse
        '
        Me.LabStrasse.AutoSize = True
        Me.LabStrasse.Location = New System.Drawing.Point(6, 159)
        Me.LabStrasse.Name = "LabStrasse"
        Me.LabStrasse.Size = New System.Drawing.Size(42, 13)
        Me.LabStrasse.TabIndex = 30
        Me.LabStrasse.Text = "Strasse"
        '
        'TextFirma1
        '
        Me.TextFirma1.Location = New System.Drawing.Point(86, 48)
        Me.TextFirma1.Name = "TextFirma1"
        Me.TextFirma1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFirma1.Size = New System.Drawing.Size(189, 20)
        Me.TextFirma1.TabIndex = 3
        '
        'TextFirma2
        '
        Me.TextFirma2.Location = New System.Drawing.Point(86, 74)
        Me.TextFirma2.Name = "TextFirma2"
        Me.TextFirma2.Size = New System.Drawing.Size(189, 20)
        Me.TextFirma2.TabIndex = 4
        '
        'TextHomepage
        '
        Me.TextHomepage.Location = New System.Drawing.Point(364, 100)
        Me.TextHomepage.Name = "TextHomepage"
        Me.TextHomepage.Size = New System.Drawing.Size(155, 20)
        Me.TextHomepage.TabIndex = 16
        '
        'TextNachname
        '
        Me.TextNachname.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextNachname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextNachname.Location = New System.Drawing.Point(86, 100)
        Me.TextNachname.Name = "TextNachname"
        Me.TextNachname.Size = New System.Drawing.Size(189, 20)
        Me.TextNachname.TabIndex = 5
        '
        'TextEmail
        '
        Me.TextEmail.Location = New System.Drawing.Point(364, 22)
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(155, 20)
        Me.TextEmail.TabIndex = 13
        '
        'TextVorname
        '
        Me.TextVorname.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextVorname.Location = New System.Drawing.Point(86, 126)
        Me.TextVorname.Name = "TextVorname"
        Me.TextVorname.Size = New System.Drawing.Size(189, 20)
        Me.TextVorname.TabIndex = 6
        '
        'TextStrasse
        '
        Me.TextStrasse.Location = New System.Drawing.Point(86, 152)
        Me.TextStrasse.Name = "TextStrasse"
        Me.TextStrasse.Size = New System.Drawing.Size(189, 20)
        Me.TextStrasse.TabIndex = 7
        '
        'TextHandy
        '
        Me.TextHandy.Location = New System.Drawing.Point(86, 253)
        Me.TextHandy.Name = "TextHandy"
        Me.TextHandy.Size = New System.Drawing.Size(155, 20)
        Me.TextHandy.TabIndex = 12
        '
        'LabPLZ
        '
        Me.LabPLZ.AutoSize = True
        Me.LabPLZ.Location = New System.Drawing.Point(6, 186)
        Me.LabPLZ.Name = "LabPLZ"
        Me.LabPLZ.Size = New System.Drawing.Size(27, 13)
        Me.LabPLZ.TabIndex = 36
        Me.LabPLZ.Text = "PLZ"
        '
        'TextTelefon
        '
        Me.TextTelefon.Location = New System.Drawing.Point(86, 202)
        Me.TextTelefon.Name = "TextTelefon"
        Me.TextTelefon.Size = New System.Drawing.Size(155, 20)
        Me.TextTelefon.TabIndex = 10
        '
        'LabOrt
        '
        Me.LabOrt.AutoSize = True
        Me.LabOrt.Location = New System.Drawing.Point(135, 181)
        Me.LabOrt.Name = "LabOrt"
        Me.LabOrt.Size = New System.Drawing.Size(21, 13)
        Me.LabOrt.TabIndex = 37
        Me.LabOrt.Text = "Ort"
        '
        'LabHomepage
        '
        Me.LabHomepage.AutoSize = True
        Me.LabHomepage.Location = New System.Drawing.Point(289, 104)
        Me.LabHomepage.Name = "LabHomepage"
        Me.LabHomepage.Size = New System.Drawing.Size(43, 13)
        Me.LabHomepage.TabIndex = 45
        Me.LabHomepage.Text = "Internet"
        '
        'TextPLZ
        '
        Me.TextPLZ.Location = New System.Drawing.Point(86, 178)
        Me.TextPLZ.MaxLength = 10
        Me.TextPLZ.Name = "TextPLZ"
        Me.TextPLZ.Size = New System.Drawing.Size(49, 20)
        Me.TextPLZ.TabIndex = 8
        '
        'LabEmail
        '
        Me.LabEmail.AutoSize = True
        Me.LabEmail.Location = New System.Drawing.Point(289, 29)
        Me.LabEmail.Name = "LabEmail"
        Me.LabEmail.Size = New System.Drawing.Size(32, 13)
        Me.LabEmail.TabIndex = 44
        Me.LabEmail.Text = "Email"
        '
        'TextOrt
        '
        Me.TextOrt.Location = New System.Drawing.Point(156, 178)
        Me.TextOrt.Name = "TextOrt"
        Me.TextOrt.Size = New System.Drawing.Size(119, 20)
        Me.TextOrt.TabIndex = 9
        '
        'LabHandy
        '
        Me.LabHandy.AutoSize = True
        Me.LabHandy.Location = New System.Drawing.Point(6, 256)
        Me.LabHandy.Name = "LabHandy"
        Me.LabHandy.Size = New System.Drawing.Size(32, 13)
        Me.LabHandy.TabIndex = 43
        Me.LabHandy.Text = "Mobil"
        '
        'TextKontaktnummer
        '
        Me.TextKontaktnummer.Enabled = False
        Me.TextKontaktnummer.Location = New System.Drawing.Point(86, 22)
        Me.TextKontaktnummer.Name = "TextKontaktnummer"
        Me.TextKontaktnummer.ReadOnly = True
        Me.TextKontaktnummer.Size = New System.Drawing.Size(49, 20)
        Me.TextKontaktnummer.TabIndex = 41
        '
        'LabTelefon
        '
        Me.LabTelefon.AutoSize = True
        Me.LabTelefon.Location = New System.Drawing.Point(4, 209)
        Me.LabTelefon.Name = "LabTelefon"
        Me.LabTelefon.Size = New System.Drawing.Size(43, 13)
        Me.LabTelefon.TabIndex = 42
        Me.LabTelefon.Text = "Telefon"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.ButKontaktAbbrechen)
        Me.TabPage5.Controls.Add(Me.ButKontaktÜbersicht)
        Me.TabPage5.Controls.Add(Me.ButKontaktDetails)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1078, 282)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Weitere Kontakte"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Anteile_berechnen)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.ButtHinzufügenKontakt)
        Me.GroupBox1.Controls.Add(Me.DataPersonen)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 239)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zugehörige Kontakte"
        '
        'Button_Anteile_berechnen
        '
        Me.Button_Anteile_berechnen.Location = New System.Drawing.Point(452, 210)
        Me.Button_Anteile_berechnen.Name = "Button_Anteile_berechnen"
        Me.Button_Anteile_berechnen.Size = New System.Drawing.Size(108, 23)
        Me.Button_Anteile_berechnen.TabIndex = 4
        Me.Button_Anteile_berechnen.Text = "Anteile berechnen"
        Me.Button_Anteile_berechnen.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(401, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Label10"
        '
        'ButtHinzufügenKontakt
        '
        Me.ButtHinzufügenKontakt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButtHinzufügenKontakt.Image = CType(resources.GetObject("ButtHinzufügenKontakt.Image"), System.Drawing.Image)
        Me.ButtHinzufügenKontakt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtHinzufügenKontakt.Location = New System.Drawing.Point(6, 210)
        Me.ButtHinzufügenKontakt.Name = "ButtHinzufügenKontakt"
        Me.ButtHinzufügenKontakt.Size = New System.Drawing.Size(86, 23)
        Me.ButtHinzufügenKontakt.TabIndex = 2
        Me.ButtHinzufügenKontakt.Text = "Hinzufügen"
        Me.ButtHinzufügenKontakt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtHinzufügenKontakt.UseVisualStyleBackColor = True
        '
        'DataPersonen
        '
        Me.DataPersonen.AllowUserToAddRows = False
        Me.DataPersonen.AllowUserToDeleteRows = False
        Me.DataPersonen.AllowUserToResizeColumns = False
        Me.DataPersonen.AllowUserToResizeRows = False
        Me.DataPersonen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataPersonen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataPersonen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataPersonen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataPersonen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataPersonen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataPersonen.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataPersonen.GridColor = System.Drawing.SystemColors.Control
        Me.DataPersonen.Location = New System.Drawing.Point(6, 19)
        Me.DataPersonen.MultiSelect = False
        Me.DataPersonen.Name = "DataPersonen"
        Me.DataPersonen.ReadOnly = True
        Me.DataPersonen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataPersonen.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataPersonen.RowHeadersVisible = False
        Me.DataPersonen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataPersonen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataPersonen.Size = New System.Drawing.Size(554, 185)
        Me.DataPersonen.TabIndex = 1
        '
        'ButKontaktAbbrechen
        '
        Me.ButKontaktAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktAbbrechen.Location = New System.Drawing.Point(198, 279)
        Me.ButKontaktAbbrechen.Name = "ButKontaktAbbrechen"
        Me.ButKontaktAbbrechen.Size = New System.Drawing.Size(85, 25)
        Me.ButKontaktAbbrechen.TabIndex = 52
        Me.ButKontaktAbbrechen.Text = "Abbrechen"
        Me.ButKontaktAbbrechen.UseVisualStyleBackColor = True
        Me.ButKontaktAbbrechen.Visible = False
        '
        'ButKontaktÜbersicht
        '
        Me.ButKontaktÜbersicht.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktÜbersicht.Location = New System.Drawing.Point(289, 279)
        Me.ButKontaktÜbersicht.Name = "ButKontaktÜbersicht"
        Me.ButKontaktÜbersicht.Size = New System.Drawing.Size(85, 25)
        Me.ButKontaktÜbersicht.TabIndex = 33
        Me.ButKontaktÜbersicht.Text = "Übersicht"
        Me.ButKontaktÜbersicht.UseVisualStyleBackColor = True
        Me.ButKontaktÜbersicht.Visible = False
        '
        'ButKontaktDetails
        '
        Me.ButKontaktDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktDetails.Location = New System.Drawing.Point(380, 279)
        Me.ButKontaktDetails.Name = "ButKontaktDetails"
        Me.ButKontaktDetails.Size = New System.Drawing.Size(85, 25)
        Me.ButKontaktDetails.TabIndex = 33
        Me.ButKontaktDetails.Text = "Details"
        Me.ButKontaktDetails.UseVisualStyleBackColor = True
        Me.ButKontaktDetails.Visible = False
        '
        'ToolStrip_Kontakte
        '
        Me.ToolStrip_Kontakte.AutoSize = False
        Me.ToolStrip_Kontakte.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Kontakte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Speichern, Me.ToolStripSeparator2, Me.ToolStripButton_Ändern, Me.ToolStripSeparator3, Me.ToolStripButton_Löschen, Me.ToolStripSeparator4, Me.ToolStripButton_Memo_neu, Me.ToolStripSeparator5, Me.ToolStripButton_NeuerPosten, Me.ToolStripSeparator11, Me.ToolStripButton_AllePostenBerechnen, Me.ToolStripSeparator12, Me.ToolStripButton_Widervorlage, Me.ToolStripSeparator6, Me.ToolStripButton_Aktualisieren, Me.ToolStripSeparator8, Me.ToolStripDropDownButton_Drucken, Me.ToolStripSeparator9, Me.ToolStripDropDownButton_Erweitert})
        Me.ToolStrip_Kontakte.Location = New System.Drawing.Point(9, 48)
        Me.ToolStrip_Kontakte.Name = "ToolStrip_Kontakte"
        Me.ToolStrip_Kontakte.Size = New System.Drawing.Size(957, 35)
        Me.ToolStrip_Kontakte.Stretch = True
        Me.ToolStrip_Kontakte.TabIndex = 53
        Me.ToolStrip_Kontakte.Text = "ToolStrip1"
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Size = New System.Drawing.Size(49, 32)
        Me.ToolStripButton_Neu.Text = "Neu"
        Me.ToolStripButton_Neu.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator1.Visible = False
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.AutoSize = False
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Speichern.Text = "Speichern"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator2.Visible = False
        '
        'ToolStripButton_Ändern
        '
        Me.ToolStripButton_Ändern.AutoSize = False
        Me.ToolStripButton_Ändern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Ändern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Ändern.Name = "ToolStripButton_Ändern"
        Me.ToolStripButton_Ändern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Ändern.Text = "Speichern"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.AutoSize = False
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton_Löschen.Text = "Löschen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Memo_neu
        '
        Me.ToolStripButton_Memo_neu.AutoSize = False
        Me.ToolStripButton_Memo_neu.Image = My.Resources.Resources.page
        Me.ToolStripButton_Memo_neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Memo_neu.Name = "ToolStripButton_Memo_neu"
        Me.ToolStripButton_Memo_neu.Size = New System.Drawing.Size(149, 32)
        Me.ToolStripButton_Memo_neu.Text = "Neue Notiz hinzufügen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_NeuerPosten
        '
        Me.ToolStripButton_NeuerPosten.Image = My.Resources.Resources.bullet_plus
        Me.ToolStripButton_NeuerPosten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_NeuerPosten.Name = "ToolStripButton_NeuerPosten"
        Me.ToolStripButton_NeuerPosten.Size = New System.Drawing.Size(98, 32)
        Me.ToolStripButton_NeuerPosten.Text = "Neuer Posten"
        Me.ToolStripButton_NeuerPosten.ToolTipText = "Neuer Posten"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_AllePostenBerechnen
        '
        Me.ToolStripButton_AllePostenBerechnen.Image = My.Resources.Resources.page
        Me.ToolStripButton_AllePostenBerechnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_AllePostenBerechnen.Name = "ToolStripButton_AllePostenBerechnen"
        Me.ToolStripButton_AllePostenBerechnen.Size = New System.Drawing.Size(145, 32)
        Me.ToolStripButton_AllePostenBerechnen.Text = "Alle Posten berechnen"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Widervorlage
        '
        Me.ToolStripButton_Widervorlage.AutoSize = False
        Me.ToolStripButton_Widervorlage.Image = My.Resources.Resources.flag_red
        Me.ToolStripButton_Widervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Widervorlage.Name = "ToolStripButton_Widervorlage"
        Me.ToolStripButton_Widervorlage.Size = New System.Drawing.Size(103, 32)
        Me.ToolStripButton_Widervorlage.Text = "Wiedervorlage"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Aktualisieren
        '
        Me.ToolStripButton_Aktualisieren.AutoSize = False
        Me.ToolStripButton_Aktualisieren.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Aktualisieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Aktualisieren.Name = "ToolStripButton_Aktualisieren"
        Me.ToolStripButton_Aktualisieren.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton_Aktualisieren.Text = "ToolStripButton1"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripDropDownButton_Drucken
        '
        Me.ToolStripDropDownButton_Drucken.AutoSize = False
        Me.ToolStripDropDownButton_Drucken.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TelefonlisteToolStripMenuItem, Me.KontaktkarteToolStripMenuItem, Me.ToolStripSeparator7, Me.OffenePostenToolStripMenuItem, Me.ErledigtePostenToolStripMenuItem, Me.ToolStripSeparator10})
        Me.ToolStripDropDownButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Drucken.Name = "ToolStripDropDownButton_Drucken"
        Me.ToolStripDropDownButton_Drucken.Size = New System.Drawing.Size(80, 32)
        Me.ToolStripDropDownButton_Drucken.Text = "Drucken"
        '
        'TelefonlisteToolStripMenuItem
        '
        Me.TelefonlisteToolStripMenuItem.Name = "TelefonlisteToolStripMenuItem"
        Me.TelefonlisteToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TelefonlisteToolStripMenuItem.Text = "Telefonliste"
        '
        'KontaktkarteToolStripMenuItem
        '
        Me.KontaktkarteToolStripMenuItem.Name = "KontaktkarteToolStripMenuItem"
        Me.KontaktkarteToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.KontaktkarteToolStripMenuItem.Text = "Kontaktkarte"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(167, 6)
        '
        'OffenePostenToolStripMenuItem
        '
        Me.OffenePostenToolStripMenuItem.Name = "OffenePostenToolStripMenuItem"
        Me.OffenePostenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.OffenePostenToolStripMenuItem.Text = "Alle offene Posten"
        '
        'ErledigtePostenToolStripMenuItem
        '
        Me.ErledigtePostenToolStripMenuItem.Name = "ErledigtePostenToolStripMenuItem"
        Me.ErledigtePostenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ErledigtePostenToolStripMenuItem.Text = "Erledigte Posten"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(167, 6)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripDropDownButton_Erweitert
        '
        Me.ToolStripDropDownButton_Erweitert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton_Erweitert.Image = CType(resources.GetObject("ToolStripDropDownButton_Erweitert.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton_Erweitert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Erweitert.Name = "ToolStripDropDownButton_Erweitert"
        Me.ToolStripDropDownButton_Erweitert.Size = New System.Drawing.Size(66, 32)
        Me.ToolStripDropDownButton_Erweitert.Text = "Erweitert"
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage_Termine)
        Me.TabControl2.Controls.Add(Me.TabPage_Dokumente)
        Me.TabControl2.Controls.Add(Me.TabPage_Posten)
        Me.TabControl2.Controls.Add(Me.TabPage_Kundenkonto)
        Me.TabControl2.Controls.Add(Me.TabPage_Reitstunden)
        Me.TabControl2.Controls.Add(Me.TabPage_Leihpferde)
        Me.TabControl2.Controls.Add(Me.TabPage_Notizen)
        Me.TabControl2.Enabled = False
        Me.TabControl2.Location = New System.Drawing.Point(7, 354)
        Me.TabControl2.MinimumSize = New System.Drawing.Size(570, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1086, 421)
        Me.TabControl2.TabIndex = 32
        '
        'TabPage_Termine
        '
        Me.TabPage_Termine.Controls.Add(Me.GroupBox9)
        Me.TabPage_Termine.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Termine.Name = "TabPage_Termine"
        Me.TabPage_Termine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Termine.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Termine.TabIndex = 1
        Me.TabPage_Termine.Text = "Termine"
        Me.TabPage_Termine.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.ToolStrip_Kontakte)
        Me.GroupBox9.Controls.Add(Me.DataGridKontaktTermine)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1072, 329)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Zugewiesene Termine"
        '
        'DataGridKontaktTermine
        '
        Me.DataGridKontaktTermine.AllowUserToAddRows = False
        Me.DataGridKontaktTermine.AllowUserToDeleteRows = False
        Me.DataGridKontaktTermine.AllowUserToResizeColumns = False
        Me.DataGridKontaktTermine.AllowUserToResizeRows = False
        Me.DataGridKontaktTermine.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktTermine.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridKontaktTermine.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridKontaktTermine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridKontaktTermine.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridKontaktTermine.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKontaktTermine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridKontaktTermine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridKontaktTermine.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridKontaktTermine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktTermine.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridKontaktTermine.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktTermine.Name = "DataGridKontaktTermine"
        Me.DataGridKontaktTermine.ReadOnly = True
        Me.DataGridKontaktTermine.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKontaktTermine.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridKontaktTermine.RowHeadersVisible = False
        Me.DataGridKontaktTermine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktTermine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktTermine.Size = New System.Drawing.Size(1066, 310)
        Me.DataGridKontaktTermine.TabIndex = 0
        '
        'TabPage_Dokumente
        '
        Me.TabPage_Dokumente.Controls.Add(Me.GroupBox11)
        Me.TabPage_Dokumente.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Dokumente.Name = "TabPage_Dokumente"
        Me.TabPage_Dokumente.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Dokumente.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Dokumente.TabIndex = 2
        Me.TabPage_Dokumente.Text = "Dokumente"
        Me.TabPage_Dokumente.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.DataGridViewKontakte_DMS)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(1072, 389)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Zugewiesene Dokumente"
        '
        'DataGridViewKontakte_DMS
        '
        Me.DataGridViewKontakte_DMS.AllowUserToAddRows = False
        Me.DataGridViewKontakte_DMS.AllowUserToDeleteRows = False
        Me.DataGridViewKontakte_DMS.AllowUserToResizeColumns = False
        Me.DataGridViewKontakte_DMS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewKontakte_DMS.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridViewKontakte_DMS.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewKontakte_DMS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewKontakte_DMS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewKontakte_DMS.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewKontakte_DMS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewKontakte_DMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewKontakte_DMS.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewKontakte_DMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewKontakte_DMS.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridViewKontakte_DMS.Location = New System.Drawing.Point(3, 16)
        Me.DataGridViewKontakte_DMS.MultiSelect = False
        Me.DataGridViewKontakte_DMS.Name = "DataGridViewKontakte_DMS"
        Me.DataGridViewKontakte_DMS.ReadOnly = True
        Me.DataGridViewKontakte_DMS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewKontakte_DMS.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewKontakte_DMS.RowHeadersVisible = False
        Me.DataGridViewKontakte_DMS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewKontakte_DMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewKontakte_DMS.Size = New System.Drawing.Size(1066, 370)
        Me.DataGridViewKontakte_DMS.TabIndex = 0
        '
        'TabPage_Posten
        '
        Me.TabPage_Posten.Controls.Add(Me.CheckBox_nur_offene_Posten)
        Me.TabPage_Posten.Controls.Add(Me.Label_Saldo)
        Me.TabPage_Posten.Controls.Add(Me.Label_Gesamt)
        Me.TabPage_Posten.Controls.Add(Me.Comboox_Auswahl)
        Me.TabPage_Posten.Controls.Add(Me.Button_Posten_Umbuchen)
        Me.TabPage_Posten.Controls.Add(Me.GroupBox_Posten)
        Me.TabPage_Posten.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Posten.Name = "TabPage_Posten"
        Me.TabPage_Posten.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Posten.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Posten.TabIndex = 3
        Me.TabPage_Posten.Text = "Posten"
        Me.TabPage_Posten.UseVisualStyleBackColor = True
        '
        'CheckBox_nur_offene_Posten
        '
        Me.CheckBox_nur_offene_Posten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_nur_offene_Posten.AutoSize = True
        Me.CheckBox_nur_offene_Posten.Checked = True
        Me.CheckBox_nur_offene_Posten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_nur_offene_Posten.Location = New System.Drawing.Point(169, 362)
        Me.CheckBox_nur_offene_Posten.Name = "CheckBox_nur_offene_Posten"
        Me.CheckBox_nur_offene_Posten.Size = New System.Drawing.Size(156, 17)
        Me.CheckBox_nur_offene_Posten.TabIndex = 124
        Me.CheckBox_nur_offene_Posten.Text = "nur offene Posten anzeigen"
        Me.CheckBox_nur_offene_Posten.UseVisualStyleBackColor = True
        '
        'Label_Saldo
        '
        Me.Label_Saldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Saldo.AutoSize = True
        Me.Label_Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Saldo.Location = New System.Drawing.Point(337, 363)
        Me.Label_Saldo.Name = "Label_Saldo"
        Me.Label_Saldo.Size = New System.Drawing.Size(94, 13)
        Me.Label_Saldo.TabIndex = 123
        Me.Label_Saldo.Text = "Posten gesamt:"
        '
        'Label_Gesamt
        '
        Me.Label_Gesamt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Gesamt.AutoSize = True
        Me.Label_Gesamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Gesamt.Location = New System.Drawing.Point(465, 363)
        Me.Label_Gesamt.Name = "Label_Gesamt"
        Me.Label_Gesamt.Size = New System.Drawing.Size(32, 13)
        Me.Label_Gesamt.TabIndex = 122
        Me.Label_Gesamt.Text = "0,00"
        Me.Label_Gesamt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Comboox_Auswahl
        '
        Me.Comboox_Auswahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Comboox_Auswahl.FormattingEnabled = True
        Me.Comboox_Auswahl.Items.AddRange(New Object() {"Einnahmen und Ausgaben", "nur Einnahmen", "nur Ausgaben"})
        Me.Comboox_Auswahl.Location = New System.Drawing.Point(12, 360)
        Me.Comboox_Auswahl.Name = "Comboox_Auswahl"
        Me.Comboox_Auswahl.Size = New System.Drawing.Size(151, 21)
        Me.Comboox_Auswahl.TabIndex = 121
        '
        'Button_Posten_Umbuchen
        '
        Me.Button_Posten_Umbuchen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Posten_Umbuchen.AutoSize = True
        Me.Button_Posten_Umbuchen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Posten_Umbuchen.Location = New System.Drawing.Point(545, 358)
        Me.Button_Posten_Umbuchen.Name = "Button_Posten_Umbuchen"
        Me.Button_Posten_Umbuchen.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Button_Posten_Umbuchen.Size = New System.Drawing.Size(111, 23)
        Me.Button_Posten_Umbuchen.TabIndex = 4
        Me.Button_Posten_Umbuchen.Text = "Auf ?? umbuchen"
        Me.Button_Posten_Umbuchen.UseVisualStyleBackColor = True
        '
        'GroupBox_Posten
        '
        Me.GroupBox_Posten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Posten.Controls.Add(Me.DataGridView_Postenliste)
        Me.GroupBox_Posten.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Posten.Name = "GroupBox_Posten"
        Me.GroupBox_Posten.Size = New System.Drawing.Size(1066, 341)
        Me.GroupBox_Posten.TabIndex = 1
        Me.GroupBox_Posten.TabStop = False
        Me.GroupBox_Posten.Text = "Zugebuchte Posten"
        '
        'DataGridView_Postenliste
        '
        Me.DataGridView_Postenliste.AllowUserToAddRows = False
        Me.DataGridView_Postenliste.AllowUserToDeleteRows = False
        Me.DataGridView_Postenliste.AllowUserToResizeColumns = False
        Me.DataGridView_Postenliste.AllowUserToResizeRows = False
        Me.DataGridView_Postenliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Postenliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Postenliste.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Postenliste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Postenliste.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Postenliste.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Postenliste.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView_Postenliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Postenliste.ContextMenuStrip = Me.ContextMenuStrip_Posten
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Postenliste.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView_Postenliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Postenliste.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Postenliste.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Postenliste.Name = "DataGridView_Postenliste"
        Me.DataGridView_Postenliste.ReadOnly = True
        Me.DataGridView_Postenliste.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Postenliste.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView_Postenliste.RowHeadersVisible = False
        Me.DataGridView_Postenliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Postenliste.Size = New System.Drawing.Size(1060, 322)
        Me.DataGridView_Postenliste.TabIndex = 0
        '
        'ContextMenuStrip_Posten
        '
        Me.ContextMenuStrip_Posten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PostenBezahlenToolStripMenuItem, Me.PostenStornierenToolStripMenuItem})
        Me.ContextMenuStrip_Posten.Name = "ContextMenuStrip_Posten"
        Me.ContextMenuStrip_Posten.Size = New System.Drawing.Size(167, 48)
        '
        'PostenBezahlenToolStripMenuItem
        '
        Me.PostenBezahlenToolStripMenuItem.Image = My.Resources.Resources.bullet_tick
        Me.PostenBezahlenToolStripMenuItem.Name = "PostenBezahlenToolStripMenuItem"
        Me.PostenBezahlenToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PostenBezahlenToolStripMenuItem.Text = "Posten bezahlen"
        '
        'PostenStornierenToolStripMenuItem
        '
        Me.PostenStornierenToolStripMenuItem.Image = My.Resources.Resources.bullet_cross
        Me.PostenStornierenToolStripMenuItem.Name = "PostenStornierenToolStripMenuItem"
        Me.PostenStornierenToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PostenStornierenToolStripMenuItem.Text = "Posten stornieren"
        '
        'TabPage_Kundenkonto
        '
        Me.TabPage_Kundenkonto.Controls.Add(Me.Label5)
        Me.TabPage_Kundenkonto.Controls.Add(Me.GroupBox2)
        Me.TabPage_Kundenkonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Kundenkonto.Name = "TabPage_Kundenkonto"
        Me.TabPage_Kundenkonto.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Kundenkonto.TabIndex = 6
        Me.TabPage_Kundenkonto.Text = "Kundenkonto"
        Me.TabPage_Kundenkonto.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(663, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Kontostand:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(815, 111)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kontoauszug"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(809, 92)
        Me.DataGridView1.TabIndex = 0
        '
        'TabPage_Reitstunden
        '
        Me.TabPage_Reitstunden.Controls.Add(Me.GroupBox6)
        Me.TabPage_Reitstunden.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Reitstunden.Name = "TabPage_Reitstunden"
        Me.TabPage_Reitstunden.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Reitstunden.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Reitstunden.TabIndex = 4
        Me.TabPage_Reitstunden.Text = "Reitstunden"
        Me.TabPage_Reitstunden.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DataGridView_Reitstunden)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1072, 389)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Eingeteilte Reitstunden"
        '
        'DataGridView_Reitstunden
        '
        Me.DataGridView_Reitstunden.AllowUserToAddRows = False
        Me.DataGridView_Reitstunden.AllowUserToDeleteRows = False
        Me.DataGridView_Reitstunden.AllowUserToResizeColumns = False
        Me.DataGridView_Reitstunden.AllowUserToResizeRows = False
        Me.DataGridView_Reitstunden.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Reitstunden.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Reitstunden.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Reitstunden.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Reitstunden.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Reitstunden.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Reitstunden.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView_Reitstunden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Reitstunden.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView_Reitstunden.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Reitstunden.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Reitstunden.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Reitstunden.Name = "DataGridView_Reitstunden"
        Me.DataGridView_Reitstunden.ReadOnly = True
        Me.DataGridView_Reitstunden.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Reitstunden.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridView_Reitstunden.RowHeadersVisible = False
        Me.DataGridView_Reitstunden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Reitstunden.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Reitstunden.Size = New System.Drawing.Size(1066, 370)
        Me.DataGridView_Reitstunden.TabIndex = 0
        '
        'TabPage_Leihpferde
        '
        Me.TabPage_Leihpferde.Controls.Add(Me.GroupBox7)
        Me.TabPage_Leihpferde.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Leihpferde.Name = "TabPage_Leihpferde"
        Me.TabPage_Leihpferde.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Leihpferde.TabIndex = 5
        Me.TabPage_Leihpferde.Text = "Leihpferde"
        Me.TabPage_Leihpferde.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridView_Leihpferde)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1078, 395)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Leihpferde"
        '
        'DataGridView_Leihpferde
        '
        Me.DataGridView_Leihpferde.AllowUserToAddRows = False
        Me.DataGridView_Leihpferde.AllowUserToDeleteRows = False
        Me.DataGridView_Leihpferde.AllowUserToResizeColumns = False
        Me.DataGridView_Leihpferde.AllowUserToResizeRows = False
        Me.DataGridView_Leihpferde.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Leihpferde.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Leihpferde.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Leihpferde.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Leihpferde.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Leihpferde.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Leihpferde.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridView_Leihpferde.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Leihpferde.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridView_Leihpferde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Leihpferde.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Leihpferde.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Leihpferde.Name = "DataGridView_Leihpferde"
        Me.DataGridView_Leihpferde.ReadOnly = True
        Me.DataGridView_Leihpferde.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Leihpferde.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridView_Leihpferde.RowHeadersVisible = False
        Me.DataGridView_Leihpferde.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Leihpferde.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Leihpferde.Size = New System.Drawing.Size(1072, 376)
        Me.DataGridView_Leihpferde.TabIndex = 0
        '
        'TabPage_Notizen
        '
        Me.TabPage_Notizen.Controls.Add(Me.SplitContainer12)
        Me.TabPage_Notizen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Notizen.Name = "TabPage_Notizen"
        Me.TabPage_Notizen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Notizen.Size = New System.Drawing.Size(1078, 395)
        Me.TabPage_Notizen.TabIndex = 0
        Me.TabPage_Notizen.Text = "Notizen"
        Me.TabPage_Notizen.UseVisualStyleBackColor = True
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.IsSplitterFixed = True
        Me.SplitContainer12.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer12.Name = "SplitContainer12"
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer12.Panel2Collapsed = True
        Me.SplitContainer12.Size = New System.Drawing.Size(1072, 389)
        Me.SplitContainer12.SplitterDistance = 499
        Me.SplitContainer12.TabIndex = 56
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SplitContainer13)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1072, 389)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Notizen"
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer13.IsSplitterFixed = True
        Me.SplitContainer13.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.DataGridView3)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.RadioButton2)
        Me.SplitContainer13.Panel2.Controls.Add(Me.RadioButton1)
        Me.SplitContainer13.Size = New System.Drawing.Size(1066, 370)
        Me.SplitContainer13.SplitterDistance = 308
        Me.SplitContainer13.TabIndex = 4
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView3.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.ContextMenuStrip = Me.ContextMenuStrip_Memo
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView3.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(1066, 308)
        Me.DataGridView3.TabIndex = 0
        '
        'ContextMenuStrip_Memo
        '
        Me.ContextMenuStrip_Memo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LöschenToolStripMenuItem1})
        Me.ContextMenuStrip_Memo.Name = "ContextMenuStrip_Memo"
        Me.ContextMenuStrip_Memo.Size = New System.Drawing.Size(119, 26)
        '
        'LöschenToolStripMenuItem1
        '
        Me.LöschenToolStripMenuItem1.Name = "LöschenToolStripMenuItem1"
        Me.LöschenToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.LöschenToolStripMenuItem1.Text = "Löschen"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(99, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Kontakte bezogen"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(4, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Alle anzeigen"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 3
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.TextSuche)
        Me.GroupBox8.Controls.Add(Me.ButKontaktSuche)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(211, 45)
        Me.GroupBox8.TabIndex = 32
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Kontaktsuche"
        '
        'TextSuche
        '
        Me.TextSuche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSuche.Location = New System.Drawing.Point(6, 16)
        Me.TextSuche.Name = "TextSuche"
        Me.TextSuche.Size = New System.Drawing.Size(131, 20)
        Me.TextSuche.TabIndex = 0
        '
        'ButKontaktSuche
        '
        Me.ButKontaktSuche.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButKontaktSuche.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButKontaktSuche.Image = CType(resources.GetObject("ButKontaktSuche.Image"), System.Drawing.Image)
        Me.ButKontaktSuche.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButKontaktSuche.Location = New System.Drawing.Point(141, 14)
        Me.ButKontaktSuche.Name = "ButKontaktSuche"
        Me.ButKontaktSuche.Size = New System.Drawing.Size(65, 23)
        Me.ButKontaktSuche.TabIndex = 1
        Me.ButKontaktSuche.Text = "Suchen"
        Me.ButKontaktSuche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButKontaktSuche.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox20.Controls.Add(Me.DataGridKontaktListe)
        Me.GroupBox20.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(211, 48)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Kontaktliste"
        '
        'DataGridKontaktListe
        '
        Me.DataGridKontaktListe.AllowUserToAddRows = False
        Me.DataGridKontaktListe.AllowUserToDeleteRows = False
        Me.DataGridKontaktListe.AllowUserToResizeColumns = False
        Me.DataGridKontaktListe.AllowUserToResizeRows = False
        Me.DataGridKontaktListe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktListe.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridKontaktListe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridKontaktListe.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridKontaktListe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKontaktListe.ColumnHeadersVisible = False
        Me.DataGridKontaktListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktListe.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridKontaktListe.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktListe.Name = "DataGridKontaktListe"
        Me.DataGridKontaktListe.ReadOnly = True
        Me.DataGridKontaktListe.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.RowHeadersVisible = False
        Me.DataGridKontaktListe.RowHeadersWidth = 5
        Me.DataGridKontaktListe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridKontaktListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktListe.Size = New System.Drawing.Size(205, 29)
        Me.DataGridKontaktListe.TabIndex = 52
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_vor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DateTimePicker_Von)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_zurück)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DateTimePicker_Bis)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ComboBox_Kurzwahl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Bestand_Aktualisieren)
        Me.SplitContainer1.Size = New System.Drawing.Size(1100, 787)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 54
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox21)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox8)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox20)
        Me.SplitContainer2.Size = New System.Drawing.Size(220, 100)
        Me.SplitContainer2.SplitterDistance = 33
        Me.SplitContainer2.TabIndex = 53
        '
        'Button_vor
        '
        Me.Button_vor.Image = My.Resources.Resources.resultset_next
        Me.Button_vor.Location = New System.Drawing.Point(429, 325)
        Me.Button_vor.Name = "Button_vor"
        Me.Button_vor.Size = New System.Drawing.Size(23, 23)
        Me.Button_vor.TabIndex = 125
        Me.Button_vor.UseVisualStyleBackColor = True
        '
        'DateTimePicker_Von
        '
        Me.DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Von.Location = New System.Drawing.Point(82, 327)
        Me.DateTimePicker_Von.Name = "DateTimePicker_Von"
        Me.DateTimePicker_Von.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Von.TabIndex = 119
        '
        'Button_zurück
        '
        Me.Button_zurück.Image = My.Resources.Resources.resultset_previous
        Me.Button_zurück.Location = New System.Drawing.Point(322, 325)
        Me.Button_zurück.Name = "Button_zurück"
        Me.Button_zurück.Size = New System.Drawing.Size(23, 23)
        Me.Button_zurück.TabIndex = 124
        Me.Button_zurück.UseVisualStyleBackColor = True
        '
        'DateTimePicker_Bis
        '
        Me.DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Bis.Location = New System.Drawing.Point(196, 326)
        Me.DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        Me.DateTimePicker_Bis.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Bis.TabIndex = 122
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(170, 330)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 13)
        Me.Label25.TabIndex = 123
        Me.Label25.Text = "bis"
        '
        'ComboBox_Kurzwahl
        '
        Me.ComboBox_Kurzwahl.FormattingEnabled = True
        Me.ComboBox_Kurzwahl.Items.AddRange(New Object() {"Tag", "Woche", "Monat", "Jahr", "Alle"})
        Me.ComboBox_Kurzwahl.Location = New System.Drawing.Point(351, 326)
        Me.ComboBox_Kurzwahl.Name = "ComboBox_Kurzwahl"
        Me.ComboBox_Kurzwahl.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox_Kurzwahl.TabIndex = 126
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 330)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 13)
        Me.Label24.TabIndex = 121
        Me.Label24.Text = "Anzeige von"
        '
        'Button_Bestand_Aktualisieren
        '
        Me.Button_Bestand_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Bestand_Aktualisieren.Location = New System.Drawing.Point(284, 325)
        Me.Button_Bestand_Aktualisieren.Name = "Button_Bestand_Aktualisieren"
        Me.Button_Bestand_Aktualisieren.Size = New System.Drawing.Size(23, 23)
        Me.Button_Bestand_Aktualisieren.TabIndex = 120
        Me.Button_Bestand_Aktualisieren.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMinSize = New System.Drawing.Size(700, 450)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1100, 787)
        Me.Panel1.TabIndex = 55
        '
        'ReportDocument_offene_Posten
        '
        Me.ReportDocument_offene_Posten.Body = Nothing
        '
        '
        '
        CType(Me.ReportDocument_offene_Posten, System.Drawing.Printing.PrintDocument).DocumentName = "Kontakt offenen Posten"
        Me.ReportDocument_offene_Posten.PageFooter = Nothing
        Me.ReportDocument_offene_Posten.PageHeader = Nothing
        '
        'ReportDocument_erledigte_Posten
        '
        Me.ReportDocument_erledigte_Posten.Body = Nothing
        '
        '
        '
        CType(Me.ReportDocument_erledigte_Posten, System.Drawing.Printing.PrintDocument).DocumentName = "Kontakt erledigte Posten"
        Me.ReportDocument_erledigte_Posten.PageFooter = Nothing
        Me.ReportDocument_erledigte_Posten.PageHeader = Nothing
        '
        'ReportDocument_Kontaktkarte
        '
        Me.ReportDocument_Kontaktkarte.Body = Nothing
        '
        '
        '
        CType(Me.ReportDocument_Kontaktkarte, System.Drawing.Printing.PrintDocument).DocumentName = "Kontaktkarte"
        Me.ReportDocument_Kontaktkarte.PageFooter = Nothing
        Me.ReportDocument_Kontaktkarte.PageHeader = Nothing
        '
        'ReportDocument_Telefonliste
        '
        Me.ReportDocument_Telefonliste.Body = Nothing
        '
        '
        '
        CType(Me.ReportDocument_Telefonliste, System.Drawing.Printing.PrintDocument).DocumentName = "Telefonliste"
        Me.ReportDocument_Telefonliste.PageFooter = Nothing
        Me.ReportDocument_Telefonliste.PageHeader = Nothing
        '
        'ContextMenuStrip_Personen
        '
        Me.ContextMenuStrip_Personen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InKontaktUmwandelnToolStripMenuItem})
        Me.ContextMenuStrip_Personen.Name = "ContextMenuStrip_Personen"
        Me.ContextMenuStrip_Personen.Size = New System.Drawing.Size(195, 26)
        Me.ContextMenuStrip_Personen.Text = "Liste Personen"
        '
        'InKontaktUmwandelnToolStripMenuItem
        '
        Me.InKontaktUmwandelnToolStripMenuItem.Name = "InKontaktUmwandelnToolStripMenuItem"
        Me.InKontaktUmwandelnToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.InKontaktUmwandelnToolStripMenuItem.Text = "In Kontakt umwandeln"
        '
        'ReportDocument_Quittung
        '
        Me.ReportDocument_Quittung.Body = Nothing
        '
        '
        '
        CType(Me.ReportDocument_Quittung, System.Drawing.Printing.PrintDocument).DocumentName = "Quittung"
        Me.ReportDocument_Quittung.PageFooter = Nothing
        Me.ReportDocument_Quittung.PageHeader = Nothing
        '
        'Kontakt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1100, 787)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Kontakt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kontaktverwaltung"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.ContextMenuKontakt_Kat.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox_Kontakt_Pferde.ResumeLayout(False)
        CType(Me.DataGridView_Pferd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox_Sonder.ResumeLayout(False)
        Me.GroupBox_Sonder.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataPersonen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_Kontakte.ResumeLayout(False)
        Me.ToolStrip_Kontakte.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage_Termine.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Dokumente.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Posten.ResumeLayout(False)
        Me.TabPage_Posten.PerformLayout()
        Me.GroupBox_Posten.ResumeLayout(False)
        CType(Me.DataGridView_Postenliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Posten.ResumeLayout(False)
        Me.TabPage_Kundenkonto.ResumeLayout(False)
        Me.TabPage_Kundenkonto.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Reitstunden.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView_Reitstunden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Leihpferde.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.DataGridView_Leihpferde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Notizen.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        Me.SplitContainer13.Panel2.PerformLayout()
        Me.SplitContainer13.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Memo.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip_Personen.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
