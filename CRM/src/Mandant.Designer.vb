Partial Class Mandant
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mandant))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.Context_Konto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lab_Server = New System.Windows.Forms.Label()
        Me.LabNameORG2 = New System.Windows.Forms.Label()
        Me.LabNachname = New System.Windows.Forms.Label()
        Me.Lab_Kontoname = New System.Windows.Forms.Label()
        Me.Text_Name2 = New System.Windows.Forms.TextBox()
        Me.Text_Strasse = New System.Windows.Forms.TextBox()
        Me.Text_PLZ = New System.Windows.Forms.TextBox()
        Me.Text_Name1 = New System.Windows.Forms.TextBox()
        Me.Text_Ort = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Firma = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Butt_Schließen = New System.Windows.Forms.Button()
        Me.ButLöschenKontakt = New System.Windows.Forms.Button()
        Me.ButÄndern = New System.Windows.Forms.Button()
        Me.ButKontaktSpeichern = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Internet = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.TextBox_Fax = New System.Windows.Forms.TextBox()
        Me.TextBox_Mobile = New System.Windows.Forms.TextBox()
        Me.TextBox_Telefon = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox_UsID = New System.Windows.Forms.TextBox()
        Me.TextBox_Steuer_Nr = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox_SWIFT = New System.Windows.Forms.TextBox()
        Me.TextBox_IBAN = New System.Windows.Forms.TextBox()
        Me.TextBox_Konto = New System.Windows.Forms.TextBox()
        Me.TextBox_BLZ = New System.Windows.Forms.TextBox()
        Me.TextBox_Bank = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_Absender = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox_RegNr = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Allgemein = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox_HIT = New System.Windows.Forms.TextBox()
        Me.TabPage_Kommunikation = New System.Windows.Forms.TabPage()
        Me.TabPage_Konfiguration = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Auswahl = New System.Windows.Forms.ComboBox()
        Me.DataGridView_Auswahl = New System.Windows.Forms.DataGridView()
        Me.ContextMenu_Auswahl = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_OnlineUpdate = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Email_Intervall = New System.Windows.Forms.NumericUpDown()
        Me.TabPage_Textvorlagen = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button_Textvorlage_Einstellervertrag = New System.Windows.Forms.Button()
        Me.TabPage_Finanzen = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Mandant_Ausb = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_SK_Ausbildung = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Mandant_Reit = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox_SK_Reitstunde = New System.Windows.Forms.TextBox()
        Me.TextBox_Format_Rech = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox_Zahlungsbedingung = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Netto_Tage = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Skonto_Tage = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Skonto_Satz = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Button_AllB2B = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBox_RS_MwSt = New System.Windows.Forms.ComboBox()
        Me.ComboBox_RK_MwSt = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Posten_faellig = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_Preis_Reitstunde = New System.Windows.Forms.TextBox()
        Me.TextBox_Preis_Reitkarte = New System.Windows.Forms.TextBox()
        Me.TabPage_Vorlagen_Grafik = New System.Windows.Forms.TabPage()
        Me.PictureBox_Boxenschild = New System.Windows.Forms.PictureBox()
        Me.PictureBox_footer = New System.Windows.Forms.PictureBox()
        Me.PictureBox_header = New System.Windows.Forms.PictureBox()
        Me.GroupBox_Boxenschild = New System.Windows.Forms.GroupBox()
        Me.Button_Boxenschild = New System.Windows.Forms.Button()
        Me.TextBox_Boxenschild = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Blanko_Print_Footer = New System.Windows.Forms.CheckBox()
        Me.Button_Dokument_Footer = New System.Windows.Forms.Button()
        Me.TextBox_Dokument_Footer = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Blanko_Print_Header = New System.Windows.Forms.CheckBox()
        Me.Button_Dokument_Header = New System.Windows.Forms.Button()
        Me.TextBox_Dokument_Header = New System.Windows.Forms.TextBox()
        Me.ComboBox_Mandant = New System.Windows.Forms.ComboBox()
        Me.Button_M_neu = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context_Konto.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Allgemein.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage_Kommunikation.SuspendLayout()
        Me.TabPage_Konfiguration.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.DataGridView_Auswahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_Auswahl.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.NumericUpDown_Email_Intervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Textvorlagen.SuspendLayout()
        Me.TabPage_Finanzen.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox_Zahlungsbedingung.SuspendLayout()
        CType(Me.NumericUpDown_Netto_Tage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Skonto_Tage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Skonto_Satz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumericUpDown_Posten_faellig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Vorlagen_Grafik.SuspendLayout()
        CType(Me.PictureBox_Boxenschild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_footer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Boxenschild.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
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
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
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
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView4.Size = New System.Drawing.Size(190, 85)
        Me.DataGridView4.TabIndex = 1
        '
        'Context_Konto
        '
        Me.Context_Konto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueKategorieToolStripMenuItem})
        Me.Context_Konto.Name = "ContextMenuKaontakt_Kat"
        Me.Context_Konto.Size = New System.Drawing.Size(182, 26)
        '
        'NeueKategorieToolStripMenuItem
        '
        Me.NeueKategorieToolStripMenuItem.Name = "NeueKategorieToolStripMenuItem"
        Me.NeueKategorieToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.NeueKategorieToolStripMenuItem.Text = "Als Standard wählen"
        '
        'Lab_Server
        '
        Me.Lab_Server.AutoSize = True
        Me.Lab_Server.Location = New System.Drawing.Point(7, 128)
        Me.Lab_Server.Name = "Lab_Server"
        Me.Lab_Server.Size = New System.Drawing.Size(27, 13)
        Me.Lab_Server.TabIndex = 26
        Me.Lab_Server.Text = "PLZ"
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(7, 76)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(41, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Name2"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(7, 102)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(42, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Strasse"
        '
        'Lab_Kontoname
        '
        Me.Lab_Kontoname.AutoSize = True
        Me.Lab_Kontoname.Location = New System.Drawing.Point(7, 50)
        Me.Lab_Kontoname.Name = "Lab_Kontoname"
        Me.Lab_Kontoname.Size = New System.Drawing.Size(41, 13)
        Me.Lab_Kontoname.TabIndex = 29
        Me.Lab_Kontoname.Text = "Name1"
        '
        'Text_Name2
        '
        Me.Text_Name2.Location = New System.Drawing.Point(74, 73)
        Me.Text_Name2.Name = "Text_Name2"
        Me.Text_Name2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Name2.Size = New System.Drawing.Size(267, 20)
        Me.Text_Name2.TabIndex = 31
        '
        'Text_Strasse
        '
        Me.Text_Strasse.Location = New System.Drawing.Point(74, 99)
        Me.Text_Strasse.Name = "Text_Strasse"
        Me.Text_Strasse.Size = New System.Drawing.Size(267, 20)
        Me.Text_Strasse.TabIndex = 32
        '
        'Text_PLZ
        '
        Me.Text_PLZ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text_PLZ.Location = New System.Drawing.Point(74, 125)
        Me.Text_PLZ.Name = "Text_PLZ"
        Me.Text_PLZ.Size = New System.Drawing.Size(52, 20)
        Me.Text_PLZ.TabIndex = 33
        '
        'Text_Name1
        '
        Me.Text_Name1.Location = New System.Drawing.Point(74, 47)
        Me.Text_Name1.Name = "Text_Name1"
        Me.Text_Name1.Size = New System.Drawing.Size(267, 20)
        Me.Text_Name1.TabIndex = 34
        '
        'Text_Ort
        '
        Me.Text_Ort.Location = New System.Drawing.Point(159, 125)
        Me.Text_Ort.Name = "Text_Ort"
        Me.Text_Ort.Size = New System.Drawing.Size(182, 20)
        Me.Text_Ort.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(132, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Ort"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_Firma)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Lab_Kontoname)
        Me.GroupBox1.Controls.Add(Me.Text_Strasse)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Text_PLZ)
        Me.GroupBox1.Controls.Add(Me.Text_Ort)
        Me.GroupBox1.Controls.Add(Me.Text_Name2)
        Me.GroupBox1.Controls.Add(Me.Text_Name1)
        Me.GroupBox1.Controls.Add(Me.LabNachname)
        Me.GroupBox1.Controls.Add(Me.Lab_Server)
        Me.GroupBox1.Controls.Add(Me.LabNameORG2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(347, 156)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Anschrift"
        '
        'TextBox_Firma
        '
        Me.TextBox_Firma.Location = New System.Drawing.Point(74, 21)
        Me.TextBox_Firma.Name = "TextBox_Firma"
        Me.TextBox_Firma.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Firma.TabIndex = 66
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Firmenname"
        '
        'Butt_Schließen
        '
        Me.Butt_Schließen.Location = New System.Drawing.Point(302, 413)
        Me.Butt_Schließen.Name = "Butt_Schließen"
        Me.Butt_Schließen.Size = New System.Drawing.Size(80, 25)
        Me.Butt_Schließen.TabIndex = 66
        Me.Butt_Schließen.Text = "Schließen"
        Me.Butt_Schließen.UseVisualStyleBackColor = True
        '
        'ButLöschenKontakt
        '
        Me.ButLöschenKontakt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButLöschenKontakt.Enabled = False
        Me.ButLöschenKontakt.Image = CType(resources.GetObject("ButLöschenKontakt.Image"), System.Drawing.Image)
        Me.ButLöschenKontakt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButLöschenKontakt.Location = New System.Drawing.Point(16, 413)
        Me.ButLöschenKontakt.Name = "ButLöschenKontakt"
        Me.ButLöschenKontakt.Size = New System.Drawing.Size(80, 25)
        Me.ButLöschenKontakt.TabIndex = 51
        Me.ButLöschenKontakt.Text = "Löschen"
        Me.ButLöschenKontakt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButLöschenKontakt.UseVisualStyleBackColor = True
        Me.ButLöschenKontakt.Visible = False
        '
        'ButÄndern
        '
        Me.ButÄndern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButÄndern.Image = CType(resources.GetObject("ButÄndern.Image"), System.Drawing.Image)
        Me.ButÄndern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButÄndern.Location = New System.Drawing.Point(216, 413)
        Me.ButÄndern.Name = "ButÄndern"
        Me.ButÄndern.Size = New System.Drawing.Size(80, 25)
        Me.ButÄndern.TabIndex = 27
        Me.ButÄndern.Text = "Speichern"
        Me.ButÄndern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButÄndern.UseVisualStyleBackColor = True
        '
        'ButKontaktSpeichern
        '
        Me.ButKontaktSpeichern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButKontaktSpeichern.Image = CType(resources.GetObject("ButKontaktSpeichern.Image"), System.Drawing.Image)
        Me.ButKontaktSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButKontaktSpeichern.Location = New System.Drawing.Point(131, 413)
        Me.ButKontaktSpeichern.Name = "ButKontaktSpeichern"
        Me.ButKontaktSpeichern.Size = New System.Drawing.Size(80, 25)
        Me.ButKontaktSpeichern.TabIndex = 50
        Me.ButKontaktSpeichern.Text = "Speichern"
        Me.ButKontaktSpeichern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButKontaktSpeichern.UseVisualStyleBackColor = True
        Me.ButKontaktSpeichern.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_Internet)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.TextBox_Email)
        Me.GroupBox2.Controls.Add(Me.TextBox_Fax)
        Me.GroupBox2.Controls.Add(Me.TextBox_Mobile)
        Me.GroupBox2.Controls.Add(Me.TextBox_Telefon)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 154)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kontaktinformationen"
        '
        'TextBox_Internet
        '
        Me.TextBox_Internet.Location = New System.Drawing.Point(74, 122)
        Me.TextBox_Internet.Name = "TextBox_Internet"
        Me.TextBox_Internet.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Internet.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 125)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 13)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Internet"
        '
        'TextBox_Email
        '
        Me.TextBox_Email.Location = New System.Drawing.Point(74, 96)
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Email.TabIndex = 7
        '
        'TextBox_Fax
        '
        Me.TextBox_Fax.Location = New System.Drawing.Point(74, 71)
        Me.TextBox_Fax.Name = "TextBox_Fax"
        Me.TextBox_Fax.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Fax.TabIndex = 6
        '
        'TextBox_Mobile
        '
        Me.TextBox_Mobile.Location = New System.Drawing.Point(74, 45)
        Me.TextBox_Mobile.Name = "TextBox_Mobile"
        Me.TextBox_Mobile.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Mobile.TabIndex = 5
        '
        'TextBox_Telefon
        '
        Me.TextBox_Telefon.Location = New System.Drawing.Point(74, 19)
        Me.TextBox_Telefon.Name = "TextBox_Telefon"
        Me.TextBox_Telefon.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Telefon.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Email"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Fax"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Mobil"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Telefon"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox_UsID)
        Me.GroupBox3.Controls.Add(Me.TextBox_Steuer_Nr)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 267)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(347, 78)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Steuerinformationen"
        '
        'TextBox_UsID
        '
        Me.TextBox_UsID.Location = New System.Drawing.Point(74, 47)
        Me.TextBox_UsID.Name = "TextBox_UsID"
        Me.TextBox_UsID.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_UsID.TabIndex = 3
        '
        'TextBox_Steuer_Nr
        '
        Me.TextBox_Steuer_Nr.Location = New System.Drawing.Point(74, 21)
        Me.TextBox_Steuer_Nr.Name = "TextBox_Steuer_Nr"
        Me.TextBox_Steuer_Nr.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Steuer_Nr.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Ust-ID"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Steuernr.:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox_SWIFT)
        Me.GroupBox4.Controls.Add(Me.TextBox_IBAN)
        Me.GroupBox4.Controls.Add(Me.TextBox_Konto)
        Me.GroupBox4.Controls.Add(Me.TextBox_BLZ)
        Me.GroupBox4.Controls.Add(Me.TextBox_Bank)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 181)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(347, 151)
        Me.GroupBox4.TabIndex = 69
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bankinformation"
        '
        'TextBox_SWIFT
        '
        Me.TextBox_SWIFT.Location = New System.Drawing.Point(74, 119)
        Me.TextBox_SWIFT.Name = "TextBox_SWIFT"
        Me.TextBox_SWIFT.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_SWIFT.TabIndex = 9
        '
        'TextBox_IBAN
        '
        Me.TextBox_IBAN.Location = New System.Drawing.Point(74, 93)
        Me.TextBox_IBAN.Name = "TextBox_IBAN"
        Me.TextBox_IBAN.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_IBAN.TabIndex = 8
        '
        'TextBox_Konto
        '
        Me.TextBox_Konto.Location = New System.Drawing.Point(74, 67)
        Me.TextBox_Konto.Name = "TextBox_Konto"
        Me.TextBox_Konto.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Konto.TabIndex = 7
        '
        'TextBox_BLZ
        '
        Me.TextBox_BLZ.Location = New System.Drawing.Point(74, 41)
        Me.TextBox_BLZ.Name = "TextBox_BLZ"
        Me.TextBox_BLZ.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_BLZ.TabIndex = 6
        '
        'TextBox_Bank
        '
        Me.TextBox_Bank.Location = New System.Drawing.Point(74, 15)
        Me.TextBox_Bank.Name = "TextBox_Bank"
        Me.TextBox_Bank.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Bank.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "BIC/ SWIFT"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "IBAN"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Konto"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "BLZ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Bankname"
        '
        'TextBox_Absender
        '
        Me.TextBox_Absender.Location = New System.Drawing.Point(74, 17)
        Me.TextBox_Absender.Name = "TextBox_Absender"
        Me.TextBox_Absender.Size = New System.Drawing.Size(267, 20)
        Me.TextBox_Absender.TabIndex = 70
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Absender"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox_Absender)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 168)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(347, 46)
        Me.GroupBox5.TabIndex = 72
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Absenderinformationen"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox_RegNr)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(189, 41)
        Me.GroupBox6.TabIndex = 73
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Tierseuchenkasse"
        '
        'TextBox_RegNr
        '
        Me.TextBox_RegNr.Location = New System.Drawing.Point(74, 15)
        Me.TextBox_RegNr.Name = "TextBox_RegNr"
        Me.TextBox_RegNr.Size = New System.Drawing.Size(108, 20)
        Me.TextBox_RegNr.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Reg. Nr."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Allgemein)
        Me.TabControl1.Controls.Add(Me.TabPage_Kommunikation)
        Me.TabControl1.Controls.Add(Me.TabPage_Konfiguration)
        Me.TabControl1.Controls.Add(Me.TabPage_Textvorlagen)
        Me.TabControl1.Controls.Add(Me.TabPage_Finanzen)
        Me.TabControl1.Controls.Add(Me.TabPage_Vorlagen_Grafik)
        Me.TabControl1.Location = New System.Drawing.Point(12, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(373, 379)
        Me.TabControl1.TabIndex = 74
        '
        'TabPage_Allgemein
        '
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox10)
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox1)
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox3)
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox5)
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox6)
        Me.TabPage_Allgemein.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Allgemein.Name = "TabPage_Allgemein"
        Me.TabPage_Allgemein.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Allgemein.Size = New System.Drawing.Size(365, 353)
        Me.TabPage_Allgemein.TabIndex = 0
        Me.TabPage_Allgemein.Text = "Allgemein"
        Me.TabPage_Allgemein.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox_HIT)
        Me.GroupBox10.Location = New System.Drawing.Point(201, 220)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(152, 41)
        Me.GroupBox10.TabIndex = 74
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "HIT"
        '
        'TextBox_HIT
        '
        Me.TextBox_HIT.Location = New System.Drawing.Point(6, 15)
        Me.TextBox_HIT.Name = "TextBox_HIT"
        Me.TextBox_HIT.Size = New System.Drawing.Size(140, 20)
        Me.TextBox_HIT.TabIndex = 0
        '
        'TabPage_Kommunikation
        '
        Me.TabPage_Kommunikation.Controls.Add(Me.GroupBox2)
        Me.TabPage_Kommunikation.Controls.Add(Me.GroupBox4)
        Me.TabPage_Kommunikation.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Kommunikation.Name = "TabPage_Kommunikation"
        Me.TabPage_Kommunikation.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Kommunikation.Size = New System.Drawing.Size(365, 353)
        Me.TabPage_Kommunikation.TabIndex = 1
        Me.TabPage_Kommunikation.Text = "Kommunikation"
        Me.TabPage_Kommunikation.UseVisualStyleBackColor = True
        '
        'TabPage_Konfiguration
        '
        Me.TabPage_Konfiguration.Controls.Add(Me.GroupBox15)
        Me.TabPage_Konfiguration.Controls.Add(Me.GroupBox9)
        Me.TabPage_Konfiguration.Controls.Add(Me.GroupBox8)
        Me.TabPage_Konfiguration.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Konfiguration.Name = "TabPage_Konfiguration"
        Me.TabPage_Konfiguration.Size = New System.Drawing.Size(365, 353)
        Me.TabPage_Konfiguration.TabIndex = 2
        Me.TabPage_Konfiguration.Text = "Konfiguration"
        Me.TabPage_Konfiguration.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.ComboBox_Auswahl)
        Me.GroupBox15.Controls.Add(Me.DataGridView_Auswahl)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 76)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(209, 264)
        Me.GroupBox15.TabIndex = 102
        Me.GroupBox15.TabStop = False
        '
        'ComboBox_Auswahl
        '
        Me.ComboBox_Auswahl.FormattingEnabled = True
        Me.ComboBox_Auswahl.Items.AddRange(New Object() {"Lieferarten", "MwSt Sätze", "Zahlarten", "Einstreuarten"})
        Me.ComboBox_Auswahl.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox_Auswahl.Name = "ComboBox_Auswahl"
        Me.ComboBox_Auswahl.Size = New System.Drawing.Size(194, 21)
        Me.ComboBox_Auswahl.TabIndex = 102
        '
        'DataGridView_Auswahl
        '
        Me.DataGridView_Auswahl.AllowUserToResizeColumns = False
        Me.DataGridView_Auswahl.AllowUserToResizeRows = False
        Me.DataGridView_Auswahl.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Auswahl.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Auswahl.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Auswahl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView_Auswahl.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Auswahl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Auswahl.ContextMenuStrip = Me.ContextMenu_Auswahl
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Auswahl.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_Auswahl.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView_Auswahl.Location = New System.Drawing.Point(6, 46)
        Me.DataGridView_Auswahl.Name = "DataGridView_Auswahl"
        Me.DataGridView_Auswahl.ReadOnly = True
        Me.DataGridView_Auswahl.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Auswahl.RowHeadersVisible = False
        Me.DataGridView_Auswahl.RowHeadersWidth = 5
        Me.DataGridView_Auswahl.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Auswahl.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Auswahl.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Auswahl.Size = New System.Drawing.Size(194, 212)
        Me.DataGridView_Auswahl.TabIndex = 100
        '
        'ContextMenu_Auswahl
        '
        Me.ContextMenu_Auswahl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.UmbenennenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.ContextMenu_Auswahl.Name = "ContextMenuKaontakt_Kat"
        Me.ContextMenu_Auswahl.Size = New System.Drawing.Size(147, 70)
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Image = My.Resources.Resources.bullet_plus
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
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
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CheckBox_OnlineUpdate)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(209, 63)
        Me.GroupBox9.TabIndex = 58
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Online Update"
        '
        'CheckBox_OnlineUpdate
        '
        Me.CheckBox_OnlineUpdate.AutoSize = True
        Me.CheckBox_OnlineUpdate.Location = New System.Drawing.Point(9, 25)
        Me.CheckBox_OnlineUpdate.Name = "CheckBox_OnlineUpdate"
        Me.CheckBox_OnlineUpdate.Size = New System.Drawing.Size(191, 17)
        Me.CheckBox_OnlineUpdate.TabIndex = 0
        Me.CheckBox_OnlineUpdate.Text = "automatisch nach Updates suchen"
        Me.CheckBox_OnlineUpdate.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown_Email_Intervall)
        Me.GroupBox8.Location = New System.Drawing.Point(221, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(132, 62)
        Me.GroupBox8.TabIndex = 57
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Email"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Abrufzeit in Minuten"
        '
        'NumericUpDown_Email_Intervall
        '
        Me.NumericUpDown_Email_Intervall.Location = New System.Drawing.Point(6, 33)
        Me.NumericUpDown_Email_Intervall.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Email_Intervall.Name = "NumericUpDown_Email_Intervall"
        Me.NumericUpDown_Email_Intervall.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_Email_Intervall.TabIndex = 0
        Me.NumericUpDown_Email_Intervall.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Email_Intervall.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabPage_Textvorlagen
        '
        Me.TabPage_Textvorlagen.Controls.Add(Me.Button2)
        Me.TabPage_Textvorlagen.Controls.Add(Me.Button_Textvorlage_Einstellervertrag)
        Me.TabPage_Textvorlagen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Textvorlagen.Name = "TabPage_Textvorlagen"
        Me.TabPage_Textvorlagen.Size = New System.Drawing.Size(365, 353)
        Me.TabPage_Textvorlagen.TabIndex = 3
        Me.TabPage_Textvorlagen.Text = "Textvorlagen"
        Me.TabPage_Textvorlagen.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(20, 54)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Textvorlagen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button_Textvorlage_Einstellervertrag
        '
        Me.Button_Textvorlage_Einstellervertrag.Location = New System.Drawing.Point(20, 23)
        Me.Button_Textvorlage_Einstellervertrag.Name = "Button_Textvorlage_Einstellervertrag"
        Me.Button_Textvorlage_Einstellervertrag.Size = New System.Drawing.Size(100, 25)
        Me.Button_Textvorlage_Einstellervertrag.TabIndex = 0
        Me.Button_Textvorlage_Einstellervertrag.Text = "Einstellervertrag"
        Me.Button_Textvorlage_Einstellervertrag.UseVisualStyleBackColor = True
        '
        'TabPage_Finanzen
        '
        Me.TabPage_Finanzen.Controls.Add(Me.Label31)
        Me.TabPage_Finanzen.Controls.Add(Me.GroupBox14)
        Me.TabPage_Finanzen.Controls.Add(Me.GroupBox13)
        Me.TabPage_Finanzen.Controls.Add(Me.TextBox_Format_Rech)
        Me.TabPage_Finanzen.Controls.Add(Me.Label30)
        Me.TabPage_Finanzen.Controls.Add(Me.GroupBox_Zahlungsbedingung)
        Me.TabPage_Finanzen.Controls.Add(Me.GroupBox7)
        Me.TabPage_Finanzen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Finanzen.Name = "TabPage_Finanzen"
        Me.TabPage_Finanzen.Size = New System.Drawing.Size(365, 353)
        Me.TabPage_Finanzen.TabIndex = 4
        Me.TabPage_Finanzen.Text = "Finanzen"
        Me.TabPage_Finanzen.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.ComboBox_Mandant_Ausb)
        Me.GroupBox14.Controls.Add(Me.Label29)
        Me.GroupBox14.Controls.Add(Me.TextBox_SK_Ausbildung)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 239)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(347, 62)
        Me.GroupBox14.TabIndex = 64
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Ausbildung"
        '
        'ComboBox_Mandant_Ausb
        '
        Me.ComboBox_Mandant_Ausb.FormattingEnabled = True
        Me.ComboBox_Mandant_Ausb.Location = New System.Drawing.Point(220, 35)
        Me.ComboBox_Mandant_Ausb.Name = "ComboBox_Mandant_Ausb"
        Me.ComboBox_Mandant_Ausb.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Mandant_Ausb.TabIndex = 61
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(76, 13)
        Me.Label29.TabIndex = 60
        Me.Label29.Text = "SK Ausbildung"
        '
        'TextBox_SK_Ausbildung
        '
        Me.TextBox_SK_Ausbildung.Location = New System.Drawing.Point(24, 35)
        Me.TextBox_SK_Ausbildung.Name = "TextBox_SK_Ausbildung"
        Me.TextBox_SK_Ausbildung.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_SK_Ausbildung.TabIndex = 58
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ComboBox_Mandant_Reit)
        Me.GroupBox13.Controls.Add(Me.Label28)
        Me.GroupBox13.Controls.Add(Me.TextBox_SK_Reitstunde)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 171)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(347, 63)
        Me.GroupBox13.TabIndex = 63
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Reitstunden"
        '
        'ComboBox_Mandant_Reit
        '
        Me.ComboBox_Mandant_Reit.FormattingEnabled = True
        Me.ComboBox_Mandant_Reit.Location = New System.Drawing.Point(220, 35)
        Me.ComboBox_Mandant_Reit.Name = "ComboBox_Mandant_Reit"
        Me.ComboBox_Mandant_Reit.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Mandant_Reit.TabIndex = 60
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(21, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 13)
        Me.Label28.TabIndex = 59
        Me.Label28.Text = "SK Reitstunden "
        '
        'TextBox_SK_Reitstunde
        '
        Me.TextBox_SK_Reitstunde.Location = New System.Drawing.Point(14, 35)
        Me.TextBox_SK_Reitstunde.Name = "TextBox_SK_Reitstunde"
        Me.TextBox_SK_Reitstunde.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_SK_Reitstunde.TabIndex = 57
        '
        'TextBox_Format_Rech
        '
        Me.TextBox_Format_Rech.Location = New System.Drawing.Point(17, 323)
        Me.TextBox_Format_Rech.Name = "TextBox_Format_Rech"
        Me.TextBox_Format_Rech.Size = New System.Drawing.Size(160, 20)
        Me.TextBox_Format_Rech.TabIndex = 62
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 307)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(163, 13)
        Me.Label30.TabIndex = 61
        Me.Label30.Text = "Formatierung Rechnungsnummer"
        '
        'GroupBox_Zahlungsbedingung
        '
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label26)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label23)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.NumericUpDown_Netto_Tage)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.NumericUpDown_Skonto_Tage)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label24)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label25)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.NumericUpDown_Skonto_Satz)
        Me.GroupBox_Zahlungsbedingung.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox_Zahlungsbedingung.Name = "GroupBox_Zahlungsbedingung"
        Me.GroupBox_Zahlungsbedingung.Size = New System.Drawing.Size(347, 54)
        Me.GroupBox_Zahlungsbedingung.TabIndex = 56
        Me.GroupBox_Zahlungsbedingung.TabStop = False
        Me.GroupBox_Zahlungsbedingung.Text = "Standard Zahlungsbedingungen"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Skonto"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(251, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Tage ohne Abzug"
        '
        'NumericUpDown_Netto_Tage
        '
        Me.NumericUpDown_Netto_Tage.Location = New System.Drawing.Point(205, 19)
        Me.NumericUpDown_Netto_Tage.Name = "NumericUpDown_Netto_Tage"
        Me.NumericUpDown_Netto_Tage.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown_Netto_Tage.TabIndex = 8
        Me.NumericUpDown_Netto_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Skonto_Tage
        '
        Me.NumericUpDown_Skonto_Tage.Location = New System.Drawing.Point(47, 19)
        Me.NumericUpDown_Skonto_Tage.Name = "NumericUpDown_Skonto_Tage"
        Me.NumericUpDown_Skonto_Tage.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown_Skonto_Tage.TabIndex = 7
        Me.NumericUpDown_Skonto_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(89, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Tage"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(164, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "% oder"
        '
        'NumericUpDown_Skonto_Satz
        '
        Me.NumericUpDown_Skonto_Satz.Location = New System.Drawing.Point(121, 19)
        Me.NumericUpDown_Skonto_Satz.Name = "NumericUpDown_Skonto_Satz"
        Me.NumericUpDown_Skonto_Satz.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown_Skonto_Satz.TabIndex = 4
        Me.NumericUpDown_Skonto_Satz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button_AllB2B)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.ComboBox_RS_MwSt)
        Me.GroupBox7.Controls.Add(Me.ComboBox_RK_MwSt)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown_Posten_faellig)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.TextBox_Preis_Reitstunde)
        Me.GroupBox7.Controls.Add(Me.TextBox_Preis_Reitkarte)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(347, 101)
        Me.GroupBox7.TabIndex = 55
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Finanzen"
        '
        'Button_AllB2B
        '
        Me.Button_AllB2B.Location = New System.Drawing.Point(294, 76)
        Me.Button_AllB2B.Name = "Button_AllB2B"
        Me.Button_AllB2B.Size = New System.Drawing.Size(47, 23)
        Me.Button_AllB2B.TabIndex = 58
        Me.Button_AllB2B.Text = "AllB2B"
        Me.Button_AllB2B.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(263, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "MwSt Sätze"
        '
        'ComboBox_RS_MwSt
        '
        Me.ComboBox_RS_MwSt.FormattingEnabled = True
        Me.ComboBox_RS_MwSt.Location = New System.Drawing.Point(212, 41)
        Me.ComboBox_RS_MwSt.Name = "ComboBox_RS_MwSt"
        Me.ComboBox_RS_MwSt.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox_RS_MwSt.TabIndex = 56
        '
        'ComboBox_RK_MwSt
        '
        Me.ComboBox_RK_MwSt.FormattingEnabled = True
        Me.ComboBox_RK_MwSt.Location = New System.Drawing.Point(212, 15)
        Me.ComboBox_RK_MwSt.Name = "ComboBox_RK_MwSt"
        Me.ComboBox_RK_MwSt.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox_RK_MwSt.TabIndex = 55
        '
        'NumericUpDown_Posten_faellig
        '
        Me.NumericUpDown_Posten_faellig.Location = New System.Drawing.Point(141, 71)
        Me.NumericUpDown_Posten_faellig.Name = "NumericUpDown_Posten_faellig"
        Me.NumericUpDown_Posten_faellig.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_Posten_faellig.TabIndex = 54
        Me.NumericUpDown_Posten_faellig.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Posten_faellig.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Preis Reitkarten"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(193, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "€"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(102, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Preis pro Reitstunde"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(193, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "€"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 71)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Postenfälligkeit in Tagen"
        '
        'TextBox_Preis_Reitstunde
        '
        Me.TextBox_Preis_Reitstunde.Location = New System.Drawing.Point(141, 42)
        Me.TextBox_Preis_Reitstunde.Name = "TextBox_Preis_Reitstunde"
        Me.TextBox_Preis_Reitstunde.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_Preis_Reitstunde.TabIndex = 4
        Me.TextBox_Preis_Reitstunde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox_Preis_Reitkarte
        '
        Me.TextBox_Preis_Reitkarte.Location = New System.Drawing.Point(141, 16)
        Me.TextBox_Preis_Reitkarte.Name = "TextBox_Preis_Reitkarte"
        Me.TextBox_Preis_Reitkarte.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_Preis_Reitkarte.TabIndex = 3
        Me.TextBox_Preis_Reitkarte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage_Vorlagen_Grafik
        '
        Me.TabPage_Vorlagen_Grafik.Controls.Add(Me.PictureBox_Boxenschild)
        Me.TabPage_Vorlagen_Grafik.Controls.Add(Me.PictureBox_footer)
        Me.TabPage_Vorlagen_Grafik.Controls.Add(Me.PictureBox_header)
        Me.TabPage_Vorlagen_Grafik.Controls.Add(Me.GroupBox_Boxenschild)
        Me.TabPage_Vorlagen_Grafik.Controls.Add(Me.GroupBox12)
        Me.TabPage_Vorlagen_Grafik.Controls.Add(Me.GroupBox11)
        Me.TabPage_Vorlagen_Grafik.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Vorlagen_Grafik.Name = "TabPage_Vorlagen_Grafik"
        Me.TabPage_Vorlagen_Grafik.Size = New System.Drawing.Size(365, 353)
        Me.TabPage_Vorlagen_Grafik.TabIndex = 5
        Me.TabPage_Vorlagen_Grafik.Text = "Grafikvorlagen"
        Me.TabPage_Vorlagen_Grafik.UseVisualStyleBackColor = True
        '
        'PictureBox_Boxenschild
        '
        Me.PictureBox_Boxenschild.Image = My.Resources.Resources.blank
        Me.PictureBox_Boxenschild.Location = New System.Drawing.Point(9, 293)
        Me.PictureBox_Boxenschild.Name = "PictureBox_Boxenschild"
        Me.PictureBox_Boxenschild.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox_Boxenschild.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Boxenschild.TabIndex = 63
        Me.PictureBox_Boxenschild.TabStop = False
        '
        'PictureBox_footer
        '
        Me.PictureBox_footer.Image = My.Resources.Resources.blank
        Me.PictureBox_footer.Location = New System.Drawing.Point(9, 181)
        Me.PictureBox_footer.Name = "PictureBox_footer"
        Me.PictureBox_footer.Size = New System.Drawing.Size(347, 50)
        Me.PictureBox_footer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_footer.TabIndex = 62
        Me.PictureBox_footer.TabStop = False
        '
        'PictureBox_header
        '
        Me.PictureBox_header.Image = My.Resources.Resources.blank
        Me.PictureBox_header.Location = New System.Drawing.Point(9, 66)
        Me.PictureBox_header.Name = "PictureBox_header"
        Me.PictureBox_header.Size = New System.Drawing.Size(347, 50)
        Me.PictureBox_header.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_header.TabIndex = 61
        Me.PictureBox_header.TabStop = False
        '
        'GroupBox_Boxenschild
        '
        Me.GroupBox_Boxenschild.Controls.Add(Me.Button_Boxenschild)
        Me.GroupBox_Boxenschild.Controls.Add(Me.TextBox_Boxenschild)
        Me.GroupBox_Boxenschild.Location = New System.Drawing.Point(9, 234)
        Me.GroupBox_Boxenschild.Name = "GroupBox_Boxenschild"
        Me.GroupBox_Boxenschild.Size = New System.Drawing.Size(347, 53)
        Me.GroupBox_Boxenschild.TabIndex = 56
        Me.GroupBox_Boxenschild.TabStop = False
        Me.GroupBox_Boxenschild.Text = "Boxenschild"
        '
        'Button_Boxenschild
        '
        Me.Button_Boxenschild.Location = New System.Drawing.Point(266, 17)
        Me.Button_Boxenschild.Name = "Button_Boxenschild"
        Me.Button_Boxenschild.Size = New System.Drawing.Size(75, 23)
        Me.Button_Boxenschild.TabIndex = 1
        Me.Button_Boxenschild.Text = "Suchen"
        Me.Button_Boxenschild.UseVisualStyleBackColor = True
        '
        'TextBox_Boxenschild
        '
        Me.TextBox_Boxenschild.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_Boxenschild.Name = "TextBox_Boxenschild"
        Me.TextBox_Boxenschild.Size = New System.Drawing.Size(254, 20)
        Me.TextBox_Boxenschild.TabIndex = 0
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CheckBox_Blanko_Print_Footer)
        Me.GroupBox12.Controls.Add(Me.Button_Dokument_Footer)
        Me.GroupBox12.Controls.Add(Me.TextBox_Dokument_Footer)
        Me.GroupBox12.Location = New System.Drawing.Point(9, 122)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(347, 53)
        Me.GroupBox12.TabIndex = 60
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Grafik Dokumenten Fuß"
        '
        'CheckBox_Blanko_Print_Footer
        '
        Me.CheckBox_Blanko_Print_Footer.AutoSize = True
        Me.CheckBox_Blanko_Print_Footer.Location = New System.Drawing.Point(272, 21)
        Me.CheckBox_Blanko_Print_Footer.Name = "CheckBox_Blanko_Print_Footer"
        Me.CheckBox_Blanko_Print_Footer.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox_Blanko_Print_Footer.TabIndex = 2
        Me.CheckBox_Blanko_Print_Footer.Text = "blanko"
        Me.CheckBox_Blanko_Print_Footer.UseVisualStyleBackColor = True
        '
        'Button_Dokument_Footer
        '
        Me.Button_Dokument_Footer.Location = New System.Drawing.Point(191, 17)
        Me.Button_Dokument_Footer.Name = "Button_Dokument_Footer"
        Me.Button_Dokument_Footer.Size = New System.Drawing.Size(75, 23)
        Me.Button_Dokument_Footer.TabIndex = 1
        Me.Button_Dokument_Footer.Text = "Suchen"
        Me.Button_Dokument_Footer.UseVisualStyleBackColor = True
        '
        'TextBox_Dokument_Footer
        '
        Me.TextBox_Dokument_Footer.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_Dokument_Footer.Name = "TextBox_Dokument_Footer"
        Me.TextBox_Dokument_Footer.Size = New System.Drawing.Size(179, 20)
        Me.TextBox_Dokument_Footer.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CheckBox_Blanko_Print_Header)
        Me.GroupBox11.Controls.Add(Me.Button_Dokument_Header)
        Me.GroupBox11.Controls.Add(Me.TextBox_Dokument_Header)
        Me.GroupBox11.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(347, 53)
        Me.GroupBox11.TabIndex = 59
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Grafik Dokumentenkopf"
        '
        'CheckBox_Blanko_Print_Header
        '
        Me.CheckBox_Blanko_Print_Header.AutoSize = True
        Me.CheckBox_Blanko_Print_Header.Location = New System.Drawing.Point(272, 19)
        Me.CheckBox_Blanko_Print_Header.Name = "CheckBox_Blanko_Print_Header"
        Me.CheckBox_Blanko_Print_Header.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox_Blanko_Print_Header.TabIndex = 2
        Me.CheckBox_Blanko_Print_Header.Text = "blanko"
        Me.CheckBox_Blanko_Print_Header.UseVisualStyleBackColor = True
        '
        'Button_Dokument_Header
        '
        Me.Button_Dokument_Header.Location = New System.Drawing.Point(191, 16)
        Me.Button_Dokument_Header.Name = "Button_Dokument_Header"
        Me.Button_Dokument_Header.Size = New System.Drawing.Size(75, 23)
        Me.Button_Dokument_Header.TabIndex = 1
        Me.Button_Dokument_Header.Text = "Suchen"
        Me.Button_Dokument_Header.UseVisualStyleBackColor = True
        '
        'TextBox_Dokument_Header
        '
        Me.TextBox_Dokument_Header.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_Dokument_Header.Name = "TextBox_Dokument_Header"
        Me.TextBox_Dokument_Header.Size = New System.Drawing.Size(179, 20)
        Me.TextBox_Dokument_Header.TabIndex = 0
        '
        'ComboBox_Mandant
        '
        Me.ComboBox_Mandant.FormattingEnabled = True
        Me.ComboBox_Mandant.Location = New System.Drawing.Point(43, 4)
        Me.ComboBox_Mandant.Name = "ComboBox_Mandant"
        Me.ComboBox_Mandant.Size = New System.Drawing.Size(342, 21)
        Me.ComboBox_Mandant.TabIndex = 75
        '
        'Button_M_neu
        '
        Me.Button_M_neu.Image = My.Resources.Resources.bullet_plus
        Me.Button_M_neu.Location = New System.Drawing.Point(14, 4)
        Me.Button_M_neu.Name = "Button_M_neu"
        Me.Button_M_neu.Size = New System.Drawing.Size(23, 23)
        Me.Button_M_neu.TabIndex = 76
        Me.Button_M_neu.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(247, 315)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(102, 26)
        Me.Label31.TabIndex = 65
        Me.Label31.Text = "%DD %MM %YYYY " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%Nummer %Zähler"
        '
        'Mandant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(394, 446)
        Me.Controls.Add(Me.Button_M_neu)
        Me.Controls.Add(Me.ComboBox_Mandant)
        Me.Controls.Add(Me.ButKontaktSpeichern)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Butt_Schließen)
        Me.Controls.Add(Me.ButLöschenKontakt)
        Me.Controls.Add(Me.ButÄndern)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Mandant"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Firmendaten konfigurieren"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context_Konto.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Allgemein.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage_Kommunikation.ResumeLayout(False)
        Me.TabPage_Konfiguration.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.DataGridView_Auswahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_Auswahl.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.NumericUpDown_Email_Intervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Textvorlagen.ResumeLayout(False)
        Me.TabPage_Finanzen.ResumeLayout(False)
        Me.TabPage_Finanzen.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox_Zahlungsbedingung.ResumeLayout(False)
        Me.GroupBox_Zahlungsbedingung.PerformLayout()
        CType(Me.NumericUpDown_Netto_Tage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Skonto_Tage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Skonto_Satz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.NumericUpDown_Posten_faellig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Vorlagen_Grafik.ResumeLayout(False)
        CType(Me.PictureBox_Boxenschild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_footer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Boxenschild.ResumeLayout(False)
        Me.GroupBox_Boxenschild.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
