''' <summary>
''' Einstellungen der Boards (My.Settings): Zahl der Lots und Reiter, Spalten Führmaschine und
''' Schmied. Die Boards öffnen die Standardinstanz modal und bauen sich danach neu auf.
''' </summary>
Public Class Board_Config

    ''' <summary>
    ''' Die Standardinstanz bleibt nach dem Schließen bestehen, darum bei jedem Öffnen neu lesen.
    ''' </summary>
    Private Sub Board_Config_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        NumericUpDown_Lots.Value = Math.Min(Math.Max(My.Settings.Anzahl_Lots, NumericUpDown_Lots.Minimum), NumericUpDown_Lots.Maximum)
        NumericUpDown_Reiter.Value = Math.Min(Math.Max(My.Settings.Anzahl_Reiter, NumericUpDown_Reiter.Minimum), NumericUpDown_Reiter.Maximum)
        CheckBox_Fuehrmaschine.Checked = My.Settings.Board_Fuehrmaschine
        CheckBox_Schmied.Checked = My.Settings.Board_Schmied
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        My.Settings.Anzahl_Lots = CInt(NumericUpDown_Lots.Value)
        My.Settings.Anzahl_Reiter = CInt(NumericUpDown_Reiter.Value)
        My.Settings.Board_Fuehrmaschine = CheckBox_Fuehrmaschine.Checked
        My.Settings.Board_Schmied = CheckBox_Schmied.Checked
        My.Settings.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
