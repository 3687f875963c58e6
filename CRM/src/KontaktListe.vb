Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Die Kontaktliste: die Kontaktkarte nur mit ihrem Listenbereich (Kategorienbaum, Suche, Liste). Ein Klick auf
''' einen Kontakt öffnet seine Karte im Fenster Kontakt.
''' </summary>
Public Class KontaktListe
    Inherits Kontakt

    Public Sub New()
        MyBase.New()
        SplitContainer1.Panel1Collapsed = False
        SplitContainer1.Panel2Collapsed = True
        Text = "Kontakte"
        ' Von der Leiste der Karte bleibt hier nur "Neu" (neuer Kontakt)
        SplitContainer1.Panel1.Controls.Add(ToolStrip_Kontakte)
        ToolStrip_Kontakte.Dock = DockStyle.Top
        For Each Eintrag As ToolStripItem In ToolStrip_Kontakte.Items
            Eintrag.Visible = Eintrag Is ToolStripButton_Neu
        Next
    End Sub

    Private Sub KontaktListe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LadeKategorieBaum()
        LadeKontaktListe(0)
    End Sub

    Public Overrides Sub KontaktDetails()
        Dim Karte As Kontakt = My.Forms.Kontakt
        Karte.Show(MDI.DockPanel_Standardansicht, DockState.Document)
        Karte.id(CInt(ID_Kontakt))
        Karte.KontaktDetails()
    End Sub

End Class
