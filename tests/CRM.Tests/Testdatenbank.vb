Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Eine Testdatenbank, wie das Programm sie anlegt, und was eine gültige Lizenz setzt
''' (MDI.DatenbankID, AES_Key, AES_Salt, MDI.DatenbankString):
''' SQLite() kopiert die Vorlage NEW_DATA.db3 und schreibt ihren Pfad in die ini
''' ([DatabasepathSQLITE] Path), wie DB_Konfiguration_SQLite; MariaDB_leer() legt auf 127.0.0.1:3306
''' (Benutzer crm/crm wie .ci/run) eine leere Datenbank an, MariaDB() eine, deren Tabellen und
''' Startzeilen DB_Copy aus der Vorlage erstellt. Dispose löscht sie wieder. Die Standardinstanz MDI
''' gilt je Thread: im Test selbst anlegen.
''' </summary>
Public Class Testdatenbank
    Implements IDisposable

    Public Const Server As String = "127.0.0.1"
    Public Const Benutzer As String = "crm"
    Public Const Passwort As String = "crm"

    ''' <summary>SQLite: Pfad der Datei; MariaDB: Name der Datenbank</summary>
    Public ReadOnly Property Pfad As String
    Public ReadOnly Property DatenbankID As Integer

    Private Sub New(ByVal ID As Integer, ByVal Pfad As String)
        DatenbankID = ID
        Me.Pfad = Pfad
    End Sub

    ''' <summary>Die ini, aus der DBinterface und CheckLicence die Datenbank lesen</summary>
    Public Shared ReadOnly Property IniDatei As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\EquusCRMconfig.ini"
        End Get
    End Property

    ''' <summary>Das Hauptfenster (Standardinstanz dieses Threads), das die Lizenzwerte hält</summary>
    Public Shared ReadOnly Property Hauptfenster As CRM.MDI
        Get
            Return CRM.My.MyProject.Forms.MDI
        End Get
    End Property

    ''' <summary>Setzt, was eine gültige Lizenz setzt: Lizenztyp (0 SQLite, 3 MySQL) und AES-Schlüssel</summary>
    Public Shared Sub Lizenz_setzen(ByVal DatenbankID As Integer)
        Testumgebung.Vorbereiten()
        Hauptfenster.DatenbankID = DatenbankID
        Hauptfenster.AES_Key = Text.Encoding.UTF8.GetBytes("Testschluessel")
        Hauptfenster.AES_Salt = Text.Encoding.UTF8.GetBytes("Testsalz")
    End Sub

    ''' <summary>
    ''' Legt die Vorlage dorthin, wo das Programm sie sucht (Application.StartupPath): unter dem
    ''' Testhost ist das dessen Ordner, nicht der Ausgabeordner der Tests.
    ''' </summary>
    Public Shared Function Vorlage() As String
        Dim Quelle As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NEW_DATA.db3")
        Dim Ziel As String = Path.Combine(Application.StartupPath, "NEW_DATA.db3")
        If Not File.Exists(Ziel) OrElse Not File.ReadAllBytes(Ziel).SequenceEqual(File.ReadAllBytes(Quelle)) Then
            File.Copy(Quelle, Ziel, True)
        End If
        Return Quelle
    End Function

    ''' <summary>Neue SQLite-Datenbank aus der Vorlage, eingetragen in der ini</summary>
    Public Shared Function SQLite() As Testdatenbank
        Dim Datei As String = Path.Combine(Path.GetTempPath(), "CRM_Test_" & Guid.NewGuid.ToString("N") & ".db3")
        File.Copy(Vorlage(), Datei)
        Dim ini As New CRM.INIDatei(IniDatei)
        ini.WertSchreiben("DatabasepathSQLITE", "Path", Datei)
        Lizenz_setzen(0)
        Hauptfenster.Datenbankpfad = Datei
        Hauptfenster.DatenbankString = New CRM.DBinterface().Datenbankstring()
        Return New Testdatenbank(0, Datei)
    End Function

    ''' <summary>Neue leere MariaDB-Datenbank, eingetragen wie eine MySQL-Lizenz sie einträgt</summary>
    Public Shared Function MariaDB_leer() As Testdatenbank
        Dim Name As String = "crm_test_" & Guid.NewGuid.ToString("N").Substring(0, 16)
        Using Verbindung As New MySqlConnection(Serververbindung())
            Verbindung.Open()
            Using Befehl As New MySqlCommand("CREATE DATABASE `" & Name & "`", Verbindung)
                Befehl.ExecuteNonQuery()
            End Using
        End Using
        Lizenz_setzen(3)
        Hauptfenster.mysqlServer = Server
        Hauptfenster.mysqlDatenbank = Name
        Hauptfenster.mysqlUsername = Benutzer
        Hauptfenster.mysqlPasswort = Passwort
        Hauptfenster.DatenbankString = New CRM.DBinterface().Datenbankstring()
        Return New Testdatenbank(3, Name)
    End Function

    ''' <summary>Neue MariaDB-Datenbank, Tabellen und Startzeilen durch DB_Copy aus der Vorlage</summary>
    Public Shared Function MariaDB() As Testdatenbank
        Vorlage()
        Dim DB As Testdatenbank = MariaDB_leer()
        Dim Erstellt As Boolean
        Dialoge.Bedienen(Sub() Erstellt = New CRM.DB_Copy().Datenbank_erstellen(3, Hauptfenster.DatenbankString))
        If Not Erstellt Then
            DB.Dispose()
            Throw New InvalidOperationException("DB_Copy konnte die Tabellen in " & DB.Pfad & " nicht anlegen")
        End If
        Return DB
    End Function

    Private Shared Function Serververbindung() As String
        Return "Data Source=" & Server & ";UID=" & Benutzer & ";Password=" & Passwort & ";"
    End Function

    ''' <summary>Löscht die Datei bzw. die Datenbank</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If DatenbankID = 3 Then
            Using Verbindung As New MySqlConnection(Serververbindung())
                Verbindung.Open()
                Using Befehl As New MySqlCommand("DROP DATABASE IF EXISTS `" & Pfad & "`", Verbindung)
                    Befehl.ExecuteNonQuery()
                End Using
            End Using
        Else
            System.Data.SQLite.SQLiteConnection.ClearAllPools()
            File.Delete(Pfad)
        End If
    End Sub

End Class
