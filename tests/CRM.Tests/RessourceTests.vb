Imports System.Data.SQLite
Imports System.Reflection
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Ressourcenkarte: eine Ressource (Kontaktzeile mit Status 3) wird angelegt, geändert, wieder geladen
''' und gelöscht; ohne das Recht 113 speichert sie nichts. Die Kontaktliste öffnet sie in der Kategorie
''' Ressourcen.
''' </summary>
Public Class RessourceTests

    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    Private Shared Function Zeilen(ByVal SQL As String) As List(Of String)
        Dim Liste As New List(Of String)
        Using Verbindung As New SQLiteConnection(Testdatenbank.Hauptfenster.DatenbankString)
            Verbindung.Open()
            Using Befehl As New SQLiteCommand(SQL, Verbindung), Leser = Befehl.ExecuteReader()
                While Leser.Read()
                    Liste.Add(String.Join("|", Enumerable.Range(0, Leser.FieldCount).Select(Function(i) Leser(i).ToString)))
                End While
            End Using
        End Using
        Return Liste
    End Function

    <Fact>
    Public Sub Ressource_anlegen_aendern_und_loeschen()
        Using DB = Testdatenbank.SQLite()
            Testdatenbank.Hauptfenster.RechteString(113) = "J"c
            Dim ID As String
            Using Karte As New CRM.Ressource
                Karte.Show()
                Karte.TextNachname.Text = "Reithalle"
                Karte.TextVorname.Text = "Nord"
                Karte.CheckBoxReitberieb.Checked = True
                Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick()))
                ID = Zeilen("SELECT ID_Kontakt FROM Kontakt WHERE Status = '3'").Single()
                Karte.TextVorname.Text = "Süd"
                Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick())
                Assert.Equal("Reithalle, Süd", Karte.Text)
            End Using
            Assert.Equal({ID & "|Reithalle|Süd|Reithalle, Süd|J|J"}, Zeilen("SELECT ID_Kontakt, Nachname, Vorname, Namen, SB10, SB11 FROM Kontakt WHERE Status = '3'"))

            Using Karte As New CRM.Ressource
                Karte.id(ID)
                Karte.Show()
                Assert.Equal("Süd", Karte.TextVorname.Text)
                Assert.True(Karte.CheckBoxReitberieb.Checked)
                Assert.Equal("Termine (0)", Karte.TabPage_Termine.Text)
                Dialoge.Bedienen(Sub() Karte.ToolStripButton_Löschen.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
                Assert.True(Karte.IsDisposed)
            End Using
            Assert.Empty(Zeilen("SELECT ID_Kontakt FROM Kontakt WHERE Status = '3'"))
        End Using
    End Sub

    <Fact>
    Public Sub Ohne_Recht_113_wird_keine_Ressource_gespeichert()
        Using DB = Testdatenbank.SQLite()
            Testdatenbank.Hauptfenster.RechteString(113) = "N"c
            Using Karte As New CRM.Ressource
                Karte.Show()
                Karte.TextNachname.Text = "Longierzirkel"
                Karte.TextVorname.Text = "1"
                Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick()))
            End Using
            Assert.Empty(Zeilen("SELECT ID_Kontakt FROM Kontakt WHERE Status = '3'"))
        End Using
    End Sub

    <Fact>
    Public Sub Kontaktliste_oeffnet_Ressourcen_in_ihrer_Karte()
        Using DB = Testdatenbank.SQLite(), Host As New Form With {.Size = New Size(1200, 900)}
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            Hauptfenster.RechteString(113) = "J"c
            Host.Controls.Add(Hauptfenster.DockPanel_Standardansicht)
            Host.Show()
            Dim Liste As CRM.KontaktListe = CRM.My.MyProject.Forms.KontaktListe
            Try
                Liste.Show(Hauptfenster.DockPanel_Standardansicht, DockState.Document)
                Dim Ressourcen As TreeNode = Liste.TreeViewKontakte.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(k) k.Text = "Ressourcen")
                Liste.TreeViewKontakte.SelectedNode = Ressourcen
                Liste.ToolStripButton_Neu.PerformClick()
                Dim Karte As CRM.Ressource = Hauptfenster.DockPanel_Standardansicht.Documents.OfType(Of CRM.Ressource).Single()
                Assert.Equal("Neue Ressource", Karte.Text)
                Karte.TextNachname.Text = "Springplatz"
                Karte.TextVorname.Text = "Sand"
                Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick())

                ' Ein Klick in der Liste der Ressourcen holt die offene Karte nach vorn, statt eine zweite zu öffnen
                Liste.TreeViewKontakte.SelectedNode = Liste.TreeViewKontakte.Nodes(0)
                Liste.TreeViewKontakte.SelectedNode = Ressourcen
                Assert.Equal("Springplatz, Sand", Liste.DataGridKontaktListe.Rows(0).Cells(1).Value)
                Liste.DataGridKontaktListe.CurrentCell = Liste.DataGridKontaktListe.Rows(0).Cells(1)
                GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Liste.DataGridKontaktListe, {New DataGridViewCellEventArgs(1, 0)})
                Assert.Same(Karte, Hauptfenster.DockPanel_Standardansicht.Documents.OfType(Of CRM.Ressource).Single())
                Assert.Same(Karte, Hauptfenster.DockPanel_Standardansicht.ActiveDocument)
            Finally
                For Each Fenster In Hauptfenster.DockPanel_Standardansicht.Contents.ToList()
                    Fenster.DockHandler.Form.Dispose()
                Next
                CRM.My.MyProject.Forms.KontaktListe = Nothing
                CRM.My.MyProject.Forms.MDI = Nothing
            End Try
        End Using
    End Sub

End Class
