<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Neu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Antworten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Weiterleiten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Markieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Verschieben = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Loeschen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Senden_Empfangen = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView_Ordner = New System.Windows.Forms.TreeView()
        Me.ContextMenu_Ordner = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeuerOrdnerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdnerLoeschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView_Emails = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Ungelesen = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenu_Ordner.SuspendLayout()
        CType(Me.DataGridView_Emails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Antworten, Me.ToolStripButton_Weiterleiten, Me.ToolStripSeparator2, Me.ToolStripButton_Markieren, Me.ToolStripButton_Verschieben, Me.ToolStripButton_Loeschen, Me.ToolStripSeparator3, Me.ToolStripButton_Senden_Empfangen})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripButton_Neu
        '
        Me.ToolStripButton_Neu.Image = Global.CRM.My.Resources.Resources.email_edit
        Me.ToolStripButton_Neu.Name = "ToolStripButton_Neu"
        Me.ToolStripButton_Neu.Text = "Neue Email"
        '
        'ToolStripButton_Antworten
        '
        Me.ToolStripButton_Antworten.Image = Global.CRM.My.Resources.Resources.email_go
        Me.ToolStripButton_Antworten.Name = "ToolStripButton_Antworten"
        Me.ToolStripButton_Antworten.Text = "Antworten"
        '
        'ToolStripButton_Weiterleiten
        '
        Me.ToolStripButton_Weiterleiten.Image = Global.CRM.My.Resources.Resources.email_ago
        Me.ToolStripButton_Weiterleiten.Name = "ToolStripButton_Weiterleiten"
        Me.ToolStripButton_Weiterleiten.Text = "Weiterleiten"
        '
        'ToolStripButton_Markieren
        '
        Me.ToolStripButton_Markieren.Image = Global.CRM.My.Resources.Resources.flag_red
        Me.ToolStripButton_Markieren.Name = "ToolStripButton_Markieren"
        Me.ToolStripButton_Markieren.Text = "Markieren"
        '
        'ToolStripButton_Verschieben
        '
        Me.ToolStripButton_Verschieben.Image = Global.CRM.My.Resources.Resources.folder
        Me.ToolStripButton_Verschieben.Name = "ToolStripButton_Verschieben"
        Me.ToolStripButton_Verschieben.Text = "Verschieben"
        '
        'ToolStripButton_Loeschen
        '
        Me.ToolStripButton_Loeschen.Image = Global.CRM.My.Resources.Resources.cross
        Me.ToolStripButton_Loeschen.Name = "ToolStripButton_Loeschen"
        Me.ToolStripButton_Loeschen.Text = "Löschen"
        '
        'ToolStripButton_Senden_Empfangen
        '
        Me.ToolStripButton_Senden_Empfangen.Image = Global.CRM.My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Senden_Empfangen.Name = "ToolStripButton_Senden_Empfangen"
        Me.ToolStripButton_Senden_Empfangen.Text = "Senden/Empfangen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView_Ordner)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView_Emails)
        Me.SplitContainer1.Size = New System.Drawing.Size(884, 514)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 1
        '
        'TreeView_Ordner
        '
        Me.TreeView_Ordner.ContextMenuStrip = Me.ContextMenu_Ordner
        Me.TreeView_Ordner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Ordner.HideSelection = False
        Me.TreeView_Ordner.Name = "TreeView_Ordner"
        Me.TreeView_Ordner.TabIndex = 0
        '
        'ContextMenu_Ordner
        '
        Me.ContextMenu_Ordner.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuerOrdnerToolStripMenuItem, Me.OrdnerLoeschenToolStripMenuItem})
        Me.ContextMenu_Ordner.Name = "ContextMenu_Ordner"
        '
        'NeuerOrdnerToolStripMenuItem
        '
        Me.NeuerOrdnerToolStripMenuItem.Image = Global.CRM.My.Resources.Resources.folder
        Me.NeuerOrdnerToolStripMenuItem.Name = "NeuerOrdnerToolStripMenuItem"
        Me.NeuerOrdnerToolStripMenuItem.Text = "Neuer Ordner"
        '
        'OrdnerLoeschenToolStripMenuItem
        '
        Me.OrdnerLoeschenToolStripMenuItem.Image = Global.CRM.My.Resources.Resources.cross
        Me.OrdnerLoeschenToolStripMenuItem.Name = "OrdnerLoeschenToolStripMenuItem"
        Me.OrdnerLoeschenToolStripMenuItem.Text = "Ordner löschen"
        '
        'DataGridView_Emails
        '
        Me.DataGridView_Emails.AllowUserToAddRows = False
        Me.DataGridView_Emails.AllowUserToDeleteRows = False
        Me.DataGridView_Emails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Emails.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Emails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Emails.Name = "DataGridView_Emails"
        Me.DataGridView_Emails.ReadOnly = True
        Me.DataGridView_Emails.RowHeadersVisible = False
        Me.DataGridView_Emails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Emails.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Ungelesen})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'ToolStripStatusLabel_Ungelesen
        '
        Me.ToolStripStatusLabel_Ungelesen.Name = "ToolStripStatusLabel_Ungelesen"
        Me.ToolStripStatusLabel_Ungelesen.Text = " "
        '
        'Email
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Email"
        Me.ShowIcon = False
        Me.Text = "Email"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenu_Ordner.ResumeLayout(False)
        CType(Me.DataGridView_Emails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Antworten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Weiterleiten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Markieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Verschieben As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Loeschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Senden_Empfangen As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView_Ordner As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenu_Ordner As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeuerOrdnerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdnerLoeschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView_Emails As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel_Ungelesen As System.Windows.Forms.ToolStripStatusLabel
End Class
