Partial Class Rechnung_Beleg
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rechnung_Beleg))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox_Info = New System.Windows.Forms.GroupBox()
        Me.Label_Rechnungsdatum = New System.Windows.Forms.Label()
        Me.DateTimePicker_Rechnungsdatum = New System.Windows.Forms.DateTimePicker()
        Me.Label_Buchung = New System.Windows.Forms.Label()
        Me.ComboBox_Mandant = New System.Windows.Forms.ComboBox()
        Me.Button_Rech_Nummer = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBox_Datumsfilter = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Posten_Datum = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Posten_Bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Posten_Von = New System.Windows.Forms.DateTimePicker()
        Me.Panel_Filter = New System.Windows.Forms.Panel()
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Filter = New System.Windows.Forms.ComboBox()
        Me.Label_Mahnstufe = New System.Windows.Forms.Label()
        Me.GroupBox_Zahlungsbedingung = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_Lieferung = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDownNetto_Tage = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSkonto_Tage = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDownSkonto_Satz = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_Zahlart = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Buch_Datum = New System.Windows.Forms.Label()
        Me.Label_Änd_Datum = New System.Windows.Forms.Label()
        Me.Label_Änd_Benutzer = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox_Anreden = New System.Windows.Forms.GroupBox()
        Me.Button_Verweis = New System.Windows.Forms.Button()
        Me.Button_Anrede = New System.Windows.Forms.Button()
        Me.RichTextBox_Einleitung = New System.Windows.Forms.RichTextBox()
        Me.TextBox_Briefanrede = New System.Windows.Forms.TextBox()
        Me.GroupBox_Bemerkung = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_Bemerkungen = New System.Windows.Forms.RichTextBox()
        Me.GroupBox_Positionen = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_MWST = New System.Windows.Forms.RichTextBox()
        Me.CheckBox_Rechnung_Lieferschein = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_Rechnung_Summe_brutto = New System.Windows.Forms.Label()
        Me.ToolStrip_Rechnung_Menü = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Beleg_speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Rechnung_buchen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Beleg_löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Beleg_drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Erweitert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_Drucken = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Bezahlt_buchen = New System.Windows.Forms.ToolStripButton()
        Me.Button_Pos_aktualisieren = New System.Windows.Forms.Button()
        Me.Button_Pos_Entfernen = New System.Windows.Forms.Button()
        Me.DataGrid_Positionen = New System.Windows.Forms.DataGridView()
        Me.Button_Pos_Hinzufügen = New System.Windows.Forms.Button()
        Me.GroupBox_Kontaktdaten = New System.Windows.Forms.GroupBox()
        Me.Button_BG = New System.Windows.Forms.Button()
        Me.Button_Refresh_Kontakt = New System.Windows.Forms.Button()
        Me.Button_Kontakt = New System.Windows.Forms.Button()
        Me.RichTextBox_Kontaktdaten = New System.Windows.Forms.RichTextBox()
        Me.Button_Auswahl_Kontakt = New System.Windows.Forms.Button()
        Me.ReportDocument_Rechnung_Beleg = New ReportPrinting.ReportDocument()
        Me.Panel1.SuspendLayout()
        Me.GroupBox_Info.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox_Posten_Datum.SuspendLayout()
        Me.Panel_Filter.SuspendLayout()
        Me.GroupBox_Filter.SuspendLayout()
        Me.GroupBox_Zahlungsbedingung.SuspendLayout()
        CType(Me.NumericUpDownNetto_Tage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSkonto_Tage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSkonto_Satz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Anreden.SuspendLayout()
        Me.GroupBox_Bemerkung.SuspendLayout()
        Me.GroupBox_Positionen.SuspendLayout()
        Me.ToolStrip_Rechnung_Menü.SuspendLayout()
        CType(Me.DataGrid_Positionen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Kontaktdaten.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox_Info)
        Me.Panel1.Controls.Add(Me.GroupBox_Anreden)
        Me.Panel1.Controls.Add(Me.GroupBox_Bemerkung)
        Me.Panel1.Controls.Add(Me.GroupBox_Positionen)
        Me.Panel1.Controls.Add(Me.GroupBox_Kontaktdaten)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1168, 643)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox_Info
        '
        Me.GroupBox_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Info.Controls.Add(Me.Label_Rechnungsdatum)
        Me.GroupBox_Info.Controls.Add(Me.DateTimePicker_Rechnungsdatum)
        Me.GroupBox_Info.Controls.Add(Me.Label_Buchung)
        Me.GroupBox_Info.Controls.Add(Me.ComboBox_Mandant)
        Me.GroupBox_Info.Controls.Add(Me.Button_Rech_Nummer)
        Me.GroupBox_Info.Controls.Add(Me.Panel2)
        Me.GroupBox_Info.Controls.Add(Me.Panel_Filter)
        Me.GroupBox_Info.Controls.Add(Me.Label_Mahnstufe)
        Me.GroupBox_Info.Controls.Add(Me.GroupBox_Zahlungsbedingung)
        Me.GroupBox_Info.Controls.Add(Me.Label_Buch_Datum)
        Me.GroupBox_Info.Controls.Add(Me.Label_Änd_Datum)
        Me.GroupBox_Info.Controls.Add(Me.Label_Änd_Benutzer)
        Me.GroupBox_Info.Controls.Add(Me.Label11)
        Me.GroupBox_Info.Controls.Add(Me.Label10)
        Me.GroupBox_Info.Controls.Add(Me.Label9)
        Me.GroupBox_Info.Controls.Add(Me.Label8)
        Me.GroupBox_Info.Location = New System.Drawing.Point(382, 12)
        Me.GroupBox_Info.Name = "GroupBox_Info"
        Me.GroupBox_Info.Size = New System.Drawing.Size(774, 157)
        Me.GroupBox_Info.TabIndex = 9
        Me.GroupBox_Info.TabStop = False
        Me.GroupBox_Info.Text = "Bearbeitungsinformationen"
        '
        'Label_Rechnungsdatum
        '
        Me.Label_Rechnungsdatum.AutoSize = True
        Me.Label_Rechnungsdatum.Location = New System.Drawing.Point(6, 98)
        Me.Label_Rechnungsdatum.Name = "Label_Rechnungsdatum"
        Me.Label_Rechnungsdatum.Size = New System.Drawing.Size(91, 13)
        Me.Label_Rechnungsdatum.TabIndex = 19
        Me.Label_Rechnungsdatum.Text = "Rechnungsdatum"
        '
        'DateTimePicker_Rechnungsdatum
        '
        Me.DateTimePicker_Rechnungsdatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Rechnungsdatum.Location = New System.Drawing.Point(124, 95)
        Me.DateTimePicker_Rechnungsdatum.Name = "DateTimePicker_Rechnungsdatum"
        Me.DateTimePicker_Rechnungsdatum.Size = New System.Drawing.Size(112, 20)
        Me.DateTimePicker_Rechnungsdatum.TabIndex = 18
        '
        'Label_Buchung
        '
        Me.Label_Buchung.AutoSize = True
        Me.Label_Buchung.Location = New System.Drawing.Point(6, 124)
        Me.Label_Buchung.Name = "Label_Buchung"
        Me.Label_Buchung.Size = New System.Drawing.Size(50, 13)
        Me.Label_Buchung.TabIndex = 17
        Me.Label_Buchung.Text = "Buchung"
        '
        'ComboBox_Mandant
        '
        Me.ComboBox_Mandant.FormattingEnabled = True
        Me.ComboBox_Mandant.Location = New System.Drawing.Point(62, 120)
        Me.ComboBox_Mandant.Name = "ComboBox_Mandant"
        Me.ComboBox_Mandant.Size = New System.Drawing.Size(174, 21)
        Me.ComboBox_Mandant.TabIndex = 16
        '
        'Button_Rech_Nummer
        '
        Me.Button_Rech_Nummer.Location = New System.Drawing.Point(464, 123)
        Me.Button_Rech_Nummer.Name = "Button_Rech_Nummer"
        Me.Button_Rech_Nummer.Size = New System.Drawing.Size(84, 23)
        Me.Button_Rech_Nummer.TabIndex = 15
        Me.Button_Rech_Nummer.Text = "Rech-Nummer"
        Me.Button_Rech_Nummer.UseVisualStyleBackColor = True
        Me.Button_Rech_Nummer.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckBox_Datumsfilter)
        Me.Panel2.Controls.Add(Me.GroupBox_Posten_Datum)
        Me.Panel2.Location = New System.Drawing.Point(254, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(195, 88)
        Me.Panel2.TabIndex = 14
        '
        'CheckBox_Datumsfilter
        '
        Me.CheckBox_Datumsfilter.AutoSize = True
        Me.CheckBox_Datumsfilter.Location = New System.Drawing.Point(3, 7)
        Me.CheckBox_Datumsfilter.Name = "CheckBox_Datumsfilter"
        Me.CheckBox_Datumsfilter.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_Datumsfilter.TabIndex = 1
        Me.CheckBox_Datumsfilter.Text = "Posten Datumsfilter"
        Me.CheckBox_Datumsfilter.UseVisualStyleBackColor = True
        '
        'GroupBox_Posten_Datum
        '
        Me.GroupBox_Posten_Datum.Controls.Add(Me.Label13)
        Me.GroupBox_Posten_Datum.Controls.Add(Me.Label12)
        Me.GroupBox_Posten_Datum.Controls.Add(Me.DateTimePicker_Posten_Bis)
        Me.GroupBox_Posten_Datum.Controls.Add(Me.DateTimePicker_Posten_Von)
        Me.GroupBox_Posten_Datum.Enabled = False
        Me.GroupBox_Posten_Datum.Location = New System.Drawing.Point(3, 22)
        Me.GroupBox_Posten_Datum.Name = "GroupBox_Posten_Datum"
        Me.GroupBox_Posten_Datum.Size = New System.Drawing.Size(170, 61)
        Me.GroupBox_Posten_Datum.TabIndex = 0
        Me.GroupBox_Posten_Datum.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "bis"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "von"
        '
        'DateTimePicker_Posten_Bis
        '
        Me.DateTimePicker_Posten_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Posten_Bis.Location = New System.Drawing.Point(43, 37)
        Me.DateTimePicker_Posten_Bis.Name = "DateTimePicker_Posten_Bis"
        Me.DateTimePicker_Posten_Bis.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker_Posten_Bis.TabIndex = 1
        '
        'DateTimePicker_Posten_Von
        '
        Me.DateTimePicker_Posten_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Posten_Von.Location = New System.Drawing.Point(43, 12)
        Me.DateTimePicker_Posten_Von.Name = "DateTimePicker_Posten_Von"
        Me.DateTimePicker_Posten_Von.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker_Posten_Von.TabIndex = 0
        '
        'Panel_Filter
        '
        Me.Panel_Filter.Controls.Add(Me.GroupBox_Filter)
        Me.Panel_Filter.Location = New System.Drawing.Point(254, 103)
        Me.Panel_Filter.Name = "Panel_Filter"
        Me.Panel_Filter.Size = New System.Drawing.Size(195, 48)
        Me.Panel_Filter.TabIndex = 13
        '
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.Controls.Add(Me.ComboBox_Filter)
        Me.GroupBox_Filter.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.Size = New System.Drawing.Size(170, 40)
        Me.GroupBox_Filter.TabIndex = 13
        Me.GroupBox_Filter.TabStop = False
        Me.GroupBox_Filter.Text = "Posten nach Pferden filtern"
        '
        'ComboBox_Filter
        '
        Me.ComboBox_Filter.FormattingEnabled = True
        Me.ComboBox_Filter.Location = New System.Drawing.Point(6, 14)
        Me.ComboBox_Filter.Name = "ComboBox_Filter"
        Me.ComboBox_Filter.Size = New System.Drawing.Size(158, 21)
        Me.ComboBox_Filter.TabIndex = 11
        '
        'Label_Mahnstufe
        '
        Me.Label_Mahnstufe.AutoSize = True
        Me.Label_Mahnstufe.Location = New System.Drawing.Point(121, 78)
        Me.Label_Mahnstufe.Name = "Label_Mahnstufe"
        Me.Label_Mahnstufe.Size = New System.Drawing.Size(45, 13)
        Me.Label_Mahnstufe.TabIndex = 7
        Me.Label_Mahnstufe.Text = "Label15"
        Me.Label_Mahnstufe.Visible = False
        '
        'GroupBox_Zahlungsbedingung
        '
        Me.GroupBox_Zahlungsbedingung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label6)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.ComboBox_Lieferung)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label5)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.NumericUpDownNetto_Tage)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.NumericUpDownSkonto_Tage)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label4)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label3)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.NumericUpDownSkonto_Satz)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.ComboBox_Zahlart)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label2)
        Me.GroupBox_Zahlungsbedingung.Controls.Add(Me.Label1)
        Me.GroupBox_Zahlungsbedingung.Location = New System.Drawing.Point(455, 12)
        Me.GroupBox_Zahlungsbedingung.Name = "GroupBox_Zahlungsbedingung"
        Me.GroupBox_Zahlungsbedingung.Size = New System.Drawing.Size(312, 103)
        Me.GroupBox_Zahlungsbedingung.TabIndex = 5
        Me.GroupBox_Zahlungsbedingung.TabStop = False
        Me.GroupBox_Zahlungsbedingung.Text = "Liefer- und Zahlungsbedingungen"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Lieferung"
        '
        'ComboBox_Lieferung
        '
        Me.ComboBox_Lieferung.FormattingEnabled = True
        Me.ComboBox_Lieferung.Location = New System.Drawing.Point(68, 73)
        Me.ComboBox_Lieferung.Name = "ComboBox_Lieferung"
        Me.ComboBox_Lieferung.Size = New System.Drawing.Size(238, 21)
        Me.ComboBox_Lieferung.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(274, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Tage"
        '
        'NumericUpDownNetto_Tage
        '
        Me.NumericUpDownNetto_Tage.Location = New System.Drawing.Point(228, 19)
        Me.NumericUpDownNetto_Tage.Name = "NumericUpDownNetto_Tage"
        Me.NumericUpDownNetto_Tage.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownNetto_Tage.TabIndex = 8
        Me.NumericUpDownNetto_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownSkonto_Tage
        '
        Me.NumericUpDownSkonto_Tage.Location = New System.Drawing.Point(68, 19)
        Me.NumericUpDownSkonto_Tage.Name = "NumericUpDownSkonto_Tage"
        Me.NumericUpDownSkonto_Tage.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownSkonto_Tage.TabIndex = 7
        Me.NumericUpDownSkonto_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(110, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Tage"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(187, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "% oder"
        '
        'NumericUpDownSkonto_Satz
        '
        Me.NumericUpDownSkonto_Satz.Location = New System.Drawing.Point(144, 19)
        Me.NumericUpDownSkonto_Satz.Name = "NumericUpDownSkonto_Satz"
        Me.NumericUpDownSkonto_Satz.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownSkonto_Satz.TabIndex = 4
        Me.NumericUpDownSkonto_Satz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox_Zahlart
        '
        Me.ComboBox_Zahlart.FormattingEnabled = True
        Me.ComboBox_Zahlart.Location = New System.Drawing.Point(68, 46)
        Me.ComboBox_Zahlart.Name = "ComboBox_Zahlart"
        Me.ComboBox_Zahlart.Size = New System.Drawing.Size(238, 21)
        Me.ComboBox_Zahlart.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bezahlart"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zahlung"
        '
        'Label_Buch_Datum
        '
        Me.Label_Buch_Datum.AutoSize = True
        Me.Label_Buch_Datum.Location = New System.Drawing.Point(121, 60)
        Me.Label_Buch_Datum.Name = "Label_Buch_Datum"
        Me.Label_Buch_Datum.Size = New System.Drawing.Size(45, 13)
        Me.Label_Buch_Datum.TabIndex = 6
        Me.Label_Buch_Datum.Text = "Label14"
        '
        'Label_Änd_Datum
        '
        Me.Label_Änd_Datum.AutoSize = True
        Me.Label_Änd_Datum.Location = New System.Drawing.Point(121, 42)
        Me.Label_Änd_Datum.Name = "Label_Änd_Datum"
        Me.Label_Änd_Datum.Size = New System.Drawing.Size(45, 13)
        Me.Label_Änd_Datum.TabIndex = 5
        Me.Label_Änd_Datum.Text = "Label13"
        '
        'Label_Änd_Benutzer
        '
        Me.Label_Änd_Benutzer.AutoSize = True
        Me.Label_Änd_Benutzer.Location = New System.Drawing.Point(121, 24)
        Me.Label_Änd_Benutzer.Name = "Label_Änd_Benutzer"
        Me.Label_Änd_Benutzer.Size = New System.Drawing.Size(45, 13)
        Me.Label_Änd_Benutzer.TabIndex = 4
        Me.Label_Änd_Benutzer.Text = "Label12"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Buchungsdatum"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Mahnstufe"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Letzte Änderung am"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Letzte Änderung von"
        '
        'GroupBox_Anreden
        '
        Me.GroupBox_Anreden.Controls.Add(Me.Button_Verweis)
        Me.GroupBox_Anreden.Controls.Add(Me.Button_Anrede)
        Me.GroupBox_Anreden.Controls.Add(Me.RichTextBox_Einleitung)
        Me.GroupBox_Anreden.Controls.Add(Me.TextBox_Briefanrede)
        Me.GroupBox_Anreden.Location = New System.Drawing.Point(12, 175)
        Me.GroupBox_Anreden.Name = "GroupBox_Anreden"
        Me.GroupBox_Anreden.Size = New System.Drawing.Size(618, 109)
        Me.GroupBox_Anreden.TabIndex = 7
        Me.GroupBox_Anreden.TabStop = False
        Me.GroupBox_Anreden.Text = "Persönliche Anrede"
        '
        'Button_Verweis
        '
        Me.Button_Verweis.Image = My.Resources.Resources.bullet_cross
        Me.Button_Verweis.Location = New System.Drawing.Point(586, 47)
        Me.Button_Verweis.Name = "Button_Verweis"
        Me.Button_Verweis.Size = New System.Drawing.Size(23, 23)
        Me.Button_Verweis.TabIndex = 3
        Me.Button_Verweis.UseVisualStyleBackColor = True
        '
        'Button_Anrede
        '
        Me.Button_Anrede.Location = New System.Drawing.Point(516, 17)
        Me.Button_Anrede.Name = "Button_Anrede"
        Me.Button_Anrede.Size = New System.Drawing.Size(95, 23)
        Me.Button_Anrede.TabIndex = 2
        Me.Button_Anrede.Text = "Anrede einfügen"
        Me.Button_Anrede.UseVisualStyleBackColor = True
        '
        'RichTextBox_Einleitung
        '
        Me.RichTextBox_Einleitung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Einleitung.Location = New System.Drawing.Point(5, 44)
        Me.RichTextBox_Einleitung.Name = "RichTextBox_Einleitung"
        Me.RichTextBox_Einleitung.Size = New System.Drawing.Size(606, 58)
        Me.RichTextBox_Einleitung.TabIndex = 1
        Me.RichTextBox_Einleitung.Text = "auf Basis unserer allgemeinen Geschäftsbedingungen, stellen wir Ihnen folgende Po" & _
    "sitionen in Rechnung."
        '
        'TextBox_Briefanrede
        '
        Me.TextBox_Briefanrede.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Briefanrede.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_Briefanrede.Name = "TextBox_Briefanrede"
        Me.TextBox_Briefanrede.Size = New System.Drawing.Size(504, 20)
        Me.TextBox_Briefanrede.TabIndex = 0
        '
        'GroupBox_Bemerkung
        '
        Me.GroupBox_Bemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Bemerkung.Controls.Add(Me.RichTextBox_Bemerkungen)
        Me.GroupBox_Bemerkung.Location = New System.Drawing.Point(636, 175)
        Me.GroupBox_Bemerkung.Name = "GroupBox_Bemerkung"
        Me.GroupBox_Bemerkung.Size = New System.Drawing.Size(520, 109)
        Me.GroupBox_Bemerkung.TabIndex = 6
        Me.GroupBox_Bemerkung.TabStop = False
        Me.GroupBox_Bemerkung.Text = "Bemerkungen (werden in der Rechnung abgedruckt)"
        '
        'RichTextBox_Bemerkungen
        '
        Me.RichTextBox_Bemerkungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Bemerkungen.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Bemerkungen.Name = "RichTextBox_Bemerkungen"
        Me.RichTextBox_Bemerkungen.Size = New System.Drawing.Size(514, 90)
        Me.RichTextBox_Bemerkungen.TabIndex = 0
        Me.RichTextBox_Bemerkungen.Text = ""
        '
        'GroupBox_Positionen
        '
        Me.GroupBox_Positionen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Positionen.Controls.Add(Me.RichTextBox_MWST)
        Me.GroupBox_Positionen.Controls.Add(Me.CheckBox_Rechnung_Lieferschein)
        Me.GroupBox_Positionen.Controls.Add(Me.Label7)
        Me.GroupBox_Positionen.Controls.Add(Me.Label_Rechnung_Summe_brutto)
        Me.GroupBox_Positionen.Controls.Add(Me.ToolStrip_Rechnung_Menü)
        Me.GroupBox_Positionen.Controls.Add(Me.Button_Pos_aktualisieren)
        Me.GroupBox_Positionen.Controls.Add(Me.Button_Pos_Entfernen)
        Me.GroupBox_Positionen.Controls.Add(Me.DataGrid_Positionen)
        Me.GroupBox_Positionen.Controls.Add(Me.Button_Pos_Hinzufügen)
        Me.GroupBox_Positionen.Location = New System.Drawing.Point(12, 290)
        Me.GroupBox_Positionen.Name = "GroupBox_Positionen"
        Me.GroupBox_Positionen.Size = New System.Drawing.Size(1144, 341)
        Me.GroupBox_Positionen.TabIndex = 4
        Me.GroupBox_Positionen.TabStop = False
        Me.GroupBox_Positionen.Text = "Rechnung Positionen"
        '
        'RichTextBox_MWST
        '
        Me.RichTextBox_MWST.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_MWST.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox_MWST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_MWST.Location = New System.Drawing.Point(9, 290)
        Me.RichTextBox_MWST.Name = "RichTextBox_MWST"
        Me.RichTextBox_MWST.Size = New System.Drawing.Size(890, 45)
        Me.RichTextBox_MWST.TabIndex = 104
        Me.RichTextBox_MWST.Text = ""
        '
        'CheckBox_Rechnung_Lieferschein
        '
        Me.CheckBox_Rechnung_Lieferschein.AutoSize = True
        Me.CheckBox_Rechnung_Lieferschein.Location = New System.Drawing.Point(121, 0)
        Me.CheckBox_Rechnung_Lieferschein.Name = "CheckBox_Rechnung_Lieferschein"
        Me.CheckBox_Rechnung_Lieferschein.Size = New System.Drawing.Size(191, 17)
        Me.CheckBox_Rechnung_Lieferschein.TabIndex = 10
        Me.CheckBox_Rechnung_Lieferschein.Text = "Rechnung ist zugleich Lieferschein"
        Me.CheckBox_Rechnung_Lieferschein.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(905, 310)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "Gesamtsumme brutto:"
        '
        'Label_Rechnung_Summe_brutto
        '
        Me.Label_Rechnung_Summe_brutto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Rechnung_Summe_brutto.Location = New System.Drawing.Point(986, 310)
        Me.Label_Rechnung_Summe_brutto.Name = "Label_Rechnung_Summe_brutto"
        Me.Label_Rechnung_Summe_brutto.Size = New System.Drawing.Size(123, 23)
        Me.Label_Rechnung_Summe_brutto.TabIndex = 102
        Me.Label_Rechnung_Summe_brutto.Text = "0,00 €"
        Me.Label_Rechnung_Summe_brutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip_Rechnung_Menü
        '
        Me.ToolStrip_Rechnung_Menü.AutoSize = False
        Me.ToolStrip_Rechnung_Menü.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Rechnung_Menü.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Beleg_speichern, Me.ToolStripSeparator1, Me.ToolStripButton_Rechnung_buchen, Me.ToolStripSeparator2, Me.ToolStripButton_Beleg_löschen, Me.ToolStripSeparator3, Me.ToolStripButton_Beleg_drucken, Me.ToolStripSeparator4, Me.ToolStripDropDownButton_Erweitert, Me.ToolStripSeparator5, Me.ToolStripDropDownButton_Drucken, Me.ToolStripSeparator6, Me.ToolStripButton_Bezahlt_buchen})
        Me.ToolStrip_Rechnung_Menü.Location = New System.Drawing.Point(30, 43)
        Me.ToolStrip_Rechnung_Menü.Name = "ToolStrip_Rechnung_Menü"
        Me.ToolStrip_Rechnung_Menü.Size = New System.Drawing.Size(937, 28)
        Me.ToolStrip_Rechnung_Menü.Stretch = True
        Me.ToolStrip_Rechnung_Menü.TabIndex = 8
        Me.ToolStrip_Rechnung_Menü.Text = "ToolStrip1"
        '
        'ToolStripButton_Beleg_speichern
        '
        Me.ToolStripButton_Beleg_speichern.AutoSize = False
        Me.ToolStripButton_Beleg_speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Beleg_speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Beleg_speichern.Name = "ToolStripButton_Beleg_speichern"
        Me.ToolStripButton_Beleg_speichern.Size = New System.Drawing.Size(110, 32)
        Me.ToolStripButton_Beleg_speichern.Text = "Beleg speichern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton_Rechnung_buchen
        '
        Me.ToolStripButton_Rechnung_buchen.AutoSize = False
        Me.ToolStripButton_Rechnung_buchen.Image = My.Resources.Resources.bullet_go
        Me.ToolStripButton_Rechnung_buchen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Rechnung_buchen.Name = "ToolStripButton_Rechnung_buchen"
        Me.ToolStripButton_Rechnung_buchen.Size = New System.Drawing.Size(124, 32)
        Me.ToolStripButton_Rechnung_buchen.Text = "Rechnung buchen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton_Beleg_löschen
        '
        Me.ToolStripButton_Beleg_löschen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Beleg_löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Beleg_löschen.Name = "ToolStripButton_Beleg_löschen"
        Me.ToolStripButton_Beleg_löschen.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripButton_Beleg_löschen.Text = "Beleg löschen"
        Me.ToolStripButton_Beleg_löschen.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripButton_Beleg_drucken
        '
        Me.ToolStripButton_Beleg_drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Beleg_drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Beleg_drucken.Name = "ToolStripButton_Beleg_drucken"
        Me.ToolStripButton_Beleg_drucken.Size = New System.Drawing.Size(102, 25)
        Me.ToolStripButton_Beleg_drucken.Text = "Beleg drucken"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripDropDownButton_Erweitert
        '
        Me.ToolStripDropDownButton_Erweitert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton_Erweitert.Image = CType(resources.GetObject("ToolStripDropDownButton_Erweitert.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton_Erweitert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Erweitert.Name = "ToolStripDropDownButton_Erweitert"
        Me.ToolStripDropDownButton_Erweitert.Size = New System.Drawing.Size(66, 25)
        Me.ToolStripDropDownButton_Erweitert.Text = "Erweitert"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripDropDownButton_Drucken
        '
        Me.ToolStripDropDownButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripDropDownButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Drucken.Name = "ToolStripDropDownButton_Drucken"
        Me.ToolStripDropDownButton_Drucken.Size = New System.Drawing.Size(111, 25)
        Me.ToolStripDropDownButton_Drucken.Text = "Beleg drucken"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator6.Visible = False
        '
        'ToolStripButton_Bezahlt_buchen
        '
        Me.ToolStripButton_Bezahlt_buchen.Image = My.Resources.Resources.bullet_tick
        Me.ToolStripButton_Bezahlt_buchen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Bezahlt_buchen.Name = "ToolStripButton_Bezahlt_buchen"
        Me.ToolStripButton_Bezahlt_buchen.Size = New System.Drawing.Size(108, 25)
        Me.ToolStripButton_Bezahlt_buchen.Text = "Bezahlt buchen"
        Me.ToolStripButton_Bezahlt_buchen.Visible = False
        '
        'Button_Pos_aktualisieren
        '
        Me.Button_Pos_aktualisieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Pos_aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Pos_aktualisieren.Location = New System.Drawing.Point(1114, 19)
        Me.Button_Pos_aktualisieren.Name = "Button_Pos_aktualisieren"
        Me.Button_Pos_aktualisieren.Size = New System.Drawing.Size(23, 23)
        Me.Button_Pos_aktualisieren.TabIndex = 101
        Me.Button_Pos_aktualisieren.UseVisualStyleBackColor = True
        '
        'Button_Pos_Entfernen
        '
        Me.Button_Pos_Entfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Pos_Entfernen.Image = My.Resources.Resources.bullet_cross
        Me.Button_Pos_Entfernen.Location = New System.Drawing.Point(1114, 70)
        Me.Button_Pos_Entfernen.Name = "Button_Pos_Entfernen"
        Me.Button_Pos_Entfernen.Size = New System.Drawing.Size(23, 23)
        Me.Button_Pos_Entfernen.TabIndex = 7
        Me.Button_Pos_Entfernen.UseVisualStyleBackColor = True
        '
        'DataGrid_Positionen
        '
        Me.DataGrid_Positionen.AllowUserToAddRows = False
        Me.DataGrid_Positionen.AllowUserToDeleteRows = False
        Me.DataGrid_Positionen.AllowUserToResizeColumns = False
        Me.DataGrid_Positionen.AllowUserToResizeRows = False
        Me.DataGrid_Positionen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid_Positionen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid_Positionen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGrid_Positionen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGrid_Positionen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGrid_Positionen.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGrid_Positionen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_Positionen.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid_Positionen.GridColor = System.Drawing.SystemColors.Control
        Me.DataGrid_Positionen.Location = New System.Drawing.Point(6, 23)
        Me.DataGrid_Positionen.MultiSelect = False
        Me.DataGrid_Positionen.Name = "DataGrid_Positionen"
        Me.DataGrid_Positionen.ReadOnly = True
        Me.DataGrid_Positionen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGrid_Positionen.RowHeadersVisible = False
        Me.DataGrid_Positionen.RowHeadersWidth = 5
        Me.DataGrid_Positionen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid_Positionen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGrid_Positionen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid_Positionen.Size = New System.Drawing.Size(1103, 265)
        Me.DataGrid_Positionen.TabIndex = 100
        '
        'Button_Pos_Hinzufügen
        '
        Me.Button_Pos_Hinzufügen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Pos_Hinzufügen.Enabled = False
        Me.Button_Pos_Hinzufügen.Image = My.Resources.Resources.bullet_plus
        Me.Button_Pos_Hinzufügen.Location = New System.Drawing.Point(1114, 99)
        Me.Button_Pos_Hinzufügen.Name = "Button_Pos_Hinzufügen"
        Me.Button_Pos_Hinzufügen.Size = New System.Drawing.Size(23, 23)
        Me.Button_Pos_Hinzufügen.TabIndex = 6
        Me.Button_Pos_Hinzufügen.UseVisualStyleBackColor = True
        Me.Button_Pos_Hinzufügen.Visible = False
        '
        'GroupBox_Kontaktdaten
        '
        Me.GroupBox_Kontaktdaten.Controls.Add(Me.Button_BG)
        Me.GroupBox_Kontaktdaten.Controls.Add(Me.Button_Refresh_Kontakt)
        Me.GroupBox_Kontaktdaten.Controls.Add(Me.Button_Kontakt)
        Me.GroupBox_Kontaktdaten.Controls.Add(Me.RichTextBox_Kontaktdaten)
        Me.GroupBox_Kontaktdaten.Controls.Add(Me.Button_Auswahl_Kontakt)
        Me.GroupBox_Kontaktdaten.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_Kontaktdaten.Name = "GroupBox_Kontaktdaten"
        Me.GroupBox_Kontaktdaten.Size = New System.Drawing.Size(364, 157)
        Me.GroupBox_Kontaktdaten.TabIndex = 3
        Me.GroupBox_Kontaktdaten.TabStop = False
        Me.GroupBox_Kontaktdaten.Text = "Adressdaten"
        '
        'Button_BG
        '
        Me.Button_BG.Location = New System.Drawing.Point(283, 128)
        Me.Button_BG.Name = "Button_BG"
        Me.Button_BG.Size = New System.Drawing.Size(75, 23)
        Me.Button_BG.TabIndex = 10
        Me.Button_BG.Text = "Aufteilen"
        Me.Button_BG.UseVisualStyleBackColor = True
        Me.Button_BG.Visible = False
        '
        'Button_Refresh_Kontakt
        '
        Me.Button_Refresh_Kontakt.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Refresh_Kontakt.Location = New System.Drawing.Point(335, 47)
        Me.Button_Refresh_Kontakt.Name = "Button_Refresh_Kontakt"
        Me.Button_Refresh_Kontakt.Size = New System.Drawing.Size(23, 23)
        Me.Button_Refresh_Kontakt.TabIndex = 9
        Me.Button_Refresh_Kontakt.UseVisualStyleBackColor = True
        '
        'Button_Kontakt
        '
        Me.Button_Kontakt.Image = My.Resources.Resources.EquusUser
        Me.Button_Kontakt.Location = New System.Drawing.Point(283, 48)
        Me.Button_Kontakt.Name = "Button_Kontakt"
        Me.Button_Kontakt.Size = New System.Drawing.Size(23, 23)
        Me.Button_Kontakt.TabIndex = 3
        Me.Button_Kontakt.UseVisualStyleBackColor = True
        '
        'RichTextBox_Kontaktdaten
        '
        Me.RichTextBox_Kontaktdaten.Enabled = False
        Me.RichTextBox_Kontaktdaten.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Kontaktdaten.Location = New System.Drawing.Point(6, 19)
        Me.RichTextBox_Kontaktdaten.Name = "RichTextBox_Kontaktdaten"
        Me.RichTextBox_Kontaktdaten.Size = New System.Drawing.Size(271, 132)
        Me.RichTextBox_Kontaktdaten.TabIndex = 0
        Me.RichTextBox_Kontaktdaten.Text = ""
        '
        'Button_Auswahl_Kontakt
        '
        Me.Button_Auswahl_Kontakt.Location = New System.Drawing.Point(283, 19)
        Me.Button_Auswahl_Kontakt.Name = "Button_Auswahl_Kontakt"
        Me.Button_Auswahl_Kontakt.Size = New System.Drawing.Size(75, 23)
        Me.Button_Auswahl_Kontakt.TabIndex = 2
        Me.Button_Auswahl_Kontakt.Text = "Auswählen"
        Me.Button_Auswahl_Kontakt.UseVisualStyleBackColor = True
        '
        'ReportDocument_Rechnung_Beleg
        '
        Me.ReportDocument_Rechnung_Beleg.Body = Nothing
        Me.ReportDocument_Rechnung_Beleg.DocumentName = "Rechnung"
        Me.ReportDocument_Rechnung_Beleg.PageFooter = Nothing
        Me.ReportDocument_Rechnung_Beleg.PageHeader = Nothing
        '
        'Rechnung_Beleg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1168, 643)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Rechnung_Beleg"
        Me.Text = "Rechnung"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox_Info.ResumeLayout(False)
        Me.GroupBox_Info.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox_Posten_Datum.ResumeLayout(False)
        Me.GroupBox_Posten_Datum.PerformLayout()
        Me.Panel_Filter.ResumeLayout(False)
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.GroupBox_Zahlungsbedingung.ResumeLayout(False)
        Me.GroupBox_Zahlungsbedingung.PerformLayout()
        CType(Me.NumericUpDownNetto_Tage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSkonto_Tage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSkonto_Satz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Anreden.ResumeLayout(False)
        Me.GroupBox_Anreden.PerformLayout()
        Me.GroupBox_Bemerkung.ResumeLayout(False)
        Me.GroupBox_Positionen.ResumeLayout(False)
        Me.GroupBox_Positionen.PerformLayout()
        Me.ToolStrip_Rechnung_Menü.ResumeLayout(False)
        Me.ToolStrip_Rechnung_Menü.PerformLayout()
        CType(Me.DataGrid_Positionen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Kontaktdaten.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
