<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email_lesen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Email_lesen))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView_Anhang = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AnlageSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Anhang_Endung = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_Datum = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Antwort = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Weiterleiten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Html = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonWiedervorlage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.Label_Betreff = New System.Windows.Forms.Label()
        Me.Label_Cc = New System.Windows.Forms.Label()
        Me.Label_An = New System.Windows.Forms.Label()
        Me.Label_Von = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.RichTextBox_Mailtext = New System.Windows.Forms.RichTextBox()
        Me.ReportDocument_Email_Details = New ReportPrinting.ReportDocument()
        Me.PDFArchivierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_Anhang)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_Datum)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_Betreff)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_Cc)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_An)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_Von)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox_Mailtext)
        Me.SplitContainer1.Size = New System.Drawing.Size(734, 522)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'ListView_Anhang
        '
        Me.ListView_Anhang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Anhang.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView_Anhang.GridLines = True
        Me.ListView_Anhang.LargeImageList = Me.ImageList_Anhang_Endung
        Me.ListView_Anhang.Location = New System.Drawing.Point(81, 99)
        Me.ListView_Anhang.MultiSelect = False
        Me.ListView_Anhang.Name = "ListView_Anhang"
        Me.ListView_Anhang.Size = New System.Drawing.Size(641, 78)
        Me.ListView_Anhang.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Anhang.StateImageList = Me.ImageList_Anhang_Endung
        Me.ListView_Anhang.TabIndex = 11
        Me.ListView_Anhang.UseCompatibleStateImageBehavior = False
        Me.ListView_Anhang.View = System.Windows.Forms.View.List
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnlageSpeichernToolStripMenuItem, Me.PDFArchivierenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 70)
        '
        'AnlageSpeichernToolStripMenuItem
        '
        Me.AnlageSpeichernToolStripMenuItem.Name = "AnlageSpeichernToolStripMenuItem"
        Me.AnlageSpeichernToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AnlageSpeichernToolStripMenuItem.Text = "Anlage speichern"
        '
        'ImageList_Anhang_Endung
        '
        Me.ImageList_Anhang_Endung.ImageStream = CType(resources.GetObject("ImageList_Anhang_Endung.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Anhang_Endung.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Anhang_Endung.Images.SetKeyName(0, "page_white.png")
        Me.ImageList_Anhang_Endung.Images.SetKeyName(1, "page_white_picture.png")
        Me.ImageList_Anhang_Endung.Images.SetKeyName(2, "page_white_acrobat.png")
        Me.ImageList_Anhang_Endung.Images.SetKeyName(3, "page_white_word.png")
        Me.ImageList_Anhang_Endung.Images.SetKeyName(4, "page_white_excel.png")
        Me.ImageList_Anhang_Endung.Images.SetKeyName(5, "page_white_office.png")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Anhang:"
        '
        'Label_Datum
        '
        Me.Label_Datum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Datum.AutoEllipsis = True
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.Location = New System.Drawing.Point(520, 36)
        Me.Label_Datum.Name = "Label_Datum"
        Me.Label_Datum.Size = New System.Drawing.Size(39, 13)
        Me.Label_Datum.TabIndex = 9
        Me.Label_Datum.Text = "Label5"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Antwort, Me.ToolStripSeparator1, Me.ToolStripButton_Weiterleiten, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton_Html, Me.ToolStripSeparator6, Me.ToolStripButtonWiedervorlage, Me.ToolStripSeparator7, Me.ToolStripButton_Drucken})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(734, 35)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_Antwort
        '
        Me.ToolStripButton_Antwort.AutoSize = False
        Me.ToolStripButton_Antwort.Image = CType(resources.GetObject("ToolStripButton_Antwort.Image"), System.Drawing.Image)
        Me.ToolStripButton_Antwort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Antwort.Name = "ToolStripButton_Antwort"
        Me.ToolStripButton_Antwort.Size = New System.Drawing.Size(83, 32)
        Me.ToolStripButton_Antwort.Text = "Antworten"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Weiterleiten
        '
        Me.ToolStripButton_Weiterleiten.AutoSize = False
        Me.ToolStripButton_Weiterleiten.Image = CType(resources.GetObject("ToolStripButton_Weiterleiten.Image"), System.Drawing.Image)
        Me.ToolStripButton_Weiterleiten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Weiterleiten.Name = "ToolStripButton_Weiterleiten"
        Me.ToolStripButton_Weiterleiten.Size = New System.Drawing.Size(90, 32)
        Me.ToolStripButton_Weiterleiten.Text = "Weiterleiten"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = My.Resources.Resources.bullet_cross
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton1.Text = "Löschen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(90, 32)
        Me.ToolStripButton2.Text = "Verschieben"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 32)
        Me.ToolStripButton3.Text = "Markieren"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Html
        '
        Me.ToolStripButton_Html.AutoSize = False
        Me.ToolStripButton_Html.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Html.Image = CType(resources.GetObject("ToolStripButton_Html.Image"), System.Drawing.Image)
        Me.ToolStripButton_Html.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Html.Name = "ToolStripButton_Html"
        Me.ToolStripButton_Html.Size = New System.Drawing.Size(83, 32)
        Me.ToolStripButton_Html.Text = "Html-Ansicht"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButtonWiedervorlage
        '
        Me.ToolStripButtonWiedervorlage.AutoSize = False
        Me.ToolStripButtonWiedervorlage.Image = My.Resources.Resources.flag_red
        Me.ToolStripButtonWiedervorlage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonWiedervorlage.Name = "ToolStripButtonWiedervorlage"
        Me.ToolStripButtonWiedervorlage.Size = New System.Drawing.Size(103, 32)
        Me.ToolStripButtonWiedervorlage.Text = "Wiedervorlage"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.AutoSize = False
        Me.ToolStripButton_Drucken.Image = My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Size = New System.Drawing.Size(71, 32)
        Me.ToolStripButton_Drucken.Text = "Drucken"
        '
        'Label_Betreff
        '
        Me.Label_Betreff.AutoSize = True
        Me.Label_Betreff.Location = New System.Drawing.Point(78, 83)
        Me.Label_Betreff.Name = "Label_Betreff"
        Me.Label_Betreff.Size = New System.Drawing.Size(39, 13)
        Me.Label_Betreff.TabIndex = 7
        Me.Label_Betreff.Text = "Label8"
        '
        'Label_Cc
        '
        Me.Label_Cc.AutoSize = True
        Me.Label_Cc.Location = New System.Drawing.Point(78, 68)
        Me.Label_Cc.Name = "Label_Cc"
        Me.Label_Cc.Size = New System.Drawing.Size(39, 13)
        Me.Label_Cc.TabIndex = 6
        Me.Label_Cc.Text = "Label7"
        '
        'Label_An
        '
        Me.Label_An.AutoSize = True
        Me.Label_An.Location = New System.Drawing.Point(78, 52)
        Me.Label_An.Name = "Label_An"
        Me.Label_An.Size = New System.Drawing.Size(39, 13)
        Me.Label_An.TabIndex = 5
        Me.Label_An.Text = "Label6"
        '
        'Label_Von
        '
        Me.Label_Von.Location = New System.Drawing.Point(78, 36)
        Me.Label_Von.Name = "Label_Von"
        Me.Label_Von.Size = New System.Drawing.Size(200, 13)
        Me.Label_Von.TabIndex = 4
        Me.Label_Von.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Cc:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "An:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Betreff:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Von:"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(734, 341)
        Me.WebBrowser1.TabIndex = 1
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowser1.Visible = False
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
        Me.RichTextBox_Mailtext.ReadOnly = True
        Me.RichTextBox_Mailtext.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Mailtext.Size = New System.Drawing.Size(710, 326)
        Me.RichTextBox_Mailtext.TabIndex = 0
        Me.RichTextBox_Mailtext.Text = ""
        '
        'ReportDocument_Email_Details
        '
        Me.ReportDocument_Email_Details.Body = Nothing
        Me.ReportDocument_Email_Details.DocumentName = "Email"
        Me.ReportDocument_Email_Details.PageFooter = Nothing
        Me.ReportDocument_Email_Details.PageHeader = Nothing
        '
        'PDFArchivierenToolStripMenuItem
        '
        Me.PDFArchivierenToolStripMenuItem.Name = "PDFArchivierenToolStripMenuItem"
        Me.PDFArchivierenToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.PDFArchivierenToolStripMenuItem.Text = "PDF archivieren"
        '
        'Email_lesen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 522)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(750, 560)
        Me.Name = "Email_lesen"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email lesen"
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
    Friend WithEvents Label_Betreff As System.Windows.Forms.Label
    Friend WithEvents Label_Cc As System.Windows.Forms.Label
    Friend WithEvents Label_An As System.Windows.Forms.Label
    Friend WithEvents Label_Von As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox_Mailtext As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label_Datum As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListView_Anhang As System.Windows.Forms.ListView
    Friend WithEvents ToolStripButton_Antwort As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Weiterleiten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AnlageSpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Html As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonWiedervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportDocument_Email_Details As ReportPrinting.ReportDocument
    Friend WithEvents ImageList_Anhang_Endung As System.Windows.Forms.ImageList
    Friend WithEvents PDFArchivierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
