Partial Class Kalender_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer_Haupt = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label_Benutzer = New System.Windows.Forms.Label()
        Me.ComboBox_Benutzerwechsel = New System.Windows.Forms.ComboBox()
        Me.Button_Neuer_Termin = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox_Taskliste = New System.Windows.Forms.GroupBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Neue_Aufgabe = New System.Windows.Forms.TextBox()
        Me.Button_Task_Speichern = New System.Windows.Forms.Button()
        Me.DataGridView_Aufgaben = New System.Windows.Forms.DataGridView()
        Me.SplitContainer_Spalte = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.TableLayout_Wochentage = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewMo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewDi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewMi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewDo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewFr = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewSa = New System.Windows.Forms.DataGridView()
        Me.DataGridViewSo = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridTermine = New System.Windows.Forms.DataGridView()
        Me.MyCalender1 = New CRM.MyCalender()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.SplitContainer_Haupt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Haupt.Panel1.SuspendLayout()
        Me.SplitContainer_Haupt.Panel2.SuspendLayout()
        Me.SplitContainer_Haupt.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox_Taskliste.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView_Aufgaben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer_Spalte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Spalte.Panel1.SuspendLayout()
        Me.SplitContainer_Spalte.Panel2.SuspendLayout()
        Me.SplitContainer_Spalte.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        Me.TableLayout_Wochentage.SuspendLayout()
        CType(Me.DataGridViewMo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewMi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewFr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridViewSa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridTermine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer_Haupt
        '
        Me.SplitContainer_Haupt.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer_Haupt.Panel1.Controls.Add(Me.GroupBox_Taskliste)
        Me.SplitContainer_Haupt.Panel2.Controls.Add(Me.SplitContainer_Spalte)
        Me.SplitContainer_Haupt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Haupt.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer_Haupt.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_Haupt.Size = New System.Drawing.Size(1000, 680)
        Me.SplitContainer_Haupt.SplitterDistance = 250
        Me.SplitContainer_Haupt.TabIndex = 0
        Me.SplitContainer_Haupt.Name = "SplitContainer_Haupt"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button_Neuer_Termin)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Benutzerwechsel)
        Me.GroupBox1.Controls.Add(Me.Label_Benutzer)
        Me.GroupBox1.Controls.Add(Me.GroupBox10)
        Me.GroupBox1.Controls.Add(Me.MonthCalendar1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Text = "Kalender"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(8, 18)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.TabIndex = 0
        Me.MonthCalendar1.Name = "MonthCalendar1"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton3)
        Me.GroupBox10.Controls.Add(Me.RadioButton5)
        Me.GroupBox10.Controls.Add(Me.RadioButton4)
        Me.GroupBox10.Controls.Add(Me.RadioButton6)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 190)
        Me.GroupBox10.Size = New System.Drawing.Size(230, 110)
        Me.GroupBox10.Text = "Anzeige"
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.Name = "GroupBox10"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton6.Text = "Wochenansicht"
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Name = "RadioButton6"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(10, 40)
        Me.RadioButton4.Text = "offene Termine"
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Name = "RadioButton4"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(10, 62)
        Me.RadioButton5.Text = "erledigte Termine"
        Me.RadioButton5.TabIndex = 2
        Me.RadioButton5.Name = "RadioButton5"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(10, 84)
        Me.RadioButton3.Text = "überfällige Termine"
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.Name = "RadioButton3"
        '
        'Label_Benutzer
        '
        Me.Label_Benutzer.AutoSize = True
        Me.Label_Benutzer.Location = New System.Drawing.Point(8, 306)
        Me.Label_Benutzer.Text = "Benutzer:"
        Me.Label_Benutzer.Name = "Label_Benutzer"
        '
        'ComboBox_Benutzerwechsel
        '
        Me.ComboBox_Benutzerwechsel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Benutzerwechsel.Location = New System.Drawing.Point(8, 322)
        Me.ComboBox_Benutzerwechsel.Size = New System.Drawing.Size(230, 21)
        Me.ComboBox_Benutzerwechsel.TabIndex = 2
        Me.ComboBox_Benutzerwechsel.Name = "ComboBox_Benutzerwechsel"
        '
        'Button_Neuer_Termin
        '
        Me.Button_Neuer_Termin.Location = New System.Drawing.Point(8, 352)
        Me.Button_Neuer_Termin.Size = New System.Drawing.Size(230, 26)
        Me.Button_Neuer_Termin.Text = "Neuer Termin"
        Me.Button_Neuer_Termin.TabIndex = 3
        Me.Button_Neuer_Termin.Name = "Button_Neuer_Termin"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 382)
        Me.Button2.Size = New System.Drawing.Size(230, 26)
        Me.Button2.Text = "Ansicht wechseln"
        Me.Button2.TabIndex = 4
        Me.Button2.Name = "Button2"
        '
        'GroupBox_Taskliste
        '
        Me.GroupBox_Taskliste.Controls.Add(Me.SplitContainer2)
        Me.GroupBox_Taskliste.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox_Taskliste.Size = New System.Drawing.Size(250, 230)
        Me.GroupBox_Taskliste.Text = "Aufgaben"
        Me.GroupBox_Taskliste.Name = "GroupBox_Taskliste"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Task_Speichern)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Neue_Aufgabe)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView_Aufgaben)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.SplitterDistance = 46
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Text = "Neue Aufgabe:"
        Me.Label1.Name = "Label1"
        '
        'TextBox_Neue_Aufgabe
        '
        Me.TextBox_Neue_Aufgabe.Location = New System.Drawing.Point(3, 19)
        Me.TextBox_Neue_Aufgabe.Size = New System.Drawing.Size(152, 20)
        Me.TextBox_Neue_Aufgabe.TabIndex = 0
        Me.TextBox_Neue_Aufgabe.Name = "TextBox_Neue_Aufgabe"
        '
        'Button_Task_Speichern
        '
        Me.Button_Task_Speichern.Location = New System.Drawing.Point(160, 17)
        Me.Button_Task_Speichern.Size = New System.Drawing.Size(80, 23)
        Me.Button_Task_Speichern.Text = "Speichern"
        Me.Button_Task_Speichern.TabIndex = 1
        Me.Button_Task_Speichern.Name = "Button_Task_Speichern"
        '
        'DataGridView_Aufgaben
        '
        Me.DataGridView_Aufgaben.AllowUserToAddRows = False
        Me.DataGridView_Aufgaben.AllowUserToDeleteRows = False
        Me.DataGridView_Aufgaben.AllowUserToResizeRows = False
        Me.DataGridView_Aufgaben.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Aufgaben.ReadOnly = True
        Me.DataGridView_Aufgaben.RowHeadersVisible = False
        Me.DataGridView_Aufgaben.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Aufgaben.MultiSelect = False
        Me.DataGridView_Aufgaben.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Aufgaben.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Aufgaben.TabIndex = 0
        Me.DataGridView_Aufgaben.Name = "DataGridView_Aufgaben"
        '
        'SplitContainer_Spalte
        '
        Me.SplitContainer_Spalte.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer_Spalte.Panel2.Controls.Add(Me.MyCalender1)
        Me.SplitContainer_Spalte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Spalte.Panel2Collapsed = True
        Me.SplitContainer_Spalte.Name = "SplitContainer_Spalte"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SplitContainer16)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Text = "Wochenansicht"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.TableLayout_Wochentage)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer16.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer16.Panel1Collapsed = True
        Me.SplitContainer16.Panel1MinSize = 1
        Me.SplitContainer16.SplitterWidth = 1
        Me.SplitContainer16.Name = "SplitContainer16"
        '
        'TableLayout_Wochentage
        '
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewMo, 0, 0)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewDi, 0, 1)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewMi, 0, 2)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewDo, 1, 0)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewFr, 1, 1)
        Me.TableLayout_Wochentage.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayout_Wochentage.ColumnCount = 2
        Me.TableLayout_Wochentage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout_Wochentage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout_Wochentage.RowCount = 3
        Me.TableLayout_Wochentage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayout_Wochentage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayout_Wochentage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayout_Wochentage.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TableLayout_Wochentage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout_Wochentage.Name = "TableLayout_Wochentage"
        '
        'DataGridViewMo
        '
        Me.DataGridViewMo.AllowUserToAddRows = False
        Me.DataGridViewMo.AllowUserToDeleteRows = False
        Me.DataGridViewMo.AllowUserToResizeColumns = False
        Me.DataGridViewMo.AllowUserToResizeRows = False
        Me.DataGridViewMo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMo.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewMo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewMo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMo.MultiSelect = False
        Me.DataGridViewMo.ReadOnly = True
        Me.DataGridViewMo.RowHeadersVisible = False
        Me.DataGridViewMo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewMo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewMo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMo.Name = "DataGridViewMo"
        '
        'DataGridViewDi
        '
        Me.DataGridViewDi.AllowUserToAddRows = False
        Me.DataGridViewDi.AllowUserToDeleteRows = False
        Me.DataGridViewDi.AllowUserToResizeColumns = False
        Me.DataGridViewDi.AllowUserToResizeRows = False
        Me.DataGridViewDi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDi.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewDi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDi.MultiSelect = False
        Me.DataGridViewDi.ReadOnly = True
        Me.DataGridViewDi.RowHeadersVisible = False
        Me.DataGridViewDi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDi.Name = "DataGridViewDi"
        '
        'DataGridViewMi
        '
        Me.DataGridViewMi.AllowUserToAddRows = False
        Me.DataGridViewMi.AllowUserToDeleteRows = False
        Me.DataGridViewMi.AllowUserToResizeColumns = False
        Me.DataGridViewMi.AllowUserToResizeRows = False
        Me.DataGridViewMi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMi.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewMi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewMi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMi.MultiSelect = False
        Me.DataGridViewMi.ReadOnly = True
        Me.DataGridViewMi.RowHeadersVisible = False
        Me.DataGridViewMi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewMi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewMi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMi.Name = "DataGridViewMi"
        '
        'DataGridViewDo
        '
        Me.DataGridViewDo.AllowUserToAddRows = False
        Me.DataGridViewDo.AllowUserToDeleteRows = False
        Me.DataGridViewDo.AllowUserToResizeColumns = False
        Me.DataGridViewDo.AllowUserToResizeRows = False
        Me.DataGridViewDo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDo.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewDo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDo.MultiSelect = False
        Me.DataGridViewDo.ReadOnly = True
        Me.DataGridViewDo.RowHeadersVisible = False
        Me.DataGridViewDo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDo.Name = "DataGridViewDo"
        '
        'DataGridViewFr
        '
        Me.DataGridViewFr.AllowUserToAddRows = False
        Me.DataGridViewFr.AllowUserToDeleteRows = False
        Me.DataGridViewFr.AllowUserToResizeColumns = False
        Me.DataGridViewFr.AllowUserToResizeRows = False
        Me.DataGridViewFr.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewFr.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewFr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFr.MultiSelect = False
        Me.DataGridViewFr.ReadOnly = True
        Me.DataGridViewFr.RowHeadersVisible = False
        Me.DataGridViewFr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewFr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewFr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewFr.Name = "DataGridViewFr"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridViewSa, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridViewSo, 0, 1)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'DataGridViewSa
        '
        Me.DataGridViewSa.AllowUserToAddRows = False
        Me.DataGridViewSa.AllowUserToDeleteRows = False
        Me.DataGridViewSa.AllowUserToResizeColumns = False
        Me.DataGridViewSa.AllowUserToResizeRows = False
        Me.DataGridViewSa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSa.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewSa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewSa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSa.MultiSelect = False
        Me.DataGridViewSa.ReadOnly = True
        Me.DataGridViewSa.RowHeadersVisible = False
        Me.DataGridViewSa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewSa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSa.Name = "DataGridViewSa"
        '
        'DataGridViewSo
        '
        Me.DataGridViewSo.AllowUserToAddRows = False
        Me.DataGridViewSo.AllowUserToDeleteRows = False
        Me.DataGridViewSo.AllowUserToResizeColumns = False
        Me.DataGridViewSo.AllowUserToResizeRows = False
        Me.DataGridViewSo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSo.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewSo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewSo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSo.MultiSelect = False
        Me.DataGridViewSo.ReadOnly = True
        Me.DataGridViewSo.RowHeadersVisible = False
        Me.DataGridViewSo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewSo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSo.Name = "DataGridViewSo"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridTermine)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Visible = False
        Me.Panel1.Name = "Panel1"
        '
        'DataGridTermine
        '
        Me.DataGridTermine.AllowUserToAddRows = False
        Me.DataGridTermine.AllowUserToDeleteRows = False
        Me.DataGridTermine.AllowUserToResizeColumns = False
        Me.DataGridTermine.AllowUserToResizeRows = False
        Me.DataGridTermine.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridTermine.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridTermine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridTermine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridTermine.MultiSelect = False
        Me.DataGridTermine.ReadOnly = True
        Me.DataGridTermine.RowHeadersVisible = False
        Me.DataGridTermine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridTermine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridTermine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridTermine.Name = "DataGridTermine"
        '
        'MyCalender1
        '
        Me.MyCalender1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyCalender1.Name = "MyCalender1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'ButHinzufügenKontakt
        '
        Me.ButHinzufügenKontakt.Visible = False
        Me.ButHinzufügenKontakt.Name = "ButHinzufügenKontakt"
        '
        'DataGridView2
        '
        Me.DataGridView2.Visible = False
        Me.DataGridView2.Name = "DataGridView2"
        '
        'Button1
        '
        Me.Button1.Visible = False
        Me.Button1.Name = "Button1"
        '
        'DataGridView4
        '
        Me.DataGridView4.Visible = False
        Me.DataGridView4.Name = "DataGridView4"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Visible = False
        Me.SplitContainer14.Name = "SplitContainer14"
        '
        'TextBox2
        '
        Me.TextBox2.Visible = False
        Me.TextBox2.Name = "TextBox2"
        '
        'ColorDialog1
        '
        '
        'Kalender_neu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Text = "Wochenplaner"
        Me.TabText = "Wochenplaner"
        Me.Controls.Add(Me.SplitContainer_Haupt)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.SplitContainer14)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.ButHinzufügenKontakt)
        Me.Name = "Kalender_neu"
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridTermine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridViewSo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridViewFr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewMi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewMo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayout_Wochentage.ResumeLayout(False)
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SplitContainer_Spalte.Panel1.ResumeLayout(False)
        Me.SplitContainer_Spalte.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Spalte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Spalte.ResumeLayout(False)
        CType(Me.DataGridView_Aufgaben, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox_Taskliste.ResumeLayout(False)
        Me.GroupBox_Taskliste.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer_Haupt.Panel1.ResumeLayout(False)
        Me.SplitContainer_Haupt.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Haupt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Haupt.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
