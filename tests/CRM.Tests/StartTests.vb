Imports System.IO

''' <summary>
''' Der Start des Hauptfensters (MDI_Load) und die Anmeldung
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The test environment is prepared again for every test instance.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    <Fact>
    Public Sub Abgelehnte_Lizenz_fuehrt_nach_aufgegebener_Seriennummer_zum_Lizenzfeld()
        ' The ini file is saved before the test and restored afterwards; if it did not exist, the
        ' Finally block deletes it again.
        Dim Ini As String = Testdatenbank.IniDatei
        Dim IniVorher As String = If(File.Exists(Ini), File.ReadAllText(Ini), Nothing)
        Dim Hauptfenster As CRM.MDI = CRM.My.MyProject.Forms.MDI
        Try
            ' Erster Dialog: Seriennummer eingeben, die Prüfung läuft erneut; zweiter Dialog: aufgeben
            Dim Gezeigt As Integer = 0
            ' The handler runs once for each dialog that Show opens, and Bedienen returns the
            ' titles of all dialogs shown.
            Dim Fenster As List(Of String) = Dialoge.Bedienen(
                Sub() Hauptfenster.Show(),
                Sub(Dialog)
                    ' DirectCast fails the test if any dialog other than the serial-number form
                    ' appears.
                    Dim Seriennummer As CRM.Lizenz_Seriennummer = DirectCast(Dialog, CRM.Lizenz_Seriennummer)
                    Gezeigt += 1
                    If Gezeigt = 1 Then
                        ' This serial number is rejected, so the licence check runs again and the
                        ' same form appears a second time.
                        Seriennummer.TextBox_Seriennummer.Text = "EQ-TEST-0001"
                        Seriennummer.Button_Lizenzieren.PerformClick()
                    Else
                        Seriennummer.Button_Beenden.PerformClick()
                    End If
                End Sub)

            ' Two identical titles prove that the form was shown exactly twice.
            Assert.Equal({"EquusCRM Lizenzierung", "EquusCRM Lizenzierung"}, Fenster)
            Assert.True(Hauptfenster.Programmschliessen)
            Assert.Equal(DockStyle.Fill, Hauptfenster.Panel_Lizenz.Dock)
            Assert.Contains("keine gültige Lizenz", Hauptfenster.Label2.Text)
            Assert.False(Hauptfenster.Controls.Contains(Hauptfenster.MenuStrip))
            Assert.False(Hauptfenster.Panel_DB_Konf.Visible)
            Assert.False(Hauptfenster.DockPanel_Standardansicht.Visible)
        Finally
            ' MDI is a default instance, so it is closed and disposed here so that later tests get
            ' a fresh one.
            Hauptfenster.Close()
            Hauptfenster.Dispose()
            If IniVorher Is Nothing Then File.Delete(Ini) Else File.WriteAllText(Ini, IniVorher)
        End Try
    End Sub

    <Fact>
    Public Sub Datenbankpruefung_verbindet_die_eingestellte_Datenbank_und_meldet_eine_fehlende()
        Using DB As Testdatenbank = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            ' With the database path set up by the test database, the check succeeds and reports
            ' it in the status bar.
            Assert.True(Hauptfenster.DBconnectCheck())
            Assert.Equal("Verbunden mit der Datenbank.", Hauptfenster.ToolStripStatusLabel2.Text)

            ' Eine Datenbankdatei, die es nicht gibt: MDI_Load zeigt dann das Feld der Datenbankkonfiguration
            Dim ini As New CRM.INIDatei(Testdatenbank.IniDatei)
            ' Only the SQLite path in the ini file is changed, to a file that does not exist.
            ini.WertSchreiben("DatabasepathSQLITE", "Path", DB.Pfad & ".fehlt")
            Assert.False(Hauptfenster.DBconnectCheck())
            Assert.Equal("Keine Verbindung zur Datenbank", Hauptfenster.ToolStripStatusLabel2.Text)
            ' A failed check does not create the missing database file.
            Assert.False(File.Exists(DB.Pfad & ".fehlt"))
        End Using
    End Sub

End Class
