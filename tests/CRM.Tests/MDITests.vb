Imports WeifenLuo.WinFormsUI.Docking

Public Class MDITests

    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    <Fact>
    Public Sub Hauptfenster_zeigt_Menue_und_dockt_Fenster_im_Standardbereich()
        ' Das Standardfenster, wie beim Programmstart: der aufgegebene Lizenzdialog meldet sich bei ihm
        Dim Hauptfenster As CRM.MDI = CRM.My.MyProject.Forms.MDI
        Try
            Dialoge.Bedienen(Sub() Hauptfenster.Show())
            Application.DoEvents()
            Assert.True(Hauptfenster.IsMdiContainer)
            Assert.Same(Hauptfenster.MenuStrip, Hauptfenster.MainMenuStrip)
            Assert.IsType(Of VS2015BlueTheme)(Hauptfenster.DockPanel_Standardansicht.Theme)
            Dim Inhalt As New DockContent With {.Text = "Probe"}
            Inhalt.Show(Hauptfenster.DockPanel_Standardansicht, DockState.Document)
            Application.DoEvents()
            Assert.Same(Inhalt, Hauptfenster.DockPanel_Standardansicht.ActiveDocument)
        Finally
            Hauptfenster.Close()
        End Try
    End Sub

End Class
