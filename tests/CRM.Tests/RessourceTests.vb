Imports System.Data.SQLite

''' <summary>
''' Ressourcenkarte: eine Ressource (Kontaktzeile mit Status 3) wird angelegt, geändert, wieder geladen
''' und gelöscht; ohne das Recht 113 speichert sie nichts.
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

End Class
