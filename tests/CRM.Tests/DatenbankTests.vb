Imports System.Data.SQLite
Imports MySql.Data.MySqlClient

''' <summary>
''' Issue 6: die Vorlage NEW_DATA und die Einrichtung der Datenbank
''' </summary>
Public Class DatenbankTests

    <Fact>
    Public Sub Vorlage_hat_Firma_Benutzer_und_Auswahllisten()
        Using DB = Testdatenbank.SQLite()
            Using Verbindung As New SQLiteConnection(Testdatenbank.Hauptfenster.DatenbankString)
                Verbindung.Open()
                Dim Zahl = Function(SQL As String) CInt(New SQLiteCommand(SQL, Verbindung).ExecuteScalar())
                Assert.Equal(1, Zahl("SELECT COUNT(*) FROM Mandant WHERE ID_Mandant = 1"))
                Assert.Equal(1, Zahl("SELECT COUNT(*) FROM EquusUser WHERE ID_User = 1"))
                Assert.Equal(3, Zahl("SELECT COUNT(*) FROM Rechnung_MWST"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MariaDB_Tabellen_durch_DB_Copy()
        Using DB = Testdatenbank.MariaDB()
            Using Verbindung As New MySqlConnection(Testdatenbank.Hauptfenster.DatenbankString)
                Verbindung.Open()
                Dim Zahl = Function(SQL As String) CInt(New MySqlCommand(SQL, Verbindung).ExecuteScalar())
                Assert.Equal(1, Zahl("SELECT COUNT(*) FROM Mandant WHERE ID_Mandant = 1"))
                Assert.Equal(6, Zahl("SELECT COUNT(*) FROM Rechnung_Lieferart"))
            End Using
        End Using
    End Sub

End Class
