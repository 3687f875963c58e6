<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email_schreiben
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Email_schreiben))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListView_Anhang = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AnhangEntfernenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox_Betreff = New System.Windows.Forms.TextBox()
        Me.TextBox_Cc = New System.Windows.Forms.TextBox()
        Me.TextBox_An = New System.Windows.Forms.TextBox()
        Me.Button_Cc = New System.Windows.Forms.Button()
        Me.Button_An = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Senden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Speichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Email_loeschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBox_Email_Konto = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Anhang = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripCombo_Signatur = New System.Windows.Forms.ToolStripComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox_Mailtext = New System.Windows.Forms.RichTextBox()
        Me.Timer_auto_Speichern = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_Anhang)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox_Betreff)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox_Cc)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox_An)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button_Cc)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button_An)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox_Mailtext)
        Me.SplitContainer1.Size = New System.Drawing.Size(644, 452)
        Me.SplitContainer1.SplitterDistance = 157
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Anhang"
        '
        'ListView_Anhang
        '
        Me.ListView_Anhang.AllowDrop = True
        Me.ListView_Anhang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Anhang.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView_Anhang.GridLines = True
        Me.ListView_Anhang.Location = New System.Drawing.Point(59, 109)
        Me.ListView_Anhang.MultiSelect = False
        Me.ListView_Anhang.Name = "ListView_Anhang"
        Me.ListView_Anhang.Size = New System.Drawing.Size(577, 45)
        Me.ListView_Anhang.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Anhang.TabIndex = 5
        Me.ListView_Anhang.UseCompatibleStateImageBehavior = False
        Me.ListView_Anhang.View = System.Windows.Forms.View.List
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnhangEntfernenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(199, 26)
        '
        'AnhangEntfernenToolStripMenuItem
        '
        Me.AnhangEntfernenToolStripMenuItem.Name = "AnhangEntfernenToolStripMenuItem"
        Me.AnhangEntfernenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.AnhangEntfernenToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AnhangEntfernenToolStripMenuItem.Text = "Anhang entfernen"
        '
        'TextBox_Betreff
        '
        Me.TextBox_Betreff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Betreff.Location = New System.Drawing.Point(59, 83)
        Me.TextBox_Betreff.Name = "TextBox_Betreff"
        Me.TextBox_Betreff.Size = New System.Drawing.Size(577, 20)
        Me.TextBox_Betreff.TabIndex = 4
        '
        'TextBox_Cc
        '
        Me.TextBox_Cc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Cc.Location = New System.Drawing.Point(59, 57)
        Me.TextBox_Cc.Name = "TextBox_Cc"
        Me.TextBox_Cc.Size = New System.Drawing.Size(577, 20)
        Me.TextBox_Cc.TabIndex = 3
        '
        'TextBox_An
        '
        Me.TextBox_An.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_An.Location = New System.Drawing.Point(59, 31)
        Me.TextBox_An.Name = "TextBox_An"
        Me.TextBox_An.Size = New System.Drawing.Size(577, 20)
        Me.TextBox_An.TabIndex = 1
        '
        'Button_Cc
        '
        Me.Button_Cc.Location = New System.Drawing.Point(12, 55)
        Me.Button_Cc.Name = "Button_Cc"
        Me.Button_Cc.Size = New System.Drawing.Size(41, 23)
        Me.Button_Cc.TabIndex = 2
        Me.Button_Cc.Text = "Cc:"
        Me.Button_Cc.UseVisualStyleBackColor = True
        '
        'Button_An
        '
        Me.Button_An.Location = New System.Drawing.Point(12, 29)
        Me.Button_An.Name = "Button_An"
        Me.Button_An.Size = New System.Drawing.Size(41, 23)
        Me.Button_An.TabIndex = 0
        Me.Button_An.Text = "An:"
        Me.Button_An.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Senden, Me.ToolStripSeparator4, Me.ToolStripButton_Speichern, Me.ToolStripSeparator1, Me.ToolStripButton_Email_loeschen, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.ToolStripComboBox_Email_Konto, Me.ToolStripSeparator2, Me.ToolStripButton_Anhang, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripCombo_Signatur})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(644, 35)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_Senden
        '
        Me.ToolStripButton_Senden.AutoSize = False
        Me.ToolStripButton_Senden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Senden.Image = CType(resources.GetObject("ToolStripButton_Senden.Image"), System.Drawing.Image)
        Me.ToolStripButton_Senden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Senden.Name = "ToolStripButton_Senden"
        Me.ToolStripButton_Senden.Size = New System.Drawing.Size(50, 32)
        Me.ToolStripButton_Senden.Text = "Senden"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Speichern
        '
        Me.ToolStripButton_Speichern.AutoSize = False
        Me.ToolStripButton_Speichern.Image = My.Resources.Resources.bullet_tick
        Me.ToolStripButton_Speichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Speichern.Name = "ToolStripButton_Speichern"
        Me.ToolStripButton_Speichern.Size = New System.Drawing.Size(79, 32)
        Me.ToolStripButton_Speichern.Text = "Speichern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Email_loeschen
        '
        Me.ToolStripButton_Email_loeschen.AutoSize = False
        Me.ToolStripButton_Email_loeschen.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton_Email_loeschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Email_loeschen.Name = "ToolStripButton_Email_loeschen"
        Me.ToolStripButton_Email_loeschen.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton_Email_loeschen.Text = "Löschen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(60, 32)
        Me.ToolStripLabel1.Text = "mit Konto"
        '
        'ToolStripComboBox_Email_Konto
        '
        Me.ToolStripComboBox_Email_Konto.AutoSize = False
        Me.ToolStripComboBox_Email_Konto.Name = "ToolStripComboBox_Email_Konto"
        Me.ToolStripComboBox_Email_Konto.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Anhang
        '
        Me.ToolStripButton_Anhang.AutoSize = False
        Me.ToolStripButton_Anhang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Anhang.Image = CType(resources.GetObject("ToolStripButton_Anhang.Image"), System.Drawing.Image)
        Me.ToolStripButton_Anhang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Anhang.Name = "ToolStripButton_Anhang"
        Me.ToolStripButton_Anhang.Size = New System.Drawing.Size(23, 32)
        Me.ToolStripButton_Anhang.Text = "Anhang einfügen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Image = My.Resources.Resources.pencil
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton2.Text = "Signatur"
        '
        'ToolStripCombo_Signatur
        '
        Me.ToolStripCombo_Signatur.Name = "ToolStripCombo_Signatur"
        Me.ToolStripCombo_Signatur.Size = New System.Drawing.Size(121, 35)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Betreff:"
        '
        'RichTextBox_Mailtext
        '
        Me.RichTextBox_Mailtext.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Mailtext.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RichTextBox_Mailtext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox_Mailtext.Location = New System.Drawing.Point(12, 3)
        Me.RichTextBox_Mailtext.Name = "RichTextBox_Mailtext"
        Me.RichTextBox_Mailtext.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Mailtext.Size = New System.Drawing.Size(617, 275)
        Me.RichTextBox_Mailtext.TabIndex = 6
        Me.RichTextBox_Mailtext.Text = ""
        '
        'Timer_auto_Speichern
        '
        Me.Timer_auto_Speichern.Enabled = True
        Me.Timer_auto_Speichern.Interval = 105000
        '
        'Email_schreiben
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 452)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(660, 490)
        Me.Name = "Email_schreiben"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email senden"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Senden As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox_Betreff As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Cc As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_An As System.Windows.Forms.TextBox
    Friend WithEvents Button_Cc As System.Windows.Forms.Button
    Friend WithEvents Button_An As System.Windows.Forms.Button
    Friend WithEvents ListView_Anhang As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AnhangEntfernenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Anhang As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBox_Email_Konto As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RichTextBox_Mailtext As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripCombo_Signatur As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer_auto_Speichern As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton_Email_loeschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
