Partial Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pferde))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuKontakt_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Kontaktliste = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Allgemein = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Zuchtdaten = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Beritt = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Ausb_Train = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Trainer = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Abrechnung = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button_Auswahl_TA = New System.Windows.Forms.Button()
        Me.Button_Auswahl_Schmied = New System.Windows.Forms.Button()
        Me.Button_Auswahl_Züchter = New System.Windows.Forms.Button()
        Me.Button_Auswahl_Besitzer = New System.Windows.Forms.Button()
        Me.Panel_Plugin = New System.Windows.Forms.Panel()
        Me.ButtPferde_Farbe = New System.Windows.Forms.Button()
        Me.CheckBox_Verleihpferd = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Zuechter = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button_Wurmkur = New System.Windows.Forms.Button()
        Me.Button_Schmied = New System.Windows.Forms.Button()
        Me.Button_Impfen = New System.Windows.Forms.Button()
        Me.Label_nächste_Wurmkur = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label_nächster_Schmiedtermin = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label_nächster_Impftermin = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_Chipnummer = New System.Windows.Forms.TextBox()
        Me.CheckBox_Schulpferd = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Bestandsbuchpflichtig = New System.Windows.Forms.CheckBox()
        Me.Label_Boxenname = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ContextMenuStripTools = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LetzteBelegungLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Meter = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text_Stockmass = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Farbe = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox_TA = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_Schmied = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox_Besitzer = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Geschlecht = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabKategorie = New System.Windows.Forms.Label()
        Me.ComboBox_Kategorie = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Pensionspferd = New System.Windows.Forms.CheckBox()
        Me.TextGeburtstag = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabKontaktID = New System.Windows.Forms.Label()
        Me.LabNameORG1 = New System.Windows.Forms.Label()
        Me.LabNameORG2 = New System.Windows.Forms.Label()
        Me.LabNachname = New System.Windows.Forms.Label()
        Me.LabVorname = New System.Windows.Forms.Label()
        Me.Text_Pferdenamen = New System.Windows.Forms.TextBox()
        Me.Text_Lebensnummer = New System.Windows.Forms.TextBox()
        Me.Text_Rasse = New System.Windows.Forms.TextBox()
        Me.Text_Zuchtverband = New System.Windows.Forms.TextBox()
        Me.TextKontaktnummer = New System.Windows.Forms.TextBox()
        Me.TabPage_Stammbaum = New System.Windows.Forms.TabPage()
        Me.TextBox_SB2 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB1 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_30 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_29 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_28 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_27 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_26 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_25 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_24 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_23 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_22 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_21 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_20 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_19 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_18 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_17 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_16 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_15 = New System.Windows.Forms.TextBox()
        Me.ComboBoxSB_2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxSB_1 = New System.Windows.Forms.ComboBox()
        Me.Label_aus_der = New System.Windows.Forms.Label()
        Me.Label_von = New System.Windows.Forms.Label()
        Me.TextBox_SB_13 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_12 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_11 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_10 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_9 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_8 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_6 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_7 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_14 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_SB_5 = New System.Windows.Forms.TextBox()
        Me.TabPage_Zuchtdaten_Stuten = New System.Windows.Forms.TabPage()
        Me.ComboBox_Traechtigkeit = New System.Windows.Forms.ComboBox()
        Me.GroupBox_nächste_Rosse = New System.Windows.Forms.GroupBox()
        Me.Button_Termin_Rosse = New System.Windows.Forms.Button()
        Me.Button_Neue_Rosse = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label_nächste_Rosse = New System.Windows.Forms.Label()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage_Nachkommen = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Nachkommen = New System.Windows.Forms.DataGridView()
        Me.TabPage_Besamungen = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Besamungen = New System.Windows.Forms.DataGridView()
        Me.TabPage_Rosse = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Rosse = New System.Windows.Forms.DataGridView()
        Me.TabPage_Abfohlen = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Abfohlen = New System.Windows.Forms.DataGridView()
        Me.CheckBox_Trächtig = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Trächtig = New System.Windows.Forms.GroupBox()
        Me.Button_Termin_Abfohlen = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label_Abfohltermin = New System.Windows.Forms.Label()
        Me.Button_Neuer_Abfohltermin = New System.Windows.Forms.Button()
        Me.TabPage_Zuchtdaten_Hengst = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage_Deckliste = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_Deckgeld_Netto = New System.Windows.Forms.Label()
        Me.Label_Deckgeld_Brutto = New System.Windows.Forms.Label()
        Me.Button_Vor_Decklist = New System.Windows.Forms.Button()
        Me.Button_Zurück_Decklist = New System.Windows.Forms.Button()
        Me.Button_Deckliste_drucken = New System.Windows.Forms.Button()
        Me.Button_Anzeigen_Deckliste = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis_Deckliste = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Von_Deckliste = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Deckliste = New System.Windows.Forms.DataGridView()
        Me.TabPage_Hengstnachkommen = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Hengstnachkommen = New System.Windows.Forms.DataGridView()
        Me.TabPage_Futterplan = New System.Windows.Forms.TabPage()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_5 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_4 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Futter_1 = New System.Windows.Forms.RichTextBox()
        Me.TabPage_Bemerkungen = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Gesonderte_Bemerkung = New System.Windows.Forms.RichTextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.RichTextKontaktBemerkung = New System.Windows.Forms.RichTextBox()
        Me.ComboBox_Kurzwahl = New System.Windows.Forms.ComboBox()
        Me.Button_vor = New System.Windows.Forms.Button()
        Me.Button_zurück = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.Button_Bestand_Aktualisieren = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.ContextMenuStrip_Posten = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PostenBezahlenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostenStornierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage_Termine = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.DataGridKontaktTermine = New System.Windows.Forms.DataGridView()
        Me.TabPage_TA = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_TA = New System.Windows.Forms.DataGridView()
        Me.TabPage_Dokumente = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewKontakte_DMS = New System.Windows.Forms.DataGridView()
        Me.TabPage_Beritttagebuch = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Beritt = New System.Windows.Forms.DataGridView()
        Me.TabPage_Reitstunden = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Reitstunden = New System.Windows.Forms.DataGridView()
        Me.TabPage_Verleih = New System.Windows.Forms.TabPage()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Verleih = New System.Windows.Forms.DataGridView()
        Me.TabPage_Posten = New System.Windows.Forms.TabPage()
        Me.CheckBox_nur_offene_Posten = New System.Windows.Forms.CheckBox()
        Me.Label_Saldo = New System.Windows.Forms.Label()
        Me.Label_Gesamt = New System.Windows.Forms.Label()
        Me.Comboox_Auswahl = New System.Windows.Forms.ComboBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Postenliste = New System.Windows.Forms.DataGridView()
        Me.TabPage_Medikation = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGrid_Bestandsbuch = New System.Windows.Forms.DataGridView()
        Me.TabPage_Impfungen = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Impfungen = New System.Windows.Forms.DataGridView()
        Me.TabPage_Schmied = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Schmied = New System.Windows.Forms.DataGridView()
        Me.TabPage_Wurmkuren = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Wurmkuren = New System.Windows.Forms.DataGridView()
        Me.TabPage_Notizen = New System.Windows.Forms.TabPage()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_Memo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LöschenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DateTimeMemo = New System.Windows.Forms.DateTimePicker()
        Me.RichTextMemo = New System.Windows.Forms.RichTextBox()
        Me.ButtMemoSpeichern = New System.Windows.Forms.Button()
        Me.ButtMemoAbbrechen = New System.Windows.Forms.Button()
        Me.ToolStrip_Kontakte = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_zurListe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Ändern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Memo_neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_neu_Termin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_NeuerPosten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Rechnung = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Wiedervorlage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Drucken = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PferdekarteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerittagebuchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoxenschildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleTrächtigenStutenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedikationenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecklisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellervertragToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Textvorlagen = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Erweitert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.ReportDocument_Pferdekarte = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Medikationen = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Deckliste = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Tr_Stuten = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Boxenschild = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Einstellervertrag = New ReportPrinting.ReportDocument()
        Me.ColorDialog_Pferd = New System.Windows.Forms.ColorDialog()
        Me.ReportDocument_Beritttagebuch = New ReportPrinting.ReportDocument()
        Me.ReportDocument_Quittung = New ReportPrinting.ReportDocument()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ReportDocument_Vertrag = New ReportPrinting.ReportDocument()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuKontakt_Kat.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Allgemein.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox_Ausb_Train.SuspendLayout()
        Me.ContextMenuStripTools.SuspendLayout()
        Me.TabPage_Stammbaum.SuspendLayout()
        Me.TabPage_Zuchtdaten_Stuten.SuspendLayout()
        Me.GroupBox_nächste_Rosse.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage_Nachkommen.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView_Nachkommen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Besamungen.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView_Besamungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Rosse.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.DataGridView_Rosse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Abfohlen.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.DataGridView_Abfohlen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Trächtig.SuspendLayout()
        Me.TabPage_Zuchtdaten_Hengst.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage_Deckliste.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.DataGridView_Deckliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Hengstnachkommen.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridView_Hengstnachkommen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Futterplan.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.TabPage_Bemerkungen.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.ContextMenuStrip_Posten.SuspendLayout()
        Me.TabPage_Termine.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.DataGridKontaktTermine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_TA.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.DataGridView_TA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Dokumente.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DataGridViewKontakte_DMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Beritttagebuch.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.DataGridView_Beritt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Reitstunden.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.DataGridView_Reitstunden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Verleih.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        CType(Me.DataGridView_Verleih, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Posten.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridView_Postenliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Medikation.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid_Bestandsbuch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Impfungen.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.DataGridView_Impfungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Schmied.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.DataGridView_Schmied, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Wurmkuren.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.DataGridView_Wurmkuren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Notizen.SuspendLayout()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Memo.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip_Kontakte.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Controls.Add(Me.TabPage_Allgemein)
        Me.TabControl1.Controls.Add(Me.TabPage_Stammbaum)
        Me.TabControl1.Controls.Add(Me.TabPage_Zuchtdaten_Stuten)
        Me.TabControl1.Controls.Add(Me.TabPage_Zuchtdaten_Hengst)
        Me.TabControl1.Controls.Add(Me.TabPage_Futterplan)
        Me.TabControl1.Controls.Add(Me.TabPage_Bemerkungen)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(7, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1055, 296)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage_Allgemein
        '
        Me.TabPage_Allgemein.AutoScroll = True
        Me.TabPage_Allgemein.Controls.Add(Me.GroupBox4)
        Me.TabPage_Allgemein.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Allgemein.Name = "TabPage_Allgemein"
        Me.TabPage_Allgemein.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Allgemein.Size = New System.Drawing.Size(1047, 270)
        Me.TabPage_Allgemein.TabIndex = 0
        Me.TabPage_Allgemein.Text = "Allgemeine Daten"
        Me.TabPage_Allgemein.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox_Zuchtdaten)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Beritt)
        Me.GroupBox4.Controls.Add(Me.GroupBox_Ausb_Train)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_TA)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_Schmied)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_Züchter)
        Me.GroupBox4.Controls.Add(Me.Button_Auswahl_Besitzer)
        Me.GroupBox4.Controls.Add(Me.Panel_Plugin)
        Me.GroupBox4.Controls.Add(Me.ButtPferde_Farbe)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Verleihpferd)
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Zuechter)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Button_Wurmkur)
        Me.GroupBox4.Controls.Add(Me.Button_Schmied)
        Me.GroupBox4.Controls.Add(Me.Button_Impfen)
        Me.GroupBox4.Controls.Add(Me.Label_nächste_Wurmkur)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label_nächster_Schmiedtermin)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label_nächster_Impftermin)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox_Chipnummer)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Schulpferd)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Bestandsbuchpflichtig)
        Me.GroupBox4.Controls.Add(Me.Label_Boxenname)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Meter)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Text_Stockmass)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.TextBox_Farbe)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.ComboBox_TA)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Schmied)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Besitzer)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Geschlecht)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.LabKategorie)
        Me.GroupBox4.Controls.Add(Me.ComboBox_Kategorie)
        Me.GroupBox4.Controls.Add(Me.CheckBox_Pensionspferd)
        Me.GroupBox4.Controls.Add(Me.TextGeburtstag)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.LabKontaktID)
        Me.GroupBox4.Controls.Add(Me.LabNameORG1)
        Me.GroupBox4.Controls.Add(Me.LabNameORG2)
        Me.GroupBox4.Controls.Add(Me.LabNachname)
        Me.GroupBox4.Controls.Add(Me.LabVorname)
        Me.GroupBox4.Controls.Add(Me.Text_Pferdenamen)
        Me.GroupBox4.Controls.Add(Me.Text_Lebensnummer)
        Me.GroupBox4.Controls.Add(Me.Text_Rasse)
        Me.GroupBox4.Controls.Add(Me.Text_Zuchtverband)
        Me.GroupBox4.Controls.Add(Me.TextKontaktnummer)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1041, 264)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Pferdedaten"
        '
        'CheckBox_Zuchtdaten
        '
        Me.CheckBox_Zuchtdaten.AutoSize = True
        Me.CheckBox_Zuchtdaten.Checked = True
        Me.CheckBox_Zuchtdaten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Zuchtdaten.Location = New System.Drawing.Point(592, 15)
        Me.CheckBox_Zuchtdaten.Name = "CheckBox_Zuchtdaten"
        Me.CheckBox_Zuchtdaten.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_Zuchtdaten.TabIndex = 118
        Me.CheckBox_Zuchtdaten.Text = "Zeige Zuchtdaten"
        Me.CheckBox_Zuchtdaten.UseVisualStyleBackColor = True
        '
        'CheckBox_Beritt
        '
        Me.CheckBox_Beritt.AutoSize = True
        Me.CheckBox_Beritt.Location = New System.Drawing.Point(592, 115)
        Me.CheckBox_Beritt.Name = "CheckBox_Beritt"
        Me.CheckBox_Beritt.Size = New System.Drawing.Size(148, 17)
        Me.CheckBox_Beritt.TabIndex = 108
        Me.CheckBox_Beritt.Text = "ist in Ausbildung/ Training"
        Me.CheckBox_Beritt.UseVisualStyleBackColor = True
        '
        'GroupBox_Ausb_Train
        '
        Me.GroupBox_Ausb_Train.Controls.Add(Me.Label4)
        Me.GroupBox_Ausb_Train.Controls.Add(Me.ComboBox_Trainer)
        Me.GroupBox_Ausb_Train.Controls.Add(Me.ComboBox_Abrechnung)
        Me.GroupBox_Ausb_Train.Controls.Add(Me.Label23)
        Me.GroupBox_Ausb_Train.Location = New System.Drawing.Point(592, 123)
        Me.GroupBox_Ausb_Train.Name = "GroupBox_Ausb_Train"
        Me.GroupBox_Ausb_Train.Size = New System.Drawing.Size(144, 112)
        Me.GroupBox_Ausb_Train.TabIndex = 117
        Me.GroupBox_Ausb_Train.TabStop = False
        Me.GroupBox_Ausb_Train.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.Location = New System.Drawing.Point(6, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "Trainer"
        '
        'ComboBox_Trainer
        '
        Me.ComboBox_Trainer.FormattingEnabled = True
        Me.ComboBox_Trainer.Location = New System.Drawing.Point(6, 80)
        Me.ComboBox_Trainer.Name = "ComboBox_Trainer"
        Me.ComboBox_Trainer.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox_Trainer.TabIndex = 111
        '
        'ComboBox_Abrechnung
        '
        Me.ComboBox_Abrechnung.FormattingEnabled = True
        Me.ComboBox_Abrechnung.Items.AddRange(New Object() {"Einzel (Standard)", "Monatlich", "Pauschale"})
        Me.ComboBox_Abrechnung.Location = New System.Drawing.Point(6, 36)
        Me.ComboBox_Abrechnung.Name = "ComboBox_Abrechnung"
        Me.ComboBox_Abrechnung.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox_Abrechnung.TabIndex = 109
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 110
        Me.Label23.Text = "Abrechnungsart"
        '
        'Button_Auswahl_TA
        '
        Me.Button_Auswahl_TA.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_TA.Location = New System.Drawing.Point(530, 97)
        Me.Button_Auswahl_TA.Name = "Button_Auswahl_TA"
        Me.Button_Auswahl_TA.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_TA.TabIndex = 116
        Me.Button_Auswahl_TA.UseVisualStyleBackColor = True
        '
        'Button_Auswahl_Schmied
        '
        Me.Button_Auswahl_Schmied.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_Schmied.Location = New System.Drawing.Point(530, 70)
        Me.Button_Auswahl_Schmied.Name = "Button_Auswahl_Schmied"
        Me.Button_Auswahl_Schmied.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_Schmied.TabIndex = 115
        Me.Button_Auswahl_Schmied.UseVisualStyleBackColor = True
        '
        'Button_Auswahl_Züchter
        '
        Me.Button_Auswahl_Züchter.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_Züchter.Location = New System.Drawing.Point(530, 44)
        Me.Button_Auswahl_Züchter.Name = "Button_Auswahl_Züchter"
        Me.Button_Auswahl_Züchter.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_Züchter.TabIndex = 114
        Me.Button_Auswahl_Züchter.UseVisualStyleBackColor = True
        '
        'Button_Auswahl_Besitzer
        '
        Me.Button_Auswahl_Besitzer.Image = My.Resources.Resources.user_new_3
        Me.Button_Auswahl_Besitzer.Location = New System.Drawing.Point(530, 19)
        Me.Button_Auswahl_Besitzer.Name = "Button_Auswahl_Besitzer"
        Me.Button_Auswahl_Besitzer.Size = New System.Drawing.Size(25, 23)
        Me.Button_Auswahl_Besitzer.TabIndex = 113
        Me.Button_Auswahl_Besitzer.UseVisualStyleBackColor = True
        '
        'Panel_Plugin
        '
        Me.Panel_Plugin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Plugin.AutoScroll = True
        Me.Panel_Plugin.Location = New System.Drawing.Point(742, 14)
        Me.Panel_Plugin.Name = "Panel_Plugin"
        Me.Panel_Plugin.Size = New System.Drawing.Size(293, 243)
        Me.Panel_Plugin.TabIndex = 112
        '
        'ButtPferde_Farbe
        '
        Me.ButtPferde_Farbe.Image = My.Resources.Resources.color_wheel
        Me.ButtPferde_Farbe.Location = New System.Drawing.Point(561, 150)
        Me.ButtPferde_Farbe.Name = "ButtPferde_Farbe"
        Me.ButtPferde_Farbe.Size = New System.Drawing.Size(25, 25)
        Me.ButtPferde_Farbe.TabIndex = 107
        Me.ButtPferde_Farbe.UseVisualStyleBackColor = True
        '
        'CheckBox_Verleihpferd
        '
        Me.CheckBox_Verleihpferd.AutoSize = True
        Me.CheckBox_Verleihpferd.Location = New System.Drawing.Point(504, 128)
        Me.CheckBox_Verleihpferd.Name = "CheckBox_Verleihpferd"
        Me.CheckBox_Verleihpferd.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox_Verleihpferd.TabIndex = 106
        Me.CheckBox_Verleihpferd.Text = "Verleihpferd"
        Me.CheckBox_Verleihpferd.UseVisualStyleBackColor = True
        Me.CheckBox_Verleihpferd.Visible = False
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.EquusUser
        Me.Button6.Location = New System.Drawing.Point(561, 45)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(25, 23)
        Me.Button6.TabIndex = 105
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(330, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Züchter"
        '
        'ComboBox_Zuechter
        '
        Me.ComboBox_Zuechter.DropDownHeight = 300
        Me.ComboBox_Zuechter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox_Zuechter.DropDownWidth = 158
        Me.ComboBox_Zuechter.Enabled = False
        Me.ComboBox_Zuechter.FormattingEnabled = True
        Me.ComboBox_Zuechter.IntegralHeight = False
        Me.ComboBox_Zuechter.Location = New System.Drawing.Point(397, 47)
        Me.ComboBox_Zuechter.Name = "ComboBox_Zuechter"
        Me.ComboBox_Zuechter.Size = New System.Drawing.Size(127, 21)
        Me.ComboBox_Zuechter.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(602, 239)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 102
        Me.Label18.Text = "* sind Pflichtfelder"
        '
        'Button_Wurmkur
        '
        Me.Button_Wurmkur.Image = My.Resources.Resources.date_go
        Me.Button_Wurmkur.Location = New System.Drawing.Point(561, 232)
        Me.Button_Wurmkur.Name = "Button_Wurmkur"
        Me.Button_Wurmkur.Size = New System.Drawing.Size(25, 25)
        Me.Button_Wurmkur.TabIndex = 101
        Me.Button_Wurmkur.UseVisualStyleBackColor = True
        '
        'Button_Schmied
        '
        Me.Button_Schmied.Image = My.Resources.Resources.date_go
        Me.Button_Schmied.Location = New System.Drawing.Point(561, 208)
        Me.Button_Schmied.Name = "Button_Schmied"
        Me.Button_Schmied.Size = New System.Drawing.Size(25, 25)
        Me.Button_Schmied.TabIndex = 100
        Me.Button_Schmied.UseVisualStyleBackColor = True
        '
        'Button_Impfen
        '
        Me.Button_Impfen.Image = My.Resources.Resources.date_go
        Me.Button_Impfen.Location = New System.Drawing.Point(561, 184)
        Me.Button_Impfen.Name = "Button_Impfen"
        Me.Button_Impfen.Size = New System.Drawing.Size(25, 25)
        Me.Button_Impfen.TabIndex = 99
        Me.Button_Impfen.UseVisualStyleBackColor = True
        '
        'Label_nächste_Wurmkur
        '
        Me.Label_nächste_Wurmkur.AutoSize = True
        Me.Label_nächste_Wurmkur.Location = New System.Drawing.Point(490, 237)
        Me.Label_nächste_Wurmkur.Name = "Label_nächste_Wurmkur"
        Me.Label_nächste_Wurmkur.Size = New System.Drawing.Size(36, 13)
        Me.Label_nächste_Wurmkur.TabIndex = 98
        Me.Label_nächste_Wurmkur.Text = "keiner"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(359, 237)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 13)
        Me.Label19.TabIndex = 97
        Me.Label19.Text = "Nächste Wurmkur:"
        '
        'Label_nächster_Schmiedtermin
        '
        Me.Label_nächster_Schmiedtermin.AutoSize = True
        Me.Label_nächster_Schmiedtermin.Location = New System.Drawing.Point(490, 212)
        Me.Label_nächster_Schmiedtermin.Name = "Label_nächster_Schmiedtermin"
        Me.Label_nächster_Schmiedtermin.Size = New System.Drawing.Size(36, 13)
        Me.Label_nächster_Schmiedtermin.TabIndex = 96
        Me.Label_nächster_Schmiedtermin.Text = "keiner"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(359, 211)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 13)
        Me.Label16.TabIndex = 95
        Me.Label16.Text = "Nächster Schmiedtermin:"
        '
        'Label_nächster_Impftermin
        '
        Me.Label_nächster_Impftermin.AutoSize = True
        Me.Label_nächster_Impftermin.Location = New System.Drawing.Point(490, 188)
        Me.Label_nächster_Impftermin.Name = "Label_nächster_Impftermin"
        Me.Label_nächster_Impftermin.Size = New System.Drawing.Size(36, 13)
        Me.Label_nächster_Impftermin.TabIndex = 94
        Me.Label_nächster_Impftermin.Text = "keiner"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(359, 187)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 13)
        Me.Label15.TabIndex = 93
        Me.Label15.Text = "Nächster Impftermin:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 92
        Me.Label14.Text = "Chip-Nr."
        '
        'TextBox_Chipnummer
        '
        Me.TextBox_Chipnummer.Location = New System.Drawing.Point(120, 204)
        Me.TextBox_Chipnummer.Name = "TextBox_Chipnummer"
        Me.TextBox_Chipnummer.Size = New System.Drawing.Size(192, 20)
        Me.TextBox_Chipnummer.TabIndex = 15
        '
        'CheckBox_Schulpferd
        '
        Me.CheckBox_Schulpferd.AutoSize = True
        Me.CheckBox_Schulpferd.Location = New System.Drawing.Point(592, 63)
        Me.CheckBox_Schulpferd.Name = "CheckBox_Schulpferd"
        Me.CheckBox_Schulpferd.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox_Schulpferd.TabIndex = 18
        Me.CheckBox_Schulpferd.Text = "Schulpferd"
        Me.CheckBox_Schulpferd.UseVisualStyleBackColor = True
        '
        'CheckBox_Bestandsbuchpflichtig
        '
        Me.CheckBox_Bestandsbuchpflichtig.AutoSize = True
        Me.CheckBox_Bestandsbuchpflichtig.Location = New System.Drawing.Point(592, 89)
        Me.CheckBox_Bestandsbuchpflichtig.Name = "CheckBox_Bestandsbuchpflichtig"
        Me.CheckBox_Bestandsbuchpflichtig.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox_Bestandsbuchpflichtig.TabIndex = 17
        Me.CheckBox_Bestandsbuchpflichtig.Text = "Bestandsbuchpflichtig"
        Me.CheckBox_Bestandsbuchpflichtig.UseVisualStyleBackColor = True
        '
        'Label_Boxenname
        '
        Me.Label_Boxenname.Location = New System.Drawing.Point(117, 234)
        Me.Label_Boxenname.Name = "Label_Boxenname"
        Me.Label_Boxenname.Size = New System.Drawing.Size(164, 18)
        Me.Label_Boxenname.TabIndex = 88
        Me.Label_Boxenname.Tag = "0"
        Me.Label_Boxenname.Text = "Keine Zuweisung"
        '
        'Button5
        '
        Me.Button5.ContextMenuStrip = Me.ContextMenuStripTools
        Me.Button5.Image = My.Resources.Resources.house
        Me.Button5.Location = New System.Drawing.Point(287, 229)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(25, 25)
        Me.Button5.TabIndex = 87
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ContextMenuStripTools
        '
        Me.ContextMenuStripTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LetzteBelegungLöschenToolStripMenuItem})
        Me.ContextMenuStripTools.Name = "ContextMenuStripTools"
        Me.ContextMenuStripTools.Size = New System.Drawing.Size(203, 26)
        '
        'LetzteBelegungLöschenToolStripMenuItem
        '
        Me.LetzteBelegungLöschenToolStripMenuItem.Name = "LetzteBelegungLöschenToolStripMenuItem"
        Me.LetzteBelegungLöschenToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.LetzteBelegungLöschenToolStripMenuItem.Text = "Letzte Belegung löschen"
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.EquusUser
        Me.Button4.Location = New System.Drawing.Point(561, 97)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(25, 23)
        Me.Button4.TabIndex = 86
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.EquusUser
        Me.Button3.Location = New System.Drawing.Point(561, 70)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 23)
        Me.Button3.TabIndex = 85
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.EquusUser
        Me.Button2.Location = New System.Drawing.Point(561, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.TabIndex = 84
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Meter
        '
        Me.Meter.AutoSize = True
        Me.Meter.Location = New System.Drawing.Point(446, 128)
        Me.Meter.Name = "Meter"
        Me.Meter.Size = New System.Drawing.Size(34, 13)
        Me.Meter.TabIndex = 83
        Me.Meter.Text = "Meter"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(330, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "Stockmaß"
        '
        'Text_Stockmass
        '
        Me.Text_Stockmass.Location = New System.Drawing.Point(397, 125)
        Me.Text_Stockmass.Name = "Text_Stockmass"
        Me.Text_Stockmass.Size = New System.Drawing.Size(47, 20)
        Me.Text_Stockmass.TabIndex = 14
        Me.Text_Stockmass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Farbe"
        '
        'TextBox_Farbe
        '
        Me.TextBox_Farbe.Location = New System.Drawing.Point(120, 126)
        Me.TextBox_Farbe.Name = "TextBox_Farbe"
        Me.TextBox_Farbe.Size = New System.Drawing.Size(192, 20)
        Me.TextBox_Farbe.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 234)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 13)
        Me.Label12.TabIndex = 78
        Me.Label12.Text = "Eingestellt in Box"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(330, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "Tierarzt"
        '
        'ComboBox_TA
        '
        Me.ComboBox_TA.DropDownHeight = 300
        Me.ComboBox_TA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox_TA.Enabled = False
        Me.ComboBox_TA.FormattingEnabled = True
        Me.ComboBox_TA.IntegralHeight = False
        Me.ComboBox_TA.Location = New System.Drawing.Point(397, 99)
        Me.ComboBox_TA.Name = "ComboBox_TA"
        Me.ComboBox_TA.Size = New System.Drawing.Size(127, 21)
        Me.ComboBox_TA.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(330, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Schmied"
        '
        'ComboBox_Schmied
        '
        Me.ComboBox_Schmied.DropDownHeight = 300
        Me.ComboBox_Schmied.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox_Schmied.Enabled = False
        Me.ComboBox_Schmied.FormattingEnabled = True
        Me.ComboBox_Schmied.IntegralHeight = False
        Me.ComboBox_Schmied.Location = New System.Drawing.Point(397, 72)
        Me.ComboBox_Schmied.Name = "ComboBox_Schmied"
        Me.ComboBox_Schmied.Size = New System.Drawing.Size(127, 21)
        Me.ComboBox_Schmied.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Besitzer"
        '
        'ComboBox_Besitzer
        '
        Me.ComboBox_Besitzer.DropDownHeight = 300
        Me.ComboBox_Besitzer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox_Besitzer.DropDownWidth = 158
        Me.ComboBox_Besitzer.Enabled = False
        Me.ComboBox_Besitzer.FormattingEnabled = True
        Me.ComboBox_Besitzer.IntegralHeight = False
        Me.ComboBox_Besitzer.Location = New System.Drawing.Point(397, 21)
        Me.ComboBox_Besitzer.Name = "ComboBox_Besitzer"
        Me.ComboBox_Besitzer.Size = New System.Drawing.Size(127, 21)
        Me.ComboBox_Besitzer.TabIndex = 10
        '
        'ComboBox_Geschlecht
        '
        Me.ComboBox_Geschlecht.FormattingEnabled = True
        Me.ComboBox_Geschlecht.Items.AddRange(New Object() {"Hengst", "Stute", "Wallach"})
        Me.ComboBox_Geschlecht.Location = New System.Drawing.Point(120, 178)
        Me.ComboBox_Geschlecht.Name = "ComboBox_Geschlecht"
        Me.ComboBox_Geschlecht.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox_Geschlecht.TabIndex = 8
        Me.ComboBox_Geschlecht.Text = "Hengst"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Geschlecht"
        '
        'LabKategorie
        '
        Me.LabKategorie.AutoSize = True
        Me.LabKategorie.Location = New System.Drawing.Point(330, 156)
        Me.LabKategorie.Name = "LabKategorie"
        Me.LabKategorie.Size = New System.Drawing.Size(52, 13)
        Me.LabKategorie.TabIndex = 68
        Me.LabKategorie.Text = "Kategorie"
        '
        'ComboBox_Kategorie
        '
        Me.ComboBox_Kategorie.FormattingEnabled = True
        Me.ComboBox_Kategorie.Location = New System.Drawing.Point(397, 152)
        Me.ComboBox_Kategorie.Name = "ComboBox_Kategorie"
        Me.ComboBox_Kategorie.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox_Kategorie.TabIndex = 9
        '
        'CheckBox_Pensionspferd
        '
        Me.CheckBox_Pensionspferd.AutoSize = True
        Me.CheckBox_Pensionspferd.Location = New System.Drawing.Point(592, 38)
        Me.CheckBox_Pensionspferd.Name = "CheckBox_Pensionspferd"
        Me.CheckBox_Pensionspferd.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox_Pensionspferd.TabIndex = 16
        Me.CheckBox_Pensionspferd.Text = "Pensionspferd"
        Me.CheckBox_Pensionspferd.UseVisualStyleBackColor = True
        '
        'TextGeburtstag
        '
        Me.TextGeburtstag.Location = New System.Drawing.Point(245, 22)
        Me.TextGeburtstag.Name = "TextGeburtstag"
        Me.TextGeburtstag.Size = New System.Drawing.Size(67, 20)
        Me.TextGeburtstag.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(182, 25)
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
        Me.LabKontaktID.Size = New System.Drawing.Size(57, 13)
        Me.LabKontaktID.TabIndex = 40
        Me.LabKontaktID.Text = "Interne Nr."
        '
        'LabNameORG1
        '
        Me.LabNameORG1.AutoSize = True
        Me.LabNameORG1.Location = New System.Drawing.Point(6, 55)
        Me.LabNameORG1.Name = "LabNameORG1"
        Me.LabNameORG1.Size = New System.Drawing.Size(98, 13)
        Me.LabNameORG1.TabIndex = 26
        Me.LabNameORG1.Text = "Name des Pferdes*"
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(6, 81)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(79, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Lebensnummer"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(6, 107)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(37, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Rasse"
        '
        'LabVorname
        '
        Me.LabVorname.AutoSize = True
        Me.LabVorname.Location = New System.Drawing.Point(6, 160)
        Me.LabVorname.Name = "LabVorname"
        Me.LabVorname.Size = New System.Drawing.Size(74, 13)
        Me.LabVorname.TabIndex = 29
        Me.LabVorname.Text = "Zuchtverband"
        '
        'Text_Pferdenamen
        '
        Me.Text_Pferdenamen.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Text_Pferdenamen.Location = New System.Drawing.Point(120, 48)
        Me.Text_Pferdenamen.Name = "Text_Pferdenamen"
        Me.Text_Pferdenamen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Pferdenamen.Size = New System.Drawing.Size(192, 20)
        Me.Text_Pferdenamen.TabIndex = 3
        '
        'Text_Lebensnummer
        '
        Me.Text_Lebensnummer.Location = New System.Drawing.Point(120, 74)
        Me.Text_Lebensnummer.Name = "Text_Lebensnummer"
        Me.Text_Lebensnummer.Size = New System.Drawing.Size(192, 20)
        Me.Text_Lebensnummer.TabIndex = 4
        '
        'Text_Rasse
        '
        Me.Text_Rasse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text_Rasse.Location = New System.Drawing.Point(120, 100)
        Me.Text_Rasse.Name = "Text_Rasse"
        Me.Text_Rasse.Size = New System.Drawing.Size(192, 20)
        Me.Text_Rasse.TabIndex = 5
        '
        'Text_Zuchtverband
        '
        Me.Text_Zuchtverband.Location = New System.Drawing.Point(120, 153)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
