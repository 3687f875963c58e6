''' <summary>
''' Extras > Info über EquusCRM: Version des Programms und Daten der Lizenz
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_Version.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Label_Copyright.Text = My.Application.Info.Copyright
        Dim LvZ As New Lizenz
        Label_Lizenznehmer.Text = "Lizenznehmer: " & LvZ.Lizenznehmer()
        Label_Lizenznummer.Text = "Lizenznummer: " & LvZ.Demo_Lizenznummer()
    End Sub

End Class
