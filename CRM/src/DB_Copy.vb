' Holds statement arrays plus connection, command and reader fields for two database sides;
' DBconnect fills conn_quelle, cmd_quelle and reader_quelle from one new DBinterface, so those
' three stay Nothing until it has run.
Partial Public Class DB_Copy
    Private SQL_Quelle As String()
    Private SQL_Ziel As String()
    Private SQL_Anfang As String
    Private SQL_Ende As String
    Private Ziel_Index As Integer
    Private Quelle_Index As Integer
    ''' <summary>
    ''' Declared without As, so these fields are Object and their members are bound late, at run
    ''' time.
    ''' </summary>
    Private conn_sqlite_ziel
    Private conn_quelle
    Private cmd_sqlite_ziel
    Private cmd_quelle
    Private reader_sqlite_ziel
    Private reader_quelle
    Private reader_ziel
    Private DatenbankString_Quelle As String
    Private DatenbankString_Ziel As String
    Private copy_Verlauf As New Verlauf
    Private Datenbankart As Integer 'MySQL = 0, SQlite = 1
    Private email_last_id As Integer
    Private zähler As Integer
    Private Tabellendaten As Boolean
    Private Groesse As String
    Private Indexzähler As Integer = 0
    ''' <summary>
    ''' Declares no return type and sets no result, so callers get Nothing; its only effect is on
    ''' the three fields.
    ''' </summary>
    Private Function DBconnect()
        Dim ConnectMe As New DBinterface
        conn_quelle = ConnectMe.Connection_1
        cmd_quelle = ConnectMe.Command_1
        reader_quelle = ConnectMe.DataReader_1
    End Function
End Class
