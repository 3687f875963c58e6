Partial Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Text_Zuchtverband
        '
        Me.Text_Zuchtverband.Name = "Text_Zuchtverband"
        Me.Text_Zuchtverband.Size = New System.Drawing.Size(192, 20)
        Me.Text_Zuchtverband.TabIndex = 7
        '
        'TextKontaktnummer
        '
        Me.TextKontaktnummer.Enabled = False
        Me.TextKontaktnummer.Location = New System.Drawing.Point(120, 22)
        Me.TextKontaktnummer.Name = "TextKontaktnummer"
        Me.TextKontaktnummer.ReadOnly = True
        Me.TextKontaktnummer.Size = New System.Drawing.Size(59, 20)
        Me.TextKontaktnummer.TabIndex = 41
        '
        'TabPage_Stammbaum
        '
        Me.TabPage_Stammbaum.AutoScroll = True
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB2)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB1)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_30)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_29)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_28)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_27)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_26)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_25)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_24)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_23)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_22)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_21)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_20)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_19)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_18)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_17)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_16)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_15)
        Me.TabPage_Stammbaum.Controls.Add(Me.ComboBoxSB_2)
        Me.TabPage_Stammbaum.Controls.Add(Me.ComboBoxSB_1)
        Me.TabPage_Stammbaum.Controls.Add(Me.Label_aus_der)
        Me.TabPage_Stammbaum.Controls.Add(Me.Label_von)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_13)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_12)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_11)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_10)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_9)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_8)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_6)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_7)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_14)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_3)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_4)
        Me.TabPage_Stammbaum.Controls.Add(Me.TextBox_SB_5)
        Me.TabPage_Stammbaum.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Stammbaum.Name = "TabPage_Stammbaum"
        Me.TabPage_Stammbaum.Size = New System.Drawing.Size(1047, 270)
        Me.TabPage_Stammbaum.TabIndex = 2
        Me.TabPage_Stammbaum.Text = "Stammbaum"
        Me.TabPage_Stammbaum.UseVisualStyleBackColor = True
        '
        'TextBox_SB2
        '
        Me.TextBox_SB2.Location = New System.Drawing.Point(6, 268)
        Me.TextBox_SB2.Name = "TextBox_SB2"
        Me.TextBox_SB2.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB2.TabIndex = 95
        Me.TextBox_SB2.Visible = False
        '
        'TextBox_SB1
        '
        Me.TextBox_SB1.Location = New System.Drawing.Point(6, 92)
        Me.TextBox_SB1.Name = "TextBox_SB1"
        Me.TextBox_SB1.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB1.TabIndex = 94
        Me.TextBox_SB1.Visible = False
        '
        'TextBox_SB_30
        '
        Me.TextBox_SB_30.Location = New System.Drawing.Point(454, 321)
        Me.TextBox_SB_30.Name = "TextBox_SB_30"
        Me.TextBox_SB_30.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_30.TabIndex = 93
        '
        'TextBox_SB_29
        '
        Me.TextBox_SB_29.Location = New System.Drawing.Point(454, 303)
        Me.TextBox_SB_29.Name = "TextBox_SB_29"
        Me.TextBox_SB_29.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_29.TabIndex = 92
        '
        'TextBox_SB_28
        '
        Me.TextBox_SB_28.Location = New System.Drawing.Point(454, 282)
        Me.TextBox_SB_28.Name = "TextBox_SB_28"
        Me.TextBox_SB_28.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_28.TabIndex = 91
        '
        'TextBox_SB_27
        '
        Me.TextBox_SB_27.Location = New System.Drawing.Point(454, 264)
        Me.TextBox_SB_27.Name = "TextBox_SB_27"
        Me.TextBox_SB_27.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_27.TabIndex = 90
        '
        'TextBox_SB_26
        '
        Me.TextBox_SB_26.Location = New System.Drawing.Point(454, 243)
        Me.TextBox_SB_26.Name = "TextBox_SB_26"
        Me.TextBox_SB_26.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_26.TabIndex = 89
        '
        'TextBox_SB_25
        '
        Me.TextBox_SB_25.Location = New System.Drawing.Point(454, 225)
        Me.TextBox_SB_25.Name = "TextBox_SB_25"
        Me.TextBox_SB_25.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_25.TabIndex = 88
        '
        'TextBox_SB_24
        '
        Me.TextBox_SB_24.Location = New System.Drawing.Point(454, 204)
        Me.TextBox_SB_24.Name = "TextBox_SB_24"
        Me.TextBox_SB_24.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_24.TabIndex = 87
        '
        'TextBox_SB_23
        '
        Me.TextBox_SB_23.Location = New System.Drawing.Point(454, 186)
        Me.TextBox_SB_23.Name = "TextBox_SB_23"
        Me.TextBox_SB_23.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_23.TabIndex = 86
        '
        'TextBox_SB_22
        '
        Me.TextBox_SB_22.Location = New System.Drawing.Point(454, 143)
        Me.TextBox_SB_22.Name = "TextBox_SB_22"
        Me.TextBox_SB_22.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_22.TabIndex = 85
        '
        'TextBox_SB_21
        '
        Me.TextBox_SB_21.Location = New System.Drawing.Point(454, 125)
        Me.TextBox_SB_21.Name = "TextBox_SB_21"
        Me.TextBox_SB_21.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_21.TabIndex = 84
        '
        'TextBox_SB_20
        '
        Me.TextBox_SB_20.Location = New System.Drawing.Point(454, 104)
        Me.TextBox_SB_20.Name = "TextBox_SB_20"
        Me.TextBox_SB_20.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_20.TabIndex = 83
        '
        'TextBox_SB_19
        '
        Me.TextBox_SB_19.Location = New System.Drawing.Point(454, 86)
        Me.TextBox_SB_19.Name = "TextBox_SB_19"
        Me.TextBox_SB_19.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_19.TabIndex = 82
        '
        'TextBox_SB_18
        '
        Me.TextBox_SB_18.Location = New System.Drawing.Point(454, 65)
        Me.TextBox_SB_18.Name = "TextBox_SB_18"
        Me.TextBox_SB_18.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_18.TabIndex = 81
        '
        'TextBox_SB_17
        '
        Me.TextBox_SB_17.Location = New System.Drawing.Point(454, 47)
        Me.TextBox_SB_17.Name = "TextBox_SB_17"
        Me.TextBox_SB_17.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_17.TabIndex = 80
        '
        'TextBox_SB_16
        '
        Me.TextBox_SB_16.Location = New System.Drawing.Point(454, 26)
        Me.TextBox_SB_16.Name = "TextBox_SB_16"
        Me.TextBox_SB_16.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_16.TabIndex = 79
        '
        'TextBox_SB_15
        '
        Me.TextBox_SB_15.Location = New System.Drawing.Point(454, 8)
        Me.TextBox_SB_15.Name = "TextBox_SB_15"
        Me.TextBox_SB_15.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_15.TabIndex = 78
        '
        'ComboBoxSB_2
        '
        Me.ComboBoxSB_2.FormattingEnabled = True
        Me.ComboBoxSB_2.Location = New System.Drawing.Point(6, 248)
        Me.ComboBoxSB_2.Name = "ComboBoxSB_2"
        Me.ComboBoxSB_2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxSB_2.TabIndex = 77
        '
        'ComboBoxSB_1
        '
        Me.ComboBoxSB_1.FormattingEnabled = True
        Me.ComboBoxSB_1.Location = New System.Drawing.Point(6, 72)
        Me.ComboBoxSB_1.Name = "ComboBoxSB_1"
        Me.ComboBoxSB_1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxSB_1.TabIndex = 76
        Me.ComboBoxSB_1.Tag = ""
        '
        'Label_aus_der
        '
        Me.Label_aus_der.AutoSize = True
        Me.Label_aus_der.Location = New System.Drawing.Point(3, 231)
        Me.Label_aus_der.Name = "Label_aus_der"
        Me.Label_aus_der.Size = New System.Drawing.Size(42, 13)
        Me.Label_aus_der.TabIndex = 73
        Me.Label_aus_der.Text = "aus der"
        '
        'Label_von
        '
        Me.Label_von.AutoSize = True
        Me.Label_von.Location = New System.Drawing.Point(3, 56)
        Me.Label_von.Name = "Label_von"
        Me.Label_von.Size = New System.Drawing.Size(25, 13)
        Me.Label_von.TabIndex = 72
        Me.Label_von.Text = "von"
        '
        'TextBox_SB_13
        '
        Me.TextBox_SB_13.Location = New System.Drawing.Point(299, 272)
        Me.TextBox_SB_13.Name = "TextBox_SB_13"
        Me.TextBox_SB_13.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_13.TabIndex = 70
        '
        'TextBox_SB_12
        '
        Me.TextBox_SB_12.Location = New System.Drawing.Point(299, 233)
        Me.TextBox_SB_12.Name = "TextBox_SB_12"
        Me.TextBox_SB_12.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_12.TabIndex = 69
        '
        'TextBox_SB_11
        '
        Me.TextBox_SB_11.Location = New System.Drawing.Point(299, 193)
        Me.TextBox_SB_11.Name = "TextBox_SB_11"
        Me.TextBox_SB_11.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_11.TabIndex = 68
        '
        'TextBox_SB_10
        '
        Me.TextBox_SB_10.Location = New System.Drawing.Point(299, 133)
        Me.TextBox_SB_10.Name = "TextBox_SB_10"
        Me.TextBox_SB_10.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_10.TabIndex = 67
        '
        'TextBox_SB_9
        '
        Me.TextBox_SB_9.Location = New System.Drawing.Point(299, 94)
        Me.TextBox_SB_9.Name = "TextBox_SB_9"
        Me.TextBox_SB_9.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_9.TabIndex = 66
        '
        'TextBox_SB_8
        '
        Me.TextBox_SB_8.Location = New System.Drawing.Point(299, 55)
        Me.TextBox_SB_8.Name = "TextBox_SB_8"
        Me.TextBox_SB_8.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_8.TabIndex = 65
        '
        'TextBox_SB_6
        '
        Me.TextBox_SB_6.Location = New System.Drawing.Point(144, 291)
        Me.TextBox_SB_6.Name = "TextBox_SB_6"
        Me.TextBox_SB_6.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_6.TabIndex = 64
        '
        'TextBox_SB_7
        '
        Me.TextBox_SB_7.Location = New System.Drawing.Point(299, 16)
        Me.TextBox_SB_7.Name = "TextBox_SB_7"
        Me.TextBox_SB_7.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_7.TabIndex = 63
        '
        'TextBox_SB_14
        '
        Me.TextBox_SB_14.Location = New System.Drawing.Point(299, 311)
        Me.TextBox_SB_14.Name = "TextBox_SB_14"
        Me.TextBox_SB_14.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_14.TabIndex = 62
        '
        'TextBox_SB_3
        '
        Me.TextBox_SB_3.Location = New System.Drawing.Point(144, 35)
        Me.TextBox_SB_3.Name = "TextBox_SB_3"
        Me.TextBox_SB_3.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_3.TabIndex = 61
        '
        'TextBox_SB_4
        '
        Me.TextBox_SB_4.Location = New System.Drawing.Point(144, 113)
        Me.TextBox_SB_4.Name = "TextBox_SB_4"
        Me.TextBox_SB_4.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_4.TabIndex = 60
        '
        'TextBox_SB_5
        '
        Me.TextBox_SB_5.Location = New System.Drawing.Point(144, 213)
        Me.TextBox_SB_5.Name = "TextBox_SB_5"
        Me.TextBox_SB_5.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_SB_5.TabIndex = 57
        '
        'TabPage_Zuchtdaten_Stuten
        '
        Me.TabPage_Zuchtdaten_Stuten.Controls.Add(Me.ComboBox_Traechtigkeit)
        Me.TabPage_Zuchtdaten_Stuten.Controls.Add(Me.GroupBox_nächste_Rosse)
        Me.TabPage_Zuchtdaten_Stuten.Controls.Add(Me.TabControl3)
        Me.TabPage_Zuchtdaten_Stuten.Controls.Add(Me.CheckBox_Trächtig)
        Me.TabPage_Zuchtdaten_Stuten.Controls.Add(Me.GroupBox_Trächtig)
        Me.TabPage_Zuchtdaten_Stuten.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Zuchtdaten_Stuten.Name = "TabPage_Zuchtdaten_Stuten"
        Me.TabPage_Zuchtdaten_Stuten.Size = New System.Drawing.Size(1047, 270)
        Me.TabPage_Zuchtdaten_Stuten.TabIndex = 3
        Me.TabPage_Zuchtdaten_Stuten.Text = "Zuchtdaten Stuten"
        Me.TabPage_Zuchtdaten_Stuten.UseVisualStyleBackColor = True
        '
        'ComboBox_Traechtigkeit
        '
        Me.ComboBox_Traechtigkeit.FormattingEnabled = True
        Me.ComboBox_Traechtigkeit.Items.AddRange(New Object() {"Selbsttragend", "Embryotransfer"})
        Me.ComboBox_Traechtigkeit.Location = New System.Drawing.Point(15, 165)
        Me.ComboBox_Traechtigkeit.Name = "ComboBox_Traechtigkeit"
        Me.ComboBox_Traechtigkeit.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_Traechtigkeit.TabIndex = 102
        Me.ComboBox_Traechtigkeit.Visible = False
        '
        'GroupBox_nächste_Rosse
        '
        Me.GroupBox_nächste_Rosse.Controls.Add(Me.Button_Termin_Rosse)
        Me.GroupBox_nächste_Rosse.Controls.Add(Me.Button_Neue_Rosse)
        Me.GroupBox_nächste_Rosse.Controls.Add(Me.Label17)
        Me.GroupBox_nächste_Rosse.Controls.Add(Me.Label_nächste_Rosse)
        Me.GroupBox_nächste_Rosse.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox_nächste_Rosse.Name = "GroupBox_nächste_Rosse"
        Me.GroupBox_nächste_Rosse.Size = New System.Drawing.Size(192, 68)
        Me.GroupBox_nächste_Rosse.TabIndex = 19
        Me.GroupBox_nächste_Rosse.TabStop = False
        Me.GroupBox_nächste_Rosse.Text = "Nächste mögliche Rossee"
        '
        'Button_Termin_Rosse
        '
        Me.Button_Termin_Rosse.Image = My.Resources.Resources.date_go
        Me.Button_Termin_Rosse.Location = New System.Drawing.Point(105, 35)
        Me.Button_Termin_Rosse.Name = "Button_Termin_Rosse"
        Me.Button_Termin_Rosse.Size = New System.Drawing.Size(23, 23)
        Me.Button_Termin_Rosse.TabIndex = 100
        Me.Button_Termin_Rosse.UseVisualStyleBackColor = True
        '
        'Button_Neue_Rosse
        '
        Me.Button_Neue_Rosse.Location = New System.Drawing.Point(9, 35)
        Me.Button_Neue_Rosse.Name = "Button_Neue_Rosse"
        Me.Button_Neue_Rosse.Size = New System.Drawing.Size(90, 23)
        Me.Button_Neue_Rosse.TabIndex = 9
        Me.Button_Neue_Rosse.Text = "Kalendereintrag"
        Me.Button_Neue_Rosse.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Mögliche Rosse:"
        '
        'Label_nächste_Rosse
        '
        Me.Label_nächste_Rosse.AutoSize = True
        Me.Label_nächste_Rosse.Location = New System.Drawing.Point(122, 19)
        Me.Label_nächste_Rosse.Name = "Label_nächste_Rosse"
        Me.Label_nächste_Rosse.Size = New System.Drawing.Size(26, 13)
        Me.Label_nächste_Rosse.TabIndex = 8
        Me.Label_nächste_Rosse.Text = "k.A."
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabPage_Nachkommen)
        Me.TabControl3.Controls.Add(Me.TabPage_Besamungen)
        Me.TabControl3.Controls.Add(Me.TabPage_Rosse)
        Me.TabControl3.Controls.Add(Me.TabPage_Abfohlen)
        Me.TabControl3.Location = New System.Drawing.Point(204, 10)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(837, 257)
        Me.TabControl3.TabIndex = 18
        '
        'TabPage_Nachkommen
        '
        Me.TabPage_Nachkommen.Controls.Add(Me.GroupBox2)
        Me.TabPage_Nachkommen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Nachkommen.Name = "TabPage_Nachkommen"
        Me.TabPage_Nachkommen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Nachkommen.Size = New System.Drawing.Size(829, 231)
        Me.TabPage_Nachkommen.TabIndex = 0
        Me.TabPage_Nachkommen.Text = "Nachkommen"
        Me.TabPage_Nachkommen.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView_Nachkommen)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(823, 225)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alle in Programm registrierten Nachkommen"
        '
        'DataGridView_Nachkommen
        '
        Me.DataGridView_Nachkommen.AllowUserToAddRows = False
        Me.DataGridView_Nachkommen.AllowUserToDeleteRows = False
        Me.DataGridView_Nachkommen.AllowUserToResizeColumns = False
        Me.DataGridView_Nachkommen.AllowUserToResizeRows = False
        Me.DataGridView_Nachkommen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Nachkommen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Nachkommen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Nachkommen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Nachkommen.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Nachkommen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Nachkommen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Nachkommen.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Nachkommen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Nachkommen.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Nachkommen.Name = "DataGridView_Nachkommen"
        Me.DataGridView_Nachkommen.ReadOnly = True
        Me.DataGridView_Nachkommen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Nachkommen.RowHeadersWidth = 5
        Me.DataGridView_Nachkommen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Nachkommen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Nachkommen.Size = New System.Drawing.Size(817, 206)
        Me.DataGridView_Nachkommen.TabIndex = 52
        '
        'TabPage_Besamungen
        '
        Me.TabPage_Besamungen.Controls.Add(Me.GroupBox6)
        Me.TabPage_Besamungen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Besamungen.Name = "TabPage_Besamungen"
        Me.TabPage_Besamungen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Besamungen.Size = New System.Drawing.Size(829, 231)
        Me.TabPage_Besamungen.TabIndex = 1
        Me.TabPage_Besamungen.Text = "Deck-Termine"
        Me.TabPage_Besamungen.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DataGridView_Besamungen)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(823, 225)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Alle Deck-Termine"
        '
        'DataGridView_Besamungen
        '
        Me.DataGridView_Besamungen.AllowUserToAddRows = False
        Me.DataGridView_Besamungen.AllowUserToDeleteRows = False
        Me.DataGridView_Besamungen.AllowUserToResizeColumns = False
        Me.DataGridView_Besamungen.AllowUserToResizeRows = False
        Me.DataGridView_Besamungen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Besamungen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Besamungen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Besamungen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Besamungen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Besamungen.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Besamungen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Besamungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Besamungen.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Besamungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Besamungen.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Besamungen.Name = "DataGridView_Besamungen"
        Me.DataGridView_Besamungen.ReadOnly = True
        Me.DataGridView_Besamungen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Besamungen.RowHeadersWidth = 5
        Me.DataGridView_Besamungen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Besamungen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Besamungen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Besamungen.Size = New System.Drawing.Size(817, 206)
        Me.DataGridView_Besamungen.TabIndex = 52
        '
        'TabPage_Rosse
        '
        Me.TabPage_Rosse.Controls.Add(Me.GroupBox12)
        Me.TabPage_Rosse.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Rosse.Name = "TabPage_Rosse"
        Me.TabPage_Rosse.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Rosse.Size = New System.Drawing.Size(829, 231)
        Me.TabPage_Rosse.TabIndex = 2
        Me.TabPage_Rosse.Text = "Rossetermine"
        Me.TabPage_Rosse.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.DataGridView_Rosse)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(823, 225)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Alle vergangene Rossen"
        '
        'DataGridView_Rosse
        '
        Me.DataGridView_Rosse.AllowUserToAddRows = False
        Me.DataGridView_Rosse.AllowUserToDeleteRows = False
        Me.DataGridView_Rosse.AllowUserToResizeColumns = False
        Me.DataGridView_Rosse.AllowUserToResizeRows = False
        Me.DataGridView_Rosse.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Rosse.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Rosse.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Rosse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Rosse.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Rosse.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView_Rosse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Rosse.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_Rosse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Rosse.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Rosse.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Rosse.Name = "DataGridView_Rosse"
        Me.DataGridView_Rosse.ReadOnly = True
        Me.DataGridView_Rosse.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Rosse.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_Rosse.RowHeadersVisible = False
        Me.DataGridView_Rosse.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Rosse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Rosse.Size = New System.Drawing.Size(817, 206)
        Me.DataGridView_Rosse.TabIndex = 0
        '
        'TabPage_Abfohlen
        '
        Me.TabPage_Abfohlen.Controls.Add(Me.GroupBox13)
        Me.TabPage_Abfohlen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Abfohlen.Name = "TabPage_Abfohlen"
        Me.TabPage_Abfohlen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Abfohlen.Size = New System.Drawing.Size(829, 231)
        Me.TabPage_Abfohlen.TabIndex = 3
        Me.TabPage_Abfohlen.Text = "Abfohltermine"
        Me.TabPage_Abfohlen.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.DataGridView_Abfohlen)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox13.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(823, 225)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Alle vergangene Abfohltermine"
        '
        'DataGridView_Abfohlen
        '
        Me.DataGridView_Abfohlen.AllowUserToAddRows = False
        Me.DataGridView_Abfohlen.AllowUserToDeleteRows = False
        Me.DataGridView_Abfohlen.AllowUserToResizeColumns = False
        Me.DataGridView_Abfohlen.AllowUserToResizeRows = False
        Me.DataGridView_Abfohlen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Abfohlen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Abfohlen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Abfohlen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Abfohlen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abfohlen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView_Abfohlen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Abfohlen.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView_Abfohlen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Abfohlen.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Abfohlen.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Abfohlen.Name = "DataGridView_Abfohlen"
        Me.DataGridView_Abfohlen.ReadOnly = True
        Me.DataGridView_Abfohlen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abfohlen.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView_Abfohlen.RowHeadersVisible = False
        Me.DataGridView_Abfohlen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Abfohlen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Abfohlen.Size = New System.Drawing.Size(817, 206)
        Me.DataGridView_Abfohlen.TabIndex = 0
        '
        'CheckBox_Trächtig
        '
        Me.CheckBox_Trächtig.AutoSize = True
        Me.CheckBox_Trächtig.Location = New System.Drawing.Point(15, 86)
        Me.CheckBox_Trächtig.Name = "CheckBox_Trächtig"
        Me.CheckBox_Trächtig.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox_Trächtig.TabIndex = 11
        Me.CheckBox_Trächtig.Text = "Trächtig"
        Me.CheckBox_Trächtig.UseVisualStyleBackColor = True
        '
        'GroupBox_Trächtig
        '
        Me.GroupBox_Trächtig.Controls.Add(Me.Button_Termin_Abfohlen)
        Me.GroupBox_Trächtig.Controls.Add(Me.Label21)
        Me.GroupBox_Trächtig.Controls.Add(Me.Label_Abfohltermin)
        Me.GroupBox_Trächtig.Controls.Add(Me.Button_Neuer_Abfohltermin)
        Me.GroupBox_Trächtig.Enabled = False
        Me.GroupBox_Trächtig.Location = New System.Drawing.Point(6, 88)
        Me.GroupBox_Trächtig.Name = "GroupBox_Trächtig"
        Me.GroupBox_Trächtig.Size = New System.Drawing.Size(192, 71)
        Me.GroupBox_Trächtig.TabIndex = 15
        Me.GroupBox_Trächtig.TabStop = False
        '
        'Button_Termin_Abfohlen
        '
        Me.Button_Termin_Abfohlen.Image = My.Resources.Resources.date_go
        Me.Button_Termin_Abfohlen.Location = New System.Drawing.Point(105, 36)
        Me.Button_Termin_Abfohlen.Name = "Button_Termin_Abfohlen"
        Me.Button_Termin_Abfohlen.Size = New System.Drawing.Size(23, 23)
        Me.Button_Termin_Abfohlen.TabIndex = 101
        Me.Button_Termin_Abfohlen.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(114, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Möglicher Abfohltermin"
        '
        'Label_Abfohltermin
        '
        Me.Label_Abfohltermin.AutoSize = True
        Me.Label_Abfohltermin.Location = New System.Drawing.Point(122, 20)
        Me.Label_Abfohltermin.Name = "Label_Abfohltermin"
        Me.Label_Abfohltermin.Size = New System.Drawing.Size(61, 13)
        Me.Label_Abfohltermin.TabIndex = 13
        Me.Label_Abfohltermin.Text = "00.00.0000"
        '
        'Button_Neuer_Abfohltermin
        '
        Me.Button_Neuer_Abfohltermin.Location = New System.Drawing.Point(9, 36)
        Me.Button_Neuer_Abfohltermin.Name = "Button_Neuer_Abfohltermin"
        Me.Button_Neuer_Abfohltermin.Size = New System.Drawing.Size(90, 23)
        Me.Button_Neuer_Abfohltermin.TabIndex = 14
        Me.Button_Neuer_Abfohltermin.Text = "Kalendereintrag"
        Me.Button_Neuer_Abfohltermin.UseVisualStyleBackColor = True
        '
        'TabPage_Zuchtdaten_Hengst
        '
        Me.TabPage_Zuchtdaten_Hengst.Controls.Add(Me.TabControl4)
        Me.TabPage_Zuchtdaten_Hengst.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Zuchtdaten_Hengst.Name = "TabPage_Zuchtdaten_Hengst"
        Me.TabPage_Zuchtdaten_Hengst.Size = New System.Drawing.Size(1047, 270)
        Me.TabPage_Zuchtdaten_Hengst.TabIndex = 4
        Me.TabPage_Zuchtdaten_Hengst.Text = "Zuchtdaten Hengste"
        Me.TabPage_Zuchtdaten_Hengst.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage_Deckliste)
        Me.TabControl4.Controls.Add(Me.TabPage_Hengstnachkommen)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(0, 0)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(1047, 270)
        Me.TabControl4.TabIndex = 19
        '
        'TabPage_Deckliste
        '
        Me.TabPage_Deckliste.Controls.Add(Me.Label26)
        Me.TabPage_Deckliste.Controls.Add(Me.Label5)
        Me.TabPage_Deckliste.Controls.Add(Me.Label_Deckgeld_Netto)
        Me.TabPage_Deckliste.Controls.Add(Me.Label_Deckgeld_Brutto)
        Me.TabPage_Deckliste.Controls.Add(Me.Button_Vor_Decklist)
        Me.TabPage_Deckliste.Controls.Add(Me.Button_Zurück_Decklist)
        Me.TabPage_Deckliste.Controls.Add(Me.Button_Deckliste_drucken)
        Me.TabPage_Deckliste.Controls.Add(Me.Button_Anzeigen_Deckliste)
        Me.TabPage_Deckliste.Controls.Add(Me.Label20)
        Me.TabPage_Deckliste.Controls.Add(Me.DateTimePicker_Bis_Deckliste)
        Me.TabPage_Deckliste.Controls.Add(Me.DateTimePicker_Von_Deckliste)
        Me.TabPage_Deckliste.Controls.Add(Me.Label22)
        Me.TabPage_Deckliste.Controls.Add(Me.GroupBox10)
        Me.TabPage_Deckliste.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Deckliste.Name = "TabPage_Deckliste"
        Me.TabPage_Deckliste.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Deckliste.Size = New System.Drawing.Size(1039, 244)
        Me.TabPage_Deckliste.TabIndex = 1
        Me.TabPage_Deckliste.Text = "Deckliste"
        Me.TabPage_Deckliste.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(926, 228)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 123
        Me.Label26.Text = "Brutto"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(878, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "Deckgeld Netto"
        '
        'Label_Deckgeld_Netto
        '
        Me.Label_Deckgeld_Netto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Deckgeld_Netto.AutoSize = True
        Me.Label_Deckgeld_Netto.Location = New System.Drawing.Point(994, 205)
        Me.Label_Deckgeld_Netto.Name = "Label_Deckgeld_Netto"
        Me.Label_Deckgeld_Netto.Size = New System.Drawing.Size(39, 13)
        Me.Label_Deckgeld_Netto.TabIndex = 121
        Me.Label_Deckgeld_Netto.Text = "Label5"
        '
        'Label_Deckgeld_Brutto
        '
        Me.Label_Deckgeld_Brutto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Deckgeld_Brutto.AutoSize = True
        Me.Label_Deckgeld_Brutto.Location = New System.Drawing.Point(994, 228)
        Me.Label_Deckgeld_Brutto.Name = "Label_Deckgeld_Brutto"
        Me.Label_Deckgeld_Brutto.Size = New System.Drawing.Size(39, 13)
        Me.Label_Deckgeld_Brutto.TabIndex = 120
        Me.Label_Deckgeld_Brutto.Text = "Label5"
        '
        'Button_Vor_Decklist
        '
        Me.Button_Vor_Decklist.Image = My.Resources.Resources.resultset_next
        Me.Button_Vor_Decklist.Location = New System.Drawing.Point(361, 4)
        Me.Button_Vor_Decklist.Name = "Button_Vor_Decklist"
        Me.Button_Vor_Decklist.Size = New System.Drawing.Size(23, 23)
        Me.Button_Vor_Decklist.TabIndex = 119
        Me.Button_Vor_Decklist.UseVisualStyleBackColor = True
        '
        'Button_Zurück_Decklist
        '
        Me.Button_Zurück_Decklist.Image = My.Resources.Resources.resultset_previous
        Me.Button_Zurück_Decklist.Location = New System.Drawing.Point(332, 4)
        Me.Button_Zurück_Decklist.Name = "Button_Zurück_Decklist"
        Me.Button_Zurück_Decklist.Size = New System.Drawing.Size(23, 23)
        Me.Button_Zurück_Decklist.TabIndex = 118
        Me.Button_Zurück_Decklist.UseVisualStyleBackColor = True
        '
        'Button_Deckliste_drucken
        '
        Me.Button_Deckliste_drucken.Image = My.Resources.Resources.printer
        Me.Button_Deckliste_drucken.Location = New System.Drawing.Point(302, 4)
        Me.Button_Deckliste_drucken.Name = "Button_Deckliste_drucken"
        Me.Button_Deckliste_drucken.Size = New System.Drawing.Size(24, 23)
        Me.Button_Deckliste_drucken.TabIndex = 23
        Me.Button_Deckliste_drucken.UseVisualStyleBackColor = True
        '
        'Button_Anzeigen_Deckliste
        '
        Me.Button_Anzeigen_Deckliste.Image = My.Resources.Resources.arrow_refresh
        Me.Button_Anzeigen_Deckliste.Location = New System.Drawing.Point(273, 4)
        Me.Button_Anzeigen_Deckliste.Name = "Button_Anzeigen_Deckliste"
        Me.Button_Anzeigen_Deckliste.Size = New System.Drawing.Size(23, 23)
        Me.Button_Anzeigen_Deckliste.TabIndex = 22
        Me.Button_Anzeigen_Deckliste.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(159, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "bis"
        '
        'DateTimePicker_Bis_Deckliste
        '
        Me.DateTimePicker_Bis_Deckliste.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Bis_Deckliste.Location = New System.Drawing.Point(185, 6)
        Me.DateTimePicker_Bis_Deckliste.Name = "DateTimePicker_Bis_Deckliste"
        Me.DateTimePicker_Bis_Deckliste.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Bis_Deckliste.TabIndex = 20
        '
        'DateTimePicker_Von_Deckliste
        '
        Me.DateTimePicker_Von_Deckliste.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Von_Deckliste.Location = New System.Drawing.Point(71, 6)
        Me.DateTimePicker_Von_Deckliste.Name = "DateTimePicker_Von_Deckliste"
        Me.DateTimePicker_Von_Deckliste.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Von_Deckliste.TabIndex = 19
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Datum von"
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.DataGridView_Deckliste)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(1033, 170)
        Me.GroupBox10.TabIndex = 17
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Hengstspezifische Deckliste"
        '
        'DataGridView_Deckliste
        '
        Me.DataGridView_Deckliste.AllowUserToAddRows = False
        Me.DataGridView_Deckliste.AllowUserToDeleteRows = False
        Me.DataGridView_Deckliste.AllowUserToResizeColumns = False
        Me.DataGridView_Deckliste.AllowUserToResizeRows = False
        Me.DataGridView_Deckliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Deckliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Deckliste.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Deckliste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Deckliste.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Deckliste.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Deckliste.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView_Deckliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Deckliste.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView_Deckliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Deckliste.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Deckliste.Name = "DataGridView_Deckliste"
        Me.DataGridView_Deckliste.ReadOnly = True
        Me.DataGridView_Deckliste.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Deckliste.RowHeadersWidth = 5
        Me.DataGridView_Deckliste.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Deckliste.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Deckliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Deckliste.Size = New System.Drawing.Size(1027, 151)
        Me.DataGridView_Deckliste.TabIndex = 52
        '
        'TabPage_Hengstnachkommen
        '
        Me.TabPage_Hengstnachkommen.Controls.Add(Me.GroupBox7)
        Me.TabPage_Hengstnachkommen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Hengstnachkommen.Name = "TabPage_Hengstnachkommen"
        Me.TabPage_Hengstnachkommen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Hengstnachkommen.Size = New System.Drawing.Size(1039, 244)
        Me.TabPage_Hengstnachkommen.TabIndex = 0
        Me.TabPage_Hengstnachkommen.Text = "Nachkommen"
        Me.TabPage_Hengstnachkommen.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridView_Hengstnachkommen)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1033, 238)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Alle in Programm registrierten Nachkommen"
        '
        'DataGridView_Hengstnachkommen
        '
        Me.DataGridView_Hengstnachkommen.AllowUserToAddRows = False
        Me.DataGridView_Hengstnachkommen.AllowUserToDeleteRows = False
        Me.DataGridView_Hengstnachkommen.AllowUserToResizeColumns = False
        Me.DataGridView_Hengstnachkommen.AllowUserToResizeRows = False
        Me.DataGridView_Hengstnachkommen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Hengstnachkommen.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Hengstnachkommen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Hengstnachkommen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Hengstnachkommen.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Hengstnachkommen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView_Hengstnachkommen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Hengstnachkommen.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView_Hengstnachkommen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Hengstnachkommen.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Hengstnachkommen.Name = "DataGridView_Hengstnachkommen"
        Me.DataGridView_Hengstnachkommen.ReadOnly = True
        Me.DataGridView_Hengstnachkommen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView_Hengstnachkommen.RowHeadersWidth = 5
        Me.DataGridView_Hengstnachkommen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Hengstnachkommen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Hengstnachkommen.Size = New System.Drawing.Size(1027, 219)
        Me.DataGridView_Hengstnachkommen.TabIndex = 52
        '
        'TabPage_Futterplan
        '
        Me.TabPage_Futterplan.Controls.Add(Me.GroupBox22)
        Me.TabPage_Futterplan.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Futterplan.Name = "TabPage_Futterplan"
        Me.TabPage_Futterplan.Size = New System.Drawing.Size(1047, 270)
        Me.TabPage_Futterplan.TabIndex = 6
        Me.TabPage_Futterplan.Text = "Futterplan"
        Me.TabPage_Futterplan.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.GroupBox27)
        Me.GroupBox22.Controls.Add(Me.GroupBox26)
        Me.GroupBox22.Controls.Add(Me.GroupBox25)
        Me.GroupBox22.Controls.Add(Me.GroupBox24)
        Me.GroupBox22.Controls.Add(Me.GroupBox23)
        Me.GroupBox22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox22.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(1047, 270)
        Me.GroupBox22.TabIndex = 0
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Fütterung"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.RichTextBox_Futter_5)
        Me.GroupBox27.Location = New System.Drawing.Point(242, 136)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox27.TabIndex = 4
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Medikationen"
        '
        'RichTextBox_Futter_5
        '
        Me.RichTextBox_Futter_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_5.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_5.Name = "RichTextBox_Futter_5"
        Me.RichTextBox_Futter_5.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_5.TabIndex = 0
        Me.RichTextBox_Futter_5.Text = ""
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.RichTextBox_Futter_4)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 136)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox26.TabIndex = 4
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Spät"
        '
        'RichTextBox_Futter_4
        '
        Me.RichTextBox_Futter_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_4.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_4.Name = "RichTextBox_Futter_4"
        Me.RichTextBox_Futter_4.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_4.TabIndex = 0
        Me.RichTextBox_Futter_4.Text = ""
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.RichTextBox_Futter_2)
        Me.GroupBox25.Location = New System.Drawing.Point(242, 19)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox25.TabIndex = 4
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Mittags"
        '
        'RichTextBox_Futter_2
        '
        Me.RichTextBox_Futter_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_2.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_2.Name = "RichTextBox_Futter_2"
        Me.RichTextBox_Futter_2.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_2.TabIndex = 0
        Me.RichTextBox_Futter_2.Text = ""
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.RichTextBox_Futter_3)
        Me.GroupBox24.Location = New System.Drawing.Point(475, 19)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox24.TabIndex = 4
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Abends"
        '
        'RichTextBox_Futter_3
        '
        Me.RichTextBox_Futter_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_3.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_3.Name = "RichTextBox_Futter_3"
        Me.RichTextBox_Futter_3.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_3.TabIndex = 0
        Me.RichTextBox_Futter_3.Text = ""
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.RichTextBox_Futter_1)
        Me.GroupBox23.Location = New System.Drawing.Point(9, 19)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(227, 99)
        Me.GroupBox23.TabIndex = 3
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Morgens"
        '
        'RichTextBox_Futter_1
        '
        Me.RichTextBox_Futter_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Futter_1.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Futter_1.Name = "RichTextBox_Futter_1"
        Me.RichTextBox_Futter_1.Size = New System.Drawing.Size(221, 80)
        Me.RichTextBox_Futter_1.TabIndex = 0
        Me.RichTextBox_Futter_1.Text = ""
        '
        'TabPage_Bemerkungen
        '
        Me.TabPage_Bemerkungen.Controls.Add(Me.GroupBox19)
        Me.TabPage_Bemerkungen.Controls.Add(Me.GroupBox17)
        Me.TabPage_Bemerkungen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Bemerkungen.Name = "TabPage_Bemerkungen"
        Me.TabPage_Bemerkungen.Size = New System.Drawing.Size(1047, 270)
        Me.TabPage_Bemerkungen.TabIndex = 5
        Me.TabPage_Bemerkungen.Text = "Bemerkungen"
        Me.TabPage_Bemerkungen.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RichTextBox_Gesonderte_Bemerkung)
        Me.GroupBox19.Location = New System.Drawing.Point(290, 3)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(336, 261)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Gesonderte Vereinbarungen (wird im Vertrag angedruckt)"
        '
        'RichTextBox_Gesonderte_Bemerkung
        '
        Me.RichTextBox_Gesonderte_Bemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Gesonderte_Bemerkung.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox_Gesonderte_Bemerkung.Name = "RichTextBox_Gesonderte_Bemerkung"
        Me.RichTextBox_Gesonderte_Bemerkung.Size = New System.Drawing.Size(330, 242)
        Me.RichTextBox_Gesonderte_Bemerkung.TabIndex = 0
        Me.RichTextBox_Gesonderte_Bemerkung.Text = ""
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RichTextKontaktBemerkung)
        Me.GroupBox17.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(274, 261)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Bemerkungen (wird in der Pferdeliste angedruckt)"
        '
        'RichTextKontaktBemerkung
        '
        Me.RichTextKontaktBemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextKontaktBemerkung.Location = New System.Drawing.Point(3, 16)
    End Sub

End Class
