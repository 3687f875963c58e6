Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Ressourcenkarte: eine Ressource (Kontaktzeile mit Status 3) wird angelegt, geändert, wieder geladen
''' und gelöscht; ohne das Recht 113 speichert sie nichts. Die Kontaktliste öffnet sie in der Kategorie
''' Ressourcen.
''' </summary>
Public Class RessourceTests

    ''' <summary>
    ''' Each test gets a new instance of this class, so the test environment is prepared again
    ''' before every test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>
    ''' Turns each result row into one string with its column values joined by "|", so a whole row
    ''' can be compared with a single expected string.
    ''' </summary>
    Private Shared Function Zeilen(ByVal Befehl As String) As List(Of String)
        Return Abfrage(Befehl).Rows.Cast(Of DataRow).Select(Function(Zeile) String.Join("|", Zeile.ItemArray)).ToList()
    End Function

    <Fact>
    Public Sub Ressource_anlegen_aendern_und_loeschen()
        ' Every test works on its own SQLite test database, which is released when the Using block
        ' ends.
        Using DB = Testdatenbank.SQLite()
            ' Right 113 is one character in RechteString; "J" grants it and must be set before the
            ' card saves anything.
            Testdatenbank.Hauptfenster.RechteString(113) = "J"c
            Dim ID As String
            Using Karte As New CRM.Ressource
                Karte.Show()
                Karte.TextNachname.Text = "Reithalle"
                Karte.TextVorname.Text = "Nord"
                Karte.CheckBoxReitberieb.Checked = True
                ' The first click creates the contact row, and exactly one dialog titled Hinweis
                ' appears, which Bedienen reports by its title.
                Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick()))
                ' Single fails unless the first save produced exactly one contact with Status 3.
                ID = Zeilen("SELECT ID_Kontakt FROM Kontakt WHERE Status = '3'").Single()
                Karte.TextVorname.Text = "Süd"
                ' The second click updates the same row; the check after the card closes still
                ' finds only this one ID.
                Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick())
                ' After saving, the card title is built as "Nachname, Vorname".
                Assert.Equal("Reithalle, Süd", Karte.Text)
            End Using
            ' The stored row has Namen combined from both name fields, and SB10 and SB11 both hold
            ' "J" after saving with the checkbox set.
            Assert.Equal({ID & "|Reithalle|Süd|Reithalle, Süd|J|J"}, Zeilen("SELECT ID_Kontakt, Nachname, Vorname, Namen, SB10, SB11 FROM Kontakt WHERE Status = '3'"))

            Using Karte As New CRM.Ressource
                ' The ID is passed before Show, so the form loads that existing resource instead
                ' of starting a new one.
                Karte.id(ID)
                Karte.Show()
                Assert.Equal("Süd", Karte.TextVorname.Text)
                Assert.True(Karte.CheckBoxReitberieb.Checked)
                ' The appointments tab shows the number of linked appointments in brackets, here
                ' 0.
                Assert.Equal("Termine (0)", Karte.TabPage_Termine.Text)
                ' The confirmation is answered with a button labelled "Ja" or "Yes", whichever
                ' language the message box uses.
                Dialoge.Bedienen(Sub() Karte.ToolStripButton_Löschen.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
                ' A confirmed delete also closes and disposes the card.
                Assert.True(Karte.IsDisposed)
            End Using
            Assert.Empty(Zeilen("SELECT ID_Kontakt FROM Kontakt WHERE Status = '3'"))
        End Using
    End Sub

    <Fact>
    Public Sub Ohne_Recht_113_wird_keine_Ressource_gespeichert()
        Using DB = Testdatenbank.SQLite()
            ' "N" withholds right 113.
            Testdatenbank.Hauptfenster.RechteString(113) = "N"c
            Using Karte As New CRM.Ressource
                Karte.Show()
                Karte.TextNachname.Text = "Longierzirkel"
                Karte.TextVorname.Text = "1"
                ' The Hinweis dialog still appears, but the check below shows that no Status 3 row
                ' was written.
                Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick()))
            End Using
            Assert.Empty(Zeilen("SELECT ID_Kontakt FROM Kontakt WHERE Status = '3'"))
        End Using
    End Sub

    <Fact>
    Public Sub Kontaktliste_oeffnet_Ressourcen_in_ihrer_Karte()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            Hauptfenster.RechteString(113) = "J"c
            ' The host form holds the docking area and is closed in Finally even if an assertion
            ' fails.
            Dim Host As Form = Dockbereich()
            ' The list is the project's default form instance, not a new object.
            Dim Liste As CRM.KontaktListe = CRM.My.MyProject.Forms.KontaktListe
            Try
                Liste.Show(Hauptfenster.DockPanel_Standardansicht, DockState.Document)
                ' The Ressourcen category is a child of the tree's first root node.
                Dim Ressourcen As TreeNode = Liste.TreeViewKontakte.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(k) k.Text = "Ressourcen")
                Liste.TreeViewKontakte.SelectedNode = Ressourcen
                ' With the Ressourcen node selected, Neu opens a Ressource card as a document in
                ' the main window's dock panel.
                Liste.ToolStripButton_Neu.PerformClick()
                Dim Karte As CRM.Ressource = Hauptfenster.DockPanel_Standardansicht.Documents.OfType(Of CRM.Ressource).Single()
                Assert.Equal("Neue Ressource", Karte.Text)
                Karte.TextNachname.Text = "Springplatz"
                Karte.TextVorname.Text = "Sand"
                Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick())

                ' Ein Klick in der Liste der Ressourcen holt die offene Karte nach vorn, statt eine zweite zu öffnen
                Liste.TreeViewKontakte.SelectedNode = Liste.TreeViewKontakte.Nodes(0)
                ' Selecting the root and then Ressourcen again reloads the grid, so the newly
                ' saved resource appears in it.
                Liste.TreeViewKontakte.SelectedNode = Ressourcen
                ' Cell 1 of the first row shows the combined name "Nachname, Vorname".
                Assert.Equal("Springplatz, Sand", Liste.DataGridKontaktListe.Rows(0).Cells(1).Value)
                Zeile_klicken(Liste.DataGridKontaktListe, 0)
                ' Single confirms that no second Ressource card was opened, and Same confirms it
                ' is the card that was already open.
                Assert.Same(Karte, Hauptfenster.DockPanel_Standardansicht.Documents.OfType(Of CRM.Ressource).Single())
                Assert.Same(Karte, Hauptfenster.DockPanel_Standardansicht.ActiveDocument)
            Finally
                ' Closing the docking host also removes the documents opened in it.
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

End Class
