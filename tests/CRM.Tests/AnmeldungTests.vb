''' <summary>
''' Anmelden und Abmelden hinter der Lizenzprüfung (die Testdatenbank setzt, was eine gültige Lizenz
''' setzt): ein Benutzer aus der Benutzerverwaltung meldet sich mit LoginForm an, Anmelden zeigt die
''' Navigation nach seinen Rechten, Abmelden schließt die Fenster und sperrt die Menüs; dazu Datei >
''' Mein Passwort ändern.
''' </summary>
Public Class AnmeldungTests

    ''' <summary>
    ''' xUnit creates a new instance of this class for every Fact, so Vorbereiten runs once before
    ''' each test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>
    ''' Legt über die Benutzerverwaltung einen Benutzer an, der von der Navigation nur Kontakte und
    ''' Kalender sehen und von den allgemeinen Rechten nur Scanner und Plugin-Manager nutzen darf,
    ''' gültig von heute (zur Uhrzeit des Speicherns) bis zum angegebenen Tag
    ''' </summary>
    Private Shared Sub Benutzer_anlegen(ByVal Kurzzeichen As String, ByVal Passwort As String, ByVal GültigBis As Date)
        ' Benutzer_speichern first clears every check box under the rights tabs and then ticks
        ' only the four passed here. The account therefore ends with exactly Kontakte, Termine,
        ' Scanner and Plugin-Manager. Using disposes the management form once the save has gone
        ' through.
        Using Verwaltung As New CRM.EquusUser
            Verwaltung.Show()
            BenutzerverwaltungTests.Benutzer_speichern(Verwaltung, "Lena", "Reiter", Kurzzeichen, Passwort, GültigBis,
                Verwaltung.CheckBox_Navigation_Kontakte, Verwaltung.CheckBox_Navigation_Termine, Verwaltung.CheckBox_Allgemein_Scanner, Verwaltung.CheckBox_Allgemein_PluginManager)
        End Using
    End Sub

    ''' <summary>Meldet sich im Anmeldedialog an; gibt dessen Meldung zurück</summary>
    Friend Shared Function Anmelden_als(ByVal Kurzzeichen As String, ByVal Passwort As String) As String
        ' Only the text of Label_Meldung reports the outcome. The tests treat an empty string as a
        ' successful login and compare any other text with the expected error. The text is read
        ' before Close, which disposes a form opened with Show.
        Dim Login As New CRM.LoginForm
        Login.Show()
        Login.TextBox_Benutzername.Text = Kurzzeichen
        Login.TextBox_Passwort.Text = Passwort
        Login.Button_Anmelden.PerformClick()
        Dim Meldung As String = Login.Label_Meldung.Text
        Login.Close()
        Return Meldung
    End Function

    ''' <summary>
    ''' Reads the per-account flag. The tests expect "J" after a successful login and "N" after a
    ''' failed login or after Abmelden, and AutoLogInCheck follows the same value.
    ''' </summary>
    Private Shared Function LogInFlag(ByVal Kurzzeichen As String) As String
        Return CStr(SQL("SELECT LogInFlag FROM EquusUser WHERE Kurzzeichen = @p0", Kurzzeichen))
    End Function

    ''' <summary>
    ''' Wie nach dem Start: MDI_Load hat mit DBconnectCheck die Verbindung geholt und die Firmendaten
    ''' geladen (samt Abrufzeit des Mail-Timers). Der Mail-Abruf, den Anmelden startet, fragt die
    ''' Lizenz auf seinem eigenen Thread erneut ab; ohne gültige Lizenz bleibt er in diesen Tests aus
    ''' (Anmelden fängt den Fehler beim Start des Abrufs ab).
    ''' </summary>
    Friend Shared Function Hauptfenster_nach_dem_Start() As CRM.MDI
        ' DBconnect and the data of Mandant 1 are loaded directly, so the window reaches the
        ' start-up state the summary describes. bgw_email is cleared before the test logs anyone
        ' in.
        Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
        Hauptfenster.DBconnect()
        Hauptfenster.LadeMandantVariablen(1)
        Hauptfenster.bgw_email = Nothing
        Return Hauptfenster
    End Function

    ''' <summary>
    ''' The mail timer is stopped before Dispose so it cannot tick on a window that is being torn
    ''' down. Every test calls this from Finally, so the window is released even after a failed
    ''' assertion.
    ''' </summary>
    Friend Shared Sub Schliessen(ByVal Hauptfenster As CRM.MDI)
        Hauptfenster.tEmail.Stop()
        Hauptfenster.Dispose()
    End Sub

    <Fact>
    Public Sub Anmeldung_mit_falschem_und_richtigem_Passwort()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Hauptfenster_nach_dem_Start()
            Try
                Benutzer_anlegen("lr", "Sattel7", Date.Today.AddYears(1))

                ' This password differs from the stored one only in the case of its first letter
                ' and is still rejected, so the check is case-sensitive. A failed attempt leaves
                ' both the window's Loginflag and the stored LogInFlag unset.
                Assert.Equal("Benutzername oder Passwort ist falsch.", Anmelden_als("lr", "sattel7"))
                Assert.False(Hauptfenster.Loginflag)
                Assert.Equal("N", LogInFlag("lr"))

                Assert.Equal("", Anmelden_als("lr", "Sattel7"))
                Assert.True(Hauptfenster.Loginflag)
                Assert.Equal("lr", Hauptfenster.Benutzer)
                Assert.Equal("Lena Reiter", Hauptfenster.Benutzername)
                ' The first three rights characters follow what Benutzer_anlegen ticked. Kontakte
                ' and Termine give "J" at positions 0 and 1, while position 2, the DMS right,
                ' stays "N".
                Assert.Equal("JJN", Hauptfenster.RechteString(0) & Hauptfenster.RechteString(1) & Hauptfenster.RechteString(2))
                ' Bis zum Abmelden meldet der nächste Start ihn automatisch an
                Assert.Equal("J", LogInFlag("lr"))
                ' Clearing Benutzer_ID imitates a fresh start with nobody signed in.
                ' AutoLogInCheck then takes the account whose stored flag is "J" and restores
                ' Benutzer to "lr".
                Hauptfenster.Benutzer_ID = Nothing
                Assert.True(Hauptfenster.AutoLogInCheck())
                Assert.Equal("lr", Hauptfenster.Benutzer)
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Abgelaufenes_Benutzerkonto_wird_nicht_angemeldet()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Hauptfenster_nach_dem_Start()
            Try
                Benutzer_anlegen("alt", "Sattel7", Date.Today.AddDays(-1))

                ' GültigBis was yesterday, so even the correct password is refused with the
                ' validity message and no flag is written.
                Assert.Equal("Das Benutzerkonto ist zur Zeit nicht gültig.", Anmelden_als("alt", "Sattel7"))
                Assert.False(Hauptfenster.Loginflag)
                Assert.Equal("N", LogInFlag("alt"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Anmelden_zeigt_nur_die_Navigation_nach_den_Rechten()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Hauptfenster_nach_dem_Start()
            Try
                Benutzer_anlegen("lr", "Sattel7", Date.Today.AddYears(1))
                Anmelden_als("lr", "Sattel7")

                ' Anmelden_als only checks the credentials in LoginForm. The navigation, the menus
                ' and the start page are set up by this separate call to Anmelden.
                Hauptfenster.Anmelden()

                For Each Eintrag As ToolStripItem In {Hauptfenster.ToolStripButton_Nav_Kontakte, Hauptfenster.ToolStripButton_Nav_Kalender,
                        Hauptfenster.ScanControlToolStripMenuItem, Hauptfenster.ScannereinstellungToolStripMenuItem,
                        Hauptfenster.PlugInManagerToolStripMenuItem}
                    ' Available is asserted instead of Visible because it reflects the item's own
                    ' setting even when its strip is not on screen. The item name serves as the
                    ' failure message, so a wrong item is named.
                    Assert.True(Eintrag.Available, Eintrag.Name)
                Next
                For Each Eintrag As ToolStripItem In {Hauptfenster.ToolStripButton_Nav_DMS, Hauptfenster.ToolStripButton_Nav_Email,
                        Hauptfenster.ToolStripSplitButton_Nav_Pferdeverwaltung, Hauptfenster.ToolStripSplitButton_Nav_Reitstunden,
                        Hauptfenster.ToolStripSplitButton_Nav_Finanzen, Hauptfenster.ToolStripButton_Nav_Wiedervorlage,
                        Hauptfenster.ToolStripButton_Nav_Benutzerverwaltung, Hauptfenster.MandantVerwaltenToolStripMenuItem,
                        Hauptfenster.DatenbankkonfigurationToolStripMenuItem, Hauptfenster.FenstereinstellungenSpeichernToolStripMenuItem1}
                    Assert.False(Eintrag.Available, Eintrag.Name)
                Next
                Assert.True(Hauptfenster.ViewMenu.Enabled)
                Assert.Equal("Benutzer abmelden", Hauptfenster.BenutzerAbmeldenToolStripMenuItem.Text)
                ' Anmelden opens the Übersicht page as the active document of the standard dock
                ' panel.
                Assert.IsType(Of CRM.Übersicht)(Hauptfenster.DockPanel_Standardansicht.ActiveDocument)
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Abmelden_schliesst_die_Fenster_und_sperrt_die_Menues()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Hauptfenster_nach_dem_Start()
            Try
                Benutzer_anlegen("lr", "Sattel7", Date.Today.AddYears(1))
                Anmelden_als("lr", "Sattel7")
                Hauptfenster.Anmelden()
                Dim Fenster As New WeifenLuo.WinFormsUI.Docking.DockContent With {.Text = "Offenes Fenster"}
                Fenster.Show(Hauptfenster.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
                ' The two documents are the Übersicht that Anmelden opened and the extra window
                ' docked just above.
                Assert.Equal(2, Hauptfenster.DockPanel_Standardansicht.DocumentsCount)

                ' Wie nach einem abgebrochenen Anmeldedialog: Abmelden öffnet keinen neuen
                Hauptfenster.LoginClose = True
                ' Abmelden disposes every docked content, including the extra window, and resets
                ' the stored flag to "N". After that, AutoLogInCheck finds no account to sign in.
                Hauptfenster.Abmelden()

                Assert.Empty(Hauptfenster.DockPanel_Standardansicht.Contents)
                Assert.True(Fenster.IsDisposed)
                Assert.False(Hauptfenster.LoggedIn)
                Assert.False(Hauptfenster.ViewMenu.Enabled)
                Assert.False(Hauptfenster.MeinPasswortÄndernToolStripMenuItem.Available)
                Assert.Equal("Benutzer anmelden", Hauptfenster.BenutzerAbmeldenToolStripMenuItem.Text)
                Assert.Equal("N", LogInFlag("lr"))
                Assert.False(Hauptfenster.AutoLogInCheck())
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Anmelden_stellt_die_gespeicherte_Fensteranordnung_wieder_her()
        ' Die Datei, die Fenster > Fenstereinstellungen speichern für das Hauptfenster schreibt
        Dim Konfiguration As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "DockPanel.config")
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Hauptfenster_nach_dem_Start()
            Try
                Anmelden_als("admin", "admin")
                Hauptfenster.Anmelden()
                CRM.My.MyProject.Forms.Navigation.Show(Hauptfenster.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.DockLeft)
                ' The layout is written, with the navigation docked left, to the same file the
                ' Fenster menu writes, before logging out.
                Hauptfenster.DockPanel_Standardansicht.SaveAsXml(Konfiguration)
                Hauptfenster.LoginClose = True
                Hauptfenster.Abmelden()
                Assert.Empty(Hauptfenster.DockPanel_Standardansicht.Contents)

                Anmelden_als("admin", "admin")
                ' On the second Anmelden the saved layout is read back. The default Navigation
                ' instance therefore returns to the same dock panel and to DockLeft.
                Hauptfenster.Anmelden()

                Dim Navigation As CRM.Navigation = CRM.My.MyProject.Forms.Navigation
                Assert.Same(Hauptfenster.DockPanel_Standardansicht, Navigation.DockPanel)
                Assert.Equal(WeifenLuo.WinFormsUI.Docking.DockState.DockLeft, Navigation.DockState)
            Finally
                Schliessen(Hauptfenster)
                ' Deleting the file in Finally keeps later tests from restoring this layout.
                ' File.Delete raises no error when the file is already missing.
                IO.File.Delete(Konfiguration)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Mein_Passwort_aendern_verlangt_das_alte_Passwort()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Hauptfenster_nach_dem_Start()
            Dim Dialog As New CRM.User_Passwort
            Try
                ' id("1") loads the administrator account, whose password in the test database is
                ' "admin".
                Dialog.id("1")
                Dialog.Show()
                Dialog.TextBox_Passwort_alt.Text = "falsch"
                Dialog.TextBox_Passwort_1.Text = "Hafer9"
                Dialog.TextBox_Passwort_2.Text = "Hafer9"
                ' With a wrong old password the dialog only sets its message label and stays open,
                ' so no message window appears.
                Dialog.Button_Speichern.PerformClick()
                Assert.Equal("Das alte Passwort ist falsch.", Dialog.Label_Meldung.Text)

                Dialog.TextBox_Passwort_alt.Text = "admin"
                ' With the right old password exactly one dialog titled "Passwort ändern" appears,
                ' and the form disposes itself afterwards. From then on only the new password logs
                ' in.
                Assert.Equal({"Passwort ändern"}, Dialoge.Bedienen(Sub() Dialog.Button_Speichern.PerformClick()))
                Assert.True(Dialog.IsDisposed)

                Assert.Equal("Benutzername oder Passwort ist falsch.", Anmelden_als("admin", "admin"))
                Assert.Equal("", Anmelden_als("admin", "Hafer9"))
            Finally
                ' Disposing again in Finally covers an assertion that fails while the dialog is
                ' still open.
                Dialog.Dispose()
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

End Class
