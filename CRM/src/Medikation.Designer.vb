<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Medikation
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Medikation))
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
        Me.Text_Menge = New System.Windows.Forms.TextBox()
        Me.Text_Charge = New System.Windows.Forms.TextBox()
        Me.Text_Wirkstoff = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Auswahl = New System.Windows.Forms.ComboBox()
        Me.DataGridKontaktListe = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Standort = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Abgabebeleg = New System.Windows.Forms.TextBox()
        Me.Label_Beleg = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Button_Kontakt = New System.Windows.Forms.Button()
        Me.ComboBox_Verabreicher = New System.Windows.Forms.ComboBox()
        Me.RichTextBox_Bemerkung = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Bezeichnung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox_Impfungen = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Wurmkur = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Herpes = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Tollwut = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Tetanus = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Influenza = New System.Windows.Forms.CheckBox()
        Me.Butt_Schließen = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Medi_Zuweisung = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButButTerminBenutzerentfernen = New System.Windows.Forms.Button()
        Me.ButTerminBenutzerauswählen = New System.Windows.Forms.Button()
        Me.ButKontaktSpeichern = New System.Windows.Forms.Button()
        Me.CheckBox_Alle_Auswahl = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Alle_Pferdebestand = New System.Windows.Forms.CheckBox()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context_Konto.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Impfungen.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView_Medi_Zuweisung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me.Lab_Server.Location = New System.Drawing.Point(9, 182)
        Me.Lab_Server.Name = "Lab_Server"
        Me.Lab_Server.Size = New System.Drawing.Size(52, 13)
        Me.Lab_Server.TabIndex = 26
        Me.Lab_Server.Text = "Wartezeit"
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(9, 105)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(40, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Menge"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(9, 131)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(41, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Charge"
        '
        'Lab_Kontoname
        '
        Me.Lab_Kontoname.Location = New System.Drawing.Point(9, 74)
        Me.Lab_Kontoname.Name = "Lab_Kontoname"
        Me.Lab_Kontoname.Size = New System.Drawing.Size(67, 26)
        Me.Lab_Kontoname.TabIndex = 29
        Me.Lab_Kontoname.Text = "Arzneimittel/ Wirkstoff"
        '
        'Text_Menge
        '
        Me.Text_Menge.Location = New System.Drawing.Point(84, 102)
        Me.Text_Menge.Name = "Text_Menge"
        Me.Text_Menge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Menge.Size = New System.Drawing.Size(231, 20)
        Me.Text_Menge.TabIndex = 3
        '
        'Text_Charge
        '
        Me.Text_Charge.Location = New System.Drawing.Point(84, 128)
        Me.Text_Charge.Name = "Text_Charge"
        Me.Text_Charge.Size = New System.Drawing.Size(231, 20)
        Me.Text_Charge.TabIndex = 4
        '
        'Text_Wirkstoff
        '
        Me.Text_Wirkstoff.Location = New System.Drawing.Point(84, 76)
        Me.Text_Wirkstoff.Name = "Text_Wirkstoff"
        Me.Text_Wirkstoff.Size = New System.Drawing.Size(231, 20)
        Me.Text_Wirkstoff.TabIndex = 2
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.ComboBox_Auswahl)
        Me.GroupBox20.Controls.Add(Me.DataGridKontaktListe)
        Me.GroupBox20.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(165, 314)
        Me.GroupBox20.TabIndex = 50
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Pferdebestand"
        '
        'ComboBox_Auswahl
        '
        Me.ComboBox_Auswahl.FormattingEnabled = True
        Me.ComboBox_Auswahl.Items.AddRange(New Object() {"nur bestandsbuchpflichtige", "alle"})
        Me.ComboBox_Auswahl.Location = New System.Drawing.Point(3, 16)
        Me.ComboBox_Auswahl.Name = "ComboBox_Auswahl"
        Me.ComboBox_Auswahl.Size = New System.Drawing.Size(159, 21)
        Me.ComboBox_Auswahl.TabIndex = 53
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
        Me.DataGridKontaktListe.ContextMenuStrip = Me.Context_Konto
        Me.DataGridKontaktListe.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridKontaktListe.Location = New System.Drawing.Point(3, 43)
        Me.DataGridKontaktListe.Name = "DataGridKontaktListe"
        Me.DataGridKontaktListe.ReadOnly = True
        Me.DataGridKontaktListe.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridKontaktListe.RowHeadersVisible = False
        Me.DataGridKontaktListe.RowHeadersWidth = 5
        Me.DataGridKontaktListe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridKontaktListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktListe.Size = New System.Drawing.Size(159, 268)
        Me.DataGridKontaktListe.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Verabreicher"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_Standort)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox_Abgabebeleg)
        Me.GroupBox1.Controls.Add(Me.Label_Beleg)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Button_Kontakt)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Verabreicher)
        Me.GroupBox1.Controls.Add(Me.RichTextBox_Bemerkung)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_Bezeichnung)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Lab_Kontoname)
        Me.GroupBox1.Controls.Add(Me.Text_Charge)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Text_Menge)
        Me.GroupBox1.Controls.Add(Me.Text_Wirkstoff)
        Me.GroupBox1.Controls.Add(Me.LabNachname)
        Me.GroupBox1.Controls.Add(Me.Lab_Server)
        Me.GroupBox1.Controls.Add(Me.LabNameORG2)
        Me.GroupBox1.Controls.Add(Me.GroupBox_Impfungen)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 324)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Medikationsdaten"
        '
        'TextBox_Standort
        '
        Me.TextBox_Standort.Location = New System.Drawing.Point(209, 180)
        Me.TextBox_Standort.Name = "TextBox_Standort"
        Me.TextBox_Standort.Size = New System.Drawing.Size(106, 20)
        Me.TextBox_Standort.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(162, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Standort"
        '
        'TextBox_Abgabebeleg
        '
        Me.TextBox_Abgabebeleg.Location = New System.Drawing.Point(84, 154)
        Me.TextBox_Abgabebeleg.Name = "TextBox_Abgabebeleg"
        Me.TextBox_Abgabebeleg.Size = New System.Drawing.Size(231, 20)
        Me.TextBox_Abgabebeleg.TabIndex = 5
        '
        'Label_Beleg
        '
        Me.Label_Beleg.AutoSize = True
        Me.Label_Beleg.Location = New System.Drawing.Point(9, 157)
        Me.Label_Beleg.Name = "Label_Beleg"
        Me.Label_Beleg.Size = New System.Drawing.Size(70, 13)
        Me.Label_Beleg.TabIndex = 76
        Me.Label_Beleg.Text = "Abgabebeleg"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(84, 180)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(44, 20)
        Me.NumericUpDown1.TabIndex = 6
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Kontakt
        '
        Me.Button_Kontakt.Enabled = False
        Me.Button_Kontakt.Image = My.Resources.Resources.user_new_3
        Me.Button_Kontakt.Location = New System.Drawing.Point(292, 205)
        Me.Button_Kontakt.Name = "Button_Kontakt"
        Me.Button_Kontakt.Size = New System.Drawing.Size(23, 23)
        Me.Button_Kontakt.TabIndex = 74
        Me.Button_Kontakt.UseVisualStyleBackColor = True
        '
        'ComboBox_Verabreicher
        '
        Me.ComboBox_Verabreicher.FormattingEnabled = True
        Me.ComboBox_Verabreicher.Location = New System.Drawing.Point(84, 206)
        Me.ComboBox_Verabreicher.Name = "ComboBox_Verabreicher"
        Me.ComboBox_Verabreicher.Size = New System.Drawing.Size(202, 21)
        Me.ComboBox_Verabreicher.TabIndex = 8
        '
        'RichTextBox_Bemerkung
        '
        Me.RichTextBox_Bemerkung.Location = New System.Drawing.Point(12, 251)
        Me.RichTextBox_Bemerkung.Name = "RichTextBox_Bemerkung"
        Me.RichTextBox_Bemerkung.Size = New System.Drawing.Size(303, 63)
        Me.RichTextBox_Bemerkung.TabIndex = 9
        Me.RichTextBox_Bemerkung.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Bemerkung"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(84, 24)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Datum"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(127, 182)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Tage"
        '
        'TextBox_Bezeichnung
        '
        Me.TextBox_Bezeichnung.Location = New System.Drawing.Point(84, 50)
        Me.TextBox_Bezeichnung.Name = "TextBox_Bezeichnung"
        Me.TextBox_Bezeichnung.Size = New System.Drawing.Size(231, 20)
        Me.TextBox_Bezeichnung.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Bezeichnung"
        '
        'GroupBox_Impfungen
        '
        Me.GroupBox_Impfungen.Controls.Add(Me.CheckBox_Wurmkur)
        Me.GroupBox_Impfungen.Controls.Add(Me.CheckBox_Herpes)
        Me.GroupBox_Impfungen.Controls.Add(Me.CheckBox_Tollwut)
        Me.GroupBox_Impfungen.Controls.Add(Me.CheckBox_Tetanus)
        Me.GroupBox_Impfungen.Controls.Add(Me.CheckBox_Influenza)
        Me.GroupBox_Impfungen.Location = New System.Drawing.Point(209, 16)
        Me.GroupBox_Impfungen.Name = "GroupBox_Impfungen"
        Me.GroupBox_Impfungen.Size = New System.Drawing.Size(92, 137)
        Me.GroupBox_Impfungen.TabIndex = 72
        Me.GroupBox_Impfungen.TabStop = False
        Me.GroupBox_Impfungen.Text = "Impfungen"
        Me.GroupBox_Impfungen.Visible = False
        '
        'CheckBox_Wurmkur
        '
        Me.CheckBox_Wurmkur.AutoSize = True
        Me.CheckBox_Wurmkur.Location = New System.Drawing.Point(6, 112)
        Me.CheckBox_Wurmkur.Name = "CheckBox_Wurmkur"
        Me.CheckBox_Wurmkur.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_Wurmkur.TabIndex = 80
        Me.CheckBox_Wurmkur.Text = "Wurmkur"
        Me.CheckBox_Wurmkur.UseVisualStyleBackColor = True
        '
        'CheckBox_Herpes
        '
        Me.CheckBox_Herpes.AutoSize = True
        Me.CheckBox_Herpes.Location = New System.Drawing.Point(6, 89)
        Me.CheckBox_Herpes.Name = "CheckBox_Herpes"
        Me.CheckBox_Herpes.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_Herpes.TabIndex = 11
        Me.CheckBox_Herpes.Text = "Herpes"
        Me.CheckBox_Herpes.UseVisualStyleBackColor = True
        '
        'CheckBox_Tollwut
        '
        Me.CheckBox_Tollwut.AutoSize = True
        Me.CheckBox_Tollwut.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox_Tollwut.Name = "CheckBox_Tollwut"
        Me.CheckBox_Tollwut.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_Tollwut.TabIndex = 10
        Me.CheckBox_Tollwut.Text = "Tollwut"
        Me.CheckBox_Tollwut.UseVisualStyleBackColor = True
        '
        'CheckBox_Tetanus
        '
        Me.CheckBox_Tetanus.AutoSize = True
        Me.CheckBox_Tetanus.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Tetanus.Name = "CheckBox_Tetanus"
        Me.CheckBox_Tetanus.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox_Tetanus.TabIndex = 9
        Me.CheckBox_Tetanus.Text = "Tetanus"
        Me.CheckBox_Tetanus.UseVisualStyleBackColor = True
        '
        'CheckBox_Influenza
        '
        Me.CheckBox_Influenza.AutoSize = True
        Me.CheckBox_Influenza.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Influenza.Name = "CheckBox_Influenza"
        Me.CheckBox_Influenza.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_Influenza.TabIndex = 8
        Me.CheckBox_Influenza.Text = "Influenza"
        Me.CheckBox_Influenza.UseVisualStyleBackColor = True
        '
        'Butt_Schließen
        '
        Me.Butt_Schließen.Location = New System.Drawing.Point(256, 333)
        Me.Butt_Schließen.Name = "Butt_Schließen"
        Me.Butt_Schließen.Size = New System.Drawing.Size(75, 25)
        Me.Butt_Schließen.TabIndex = 66
        Me.Butt_Schließen.Text = "Schließen"
        Me.Butt_Schließen.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView_Medi_Zuweisung)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(165, 314)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ausgewählte Pferde"
        '
        'DataGridView_Medi_Zuweisung
        '
        Me.DataGridView_Medi_Zuweisung.AllowUserToAddRows = False
        Me.DataGridView_Medi_Zuweisung.AllowUserToDeleteRows = False
        Me.DataGridView_Medi_Zuweisung.AllowUserToResizeColumns = False
        Me.DataGridView_Medi_Zuweisung.AllowUserToResizeRows = False
        Me.DataGridView_Medi_Zuweisung.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Medi_Zuweisung.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Medi_Zuweisung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView_Medi_Zuweisung.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Medi_Zuweisung.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Medi_Zuweisung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Medi_Zuweisung.ColumnHeadersVisible = False
        Me.DataGridView_Medi_Zuweisung.ContextMenuStrip = Me.Context_Konto
        Me.DataGridView_Medi_Zuweisung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Medi_Zuweisung.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView_Medi_Zuweisung.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Medi_Zuweisung.Name = "DataGridView_Medi_Zuweisung"
        Me.DataGridView_Medi_Zuweisung.ReadOnly = True
        Me.DataGridView_Medi_Zuweisung.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Medi_Zuweisung.RowHeadersVisible = False
        Me.DataGridView_Medi_Zuweisung.RowHeadersWidth = 5
        Me.DataGridView_Medi_Zuweisung.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Medi_Zuweisung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Medi_Zuweisung.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Medi_Zuweisung.Size = New System.Drawing.Size(159, 295)
        Me.DataGridView_Medi_Zuweisung.TabIndex = 51
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Butt_Schließen)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButKontaktSpeichern)
        Me.SplitContainer1.Size = New System.Drawing.Size(730, 364)
        Me.SplitContainer1.SplitterDistance = 389
        Me.SplitContainer1.TabIndex = 68
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.CheckBox_Alle_Pferdebestand)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButButTerminBenutzerentfernen)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox20)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButTerminBenutzerauswählen)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.CheckBox_Alle_Auswahl)
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Size = New System.Drawing.Size(389, 364)
        Me.SplitContainer2.SplitterDistance = 203
        Me.SplitContainer2.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 345)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 13)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Bestandsbuchpflichtige Pferde"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.information
        Me.PictureBox1.Location = New System.Drawing.Point(3, 342)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 21)
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'ButButTerminBenutzerentfernen
        '
        Me.ButButTerminBenutzerentfernen.Image = CType(resources.GetObject("ButButTerminBenutzerentfernen.Image"), System.Drawing.Image)
        Me.ButButTerminBenutzerentfernen.Location = New System.Drawing.Point(174, 125)
        Me.ButButTerminBenutzerentfernen.Name = "ButButTerminBenutzerentfernen"
        Me.ButButTerminBenutzerentfernen.Size = New System.Drawing.Size(23, 23)
        Me.ButButTerminBenutzerentfernen.TabIndex = 69
        Me.ButButTerminBenutzerentfernen.UseVisualStyleBackColor = True
        '
        'ButTerminBenutzerauswählen
        '
        Me.ButTerminBenutzerauswählen.Image = CType(resources.GetObject("ButTerminBenutzerauswählen.Image"), System.Drawing.Image)
        Me.ButTerminBenutzerauswählen.Location = New System.Drawing.Point(174, 96)
        Me.ButTerminBenutzerauswählen.Name = "ButTerminBenutzerauswählen"
        Me.ButTerminBenutzerauswählen.Size = New System.Drawing.Size(23, 23)
        Me.ButTerminBenutzerauswählen.TabIndex = 68
        Me.ButTerminBenutzerauswählen.UseVisualStyleBackColor = True
        '
        'ButKontaktSpeichern
        '
        Me.ButKontaktSpeichern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButKontaktSpeichern.Enabled = False
        Me.ButKontaktSpeichern.Image = My.Resources.Resources.document_save_5
        Me.ButKontaktSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButKontaktSpeichern.Location = New System.Drawing.Point(168, 333)
        Me.ButKontaktSpeichern.Name = "ButKontaktSpeichern"
        Me.ButKontaktSpeichern.Size = New System.Drawing.Size(82, 25)
        Me.ButKontaktSpeichern.TabIndex = 10
        Me.ButKontaktSpeichern.Text = "    Speichern"
        Me.ButKontaktSpeichern.UseVisualStyleBackColor = True
        '
        'CheckBox_Alle_Auswahl
        '
        Me.CheckBox_Alle_Auswahl.AutoSize = True
        Me.CheckBox_Alle_Auswahl.Location = New System.Drawing.Point(6, 321)
        Me.CheckBox_Alle_Auswahl.Name = "CheckBox_Alle_Auswahl"
        Me.CheckBox_Alle_Auswahl.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox_Alle_Auswahl.TabIndex = 53
        Me.CheckBox_Alle_Auswahl.Text = "Alle auswählen"
        Me.CheckBox_Alle_Auswahl.UseVisualStyleBackColor = True
        '
        'CheckBox_Alle_Pferdebestand
        '
        Me.CheckBox_Alle_Pferdebestand.AutoSize = True
        Me.CheckBox_Alle_Pferdebestand.Location = New System.Drawing.Point(6, 321)
        Me.CheckBox_Alle_Pferdebestand.Name = "CheckBox_Alle_Pferdebestand"
        Me.CheckBox_Alle_Pferdebestand.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox_Alle_Pferdebestand.TabIndex = 71
        Me.CheckBox_Alle_Pferdebestand.Text = "Alle auswälhen"
        Me.CheckBox_Alle_Pferdebestand.UseVisualStyleBackColor = True
        '
        'Medikation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(730, 364)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Medikation"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Neuer Medikationseintrag im Bestandsbuch"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context_Konto.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Impfungen.ResumeLayout(False)
        Me.GroupBox_Impfungen.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView_Medi_Zuweisung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DataGridKontaktListe As System.Windows.Forms.DataGridView
    Friend WithEvents ButKontaktSpeichern As System.Windows.Forms.Button
    Friend WithEvents Lab_Server As System.Windows.Forms.Label
    Friend WithEvents LabNameORG2 As System.Windows.Forms.Label
    Friend WithEvents LabNachname As System.Windows.Forms.Label
    Friend WithEvents Lab_Kontoname As System.Windows.Forms.Label
    Friend WithEvents Text_Menge As System.Windows.Forms.TextBox
    Friend WithEvents Text_Charge As System.Windows.Forms.TextBox
    Friend WithEvents Text_Wirkstoff As System.Windows.Forms.TextBox
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Context_Konto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Butt_Schließen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Bezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Medi_Zuweisung As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButButTerminBenutzerentfernen As System.Windows.Forms.Button
    Friend WithEvents ButTerminBenutzerauswählen As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Impfungen As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Herpes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tollwut As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tetanus As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Influenza As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox_Bemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Verabreicher As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Kontakt As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Beleg As System.Windows.Forms.Label
    Friend WithEvents TextBox_Abgabebeleg As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Standort As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Wurmkur As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_Auswahl As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Alle_Pferdebestand As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Alle_Auswahl As System.Windows.Forms.CheckBox
End Class
