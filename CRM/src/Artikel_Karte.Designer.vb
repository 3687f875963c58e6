<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Artikel_Karte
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
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Decktaxe = New System.Windows.Forms.CheckBox()
        Me.Label_Buchung = New System.Windows.Forms.Label()
        Me.ComboBox_Mandant = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_VK_Netto = New System.Windows.Forms.TextBox()
        Me.RadioButtonBrutto = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNetto = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_Lieferant = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Mwst = New System.Windows.Forms.ComboBox()
        Me.TextBox_ME_Einheit = New System.Windows.Forms.TextBox()
        Me.ComboBox_Warengruppe = New System.Windows.Forms.ComboBox()
        Me.TextBox_EK_brutto = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_Losgroesse_EK = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Max_Bestand = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Min_Bestand = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_VP_Einheit = New System.Windows.Forms.TextBox()
        Me.TextBox_Aktuelle_Lagermenge = New System.Windows.Forms.TextBox()
        Me.TextBox_VK_brutto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox_Bestandskontrolle = New System.Windows.Forms.CheckBox()
        Me.ToolStrip_Artikelkarte = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Kopieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Lagerbuchung = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_WV = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Abbrechen = New System.Windows.Forms.ToolStripButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.RichTextBox_Artikel_lang = New System.Windows.Forms.RichTextBox()
        Me.Text_Artikel_kurz = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.NumericUpDown_Losgroesse_EK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Max_Bestand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Min_Bestand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_Artikelkarte.SuspendLayout()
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
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Name = "SplitContainer14"
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.TextBox2)
        Me.SplitContainer14.Panel2Collapsed = True
        Me.SplitContainer14.Size = New System.Drawing.Size(412, 394)
        Me.SplitContainer14.SplitterDistance = 387
        Me.SplitContainer14.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox19)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(412, 394)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.CheckBox_Decktaxe)
        Me.GroupBox19.Controls.Add(Me.Label_Buchung)
        Me.GroupBox19.Controls.Add(Me.ComboBox_Mandant)
        Me.GroupBox19.Controls.Add(Me.Label10)
        Me.GroupBox19.Controls.Add(Me.TextBox_VK_Netto)
        Me.GroupBox19.Controls.Add(Me.RadioButtonBrutto)
        Me.GroupBox19.Controls.Add(Me.RadioButtonNetto)
        Me.GroupBox19.Controls.Add(Me.Label9)
        Me.GroupBox19.Controls.Add(Me.ComboBox_Lieferant)
        Me.GroupBox19.Controls.Add(Me.Label1)
        Me.GroupBox19.Controls.Add(Me.ComboBox_Mwst)
        Me.GroupBox19.Controls.Add(Me.TextBox_ME_Einheit)
        Me.GroupBox19.Controls.Add(Me.ComboBox_Warengruppe)
        Me.GroupBox19.Controls.Add(Me.TextBox_EK_brutto)
        Me.GroupBox19.Controls.Add(Me.NumericUpDown_Losgroesse_EK)
        Me.GroupBox19.Controls.Add(Me.NumericUpDown_Max_Bestand)
        Me.GroupBox19.Controls.Add(Me.NumericUpDown_Min_Bestand)
        Me.GroupBox19.Controls.Add(Me.TextBox_VP_Einheit)
        Me.GroupBox19.Controls.Add(Me.TextBox_Aktuelle_Lagermenge)
        Me.GroupBox19.Controls.Add(Me.TextBox_VK_brutto)
        Me.GroupBox19.Controls.Add(Me.Label8)
        Me.GroupBox19.Controls.Add(Me.Label7)
        Me.GroupBox19.Controls.Add(Me.Label6)
        Me.GroupBox19.Controls.Add(Me.Label5)
        Me.GroupBox19.Controls.Add(Me.Label4)
        Me.GroupBox19.Controls.Add(Me.Label3)
        Me.GroupBox19.Controls.Add(Me.Label2)
        Me.GroupBox19.Controls.Add(Me.CheckBox_Bestandskontrolle)
        Me.GroupBox19.Controls.Add(Me.ToolStrip_Artikelkarte)
        Me.GroupBox19.Controls.Add(Me.Label27)
        Me.GroupBox19.Controls.Add(Me.RichTextBox_Artikel_lang)
        Me.GroupBox19.Controls.Add(Me.Text_Artikel_kurz)
        Me.GroupBox19.Controls.Add(Me.Label23)
        Me.GroupBox19.Controls.Add(Me.Label26)
        Me.GroupBox19.Controls.Add(Me.Label25)
        Me.GroupBox19.Controls.Add(Me.Label24)
        Me.GroupBox19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox19.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(412, 394)
        Me.GroupBox19.TabIndex = 10
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Artikeldetails"
        '
        'CheckBox_Decktaxe
        '
        Me.CheckBox_Decktaxe.AutoSize = True
        Me.CheckBox_Decktaxe.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Decktaxe.Location = New System.Drawing.Point(329, 119)
        Me.CheckBox_Decktaxe.Name = "CheckBox_Decktaxe"
        Me.CheckBox_Decktaxe.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_Decktaxe.TabIndex = 38
        Me.CheckBox_Decktaxe.Text = "Decktaxe"
        Me.CheckBox_Decktaxe.UseVisualStyleBackColor = True
        '
        'Label_Buchung
        '
        Me.Label_Buchung.AutoSize = True
        Me.Label_Buchung.Location = New System.Drawing.Point(3, 303)
        Me.Label_Buchung.Name = "Label_Buchung"
        Me.Label_Buchung.Size = New System.Drawing.Size(50, 13)
        Me.Label_Buchung.TabIndex = 37
        Me.Label_Buchung.Text = "Buchung"
        '
        'ComboBox_Mandant
        '
        Me.ComboBox_Mandant.FormattingEnabled = True
        Me.ComboBox_Mandant.Location = New System.Drawing.Point(111, 300)
        Me.ComboBox_Mandant.Name = "ComboBox_Mandant"
        Me.ComboBox_Mandant.Size = New System.Drawing.Size(143, 21)
        Me.ComboBox_Mandant.TabIndex = 36
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Verkaufspreis (netto)"
        '
        'TextBox_VK_Netto
        '
        Me.TextBox_VK_Netto.Location = New System.Drawing.Point(111, 143)
        Me.TextBox_VK_Netto.Name = "TextBox_VK_Netto"
        Me.TextBox_VK_Netto.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_VK_Netto.TabIndex = 34
        Me.TextBox_VK_Netto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButtonBrutto
        '
        Me.RadioButtonBrutto.AutoSize = True
        Me.RadioButtonBrutto.Checked = True
        Me.RadioButtonBrutto.Location = New System.Drawing.Point(217, 172)
        Me.RadioButtonBrutto.Name = "RadioButtonBrutto"
        Me.RadioButtonBrutto.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonBrutto.TabIndex = 33
        Me.RadioButtonBrutto.TabStop = True
        Me.RadioButtonBrutto.UseVisualStyleBackColor = True
        '
        'RadioButtonNetto
        '
        Me.RadioButtonNetto.AutoSize = True
        Me.RadioButtonNetto.Location = New System.Drawing.Point(217, 146)
        Me.RadioButtonNetto.Name = "RadioButtonNetto"
        Me.RadioButtonNetto.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonNetto.TabIndex = 32
        Me.RadioButtonNetto.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Lieferant"
        '
        'ComboBox_Lieferant
        '
        Me.ComboBox_Lieferant.FormattingEnabled = True
        Me.ComboBox_Lieferant.Location = New System.Drawing.Point(111, 326)
        Me.ComboBox_Lieferant.Name = "ComboBox_Lieferant"
        Me.ComboBox_Lieferant.Size = New System.Drawing.Size(290, 21)
        Me.ComboBox_Lieferant.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Für die Rechnung"
        '
        'ComboBox_Mwst
        '
        Me.ComboBox_Mwst.FormattingEnabled = True
        Me.ComboBox_Mwst.Location = New System.Drawing.Point(348, 168)
        Me.ComboBox_Mwst.Name = "ComboBox_Mwst"
        Me.ComboBox_Mwst.Size = New System.Drawing.Size(53, 21)
        Me.ComboBox_Mwst.TabIndex = 27
        '
        'TextBox_ME_Einheit
        '
        Me.TextBox_ME_Einheit.Location = New System.Drawing.Point(111, 274)
        Me.TextBox_ME_Einheit.Name = "TextBox_ME_Einheit"
        Me.TextBox_ME_Einheit.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_ME_Einheit.TabIndex = 26
        '
        'ComboBox_Warengruppe
        '
        Me.ComboBox_Warengruppe.FormattingEnabled = True
        Me.ComboBox_Warengruppe.Location = New System.Drawing.Point(111, 221)
        Me.ComboBox_Warengruppe.Name = "ComboBox_Warengruppe"
        Me.ComboBox_Warengruppe.Size = New System.Drawing.Size(290, 21)
        Me.ComboBox_Warengruppe.TabIndex = 25
        '
        'TextBox_EK_brutto
        '
        Me.TextBox_EK_brutto.Location = New System.Drawing.Point(111, 195)
        Me.TextBox_EK_brutto.Name = "TextBox_EK_brutto"
        Me.TextBox_EK_brutto.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_EK_brutto.TabIndex = 24
        Me.TextBox_EK_brutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox_EK_brutto.Visible = False
        '
        'NumericUpDown_Losgroesse_EK
        '
        Me.NumericUpDown_Losgroesse_EK.Location = New System.Drawing.Point(348, 194)
        Me.NumericUpDown_Losgroesse_EK.Name = "NumericUpDown_Losgroesse_EK"
        Me.NumericUpDown_Losgroesse_EK.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown_Losgroesse_EK.TabIndex = 23
        Me.NumericUpDown_Losgroesse_EK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Losgroesse_EK.Visible = False
        '
        'NumericUpDown_Max_Bestand
        '
        Me.NumericUpDown_Max_Bestand.Location = New System.Drawing.Point(346, 276)
        Me.NumericUpDown_Max_Bestand.Name = "NumericUpDown_Max_Bestand"
        Me.NumericUpDown_Max_Bestand.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown_Max_Bestand.TabIndex = 22
        Me.NumericUpDown_Max_Bestand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Min_Bestand
        '
        Me.NumericUpDown_Min_Bestand.Location = New System.Drawing.Point(346, 300)
        Me.NumericUpDown_Min_Bestand.Name = "NumericUpDown_Min_Bestand"
        Me.NumericUpDown_Min_Bestand.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown_Min_Bestand.TabIndex = 21
        Me.NumericUpDown_Min_Bestand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox_VP_Einheit
        '
        Me.TextBox_VP_Einheit.Location = New System.Drawing.Point(346, 250)
        Me.TextBox_VP_Einheit.Name = "TextBox_VP_Einheit"
        Me.TextBox_VP_Einheit.Size = New System.Drawing.Size(53, 20)
        Me.TextBox_VP_Einheit.TabIndex = 20
        '
        'TextBox_Aktuelle_Lagermenge
        '
        Me.TextBox_Aktuelle_Lagermenge.Enabled = False
        Me.TextBox_Aktuelle_Lagermenge.Location = New System.Drawing.Point(111, 248)
        Me.TextBox_Aktuelle_Lagermenge.Name = "TextBox_Aktuelle_Lagermenge"
        Me.TextBox_Aktuelle_Lagermenge.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Aktuelle_Lagermenge.TabIndex = 19
        '
        'TextBox_VK_brutto
        '
        Me.TextBox_VK_brutto.Location = New System.Drawing.Point(111, 169)
        Me.TextBox_VK_brutto.Name = "TextBox_VK_brutto"
        Me.TextBox_VK_brutto.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_VK_brutto.TabIndex = 17
        Me.TextBox_VK_brutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(252, 196)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Losgröße Einkauf"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(260, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Maximalbestand"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(260, 303)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Mindestbestand"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(244, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Verpackungseinheit"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Einkaufspreis (brutto)"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 277)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Mengeneinheit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Aktuelle Lagermenge"
        '
        'CheckBox_Bestandskontrolle
        '
        Me.CheckBox_Bestandskontrolle.AutoSize = True
        Me.CheckBox_Bestandskontrolle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Bestandskontrolle.Location = New System.Drawing.Point(291, 142)
        Me.CheckBox_Bestandskontrolle.Name = "CheckBox_Bestandskontrolle"
        Me.CheckBox_Bestandskontrolle.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_Bestandskontrolle.TabIndex = 4
        Me.CheckBox_Bestandskontrolle.Text = "Bestandskontrolle"
        Me.CheckBox_Bestandskontrolle.UseVisualStyleBackColor = True
        '
        'ToolStrip_Artikelkarte
        '
        Me.ToolStrip_Artikelkarte.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Artikelkarte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Speichern, Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Kopieren, Me.ToolStripSeparator4, Me.ToolStripButton_Lagerbuchung, Me.ToolStripSeparator2, Me.ToolStripButton_WV, Me.ToolStripSeparator3, Me.ToolStripButton_Abbrechen})
        Me.ToolStrip_Artikelkarte.Location = New System.Drawing.Point(3, 354)
        Me.ToolStrip_Artikelkarte.Name = "ToolStrip_Artikelkarte"
        Me.ToolStrip_Artikelkarte.Size = New System.Drawing.Size(383, 35)
        Me.ToolStrip_Artikelkarte.TabIndex = 8
        Me.ToolStrip_Artikelkarte.Text = "ToolStrip1"
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.AutoSize = False
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(32, 32)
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
        '
        'ToolStripButton_Kopieren
        '
        Me.ToolStripButton_Kopieren.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Kopieren.Image = My.Resources.Resources.page_copy
        Me.ToolStripButton_Kopieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Kopieren.Name = "ToolStripButton_Kopieren"
        Me.ToolStripButton_Kopieren.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton_Kopieren.Text = "Kopieren"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Lagerbuchung
        '
        Me.ToolStripButton_Lagerbuchung.Image = My.Resources.Resources.bullet_go
        Me.ToolStripButton_Lagerbuchung.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Lagerbuchung.Name = "ToolStripButton_Lagerbuchung"
        Me.ToolStripButton_Lagerbuchung.Size = New System.Drawing.Size(104, 32)
        Me.ToolStripButton_Lagerbuchung.Text = "Lagerbuchung"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_WV
        '
        Me.ToolStripButton_WV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_WV.Image = My.Resources.Resources.flag_red
        Me.ToolStripButton_WV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_WV.Name = "ToolStripButton_WV"
        Me.ToolStripButton_WV.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton_WV.Text = "Wiedervorlage"
        Me.ToolStripButton_WV.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripButton_Abbrechen
        '
        Me.ToolStripButton_Abbrechen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Abbrechen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Abbrechen.Name = "ToolStripButton_Abbrechen"
        Me.ToolStripButton_Abbrechen.Size = New System.Drawing.Size(85, 32)
        Me.ToolStripButton_Abbrechen.Text = "Abbrechen"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 51)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 13)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "Bezeichnung lang:"
        '
        'RichTextBox_Artikel_lang
        '
        Me.RichTextBox_Artikel_lang.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox_Artikel_lang.Location = New System.Drawing.Point(111, 48)
        Me.RichTextBox_Artikel_lang.Name = "RichTextBox_Artikel_lang"
        Me.RichTextBox_Artikel_lang.Size = New System.Drawing.Size(290, 65)
        Me.RichTextBox_Artikel_lang.TabIndex = 5
        Me.RichTextBox_Artikel_lang.Text = ""
        '
        'Text_Artikel_kurz
        '
        Me.Text_Artikel_kurz.Location = New System.Drawing.Point(111, 19)
        Me.Text_Artikel_kurz.Name = "Text_Artikel_kurz"
        Me.Text_Artikel_kurz.Size = New System.Drawing.Size(290, 20)
        Me.Text_Artikel_kurz.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 26)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Bezeichnung kurz " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(100 Zeichen)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 224)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 13)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "Warengruppe"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(310, 172)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Mwst"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 172)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(107, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Verkaufspreis (brutto)"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(3, 445)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(103, 20)
        Me.TextBox2.TabIndex = 31
        Me.TextBox2.Visible = False
        '
        'Artikel_Karte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(412, 394)
        Me.Controls.Add(Me.SplitContainer14)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Artikel_Karte"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Artikelkarte"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        Me.SplitContainer14.Panel2.PerformLayout()
        Me.SplitContainer14.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.NumericUpDown_Losgroesse_EK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Max_Bestand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Min_Bestand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_Artikelkarte.ResumeLayout(False)
        Me.ToolStrip_Artikelkarte.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer14 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Lieferant As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Mwst As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_ME_Einheit As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Warengruppe As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_EK_brutto As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_Losgroesse_EK As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Max_Bestand As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Min_Bestand As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_VP_Einheit As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Aktuelle_Lagermenge As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_VK_brutto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Bestandskontrolle As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Artikel_lang As System.Windows.Forms.RichTextBox
    Friend WithEvents Text_Artikel_kurz As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonBrutto As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNetto As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_VK_Netto As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label_Buchung As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Mandant As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip_Artikelkarte As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Kopieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Lagerbuchung As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_WV As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Abbrechen As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox_Decktaxe As System.Windows.Forms.CheckBox
End Class
