<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kalender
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
        Me.TerminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReitstundeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusbildungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TurnierRennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton_Neu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Tag = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Woche = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Monat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Zurück = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Heute = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Vor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Aktualisieren = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Wochenplaner = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Kalender = New System.Windows.Forms.ToolStrip()
        Me.SplitContainer_Kalender = New System.Windows.Forms.SplitContainer()
        Me.MonthCalendar_Auswahl = New System.Windows.Forms.MonthCalendar()
        Me.Calendar_View = New System.Windows.Forms.Calendar.Calendar()
        Me.ToolStrip_Kalender.SuspendLayout()
        CType(Me.SplitContainer_Kalender, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Kalender.Panel1.SuspendLayout()
        Me.SplitContainer_Kalender.Panel2.SuspendLayout()
        Me.SplitContainer_Kalender.SuspendLayout()
        Me.SuspendLayout()
        '
        'TerminToolStripMenuItem
        '
        Me.TerminToolStripMenuItem.Text = "Termin"
        Me.TerminToolStripMenuItem.Name = "TerminToolStripMenuItem"
        '
        'ReitstundeToolStripMenuItem
        '
        Me.ReitstundeToolStripMenuItem.Text = "Reitstunde"
        Me.ReitstundeToolStripMenuItem.Name = "ReitstundeToolStripMenuItem"
        '
        'AusbildungToolStripMenuItem
        '
        Me.AusbildungToolStripMenuItem.Text = "Ausbildung und Training"
        Me.AusbildungToolStripMenuItem.Name = "AusbildungToolStripMenuItem"
        '
        'TurnierRennenToolStripMenuItem
        '
        Me.TurnierRennenToolStripMenuItem.Text = "Turnier/ Rennen"
        Me.TurnierRennenToolStripMenuItem.Name = "TurnierRennenToolStripMenuItem"
        '
        'ToolStripDropDownButton_Neu
        '
        Me.ToolStripDropDownButton_Neu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerminToolStripMenuItem, Me.ReitstundeToolStripMenuItem, Me.AusbildungToolStripMenuItem, Me.TurnierRennenToolStripMenuItem})
        Me.ToolStripDropDownButton_Neu.Text = "Neu"
        Me.ToolStripDropDownButton_Neu.Image = My.Resources.Resources.date_add
        Me.ToolStripDropDownButton_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_Neu.Name = "ToolStripDropDownButton_Neu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton_Tag
        '
        Me.ToolStripButton_Tag.Text = "Tag"
        Me.ToolStripButton_Tag.CheckOnClick = False
        Me.ToolStripButton_Tag.Name = "ToolStripButton_Tag"
        '
        'ToolStripButton_Woche
        '
        Me.ToolStripButton_Woche.Text = "Woche"
        Me.ToolStripButton_Woche.Checked = True
        Me.ToolStripButton_Woche.Name = "ToolStripButton_Woche"
        '
        'ToolStripButton_Monat
        '
        Me.ToolStripButton_Monat.Text = "Monat"
        Me.ToolStripButton_Monat.Name = "ToolStripButton_Monat"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton_Zurück
        '
        Me.ToolStripButton_Zurück.Text = "<"
        Me.ToolStripButton_Zurück.ToolTipText = "zurück"
        Me.ToolStripButton_Zurück.Name = "ToolStripButton_Zurück"
        '
        'ToolStripButton_Heute
        '
        Me.ToolStripButton_Heute.Text = "Heute"
        Me.ToolStripButton_Heute.Name = "ToolStripButton_Heute"
        '
        'ToolStripButton_Vor
        '
        Me.ToolStripButton_Vor.Text = ">"
        Me.ToolStripButton_Vor.ToolTipText = "vor"
        Me.ToolStripButton_Vor.Name = "ToolStripButton_Vor"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton_Aktualisieren
        '
        Me.ToolStripButton_Aktualisieren.Text = "Aktualisieren"
        Me.ToolStripButton_Aktualisieren.Image = My.Resources.Resources.arrow_refresh
        Me.ToolStripButton_Aktualisieren.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Aktualisieren.Name = "ToolStripButton_Aktualisieren"
        '
        'ToolStripButton_Wochenplaner
        '
        Me.ToolStripButton_Wochenplaner.Text = "Wochenplaner"
        Me.ToolStripButton_Wochenplaner.Image = My.Resources.Resources.date_2
        Me.ToolStripButton_Wochenplaner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Wochenplaner.Name = "ToolStripButton_Wochenplaner"
        '
        'ToolStrip_Kalender
        '
        Me.ToolStrip_Kalender.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton_Neu, Me.ToolStripSeparator1, Me.ToolStripButton_Tag, Me.ToolStripButton_Woche, Me.ToolStripButton_Monat, Me.ToolStripSeparator2, Me.ToolStripButton_Zurück, Me.ToolStripButton_Heute, Me.ToolStripButton_Vor, Me.ToolStripSeparator3, Me.ToolStripButton_Aktualisieren, Me.ToolStripButton_Wochenplaner})
        Me.ToolStrip_Kalender.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip_Kalender.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Kalender.TabIndex = 0
        Me.ToolStrip_Kalender.Name = "ToolStrip_Kalender"
        '
        'SplitContainer_Kalender
        '
        Me.SplitContainer_Kalender.Panel1.Controls.Add(Me.MonthCalendar_Auswahl)
        Me.SplitContainer_Kalender.Panel2.Controls.Add(Me.Calendar_View)
        Me.SplitContainer_Kalender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Kalender.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer_Kalender.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer_Kalender.Size = New System.Drawing.Size(980, 615)
        Me.SplitContainer_Kalender.SplitterDistance = 240
        Me.SplitContainer_Kalender.TabIndex = 1
        Me.SplitContainer_Kalender.Name = "SplitContainer_Kalender"
        '
        'MonthCalendar_Auswahl
        '
        Me.MonthCalendar_Auswahl.Location = New System.Drawing.Point(8, 8)
        Me.MonthCalendar_Auswahl.MaxSelectionCount = 1
        Me.MonthCalendar_Auswahl.TabIndex = 0
        Me.MonthCalendar_Auswahl.Name = "MonthCalendar_Auswahl"
        '
        'Calendar_View
        '
        Me.Calendar_View.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Calendar_View.TabIndex = 0
        Me.Calendar_View.Name = "Calendar_View"
        '
        'Kalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 640)
        Me.Text = "Kalender"
        Me.TabText = "Kalender"
        Me.Controls.Add(Me.SplitContainer_Kalender)
        Me.Controls.Add(Me.ToolStrip_Kalender)
        Me.Name = "Kalender"
        Me.SplitContainer_Kalender.Panel1.ResumeLayout(False)
        Me.SplitContainer_Kalender.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Kalender, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Kalender.ResumeLayout(False)
        Me.ToolStrip_Kalender.ResumeLayout(False)
        Me.ToolStrip_Kalender.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TerminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReitstundeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusbildungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TurnierRennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton_Neu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Tag As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Woche As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Monat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Zurück As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Heute As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Vor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Wochenplaner As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Kalender As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer_Kalender As System.Windows.Forms.SplitContainer
End Class
