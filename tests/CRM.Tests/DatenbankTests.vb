Imports System.IO
Imports System.Data.SQLite

''' <summary>
''' Die Vorlage NEW_DATA, die Einrichtung der Datenbank durch die Dialoge des Programms und
''' DB_Update über einer Datenbank aus der Vorlage, wie MDI_Load und das Menü Datenbank > Update es
''' ausführen (die Daten bleiben, das Schema ist schon aktuell).
''' </summary>
Public Class DatenbankTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named with a GUID in "N" format
    ''' (32 hex digits, no dashes), so runs never share files. Dispose removes the folder again.
    ''' </summary>
    Private ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "CRM_Test_" & Guid.NewGuid.ToString("N"))

    ''' <summary>Die Vorlage, wie MDI_Load sie neben dem Programm öffnet</summary>
    Private Shared ReadOnly Vorlage_neben_dem_Programm As String = "Data Source=" & Application.StartupPath & "\NEW_DATA.db3;FailIfMissing=true;"

    Public Sub New()
        ' The folder has to exist before the dialogs are told to write into it. CreateDirectory
        ' does nothing if the folder is already there.
        Directory.CreateDirectory(Ordner)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pooled SQLite connections can keep a database file in the folder open. Releasing them
        ' first keeps the recursive delete from failing on a file that is still in use.
        SQLiteConnection.ClearAllPools()
        ' The recursive delete also removes everything the dialogs wrote there, such as new
        ' databases and backups.
        Directory.Delete(Ordner, True)
    End Sub

    ''' <summary>Die erste Spalte einer Abfrage an eine SQLite-Datei</summary>
    Private Shared Function Spalte(ByVal Verbindungstext As String, ByVal Befehl As String) As List(Of String)
        ' Opens its own connection from the given connection string, apart from the program's
        ' connection, so it can read a file such as the template directly. Only column 0 is read,
        ' with GetString, so the query must return text in its first column.
        Dim Werte As New List(Of String)
        Using Verbindung As New SQLiteConnection(Verbindungstext)
            Verbindung.Open()
            Using Leser = New SQLiteCommand(Befehl, Verbindung).ExecuteReader()
                Do While Leser.Read()
                    Werte.Add(Leser.GetString(0))
                Loop
            End Using
        End Using
        Return Werte
    End Function

    ''' <summary>Die Zeilen einer Abfrage der Testdatenbank, Werte durch | getrennt</summary>
    Private Shared Function Zeilen(ByVal Befehl As String) As List(Of String)
        ' Each row's ItemArray is joined with "|": a row (1, "R-1", "2") becomes "1|R-1|2", and a
        ' DBNull becomes an empty string. Comparing two such lists checks values and row order in
        ' one assertion.
        Return Abfrage(Befehl).Rows.Cast(Of DataRow).Select(Function(Zeile) String.Join("|", Zeile.ItemArray)).ToList()
    End Function

    <Fact>
    Public Sub Neue_Datenbank_aus_der_Vorlage_über_DB_Konfiguration_SQLite_und_öffnen()
        Testdatenbank.Lizenz_setzen(0)
        ' The template must be in place before Erstellen. Afterwards NEW_DATA.db3 must not be left
        ' in the target folder, only the renamed Stall.db3.
        Testdatenbank.Vorlage()
        Using Dialog As New CRM.DB_Konfiguration_SQLite
            ' Showing the form matters because Button.PerformClick only raises Click on a control
            ' that can be selected, which requires it to be visible.
            Dialog.Show()
            Dialog.TextBox_DB_Name_Neu.Text = "Stall"
            ' Erstellen opens a folder browser, and Dialoge.Ordner answers it with the test
            ' folder.
            Dialoge.Bedienen(Sub() Dialog.Button_Erstellen.PerformClick(), Dialoge.Ordner(Ordner))

            Dim Datei As String = Path.Combine(Ordner, "Stall.db3")
            Assert.True(File.Exists(Datei))
            Assert.False(File.Exists(Path.Combine(Ordner, "NEW_DATA.db3")))
            ' The dialog's path may contain backslashes, while Path.Combine on Mono joins with
            ' "/". The backslashes are therefore replaced before comparing.
            Assert.Equal(Datei, Dialog.TextBox_DB_Pfad.Text.Replace("\", "/"))
            Assert.True(Dialog.Button_Weiter.Enabled)

            ' Weiter schreibt den Pfad in die ini und startet neu; unter dem Testhost (ohne
            ' Einstiegsassembly) lehnt Mono den Neustart ab.
            Assert.Throws(Of NotSupportedException)(Sub() Dialog.Button_Weiter.PerformClick())
        End Using

        ' These values come from the template's seed rows. COUNT(*) comes back from SQLite as
        ' Int64, so the expected value is 1L; an Integer 1 would not be equal as an Object.
        Assert.Equal("Administrator", SQL("SELECT Nachname FROM EquusUser WHERE ID_User = 1"))
        Assert.Equal(1L, SQL("SELECT COUNT(*) FROM Mandant WHERE ID_Mandant = 1"))
    End Sub

    <Fact>
    Public Sub Erstellen_überschreibt_keine_vorhandene_Datenbank()
        Testdatenbank.Lizenz_setzen(0)
        Testdatenbank.Vorlage()
        ' A file with the target name already exists. Its text "Daten" is read back afterwards to
        ' prove it was not overwritten.
        File.WriteAllText(Path.Combine(Ordner, "Stall.db3"), "Daten")
        Using Dialog As New CRM.DB_Konfiguration_SQLite
            Dialog.Show()
            Dialog.TextBox_DB_Name_Neu.Text = "Stall"
            ' Bedienen returns the titles of the windows shown. One of them must mention
            ' "Datenbank", the message about the existing file.
            Assert.Contains("Datenbank", Dialoge.Bedienen(Sub() Dialog.Button_Erstellen.PerformClick(), Dialoge.Ordner(Ordner)))
            ' Die Kopie der Vorlage bleibt nicht liegen, sonst scheitert jedes weitere Erstellen im Ordner.
            Assert.False(File.Exists(Path.Combine(Ordner, "NEW_DATA.db3")))
            Assert.Equal("Daten", File.ReadAllText(Path.Combine(Ordner, "Stall.db3")))
            ' After the failed creation, Weiter stays disabled, so the user cannot go on with a
            ' database that was not made.
            Assert.False(Dialog.Button_Weiter.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Vorhandene_Datenbank_wählen_und_sichern()
        Using DB = Testdatenbank.SQLite()
            Using Dialog As New CRM.DB_Konfiguration_SQLite
                Dialog.Show()
                Dialog.RadioButton_Datei.Checked = True
                ' Dialoge.Datei types the path of the test database into Mono's open dialog and
                ' clicks Open.
                Dialoge.Bedienen(Sub() Dialog.Button_Suchen.PerformClick(), Dialoge.Datei(DB.Pfad))
                Assert.Equal(DB.Pfad, Dialog.TextBox_DB_Pfad.Text)
                Assert.True(Dialog.Button_Weiter.Enabled)

                ' The backup asks for a target folder and writes its copy there.
                Dialoge.Bedienen(Sub() Dialog.Button_Backup.PerformClick(), Dialoge.Ordner(Ordner))
            End Using
            ' The expected name is a fixed prefix plus today's short date in the current culture,
            ' matching the way the backup is named.
            Dim Sicherung As String = Path.Combine(Ordner, "BrimeroCRM_Backup_DATA_" & Date.Today.ToShortDateString() & ".db3")
            Assert.True(File.Exists(Sicherung))
            ' The backup is compared byte for byte with the source, so it must be a plain copy of
            ' the file.
            Assert.Equal(File.ReadAllBytes(DB.Pfad), File.ReadAllBytes(Sicherung))
        End Using
    End Sub

    <Fact>
    Public Sub Tabellen_in_MariaDB_über_DB_Konfiguration_MYSQL_und_Einstellungen_wie_CheckLicence_sie_liest()
        ' sqlite_sequence is SQLite's internal AUTOINCREMENT table and has no counterpart in
        ' MariaDB, so it is left out. ORDER BY uses SQLite's default binary collation, which
        ' matches the ordinal sort applied to the MariaDB list.
        Dim Tabellen_der_Vorlage = Spalte("Data Source=" & Testdatenbank.Vorlage() & ";FailIfMissing=true;", "SELECT name FROM sqlite_master WHERE type='table' AND name <> 'sqlite_sequence' ORDER BY name")
        Using DB = Testdatenbank.MariaDB_leer()
            Using Dialog As New CRM.DB_Konfiguration_MYSQL
                Dialog.Show()
                Dialog.TextBox_Server.Text = Testdatenbank.Server
                Dialog.TextBox_Datenbank.Text = DB.Pfad
                Dialog.TextBox_Benutzer.Text = Testdatenbank.Benutzer
                Dialog.TextBox_Passwort.Text = Testdatenbank.Passwort
                ' Knopf accepts the English or German confirmation and acknowledges the info box
                ' with OK. The titles come back in the order the windows appeared.
                Dim Meldungen = Dialoge.Bedienen(Sub() Dialog.Button_Tabellen.PerformClick(), Dialoge.Knopf("Yes", "Ja", "OK"))
                ' Exactly two windows are expected: first the confirmation, then the message about
                ' the table structure.
                Assert.Equal({"Tabellen erstellen", "Tabellenstruktur"}, Meldungen)
                Assert.Throws(Of NotSupportedException)(Sub() Dialog.Button_Weiter.PerformClick())
            End Using

            ' SHOW TABLES may list in another order, so it is sorted ordinally. Then both lists
            ' must hold the same names in the same order.
            Assert.Equal(Tabellen_der_Vorlage, Zeilen("SHOW TABLES").OrderBy(Function(t) t, StringComparer.Ordinal))
            Assert.Equal("admin", SQL("SELECT Kurzzeichen FROM EquusUser WHERE ID_User = 1"))
            ' The three VAT rows of Rechnung_MWST come over with the tables; the count is Int64,
            ' hence 3L.
            Assert.Equal(3L, SQL("SELECT COUNT(*) FROM Rechnung_MWST"))

            ' So liest CheckLicence (MDI.Laden.vb) die Einstellungen zurück
            Dim ini As New CRM.INIDatei(Testdatenbank.IniDatei)
            ' " " is only the default when the key is missing. The server value read here is
            ' reused below as the decryption key.
            Dim Gelesen As String = ini.WertLesen("DatabaseMYSQL", "Server", " ", 1024)
            Assert.Equal(Testdatenbank.Server, Gelesen)
            Assert.Equal(DB.Pfad, ini.WertLesen("DatabaseMYSQL", "Datenbank", " ", 1024))
            Assert.Equal(Testdatenbank.Benutzer, ini.WertLesen("DatabaseMYSQL", "Usename", "root", 1024))
            ' The stored password must differ from the plain text, so it is not kept readable in
            ' the ini.
            Assert.NotEqual(Testdatenbank.Passwort, ini.WertLesen("DatabaseMYSQL", "Passwort", "", 1024))
            ' Decrypting with the server name as key gives the original password back, which is
            ' the round trip CheckLicence relies on.
            Assert.Equal(Testdatenbank.Passwort, New CRM.AEScrypt().DecryptString(ini.WertLesen("DatabaseMYSQL", "Passwort", "", 1024), Gelesen))
        End Using
    End Sub

    Private Shared Sub Daten_eintragen()
        SQL("INSERT INTO Kontakt (Namen, Nachname, Vorname, Status) VALUES (@p0, @p1, @p2, '1')", "Muster, Max", "Muster", "Max")
        SQL("INSERT INTO Rechnung (ID_Kontakt, Rechnungsnummer, Status) VALUES (1, @p0, '2')", "R-2024-1")
        SQL("INSERT INTO Artikel_Buchung (ID_Posten, ID_Artikel, Buchungsstatus, Buchungsart, Buchungsmenge, Buchungsgrund, EquusUser, Last_Change, ID_Rechnung) VALUES (7, 3, '1', '0', '2', '0', '1', @p0, 1)", "01.03.2024")
    End Sub

    Private Shared Function Inhalt() As List(Of String)
        ' With the rows from Daten_eintragen this returns exactly three lines. SELECT * on
        ' Artikel_Buchung makes any added, dropped or reordered column show up as a changed line.
        Return Zeilen("SELECT Namen, Nachname, Vorname FROM Kontakt").Concat(Zeilen("SELECT ID_Kontakt, Rechnungsnummer, Status FROM Rechnung")).Concat(Zeilen("SELECT * FROM Artikel_Buchung")).ToList()
    End Function

    <Fact>
    Public Sub DB_Update_wie_MDI_Load_behält_die_Daten_einer_SQLite_Datenbank()
        Using DB = Testdatenbank.SQLite()
            Daten_eintragen()
            Dim Vorher = Inhalt()
            Dim Schema As String = "SELECT m.name, p.name FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' ORDER BY m.name, p.cid"
            Dim Spalten = Zeilen(Schema)

            ' Wie MDI_Load (MDI.Laden.vb): die Arbeitsdatenbank, dann die Vorlage neben dem Programm
            Dim DBU As New CRM.DB_Update
            ' Same order as MDI_Load: connect to and update the working database first, then the
            ' template.
            DBU.DBconnect()
            DBU.DBUpdate(Testdatenbank.Hauptfenster.DatenbankString, 0)
            DBU.DBconnect_New_DATA()
            DBU.DBUpdate(Vorlage_neben_dem_Programm, 0)

            ' DB_Update hat Artikel_Buchung umgebaut (SQLite führt sie danach als "Artikel_Buchung")
            ' und ist an der schon vorhandenen Tabelle TZahlung stehen geblieben.
            Assert.StartsWith("CREATE TABLE ""Artikel_Buchung""", SQL("SELECT sql FROM sqlite_master WHERE name = 'Artikel_Buchung'"))
            ' Guards against a trivially passing comparison: with no data, "before" and "after"
            ' would both be empty.
            Assert.Equal(3, Vorher.Count)
            Assert.Equal(Vorher, Inhalt())
            Assert.Equal(Spalten, Zeilen(Schema))

            ' Die Rechnungsadresse aus dem Kontakt, geschrieben über die zweite Verbindung
            Dim Gefüllt As Boolean
            ' The Boolean result is captured through the closure. No window at all may appear
            ' while the invoice address is filled.
            Assert.Empty(Dialoge.Bedienen(Sub() Gefüllt = DBU.Set_Rechnungsadresse()))
            Assert.True(Gefüllt)
            ' The invoice's Rech_Namen now holds the contact's Namen value.
            Assert.Equal("Muster, Max", SQL("SELECT Rech_Namen FROM Rechnung"))
        End Using
    End Sub

    <Fact>
    Public Sub Menü_Update_behält_die_Daten_einer_MariaDB_Datenbank()
        Using DB = Testdatenbank.MariaDB()
            Daten_eintragen()
            Dim Vorher = Inhalt()
            ' The schema name comes from DB.Pfad. DATA_TYPE is included, so a changed column type
            ' also breaks equality. ORDINAL_POSITION keeps the column order.
            Dim Schema As String = "SELECT TABLE_NAME, COLUMN_NAME, DATA_TYPE FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = '" & DB.Pfad & "' ORDER BY TABLE_NAME, ORDINAL_POSITION"
            Dim Spalten = Zeilen(Schema)
            Dim Vorgabe As String = "SELECT COLUMN_DEFAULT FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = '" & DB.Pfad & "' AND TABLE_NAME = 'Artikel_Buchung' AND COLUMN_NAME = 'ID_Rechnung'"
            ' Single also asserts that exactly one column matches the filter.
            Dim Vorgabe_vorher = Zeilen(Vorgabe).Single()

            ' This is the path the menu entry Datenbank > Update takes through the main window.
            Testdatenbank.Hauptfenster.DBUpdate()

            ' Umgebaut wie in DB_Update beschrieben: ID_Rechnung ohne die Vorgabe 0 der Vorlage
            Assert.NotEqual(Vorgabe_vorher, Zeilen(Vorgabe).Single())
            Assert.Equal(Vorher, Inhalt())
            Assert.Equal(Spalten, Zeilen(Schema))
        End Using
    End Sub

    <Fact>
    Public Sub DB_Copy_legt_Tabellen_an_nachdem_DB_Update_die_Vorlage_umgebaut_hat()
        ' MDI_Load baut Artikel_Buchung der Vorlage um; SQLite führt die Tabelle danach als "Artikel_Buchung".
        Testdatenbank.Vorlage()
        Dim DBU As New CRM.DB_Update
        ' The template is updated first, so Artikel_Buchung is rebuilt before DB_Copy reads its
        ' definition.
        DBU.DBconnect_New_DATA()
        DBU.DBUpdate(Vorlage_neben_dem_Programm, 0)
        ' The template is read directly; Single asserts that exactly one entry carries this name.
        Assert.StartsWith("CREATE TABLE ""Artikel_Buchung""", Spalte(Vorlage_neben_dem_Programm, "SELECT sql FROM sqlite_master WHERE name = 'Artikel_Buchung'").Single())

        Using DB = Testdatenbank.MariaDB_leer()
            Dim Erstellt As Boolean
            ' The messages are collected so that a failed creation shows them in the assertion
            ' text.
            Dim Meldungen = Dialoge.Bedienen(Sub() Erstellt = New CRM.DB_Copy().Datenbank_erstellen(3, Testdatenbank.Hauptfenster.DatenbankString))
            Assert.True(Erstellt, String.Join(", ", Meldungen))
            ' The MariaDB table must end up with nine columns, taken from the rebuilt definition
            ' in the template.
            Assert.Equal(9, Abfrage("SHOW COLUMNS FROM Artikel_Buchung").Rows.Count)
        End Using
    End Sub

End Class
