Imports System.IO
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient

''' <summary>
''' Issue 6: die Vorlage NEW_DATA und die Einrichtung der Datenbank durch die Dialoge des Programms
''' </summary>
Public Class DatenbankTests
    Implements IDisposable

    Private ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "CRM_Test_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Ordner)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SQLiteConnection.ClearAllPools()
        Directory.Delete(Ordner, True)
    End Sub

    Private Shared Function Tabellen_der_Vorlage() As List(Of String)
        Dim Namen As New List(Of String)
        Using Verbindung As New SQLiteConnection("Data Source=" & Testdatenbank.Vorlage() & ";FailIfMissing=true;")
            Verbindung.Open()
            Using Leser = New SQLiteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name <> 'sqlite_sequence' ORDER BY name", Verbindung).ExecuteReader()
                Do While Leser.Read()
                    Namen.Add(Leser.GetString(0))
                Loop
            End Using
        End Using
        Return Namen
    End Function

    <Fact>
    Public Sub Neue_Datenbank_aus_der_Vorlage_über_DB_Konfiguration_SQLite_und_öffnen()
        Testdatenbank.Lizenz_setzen(0)
        Testdatenbank.Vorlage()
        Using Dialog As New CRM.DB_Konfiguration_SQLite
            Dialog.Show()
            Dialog.TextBox_DB_Name_Neu.Text = "Stall"
            Dialoge.Bedienen(Sub() Dialog.Button_Erstellen.PerformClick(), Dialoge.Ordner(Ordner))

            Dim Datei As String = Path.Combine(Ordner, "Stall.db3")
            Assert.True(File.Exists(Datei))
            Assert.False(File.Exists(Path.Combine(Ordner, "NEW_DATA.db3")))
            Assert.Equal(Datei, Dialog.TextBox_DB_Pfad.Text.Replace("\", "/"))
            Assert.True(Dialog.Button_Weiter.Enabled)

            ' Weiter schreibt den Pfad in die ini und startet neu; unter dem Testhost (ohne
            ' Einstiegsassembly) lehnt Mono den Neustart ab.
            Assert.Throws(Of NotSupportedException)(Sub() Dialog.Button_Weiter.PerformClick())
        End Using

        Using Verbindung As New SQLiteConnection(CStr(New CRM.DBinterface().Datenbankstring()))
            Verbindung.Open()
            Assert.Equal("Administrator", New SQLiteCommand("SELECT Nachname FROM EquusUser WHERE ID_User = 1", Verbindung).ExecuteScalar())
            Assert.Equal(1L, New SQLiteCommand("SELECT COUNT(*) FROM Mandant WHERE ID_Mandant = 1", Verbindung).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub Erstellen_überschreibt_keine_vorhandene_Datenbank()
        Testdatenbank.Lizenz_setzen(0)
        Testdatenbank.Vorlage()
        File.WriteAllText(Path.Combine(Ordner, "Stall.db3"), "Daten")
        Using Dialog As New CRM.DB_Konfiguration_SQLite
            Dialog.Show()
            Dialog.TextBox_DB_Name_Neu.Text = "Stall"
            Assert.Throws(Of IOException)(Sub() Dialoge.Bedienen(Sub() Dialog.Button_Erstellen.PerformClick(), Dialoge.Ordner(Ordner)))
            Assert.Equal("Daten", File.ReadAllText(Path.Combine(Ordner, "Stall.db3")))
            Assert.False(Dialog.Button_Weiter.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Vorhandene_Datenbank_wählen_und_sichern()
        Using DB = Testdatenbank.SQLite()
            Using Dialog As New CRM.DB_Konfiguration_SQLite
                Dialog.Show()
                Dialog.RadioButton_Datei.Checked = True
                Dialoge.Bedienen(Sub() Dialog.Button_Suchen.PerformClick(), Dialoge.Datei(DB.Pfad))
                Assert.Equal(DB.Pfad, Dialog.TextBox_DB_Pfad.Text)
                Assert.True(Dialog.Button_Weiter.Enabled)

                Dialoge.Bedienen(Sub() Dialog.Button_Backup.PerformClick(), Dialoge.Ordner(Ordner))
            End Using
            Dim Sicherung As String = Path.Combine(Ordner, "BrimeroCRM_Backup_DATA_" & Date.Today.ToShortDateString() & ".db3")
            Assert.True(File.Exists(Sicherung))
            Assert.Equal(File.ReadAllBytes(DB.Pfad), File.ReadAllBytes(Sicherung))
        End Using
    End Sub

    <Fact>
    Public Sub Tabellen_in_MariaDB_über_DB_Konfiguration_MYSQL_und_Einstellungen_wie_CheckLicence_sie_liest()
        Testdatenbank.Lizenz_setzen(3)
        Testdatenbank.Vorlage()
        Dim Name As String = "crm_test_" & Guid.NewGuid.ToString("N").Substring(0, 16)
        Dim Server As String = "Data Source=" & Testdatenbank.Server & ";UID=" & Testdatenbank.Benutzer & ";Password=" & Testdatenbank.Passwort & ";"
        Using Verbindung As New MySqlConnection(Server)
            Verbindung.Open()
            Call New MySqlCommand("CREATE DATABASE `" & Name & "`", Verbindung).ExecuteNonQuery()
        End Using
        Try
            Using Dialog As New CRM.DB_Konfiguration_MYSQL
                Dialog.Show()
                Dialog.TextBox_Server.Text = Testdatenbank.Server
                Dialog.TextBox_Datenbank.Text = Name
                Dialog.TextBox_Benutzer.Text = Testdatenbank.Benutzer
                Dialog.TextBox_Passwort.Text = Testdatenbank.Passwort
                Dim Meldungen = Dialoge.Bedienen(Sub() Dialog.Button_Tabellen.PerformClick(), Dialoge.Knopf("Yes", "Ja", "OK"))
                Assert.Equal({"Tabellen erstellen", "Tabellenstruktur"}, Meldungen)
                Assert.Throws(Of NotSupportedException)(Sub() Dialog.Button_Weiter.PerformClick())
            End Using

            Using Verbindung As New MySqlConnection(Server & "Database=" & Name & ";")
                Verbindung.Open()
                Dim Tabellen As New List(Of String)
                Using Leser = New MySqlCommand("SHOW TABLES", Verbindung).ExecuteReader()
                    Do While Leser.Read()
                        Tabellen.Add(Leser.GetString(0))
                    Loop
                End Using
                Assert.Equal(Tabellen_der_Vorlage(), Tabellen.OrderBy(Function(t) t, StringComparer.Ordinal).ToList())
                Assert.Equal("admin", New MySqlCommand("SELECT Kurzzeichen FROM EquusUser WHERE ID_User = 1", Verbindung).ExecuteScalar())
                Assert.Equal(3L, New MySqlCommand("SELECT COUNT(*) FROM Rechnung_MWST", Verbindung).ExecuteScalar())
            End Using

            ' So liest CheckLicence (MDI.3.vb) die Einstellungen zurück
            Dim ini As New CRM.INIDatei(Testdatenbank.IniDatei)
            Dim Gelesen As String = ini.WertLesen("DatabaseMYSQL", "Server", " ", 1024)
            Assert.Equal(Testdatenbank.Server, Gelesen)
            Assert.Equal(Name, ini.WertLesen("DatabaseMYSQL", "Datenbank", " ", 1024))
            Assert.Equal(Testdatenbank.Benutzer, ini.WertLesen("DatabaseMYSQL", "Usename", "root", 1024))
            Assert.NotEqual(Testdatenbank.Passwort, ini.WertLesen("DatabaseMYSQL", "Passwort", "", 1024))
            Assert.Equal(Testdatenbank.Passwort, New CRM.AEScrypt().DecryptString(ini.WertLesen("DatabaseMYSQL", "Passwort", "", 1024), Gelesen))
        Finally
            Using Verbindung As New MySqlConnection(Server)
                Verbindung.Open()
                Call New MySqlCommand("DROP DATABASE IF EXISTS `" & Name & "`", Verbindung).ExecuteNonQuery()
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub Drucken_Grafiken_lädt_das_Kopfbild_der_Firma()
        Using DB = Testdatenbank.SQLite()
            Dim Bild As New Bitmap(4, 3)
            Dim Daten As New MemoryStream
            Bild.Save(Daten, Imaging.ImageFormat.Png)
            Using Verbindung As New SQLiteConnection(Testdatenbank.Hauptfenster.DatenbankString)
                Verbindung.Open()
                Dim Befehl As New SQLiteCommand("UPDATE Mandant SET Bild_Header = @Bild WHERE ID_Mandant = 1", Verbindung)
                Befehl.Parameters.AddWithValue("@Bild", Daten.ToArray())
                Befehl.ExecuteNonQuery()
            End Using
            Dim Grafiken As New CRM.Drucken_Grafiken
            Dim Kopf As Image = Grafiken.LadeBild_Header()
            Assert.Equal(New Size(4, 3), Kopf.Size)
            Assert.Null(Grafiken.LadeBild_Footer())
        End Using
    End Sub

End Class
