''' <summary>
''' Benutzerverwaltung: ein Benutzer wird über die Schaltflächen der Verwaltung mit Rechten angelegt,
''' geändert und gelöscht; die Anmeldung (LoginForm) liest seine Rechte so, wie die Verwaltung sie
''' schreibt. Das Administratorkonto (ID 1) lässt sich nicht löschen.
''' </summary>
Public Class BenutzerverwaltungTests

    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    Private Shared Function Kästen(ByVal Behälter As Control) As IEnumerable(Of CheckBox)
        Return Behälter.Controls.OfType(Of CheckBox).Concat(Behälter.Controls.Cast(Of Control).SelectMany(Function(c) Kästen(c)))
    End Function

    ''' <summary>
    ''' Legt in der Benutzerverwaltung einen Benutzer an, gültig ab dem vorgegebenen Tag (nach dem Öffnen
    ''' heute) bis GültigBis, der nur die angegebenen Rechte hat; gibt die Titel der Meldungen beim
    ''' Speichern zurück
    ''' </summary>
    Friend Shared Function Benutzer_speichern(ByVal Verwaltung As CRM.EquusUser, ByVal Vorname As String, ByVal Nachname As String, ByVal Kurzzeichen As String,
                                              ByVal Passwort As String, ByVal GültigBis As Date, ByVal ParamArray Rechte() As CheckBox) As List(Of String)
        Verwaltung.ToolStripButton_Neu.PerformClick()
        Verwaltung.TextBox_Vorname.Text = Vorname
        Verwaltung.Text_Nachname.Text = Nachname
        Verwaltung.Text_Username.Text = Kurzzeichen
        Verwaltung.TextBox_Passwort_1.Text = Passwort
        Verwaltung.TextBox_Passwort_2.Text = Passwort
        Verwaltung.DateTimePicker_bis.Value = GültigBis
        For Each Kasten In Kästen(Verwaltung.TabControl_Rechte)
            Kasten.Checked = False
        Next
        For Each Recht In Rechte
            Recht.Checked = True
        Next
        Return Dialoge.Bedienen(Sub() Verwaltung.ToolStripButton_Speichern.PerformClick())
    End Function

    Private Shared Function Benutzerliste(ByVal Verwaltung As CRM.EquusUser) As List(Of String)
        Return Verwaltung.DataGrid_User.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(3).Value)).ToList()
    End Function

    ''' <summary>Klickt in der Benutzerliste auf die Zeile des Benutzers</summary>
    Private Shared Sub Wählen(ByVal Verwaltung As CRM.EquusUser, ByVal Kurzzeichen As String)
        Zeile_klicken(Verwaltung.DataGrid_User, Benutzerliste(Verwaltung).IndexOf(Kurzzeichen))
    End Sub

    <Fact>
    Public Sub Benutzer_mit_Rechten_anlegen_aendern_loeschen()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            Using Verwaltung As New CRM.EquusUser
                Verwaltung.Show()
                ' Neu gleich nach dem Administratorkonto: Gültigkeit und Rechte sind einstellbar
                Wählen(Verwaltung, "admin")
                Verwaltung.ToolStripButton_Neu.PerformClick()
                Assert.True(Verwaltung.DateTimePicker_bis.Visible)
                Assert.True(Verwaltung.CheckBox_Navigation_DMS.Enabled)
                Assert.Equal({"Benutzerkonto Speichern"}, Benutzer_speichern(Verwaltung, "Mia", "Hufschmidt", "mh", "Trense4", Date.Today.AddYears(1),
                    Verwaltung.CheckBox_Navigation_DMS, Verwaltung.CheckBox_Kontakt_Ressourcen, Verwaltung.CheckBox_Trainer))
                Assert.Contains("mh", Benutzerliste(Verwaltung))

                Assert.Equal("", AnmeldungTests.Anmelden_als("mh", "Trense4"))
                Assert.Equal("NNJN", String.Concat(Hauptfenster.RechteString.Take(4)))
                Assert.Equal("J"c, Hauptfenster.RechteString(113))

                ' Die Details zeigen die gespeicherten Rechte
                Wählen(Verwaltung, "mh")
                Assert.Equal("Hufschmidt", Verwaltung.Text_Nachname.Text)
                Assert.True(Verwaltung.CheckBox_Navigation_DMS.Checked)
                Assert.False(Verwaltung.CheckBox_Navigation_Email.Checked)
                Assert.True(Verwaltung.CheckBox_Trainer.Checked)

                ' Ändern ohne neues Passwort behält das alte
                Verwaltung.Text_Nachname.Text = "Hufschmied"
                Verwaltung.CheckBox_Navigation_DMS.Checked = False
                Verwaltung.CheckBox_Navigation_Email.Checked = True
                Assert.Equal({"Benutzerkonto Speichern"}, Dialoge.Bedienen(Sub() Verwaltung.ToolStripButton_Ändern.PerformClick()))
                Assert.Equal("", AnmeldungTests.Anmelden_als("mh", "Trense4"))
                Assert.Equal("Mia Hufschmied", Hauptfenster.Benutzername)
                Assert.Equal("NNNJ", String.Concat(Hauptfenster.RechteString.Take(4)))

                Wählen(Verwaltung, "mh")
                Dialoge.Bedienen(Sub() Verwaltung.ToolStripButton_Löschen.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
                Assert.DoesNotContain("mh", Benutzerliste(Verwaltung))
                Assert.Equal("Benutzername oder Passwort ist falsch.", AnmeldungTests.Anmelden_als("mh", "Trense4"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Administrator_laesst_sich_nicht_loeschen()
        Using DB = Testdatenbank.SQLite()
            Using Verwaltung As New CRM.EquusUser
                Verwaltung.Show()
                Wählen(Verwaltung, "admin")
                Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Verwaltung.ToolStripButton_Löschen.PerformClick()))
                Assert.Contains("admin", Benutzerliste(Verwaltung))
                Assert.Equal("", AnmeldungTests.Anmelden_als("admin", "admin"))
            End Using
        End Using
    End Sub

End Class
