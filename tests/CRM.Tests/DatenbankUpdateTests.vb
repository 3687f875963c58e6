Imports System.Data.Common
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient

''' <summary>
''' Issue 6: DB_Update über einer Datenbank aus der Vorlage, wie MDI_Load und das Menü
''' Datenbank > Update es ausführen; die Daten bleiben, das Schema ist schon aktuell.
''' </summary>
Public Class DatenbankUpdateTests

    Private Shared Sub Daten_eintragen(ByVal Verbindung As DbConnection)
        Verbindung.Open()
        For Each SQL As String In {
            "INSERT INTO Kontakt (Namen, Nachname, Vorname, Status) VALUES (@a, @b, @c, '1')",
            "INSERT INTO Rechnung (ID_Kontakt, Rechnungsnummer, Status) VALUES (1, @a, '2')",
            "INSERT INTO Artikel_Buchung (ID_Posten, ID_Artikel, Buchungsstatus, Buchungsart, Buchungsmenge, Buchungsgrund, EquusUser, Last_Change, ID_Rechnung) VALUES (7, 3, '1', '0', '2', '0', '1', @b, 1)"}
            Using Befehl As DbCommand = Verbindung.CreateCommand()
                Befehl.CommandText = SQL
                For Each Wert In {"@a|R-2024-1", "@b|Muster", "@c|Max"}
                    Dim Parameter As DbParameter = Befehl.CreateParameter()
                    Parameter.ParameterName = Wert.Split("|"c)(0)
                    Parameter.Value = Wert.Split("|"c)(1)
                    Befehl.Parameters.Add(Parameter)
                Next
                Befehl.ExecuteNonQuery()
            End Using
        Next
        Verbindung.Close()
    End Sub

    Private Shared Function Lesen(ByVal Verbindung As DbConnection, ByVal SQL As String) As List(Of String)
        Dim Zeilen As New List(Of String)
        Verbindung.Open()
        Using Befehl As DbCommand = Verbindung.CreateCommand()
            Befehl.CommandText = SQL
            Using Leser = Befehl.ExecuteReader()
                Do While Leser.Read()
                    Dim Werte(Leser.FieldCount - 1) As Object
                    Leser.GetValues(Werte)
                    Zeilen.Add(String.Join("|", Werte))
                Loop
            End Using
        End Using
        Verbindung.Close()
        Return Zeilen
    End Function

    Private Shared Function Inhalt(ByVal Verbindung As DbConnection) As List(Of String)
        Dim Zeilen = Lesen(Verbindung, "SELECT Namen, Nachname, Vorname FROM Kontakt")
        Zeilen.AddRange(Lesen(Verbindung, "SELECT ID_Kontakt, Rechnungsnummer, Status FROM Rechnung"))
        Zeilen.AddRange(Lesen(Verbindung, "SELECT * FROM Artikel_Buchung"))
        Return Zeilen
    End Function

    Private Shared Function SQLite_Schema(ByVal Verbindung As SQLiteConnection) As List(Of String)
        Dim Spalten As New List(Of String)
        For Each Tabelle In Lesen(Verbindung, "SELECT name FROM sqlite_master WHERE type='table' ORDER BY name")
            Spalten.AddRange(Lesen(Verbindung, "SELECT '" & Tabelle & "', name FROM pragma_table_info('" & Tabelle & "')"))
        Next
        Return Spalten
    End Function

    <Fact>
    Public Sub DB_Update_wie_MDI_Load_behält_die_Daten_einer_SQLite_Datenbank()
        Using DB = Testdatenbank.SQLite()
            Dim Verbindung As New SQLiteConnection(Testdatenbank.Hauptfenster.DatenbankString)
            Daten_eintragen(Verbindung)
            Dim Vorher = Inhalt(Verbindung)
            Dim Schema = SQLite_Schema(Verbindung)

            ' Wie MDI_Load (MDI.3.vb): die Arbeitsdatenbank, dann die Vorlage neben dem Programm
            Dim DBU As New CRM.DB_Update
            DBU.DBconnect()
            DBU.DBUpdate(Testdatenbank.Hauptfenster.DatenbankString, 0)
            DBU.DBconnect_New_DATA()
            DBU.DBUpdate("Data Source=" & Application.StartupPath & "\NEW_DATA.db3;FailIfMissing=true;", 0)

            ' DB_Update hat Artikel_Buchung umgebaut (SQLite führt sie danach als "Artikel_Buchung")
            ' und ist an der schon vorhandenen Tabelle TZahlung stehen geblieben.
            Assert.StartsWith("CREATE TABLE ""Artikel_Buchung""", Lesen(Verbindung, "SELECT sql FROM sqlite_master WHERE name = 'Artikel_Buchung'").Single())
            Assert.Equal(Vorher, Inhalt(Verbindung))
            Assert.Equal(Schema, SQLite_Schema(Verbindung))
            Assert.Equal(3, Vorher.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Menü_Update_behält_die_Daten_einer_MariaDB_Datenbank()
        Using DB = Testdatenbank.MariaDB()
            Dim Verbindung As New MySqlConnection(Testdatenbank.Hauptfenster.DatenbankString)
            Daten_eintragen(Verbindung)
            Dim Vorher = Inhalt(Verbindung)
            Dim Schema As String = "SELECT TABLE_NAME, COLUMN_NAME, DATA_TYPE FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = '" & DB.Pfad & "' ORDER BY TABLE_NAME, ORDINAL_POSITION"
            Dim Spalten = Lesen(Verbindung, Schema)
            Dim Vorgabe As String = "SELECT COLUMN_DEFAULT FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = '" & DB.Pfad & "' AND TABLE_NAME = 'Artikel_Buchung' AND COLUMN_NAME = 'ID_Rechnung'"
            Dim Vorgabe_vorher = Lesen(Verbindung, Vorgabe).Single()

            Testdatenbank.Hauptfenster.DBUpdate()

            ' Umgebaut wie in DB_Update beschrieben: ID_Rechnung ohne die Vorgabe 0 der Vorlage
            Assert.NotEqual(Vorgabe_vorher, Lesen(Verbindung, Vorgabe).Single())
            Assert.Equal(Vorher, Inhalt(Verbindung))
            Assert.Equal(Spalten, Lesen(Verbindung, Schema))
        End Using
    End Sub

    <Fact>
    Public Sub DB_Copy_legt_Tabellen_an_nachdem_DB_Update_die_Vorlage_umgebaut_hat()
        ' MDI_Load baut Artikel_Buchung der Vorlage um; SQLite führt die Tabelle danach als "Artikel_Buchung".
        Dim Vorlage As String = "Data Source=" & Application.StartupPath & "\NEW_DATA.db3;FailIfMissing=true;"
        Testdatenbank.Vorlage()
        Dim DBU As New CRM.DB_Update
        DBU.DBconnect_New_DATA()
        DBU.DBUpdate(Vorlage, 0)
        Assert.StartsWith("CREATE TABLE ""Artikel_Buchung""", Lesen(New SQLiteConnection(Vorlage), "SELECT sql FROM sqlite_master WHERE name = 'Artikel_Buchung'").Single())

        Testdatenbank.Lizenz_setzen(3)
        Dim Name As String = "crm_test_" & Guid.NewGuid.ToString("N").Substring(0, 16)
        Dim Server As String = "Data Source=" & Testdatenbank.Server & ";UID=" & Testdatenbank.Benutzer & ";Password=" & Testdatenbank.Passwort & ";"
        Using Verbindung As New MySqlConnection(Server)
            Verbindung.Open()
            Call New MySqlCommand("CREATE DATABASE `" & Name & "`", Verbindung).ExecuteNonQuery()
        End Using
        Try
            Dim Erstellt As Boolean
            Dim Meldungen = Dialoge.Bedienen(Sub() Erstellt = New CRM.DB_Copy().Datenbank_erstellen(3, Server & "Database=" & Name & ";"))
            Assert.True(Erstellt, String.Join(", ", Meldungen))
            Assert.Equal(9, Lesen(New MySqlConnection(Server & "Database=" & Name & ";"), "SHOW COLUMNS FROM Artikel_Buchung").Count)
        Finally
            Using Verbindung As New MySqlConnection(Server)
                Verbindung.Open()
                Call New MySqlCommand("DROP DATABASE IF EXISTS `" & Name & "`", Verbindung).ExecuteNonQuery()
            End Using
        End Try
    End Sub

End Class
