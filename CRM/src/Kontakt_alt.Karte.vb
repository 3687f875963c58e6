''' <summary>
''' Was Kontakt_alt neben Kontakt_Basis braucht: die Liste beim Öffnen, die Karte (nur LoadPersonenDetails) und den
''' Postenfilter der Optionsfelder.
''' </summary>
Partial Public Class Kontakt_alt
    Inherits Kontakt_Basis

    Private Sub Kontakt_alt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LadeKontaktListe(0)
    End Sub

    Public Sub KontaktDetails()
        TabControl1.Enabled = True
        TabControl2.Enabled = True
        LoadPersonenDetails()
    End Sub

    Protected Overrides Function Nur_offene_Posten() As Boolean
        Return Not RadioButton_Alle_Posten.Checked
    End Function

End Class
