Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient

''' <summary>
''' Gibt die Datenbankobjekte des Servers, den MDI.DatenbankID (der Lizenztyp) wählt:
''' 0/16 SQLite, 1/2/17/18 MSSQL, 3/4/19/20 MySQL. Jeder Aufruf gibt ein neues Objekt;
''' die Reader entstehen erst mit ExecuteReader und sind hier Nothing.
''' </summary>
Public Class DBinterface

    ''' <summary>
    ''' Every provider choice in this class goes through this value, so the SQLite, MSSQL and MySQL
    ''' lists below must be kept the same in Neu, LetzteID and Datenbankstring.
    ''' </summary>
    Public Function DatabaseID() As Integer
        Return MDI.DatenbankID
    End Function

    ''' <summary>
    ''' Builds the given type with its parameterless constructor. For an ID outside the three lists
    ''' the result is Nothing, and the callers below pass that Nothing on.
    ''' </summary>
    Private Function Neu(ByVal SQLite As Type, ByVal MSSQL As Type, ByVal MySQL As Type) As Object
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                Return Activator.CreateInstance(SQLite)
            Case 1, 2, 17, 18 'MSSQL
                Return Activator.CreateInstance(MSSQL)
            Case 3, 4, 19, 20 'MySQL
                Return Activator.CreateInstance(MySQL)
        End Select
        Return Nothing
    End Function

    ''' <summary>SQL, das die ID der letzten Einfügung auf derselben offenen Verbindung liefert</summary>
    Public Function LetzteID() As String
        ' Unlike Neu, any ID outside the SQLite and MSSQL lists falls through to the MySQL
        ' statement, so this never returns Nothing.
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                Return "select last_insert_rowid()"
            Case 1, 2, 17, 18 'MSSQL
                Return "select @@IDENTITY"
        End Select
        Return "select LAST_INSERT_ID()"
    End Function

    Public Function Connection_1()
        Return Neu(GetType(SQLiteConnection), GetType(SqlConnection), GetType(MySqlConnection))
    End Function
    ''' <summary>
    ''' Each call builds a new, independent object, so a second connection can be open while the
    ''' first one's reader is still reading.
    ''' </summary>
    Public Function Connection_2()
        Return Connection_1()
    End Function
    Public Function Connection_3()
        Return Connection_1()
    End Function
    Public Function Command_1()
        Return Neu(GetType(SQLiteCommand), GetType(SqlCommand), GetType(MySqlCommand))
    End Function
    Public Function Command_2()
        Return Command_1()
    End Function
    Public Function Command_3()
        Return Command_1()
    End Function
    Public Function DataReader_1()
        Return Nothing
    End Function
    Public Function DataReader_2()
        Return Nothing
    End Function
    Public Function DataReader_3()
        Return Nothing
    End Function

    Public Function Datenbankstring()
        Dim PathCommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        ' The ini file in the common application data folder is read again on every call, so
        ' changes to it apply to the next connection without a restart.
        Dim ini As New INIDatei(PathCommonAppData & "\EquusCRMconfig.ini")
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                ' FailIfMissing makes System.Data.SQLite raise an error when the file is absent,
                ' instead of creating an empty database at that path.
                Return "Data Source=" & ini.WertLesen("DatabasepathSQLITE", "Path", " ", 1024) & ";FailIfMissing=true;"
            Case 1, 2, 17, 18 'MSSQL
                ' If the ini has no MSSQL entry, this default uses the local SQLEXPRESS instance
                ' with Windows authentication.
                Return ini.WertLesen("DatabasepathMSSQL", "Path", "Server=.\SQLEXPRESS;Database=CRM;Trusted_Connection=Yes;", 1024)
            Case 3, 4, 19, 20 'MySQL
                Return "Data Source=" & MDI.mysqlServer & ";Database=" & MDI.mysqlDatenbank & ";UID=" & MDI.mysqlUsername & ";Password=" & MDI.mysqlPasswort & ";"
        End Select
        ' Reached only for an ID outside the three lists.
        Return Nothing
    End Function
End Class
