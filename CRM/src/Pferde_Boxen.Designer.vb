<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pferde_Boxen
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip_Boxen = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Stallgebäude = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel_Filter = New System.Windows.Forms.Panel()
        Me.ComboBox_Kategorie = New System.Windows.Forms.ComboBox()
        Me.CheckBox_nur_frei = New System.Windows.Forms.CheckBox()
        Me.DataGridView_Boxen = New System.Windows.Forms.DataGridView()
        Me.GroupBox_Box = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Bezeichnung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Box_Kategorie = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Betrag = New System.Windows.Forms.TextBox()
        Me.GroupBox_Einstellen = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Pferd = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker_Anfang = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Ende = New System.Windows.Forms.DateTimePicker()
        Me.Button_Einstellen = New System.Windows.Forms.Button()
        Me.Button_Auszug = New System.Windows.Forms.Button()
        Me.DataGridView_Belegung = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'ToolStrip_Boxen
        '
        Me.ToolStrip_Boxen.Name = "ToolStrip_Boxen"
        Me.ToolStrip_Boxen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripButton_Speichern, Me.ToolStripButton_Löschen, Me.ToolStripSeparator1, Me.ToolStripButton_Stallgebäude})
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Text = "Neue Box"
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Text = "Speichern"
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Text = "Löschen"
        '
        'ToolStripSeparator1
        '
        '
        'ToolStripButton_Stallgebäude
        '
        Me.ToolStripButton_Stallgebäude.Name = "ToolStripButton_Stallgebäude"
        Me.ToolStripButton_Stallgebäude.Text = "Neues Stallgebäude"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.SplitterDistance = 420
        '
        'Panel_Filter
        '
        Me.Panel_Filter.Name = "Panel_Filter"
        Me.Panel_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Filter.Height = 30
        '
        'ComboBox_Kategorie
        '
        Me.ComboBox_Kategorie.Name = "ComboBox_Kategorie"
        Me.ComboBox_Kategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Kategorie.Location = New System.Drawing.Point(3, 4)
        Me.ComboBox_Kategorie.Width = 200
        '
        'CheckBox_nur_frei
        '
        Me.CheckBox_nur_frei.Name = "CheckBox_nur_frei"
        Me.CheckBox_nur_frei.Text = "nur freie Boxen"
        Me.CheckBox_nur_frei.Location = New System.Drawing.Point(215, 6)
        Me.CheckBox_nur_frei.AutoSize = True
        '
        'DataGridView_Boxen
        '
        Me.DataGridView_Boxen.Name = "DataGridView_Boxen"
        Me.DataGridView_Boxen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Boxen.AllowUserToAddRows = False
        Me.DataGridView_Boxen.ReadOnly = True
        Me.DataGridView_Boxen.RowHeadersVisible = False
        Me.DataGridView_Boxen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Boxen.MultiSelect = False
        Me.DataGridView_Boxen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Boxen.BackgroundColor = System.Drawing.SystemColors.Window
        '
        'GroupBox_Box
        '
        Me.GroupBox_Box.Name = "GroupBox_Box"
        Me.GroupBox_Box.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Box.Height = 110
        Me.GroupBox_Box.Text = "Box"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Bezeichnung:"
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.AutoSize = True
        '
        'TextBox_Bezeichnung
        '
        Me.TextBox_Bezeichnung.Name = "TextBox_Bezeichnung"
        Me.TextBox_Bezeichnung.Location = New System.Drawing.Point(110, 19)
        Me.TextBox_Bezeichnung.Width = 200
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Stallgebäude:"
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.AutoSize = True
        '
        'ComboBox_Box_Kategorie
        '
        Me.ComboBox_Box_Kategorie.Name = "ComboBox_Box_Kategorie"
        Me.ComboBox_Box_Kategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Box_Kategorie.Location = New System.Drawing.Point(110, 46)
        Me.ComboBox_Box_Kategorie.Width = 200
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Betrag:"
        Me.Label3.Location = New System.Drawing.Point(10, 76)
        Me.Label3.AutoSize = True
        '
        'TextBox_Betrag
        '
        Me.TextBox_Betrag.Name = "TextBox_Betrag"
        Me.TextBox_Betrag.Location = New System.Drawing.Point(110, 73)
        Me.TextBox_Betrag.Width = 100
        '
        'GroupBox_Einstellen
        '
        Me.GroupBox_Einstellen.Name = "GroupBox_Einstellen"
        Me.GroupBox_Einstellen.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Einstellen.Height = 80
        Me.GroupBox_Einstellen.Text = "Pferd einstellen"
        '
        'ComboBox_Pferd
        '
        Me.ComboBox_Pferd.Name = "ComboBox_Pferd"
        Me.ComboBox_Pferd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Pferd.Location = New System.Drawing.Point(10, 20)
        Me.ComboBox_Pferd.Width = 200
        '
        'DateTimePicker_Anfang
        '
        Me.DateTimePicker_Anfang.Name = "DateTimePicker_Anfang"
        Me.DateTimePicker_Anfang.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Anfang.Location = New System.Drawing.Point(220, 20)
        Me.DateTimePicker_Anfang.Width = 100
        '
        'DateTimePicker_Ende
        '
        Me.DateTimePicker_Ende.Name = "DateTimePicker_Ende"
        Me.DateTimePicker_Ende.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_Ende.Location = New System.Drawing.Point(330, 20)
        Me.DateTimePicker_Ende.Width = 100
        Me.DateTimePicker_Ende.ShowCheckBox = True
        Me.DateTimePicker_Ende.Checked = False
        '
        'Button_Einstellen
        '
        Me.Button_Einstellen.Name = "Button_Einstellen"
        Me.Button_Einstellen.Text = "Einstellen"
        Me.Button_Einstellen.Location = New System.Drawing.Point(10, 48)
        Me.Button_Einstellen.Width = 100
        '
        'Button_Auszug
        '
        Me.Button_Auszug.Name = "Button_Auszug"
        Me.Button_Auszug.Text = "Auszug heute"
        Me.Button_Auszug.Location = New System.Drawing.Point(120, 48)
        Me.Button_Auszug.Width = 100
        '
        'DataGridView_Belegung
        '
        Me.DataGridView_Belegung.Name = "DataGridView_Belegung"
        Me.DataGridView_Belegung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Belegung.AllowUserToAddRows = False
        Me.DataGridView_Belegung.ReadOnly = True
        Me.DataGridView_Belegung.RowHeadersVisible = False
        Me.DataGridView_Belegung.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Belegung.MultiSelect = False
        Me.DataGridView_Belegung.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Belegung.BackgroundColor = System.Drawing.SystemColors.Window
        '
        'Pferde_Boxen
        '
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Name = "Pferde_Boxen"
        Me.TabText = "Boxen"
        Me.Text = "Boxen"
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView_Belegung)
        Me.GroupBox_Einstellen.Controls.Add(Me.Button_Auszug)
        Me.GroupBox_Einstellen.Controls.Add(Me.Button_Einstellen)
        Me.GroupBox_Einstellen.Controls.Add(Me.DateTimePicker_Ende)
        Me.GroupBox_Einstellen.Controls.Add(Me.DateTimePicker_Anfang)
        Me.GroupBox_Einstellen.Controls.Add(Me.ComboBox_Pferd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Einstellen)
        Me.GroupBox_Box.Controls.Add(Me.TextBox_Betrag)
        Me.GroupBox_Box.Controls.Add(Me.Label3)
        Me.GroupBox_Box.Controls.Add(Me.ComboBox_Box_Kategorie)
        Me.GroupBox_Box.Controls.Add(Me.Label2)
        Me.GroupBox_Box.Controls.Add(Me.TextBox_Bezeichnung)
        Me.GroupBox_Box.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Box)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView_Boxen)
        Me.Panel_Filter.Controls.Add(Me.CheckBox_nur_frei)
        Me.Panel_Filter.Controls.Add(Me.ComboBox_Kategorie)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel_Filter)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip_Boxen)

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip_Boxen As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Stallgebäude As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel_Filter As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_Kategorie As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_nur_frei As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView_Boxen As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Bezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Box_Kategorie As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Betrag As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Einstellen As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Pferd As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker_Anfang As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_Ende As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Einstellen As System.Windows.Forms.Button
    Friend WithEvents Button_Auszug As System.Windows.Forms.Button
    Friend WithEvents DataGridView_Belegung As System.Windows.Forms.DataGridView
End Class
