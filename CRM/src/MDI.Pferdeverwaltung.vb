Imports WeifenLuo.WinFormsUI.Docking

Partial Class MDI

    ' Die Fenster, die die Pferdekarte als MDI.X anspricht: die Standardinstanzen (My.Forms), dieselben,
    ' die MDI selbst unter diesen Namen öffnet.
    Public Shared ReadOnly Property Kalender As CRM.Kalender
        Get
            ' Returns the default instance from My.Forms, so MDI.Kalender and a plain Kalender
            ' inside MDI reach the same window. Once that window is closed and disposed, My.Forms
            ' hands out a new instance on the next access.
            Return My.Forms.Kalender
        End Get
    End Property

    Public Shared ReadOnly Property Kontakt As CRM.Kontakt
        Get
            Return My.Forms.Kontakt
        End Get
    End Property

    Public Shared ReadOnly Property Pferde_Boxen As CRM.Pferde_Boxen
        Get
            Return My.Forms.Pferde_Boxen
        End Get
    End Property

    Public Shared ReadOnly Property Übersicht_Wiedervorlage As CRM.Übersicht_Wiedervorlage
        Get
            Return My.Forms.Übersicht_Wiedervorlage
        End Get
    End Property

    Private Sub ToolStripMenuItem_Nav_Pferde_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Pferde.Click
        ' Show with DockState.Document adds the form as a tab in DockPanel_Standardansicht.
        ' Because the default instance is shown, a second click brings the open tab forward
        ' instead of adding another.
        Pferdeliste.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub ToolStripMenuItem_Nav_Boxen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Boxen.Click
        ' Boxen and Gastboxen share the one Pferde_Boxen instance, so the filter is reset here.
        ' Without this, a window last opened through Gastboxen would still show free boxes only.
        Pferde_Boxen.CheckBox_nur_frei.Checked = False
        Pferde_Boxen.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

    ''' <summary>Gastboxen: die Boxenübersicht, nur die heute freien Boxen.</summary>
    Private Sub ToolStripMenuItem_Nav_Gastboxen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Gastboxen.Click
        Pferde_Boxen.CheckBox_nur_frei.Checked = True
        Pferde_Boxen.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub ToolStripMenuItem_Nav_Medikation_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Medikation.Click
        Pferde_Bestandsbuch.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

    ''' <summary>Verleihpferde: die Pferdeliste (Pferde mit ihren Verleihterminen in der Karte).</summary>
    Private Sub ToolStripMenuItem_Nav_Verleihpferde_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Verleihpferde.Click
        ' Opens the same list as the Pferde item.
        Pferdeliste.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub ToolStripMenuItem_Nav_Belegung_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Belegung.Click
        Pferde_Bestand.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
