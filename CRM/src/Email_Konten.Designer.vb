<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email_Konten
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Email_Konten))
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Context_Konto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckBox_Konto_Aktiv = New System.Windows.Forms.CheckBox
        Me.Lab_Server = New System.Windows.Forms.Label
        Me.LabNameORG2 = New System.Windows.Forms.Label
        Me.LabNachname = New System.Windows.Forms.Label
        Me.Lab_Kontoname = New System.Windows.Forms.Label
        Me.Text_Username = New System.Windows.Forms.TextBox
        Me.Text_Passwort = New System.Windows.Forms.TextBox
        Me.Text_popServername = New System.Windows.Forms.TextBox
        Me.Text_Kontoname = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.DataGridKontaktListe = New System.Windows.Forms.DataGridView
        Me.ButLöschenKontakt = New System.Windows.Forms.Button
        Me.ButNeuerKontakt = New System.Windows.Forms.Button
        Me.ButÄndern = New System.Windows.Forms.Button
        Me.ButKontaktSpeichern = New System.Windows.Forms.Button
        Me.Text_smtpServer = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button_Test = New System.Windows.Forms.Button
        Me.TextBox_Port_SMTP = New System.Windows.Forms.TextBox
        Me.TextBox_Port_POP = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBox_SSL_POP = New System.Windows.Forms.CheckBox
        Me.CheckBox_SSL_SMTP = New System.Windows.Forms.CheckBox
        Me.TextBox_Name = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Butt_Schließen = New System.Windows.Forms.Button
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context_Konto.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        'CheckBox_Konto_Aktiv
        '
        Me.CheckBox_Konto_Aktiv.AutoSize = True
        Me.CheckBox_Konto_Aktiv.Location = New System.Drawing.Point(291, 24)
        Me.CheckBox_Konto_Aktiv.Name = "CheckBox_Konto_Aktiv"
        Me.CheckBox_Konto_Aktiv.Size = New System.Drawing.Size(50, 17)
        Me.CheckBox_Konto_Aktiv.TabIndex = 6
        Me.CheckBox_Konto_Aktiv.Text = "Aktiv"
        Me.CheckBox_Konto_Aktiv.UseVisualStyleBackColor = True
        '
        'Lab_Server
        '
        Me.Lab_Server.AutoSize = True
        Me.Lab_Server.Location = New System.Drawing.Point(7, 128)
        Me.Lab_Server.Name = "Lab_Server"
        Me.Lab_Server.Size = New System.Drawing.Size(55, 13)
        Me.Lab_Server.TabIndex = 26
        Me.Lab_Server.Text = "Popserver"
        '
        'LabNameORG2
        '
        Me.LabNameORG2.AutoSize = True
        Me.LabNameORG2.Location = New System.Drawing.Point(7, 76)
        Me.LabNameORG2.Name = "LabNameORG2"
        Me.LabNameORG2.Size = New System.Drawing.Size(55, 13)
        Me.LabNameORG2.TabIndex = 27
        Me.LabNameORG2.Text = "Username"
        '
        'LabNachname
        '
        Me.LabNachname.AutoSize = True
        Me.LabNachname.Location = New System.Drawing.Point(7, 102)
        Me.LabNachname.Name = "LabNachname"
        Me.LabNachname.Size = New System.Drawing.Size(50, 13)
        Me.LabNachname.TabIndex = 28
        Me.LabNachname.Text = "Passwort"
        '
        'Lab_Kontoname
        '
        Me.Lab_Kontoname.AutoSize = True
        Me.Lab_Kontoname.Location = New System.Drawing.Point(7, 50)
        Me.Lab_Kontoname.Name = "Lab_Kontoname"
        Me.Lab_Kontoname.Size = New System.Drawing.Size(61, 13)
        Me.Lab_Kontoname.TabIndex = 29
        Me.Lab_Kontoname.Text = "Kontoname"
        '
        'Text_Username
        '
        Me.Text_Username.Location = New System.Drawing.Point(74, 73)
        Me.Text_Username.Name = "Text_Username"
        Me.Text_Username.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Username.Size = New System.Drawing.Size(215, 20)
        Me.Text_Username.TabIndex = 2
        '
        'Text_Passwort
        '
        Me.Text_Passwort.Location = New System.Drawing.Point(74, 99)
        Me.Text_Passwort.Name = "Text_Passwort"
        Me.Text_Passwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text_Passwort.Size = New System.Drawing.Size(215, 20)
        Me.Text_Passwort.TabIndex = 3
        '
        'Text_popServername
        '
        Me.Text_popServername.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text_popServername.Location = New System.Drawing.Point(74, 125)
        Me.Text_popServername.Name = "Text_popServername"
        Me.Text_popServername.Size = New System.Drawing.Size(118, 20)
        Me.Text_popServername.TabIndex = 4
        '
        'Text_Kontoname
        '
        Me.Text_Kontoname.Location = New System.Drawing.Point(74, 47)
        Me.Text_Kontoname.Name = "Text_Kontoname"
        Me.Text_Kontoname.Size = New System.Drawing.Size(267, 20)
        Me.Text_Kontoname.TabIndex = 1
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.DataGridKontaktListe)
        Me.GroupBox20.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(241, 158)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Kontoliste"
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
        Me.DataGridKontaktListe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridKontaktListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKontaktListe.ContextMenuStrip = Me.Context_Konto
        Me.DataGridKontaktListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKontaktListe.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridKontaktListe.Location = New System.Drawing.Point(3, 16)
        Me.DataGridKontaktListe.Name = "DataGridKontaktListe"
        Me.DataGridKontaktListe.ReadOnly = True
        Me.DataGridKontaktListe.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridKontaktListe.RowHeadersVisible = False
        Me.DataGridKontaktListe.RowHeadersWidth = 5
        Me.DataGridKontaktListe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridKontaktListe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridKontaktListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKontaktListe.Size = New System.Drawing.Size(235, 139)
        Me.DataGridKontaktListe.TabIndex = 50
        '
        'ButLöschenKontakt
        '
        Me.ButLöschenKontakt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButLöschenKontakt.Enabled = False
        Me.ButLöschenKontakt.Image = CType(resources.GetObject("ButLöschenKontakt.Image"), System.Drawing.Image)
        Me.ButLöschenKontakt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButLöschenKontakt.Location = New System.Drawing.Point(251, 102)
        Me.ButLöschenKontakt.Name = "ButLöschenKontakt"
        Me.ButLöschenKontakt.Size = New System.Drawing.Size(100, 25)
        Me.ButLöschenKontakt.TabIndex = 9
        Me.ButLöschenKontakt.Text = "Löschen"
        Me.ButLöschenKontakt.UseVisualStyleBackColor = True
        '
        'ButNeuerKontakt
        '
        Me.ButNeuerKontakt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButNeuerKontakt.Image = CType(resources.GetObject("ButNeuerKontakt.Image"), System.Drawing.Image)
        Me.ButNeuerKontakt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButNeuerKontakt.Location = New System.Drawing.Point(251, 9)
        Me.ButNeuerKontakt.Name = "ButNeuerKontakt"
        Me.ButNeuerKontakt.Size = New System.Drawing.Size(100, 25)
        Me.ButNeuerKontakt.TabIndex = 31
        Me.ButNeuerKontakt.Text = "Neues Konto"
        Me.ButNeuerKontakt.UseVisualStyleBackColor = True
        '
        'ButÄndern
        '
        Me.ButÄndern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButÄndern.Enabled = False
        Me.ButÄndern.Image = CType(resources.GetObject("ButÄndern.Image"), System.Drawing.Image)
        Me.ButÄndern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButÄndern.Location = New System.Drawing.Point(251, 71)
        Me.ButÄndern.Name = "ButÄndern"
        Me.ButÄndern.Size = New System.Drawing.Size(100, 25)
        Me.ButÄndern.TabIndex = 8
        Me.ButÄndern.Text = "Ändern"
        Me.ButÄndern.UseVisualStyleBackColor = True
        '
        'ButKontaktSpeichern
        '
        Me.ButKontaktSpeichern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButKontaktSpeichern.Enabled = False
        Me.ButKontaktSpeichern.Image = CType(resources.GetObject("ButKontaktSpeichern.Image"), System.Drawing.Image)
        Me.ButKontaktSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButKontaktSpeichern.Location = New System.Drawing.Point(251, 40)
        Me.ButKontaktSpeichern.Name = "ButKontaktSpeichern"
        Me.ButKontaktSpeichern.Size = New System.Drawing.Size(100, 25)
        Me.ButKontaktSpeichern.TabIndex = 7
        Me.ButKontaktSpeichern.Text = "Speichern"
        Me.ButKontaktSpeichern.UseVisualStyleBackColor = True
        '
        'Text_smtpServer
        '
        Me.Text_smtpServer.Location = New System.Drawing.Point(74, 151)
        Me.Text_smtpServer.Name = "Text_smtpServer"
        Me.Text_smtpServer.Size = New System.Drawing.Size(118, 20)
        Me.Text_smtpServer.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Smtpserver"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Test)
        Me.GroupBox1.Controls.Add(Me.TextBox_Port_SMTP)
        Me.GroupBox1.Controls.Add(Me.TextBox_Port_POP)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SSL_POP)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SSL_SMTP)
        Me.GroupBox1.Controls.Add(Me.TextBox_Name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Lab_Kontoname)
        Me.GroupBox1.Controls.Add(Me.Text_Passwort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Text_popServername)
        Me.GroupBox1.Controls.Add(Me.Text_smtpServer)
        Me.GroupBox1.Controls.Add(Me.Text_Username)
        Me.GroupBox1.Controls.Add(Me.Text_Kontoname)
        Me.GroupBox1.Controls.Add(Me.LabNachname)
        Me.GroupBox1.Controls.Add(Me.Lab_Server)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Konto_Aktiv)
        Me.GroupBox1.Controls.Add(Me.LabNameORG2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(347, 180)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kontodetails"
        '
        'Button_Test
        '
        Me.Button_Test.Location = New System.Drawing.Point(295, 76)
        Me.Button_Test.Name = "Button_Test"
        Me.Button_Test.Size = New System.Drawing.Size(46, 39)
        Me.Button_Test.TabIndex = 72
        Me.Button_Test.Text = "Test"
        Me.Button_Test.UseVisualStyleBackColor = True
        Me.Button_Test.Visible = False
        '
        'TextBox_Port_SMTP
        '
        Me.TextBox_Port_SMTP.Location = New System.Drawing.Point(230, 151)
        Me.TextBox_Port_SMTP.Name = "TextBox_Port_SMTP"
        Me.TextBox_Port_SMTP.Size = New System.Drawing.Size(59, 20)
        Me.TextBox_Port_SMTP.TabIndex = 71
        '
        'TextBox_Port_POP
        '
        Me.TextBox_Port_POP.Location = New System.Drawing.Point(230, 125)
        Me.TextBox_Port_POP.Name = "TextBox_Port_POP"
        Me.TextBox_Port_POP.Size = New System.Drawing.Size(59, 20)
        Me.TextBox_Port_POP.TabIndex = 70
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(198, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Port"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(198, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Port"
        '
        'CheckBox_SSL_POP
        '
        Me.CheckBox_SSL_POP.AutoSize = True
        Me.CheckBox_SSL_POP.Location = New System.Drawing.Point(295, 128)
        Me.CheckBox_SSL_POP.Name = "CheckBox_SSL_POP"
        Me.CheckBox_SSL_POP.Size = New System.Drawing.Size(46, 17)
        Me.CheckBox_SSL_POP.TabIndex = 67
        Me.CheckBox_SSL_POP.Text = "SSL"
        Me.CheckBox_SSL_POP.UseVisualStyleBackColor = True
        '
        'CheckBox_SSL_SMTP
        '
        Me.CheckBox_SSL_SMTP.AutoSize = True
        Me.CheckBox_SSL_SMTP.Location = New System.Drawing.Point(295, 154)
        Me.CheckBox_SSL_SMTP.Name = "CheckBox_SSL_SMTP"
        Me.CheckBox_SSL_SMTP.Size = New System.Drawing.Size(46, 17)
        Me.CheckBox_SSL_SMTP.TabIndex = 66
        Me.CheckBox_SSL_SMTP.Text = "SSL"
        Me.CheckBox_SSL_SMTP.UseVisualStyleBackColor = True
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Location = New System.Drawing.Point(74, 21)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(211, 20)
        Me.TextBox_Name.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Ihr Name"
        '
        'Butt_Schließen
        '
        Me.Butt_Schließen.Location = New System.Drawing.Point(251, 133)
        Me.Butt_Schließen.Name = "Butt_Schließen"
        Me.Butt_Schließen.Size = New System.Drawing.Size(100, 25)
        Me.Butt_Schließen.TabIndex = 10
        Me.Butt_Schließen.Text = "Schließen"
        Me.Butt_Schließen.UseVisualStyleBackColor = True
        '
        'Email_Konten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(357, 351)
        Me.Controls.Add(Me.Butt_Schließen)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox20)
        Me.Controls.Add(Me.ButLöschenKontakt)
        Me.Controls.Add(Me.ButNeuerKontakt)
        Me.Controls.Add(Me.ButÄndern)
        Me.Controls.Add(Me.ButKontaktSpeichern)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Email_Konten"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kontoverwaltung"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context_Konto.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridKontaktListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ButLöschenKontakt As System.Windows.Forms.Button
    Friend WithEvents ButNeuerKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridKontaktListe As System.Windows.Forms.DataGridView
    Friend WithEvents ButKontaktSpeichern As System.Windows.Forms.Button
    Friend WithEvents ButÄndern As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Konto_Aktiv As System.Windows.Forms.CheckBox
    Friend WithEvents Lab_Server As System.Windows.Forms.Label
    Friend WithEvents LabNameORG2 As System.Windows.Forms.Label
    Friend WithEvents LabNachname As System.Windows.Forms.Label
    Friend WithEvents Lab_Kontoname As System.Windows.Forms.Label
    Friend WithEvents Text_Username As System.Windows.Forms.TextBox
    Friend WithEvents Text_Passwort As System.Windows.Forms.TextBox
    Friend WithEvents Text_popServername As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kontoname As System.Windows.Forms.TextBox
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Context_Konto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Text_smtpServer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Butt_Schließen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Name As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Port_SMTP As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Port_POP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_SSL_POP As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_SSL_SMTP As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Test As System.Windows.Forms.Button
End Class
