''' <summary>
''' Navigation Reitstunden: Listen der Reitstunden und der Ausbildung, Ausbildungskarten und das
''' Reitstundenboard (das Trainingsboard öffnet TrainingsboardToolStripMenuItem in MDI.Menue.vb).
''' </summary>
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem_Reitstunden_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Reitstunden.Click
        ' Each item shows the default instance of its form as a document tab in
        ' DockPanel_Standardansicht, so repeated clicks reuse the open window rather than opening
        ' a second one.
        Reitstunden_Liste.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ToolStripMenuItem_Reitstundenboard_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Reitstundenboard.Click
        Reitstunden_Board.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ToolStripMenuItem_Reitkarten_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Reitkarten.Click
        Reitkarten.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub BerittausbildungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerittausbildungToolStripMenuItem.Click
        ' Berittausbildung opens Beritt_Liste, placed the same way as the other lists.
        Beritt_Liste.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

End Class
