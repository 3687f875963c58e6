<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Termine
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
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ReportDocument_Termin_Details = New ReportPrinting.ReportDocument()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Kopieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Kalender = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Kalender = New System.Windows.Forms.ToolStrip()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Allgemein = New System.Windows.Forms.TabPage()
        Me.TabPage_Zuweisung = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxTerminDetails = New System.Windows.Forms.GroupBox()
        Me.Label_Betreff = New System.Windows.Forms.Label()
        Me.TextTerminBetreff = New System.Windows.Forms.TextBox()
        Me.Label_Ort = New System.Windows.Forms.Label()
        Me.ComboBox_Ressource = New System.Windows.Forms.ComboBox()
        Me.Label_Terminart = New System.Windows.Forms.Label()
        Me.ComboBox_Terminart = New System.Windows.Forms.ComboBox()
        Me.Label_Beginn = New System.Windows.Forms.Label()
        Me.DateTermin = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Zeit = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxGanztags = New System.Windows.Forms.CheckBox()
        Me.Label_Ende = New System.Windows.Forms.Label()
        Me.DateTerminEnde = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_ZeitEnde = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_Serie = New System.Windows.Forms.CheckBox()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.ComboTerminStatus = New System.Windows.Forms.ComboBox()
        Me.CheckBoxTerminErinnerung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Privat = New System.Windows.Forms.CheckBox()
        Me.Label_Farbe = New System.Windows.Forms.Label()
        Me.ButtTemin_Farbe = New System.Windows.Forms.Button()
        Me.Label_Benutzer = New System.Windows.Forms.Label()
        Me.ComboBox_Benutzer = New System.Windows.Forms.ComboBox()
        Me.GroupBox_Bemerkungen = New System.Windows.Forms.GroupBox()
        Me.RichTextTerminBeschreibung = New System.Windows.Forms.RichTextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridKontaktzuweisung = New System.Windows.Forms.DataGridView()
        Me.Button_Zuweisung = New System.Windows.Forms.Button()
        Me.ToolStrip_Kalender.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Allgemein.SuspendLayout()
        Me.TabPage_Zuweisung.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxTerminDetails.SuspendLayout()
        Me.GroupBox_Bemerkungen.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridKontaktzuweisung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColorDialog1
        '
        '
        'ReportDocument_Termin_Details
        '
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Text = "Neu"
        Me.ToolStripButton_Neu.Image = My.Resources.Resources.date_add
        Me.ToolStripButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Neu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.Text = "Speichern"
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.document_save_5
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.Text = "Löschen"
        Me.ToolStripButton_Löschen.Image = My.Resources.Resources.cross
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton_Kopieren
        '
        Me.ToolStripButton_Kopieren.Text = "Kopieren"
        Me.ToolStripButton_Kopieren.Image = My.Resources.Resources.page_copy
        Me.ToolStripButton_Kopieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Kopieren.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Kopieren.Name = "ToolStripButton_Kopieren"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton_Kalender
        '
        Me.ToolStripButton_Kalender.Text = "Kalender"
        Me.ToolStripButton_Kalender.Image = My.Resources.Resources.date_go
        Me.ToolStripButton_Kalender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Kalender.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Kalender.Name = "ToolStripButton_Kalender"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.Text = "Drucken"
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Drucken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        '
        'ToolStrip_Kalender
        '
        Me.ToolStrip_Kalender.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Speichern, Me.ToolStripSeparator2, Me.ToolStripButton_Löschen, Me.ToolStripSeparator3, Me.ToolStripButton_Kopieren, Me.ToolStripSeparator4, Me.ToolStripButton_Kalender, Me.ToolStripSeparator5, Me.ToolStripButton_Drucken})
        Me.ToolStrip_Kalender.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip_Kalender.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Kalender.TabIndex = 0
        Me.ToolStrip_Kalender.Text = "ToolStrip_Kalender"
        Me.ToolStrip_Kalender.Name = "ToolStrip_Kalender"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Allgemein)
        Me.TabControl1.Controls.Add(Me.TabPage_Zuweisung)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage_Allgemein
        '
        Me.TabPage_Allgemein.Controls.Add(Me.Panel1)
        Me.TabPage_Allgemein.Text = "Allgemein"
        Me.TabPage_Allgemein.UseVisualStyleBackColor = True
        Me.TabPage_Allgemein.Name = "TabPage_Allgemein"
        '
        'TabPage_Zuweisung
        '
        Me.TabPage_Zuweisung.Controls.Add(Me.GroupBox7)
        Me.TabPage_Zuweisung.Text = "Zuweisung"
        Me.TabPage_Zuweisung.UseVisualStyleBackColor = True
        Me.TabPage_Zuweisung.Name = "TabPage_Zuweisung"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox_Bemerkungen)
        Me.Panel1.Controls.Add(Me.GroupBoxTerminDetails)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.AutoScroll = True
        Me.Panel1.Name = "Panel1"
        '
        'GroupBoxTerminDetails
        '
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboBox_Benutzer)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Benutzer)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ButtTemin_Farbe)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Farbe)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBox_Privat)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBoxTerminErinnerung)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboTerminStatus)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Status)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBox_Serie)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTimePicker_ZeitEnde)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTerminEnde)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Ende)
        Me.GroupBoxTerminDetails.Controls.Add(Me.CheckBoxGanztags)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTimePicker_Zeit)
        Me.GroupBoxTerminDetails.Controls.Add(Me.DateTermin)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Beginn)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboBox_Terminart)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Terminart)
        Me.GroupBoxTerminDetails.Controls.Add(Me.ComboBox_Ressource)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Ort)
        Me.GroupBoxTerminDetails.Controls.Add(Me.TextTerminBetreff)
        Me.GroupBoxTerminDetails.Controls.Add(Me.Label_Betreff)
        Me.GroupBoxTerminDetails.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxTerminDetails.Size = New System.Drawing.Size(630, 222)
        Me.GroupBoxTerminDetails.Text = "Termin"
        Me.GroupBoxTerminDetails.TabIndex = 0
        Me.GroupBoxTerminDetails.Name = "GroupBoxTerminDetails"
        '
        'Label_Betreff
        '
        Me.Label_Betreff.AutoSize = True
        Me.Label_Betreff.Location = New System.Drawing.Point(12, 27)
        Me.Label_Betreff.Text = "Betreff:"
        Me.Label_Betreff.Name = "Label_Betreff"
        '
        'TextTerminBetreff
        '
        Me.TextTerminBetreff.Location = New System.Drawing.Point(120, 24)
        Me.TextTerminBetreff.Size = New System.Drawing.Size(495, 21)
        Me.TextTerminBetreff.TabIndex = 1
        Me.TextTerminBetreff.Name = "TextTerminBetreff"
        '
        'Label_Ort
        '
        Me.Label_Ort.AutoSize = True
        Me.Label_Ort.Location = New System.Drawing.Point(12, 54)
        Me.Label_Ort.Text = "Ort/Ressource:"
        Me.Label_Ort.Name = "Label_Ort"
        '
        'ComboBox_Ressource
        '
        Me.ComboBox_Ressource.Location = New System.Drawing.Point(120, 51)
        Me.ComboBox_Ressource.Size = New System.Drawing.Size(495, 21)
        Me.ComboBox_Ressource.TabIndex = 2
        Me.ComboBox_Ressource.Name = "ComboBox_Ressource"
        '
        'Label_Terminart
        '
        Me.Label_Terminart.AutoSize = True
        Me.Label_Terminart.Location = New System.Drawing.Point(12, 81)
        Me.Label_Terminart.Text = "Terminart:"
        Me.Label_Terminart.Name = "Label_Terminart"
        '
        'ComboBox_Terminart
        '
        Me.ComboBox_Terminart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Terminart.Location = New System.Drawing.Point(120, 78)
        Me.ComboBox_Terminart.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Terminart.TabIndex = 3
        Me.ComboBox_Terminart.Name = "ComboBox_Terminart"
        '
        'Label_Beginn
        '
        Me.Label_Beginn.AutoSize = True
        Me.Label_Beginn.Location = New System.Drawing.Point(12, 108)
        Me.Label_Beginn.Text = "Beginn:"
        Me.Label_Beginn.Name = "Label_Beginn"
        '
        'DateTermin
        '
        Me.DateTermin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTermin.Location = New System.Drawing.Point(120, 105)
        Me.DateTermin.Size = New System.Drawing.Size(110, 20)
        Me.DateTermin.TabIndex = 4
        Me.DateTermin.Name = "DateTermin"
        '
        'DateTimePicker_Zeit
        '
        Me.DateTimePicker_Zeit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Zeit.CustomFormat = "HH:mm"
        Me.DateTimePicker_Zeit.ShowUpDown = True
        Me.DateTimePicker_Zeit.Location = New System.Drawing.Point(236, 105)
        Me.DateTimePicker_Zeit.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker_Zeit.TabIndex = 5
        Me.DateTimePicker_Zeit.Name = "DateTimePicker_Zeit"
        '
        'CheckBoxGanztags
        '
        Me.CheckBoxGanztags.AutoSize = True
        Me.CheckBoxGanztags.Location = New System.Drawing.Point(330, 107)
        Me.CheckBoxGanztags.Text = "ganztägig"
        Me.CheckBoxGanztags.TabIndex = 8
        Me.CheckBoxGanztags.Name = "CheckBoxGanztags"
        '
        'Label_Ende
        '
        Me.Label_Ende.AutoSize = True
        Me.Label_Ende.Location = New System.Drawing.Point(12, 135)
        Me.Label_Ende.Text = "Ende:"
        Me.Label_Ende.Name = "Label_Ende"
        '
        'DateTerminEnde
        '
        Me.DateTerminEnde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTerminEnde.Location = New System.Drawing.Point(120, 132)
        Me.DateTerminEnde.Size = New System.Drawing.Size(110, 20)
        Me.DateTerminEnde.TabIndex = 6
        Me.DateTerminEnde.Name = "DateTerminEnde"
        '
        'DateTimePicker_ZeitEnde
        '
        Me.DateTimePicker_ZeitEnde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_ZeitEnde.CustomFormat = "HH:mm"
        Me.DateTimePicker_ZeitEnde.ShowUpDown = True
        Me.DateTimePicker_ZeitEnde.Location = New System.Drawing.Point(236, 132)
        Me.DateTimePicker_ZeitEnde.Size = New System.Drawing.Size(70, 20)
        Me.DateTimePicker_ZeitEnde.TabIndex = 7
        Me.DateTimePicker_ZeitEnde.Name = "DateTimePicker_ZeitEnde"
        '
        'CheckBox_Serie
        '
        Me.CheckBox_Serie.AutoSize = True
        Me.CheckBox_Serie.Location = New System.Drawing.Point(330, 134)
        Me.CheckBox_Serie.Text = "Serie"
        Me.CheckBox_Serie.TabIndex = 9
        Me.CheckBox_Serie.Name = "CheckBox_Serie"
        '
        'Label_Status
        '
        Me.Label_Status.AutoSize = True
        Me.Label_Status.Location = New System.Drawing.Point(12, 162)
        Me.Label_Status.Text = "Status:"
        Me.Label_Status.Name = "Label_Status"
        '
        'ComboTerminStatus
        '
        Me.ComboTerminStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTerminStatus.Location = New System.Drawing.Point(120, 159)
        Me.ComboTerminStatus.Size = New System.Drawing.Size(186, 21)
        Me.ComboTerminStatus.TabIndex = 10
        Me.ComboTerminStatus.Name = "ComboTerminStatus"
        '
        'CheckBoxTerminErinnerung
        '
        Me.CheckBoxTerminErinnerung.AutoSize = True
        Me.CheckBoxTerminErinnerung.Location = New System.Drawing.Point(330, 161)
        Me.CheckBoxTerminErinnerung.Text = "Erinnerung"
        Me.CheckBoxTerminErinnerung.TabIndex = 11
        Me.CheckBoxTerminErinnerung.Name = "CheckBoxTerminErinnerung"
        '
        'CheckBox_Privat
        '
        Me.CheckBox_Privat.AutoSize = True
        Me.CheckBox_Privat.Location = New System.Drawing.Point(450, 161)
        Me.CheckBox_Privat.Text = "Privat"
        Me.CheckBox_Privat.TabIndex = 12
        Me.CheckBox_Privat.Name = "CheckBox_Privat"
        '
        'Label_Farbe
        '
        Me.Label_Farbe.AutoSize = True
        Me.Label_Farbe.Location = New System.Drawing.Point(12, 190)
        Me.Label_Farbe.Text = "Farbe:"
        Me.Label_Farbe.Name = "Label_Farbe"
        '
        'ButtTemin_Farbe
        '
        Me.ButtTemin_Farbe.Location = New System.Drawing.Point(120, 186)
        Me.ButtTemin_Farbe.Size = New System.Drawing.Size(110, 23)
        Me.ButtTemin_Farbe.Text = "Farbe wählen"
        Me.ButtTemin_Farbe.TabIndex = 13
        Me.ButtTemin_Farbe.UseVisualStyleBackColor = False
        Me.ButtTemin_Farbe.Name = "ButtTemin_Farbe"
        '
        'Label_Benutzer
        '
        Me.Label_Benutzer.AutoSize = True
        Me.Label_Benutzer.Location = New System.Drawing.Point(330, 190)
        Me.Label_Benutzer.Text = "Benutzer:"
        Me.Label_Benutzer.Name = "Label_Benutzer"
        '
        'ComboBox_Benutzer
        '
        Me.ComboBox_Benutzer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Benutzer.Location = New System.Drawing.Point(400, 186)
        Me.ComboBox_Benutzer.Size = New System.Drawing.Size(215, 21)
        Me.ComboBox_Benutzer.TabIndex = 14
        Me.ComboBox_Benutzer.Name = "ComboBox_Benutzer"
        '
        'GroupBox_Bemerkungen
        '
        Me.GroupBox_Bemerkungen.Controls.Add(Me.RichTextTerminBeschreibung)
        Me.GroupBox_Bemerkungen.Location = New System.Drawing.Point(6, 234)
        Me.GroupBox_Bemerkungen.Size = New System.Drawing.Size(630, 150)
        Me.GroupBox_Bemerkungen.Text = "Bemerkungen"
        Me.GroupBox_Bemerkungen.Name = "GroupBox_Bemerkungen"
        '
        'RichTextTerminBeschreibung
        '
        Me.RichTextTerminBeschreibung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextTerminBeschreibung.TabIndex = 0
        Me.RichTextTerminBeschreibung.Name = "RichTextTerminBeschreibung"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridKontaktzuweisung)
        Me.GroupBox7.Controls.Add(Me.Button_Zuweisung)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Text = "Zugewiesene Kontakte"
        Me.GroupBox7.Name = "GroupBox7"
        '
        'DataGridKontaktzuweisung
        '
        Me.DataGridKontaktzuweisung.AllowUserToAddRows = False
        Me.DataGridKontaktzuweisung.AllowUserToDeleteRows = False
        Me.DataGridKontaktzuweisung.AllowUserToResizeRows = False
        Me.DataGridKontaktzuweisung.BackgroundColor = System.Drawing.Color.White
        Me.DataGridKontaktzuweisung.ReadOnly = True
        Me.DataGridKontaktzuweisung.RowHeadersVisible = False
        Me.DataGridKontaktzuweisung.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktzuweisung.MultiSelect = False
        Me.DataGridKontaktzuweisung.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridKontaktzuweisung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKontaktzuweisung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktzuweisung.TabIndex = 0
        Me.DataGridKontaktzuweisung.Name = "DataGridKontaktzuweisung"
        '
        'Button_Zuweisung
        '
        Me.Button_Zuweisung.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button_Zuweisung.Size = New System.Drawing.Size(100, 28)
        Me.Button_Zuweisung.Text = "Kontakte zuweisen..."
        Me.Button_Zuweisung.TabIndex = 1
        Me.Button_Zuweisung.Name = "Button_Zuweisung"
        '
        'Termine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 620)
        Me.Text = "Termin"
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip_Kalender)
        Me.Name = "Termine"
        CType(Me.DataGridKontaktzuweisung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox_Bemerkungen.ResumeLayout(False)
        Me.GroupBox_Bemerkungen.PerformLayout()
        Me.GroupBoxTerminDetails.ResumeLayout(False)
        Me.GroupBoxTerminDetails.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage_Zuweisung.ResumeLayout(False)
        Me.TabPage_Zuweisung.PerformLayout()
        Me.TabPage_Allgemein.ResumeLayout(False)
        Me.TabPage_Allgemein.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip_Kalender.ResumeLayout(False)
        Me.ToolStrip_Kalender.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ReportDocument_Termin_Details As ReportPrinting.ReportDocument
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Kopieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Kalender As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Kalender As System.Windows.Forms.ToolStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Allgemein As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Zuweisung As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxTerminDetails As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Betreff As System.Windows.Forms.Label
    Friend WithEvents TextTerminBetreff As System.Windows.Forms.TextBox
    Friend WithEvents Label_Ort As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Ressource As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Terminart As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Terminart As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Beginn As System.Windows.Forms.Label
    Friend WithEvents DateTermin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_Zeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBoxGanztags As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Ende As System.Windows.Forms.Label
    Friend WithEvents DateTerminEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_ZeitEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox_Serie As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents ComboTerminStatus As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxTerminErinnerung As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Privat As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Farbe As System.Windows.Forms.Label
    Friend WithEvents ButtTemin_Farbe As System.Windows.Forms.Button
    Friend WithEvents Label_Benutzer As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Benutzer As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_Bemerkungen As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextTerminBeschreibung As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridKontaktzuweisung As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Zuweisung As System.Windows.Forms.Button
End Class
