Imports System.Reflection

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

    Private Shared Function Benutzerliste(ByVal Verwaltung As CRM.EquusUser) As List(Of String)
        Return Verwaltung.DataGrid_User.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(3).Value)).ToList()
    End Function

    ''' <summary>Klickt in der Benutzerliste auf die Zeile des Benutzers</summary>
    Private Shared Sub Wählen(ByVal Verwaltung As CRM.EquusUser, ByVal Kurzzeichen As String)
        Dim Liste As DataGridView = Verwaltung.DataGrid_User
        Dim Zeile As DataGridViewRow = Liste.Rows.Cast(Of DataGridViewRow).First(Function(z) CStr(z.Cells(3).Value) = Kurzzeichen)
        Liste.CurrentCell = Zeile.Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Liste, {New DataGridViewCellEventArgs(1, Zeile.Index)})
    End Sub

    Private Shared Function Anmelden(ByVal Kurzzeichen As String, ByVal Passwort As String) As Boolean
        Using Login As New CRM.LoginForm
            Login.Show()
            Return Login.BenutzerPrüfen(Kurzzeichen, Passwort)
        End Using
    End Function

    <Fact>
    Public Sub Benutzer_mit_Rechten_anlegen_aendern_loeschen()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            Using Verwaltung As New CRM.EquusUser
                Verwaltung.Show()
                Verwaltung.ToolStripButton_Neu.PerformClick()
                Verwaltung.TextBox_Vorname.Text = "Mia"
                Verwaltung.Text_Nachname.Text = "Hufschmidt"
                Verwaltung.Text_Username.Text = "mh"
                Verwaltung.TextBox_Passwort_1.Text = "Trense4"
                Verwaltung.TextBox_Passwort_2.Text = "Trense4"
                Verwaltung.DateTimePicker_von.Value = Date.Today.AddDays(-1)
                Verwaltung.DateTimePicker_bis.Value = Date.Today.AddYears(1)
                For Each Kasten In Kästen(Verwaltung.TabControl_Rechte)
                    Kasten.Checked = False
                Next
                Verwaltung.CheckBox_Navigation_DMS.Checked = True
                Verwaltung.CheckBox_Kontakt_Ressourcen.Checked = True
                Verwaltung.CheckBox_Trainer.Checked = True
                Assert.Equal({"Benutzerkonto Speichern"}, Dialoge.Bedienen(Sub() Verwaltung.ToolStripButton_Speichern.PerformClick()))
                Assert.Contains("mh", Benutzerliste(Verwaltung))

                Assert.True(Anmelden("mh", "Trense4"))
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
                Assert.True(Anmelden("mh", "Trense4"))
                Assert.Equal("Mia Hufschmied", Hauptfenster.Benutzername)
                Assert.Equal("NNNJ", String.Concat(Hauptfenster.RechteString.Take(4)))

                Wählen(Verwaltung, "mh")
                Dialoge.Bedienen(Sub() Verwaltung.ToolStripButton_Löschen.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
                Assert.DoesNotContain("mh", Benutzerliste(Verwaltung))
                Assert.False(Anmelden("mh", "Trense4"))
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
                Assert.True(Anmelden("admin", "admin"))
            End Using
        End Using
    End Sub

End Class
