' Reads each table definition from the SQLite file NEW_DATA.db3 in the application folder and
' recreates it on a target database, rewriting the stored CREATE TABLE text for MS SQL or MySQL
' according to Datenbankart. Erstelle_Tabellen reads sqlite_master twice: first to count the
' tables and size its arrays, then to fill them with names and SQL. It then drops and recreates
' each table through the late-bound conn_ziel and cmd_ziel. Drucken_Grafiken separately loads
' header, footer and box-sign images from the Mandant table, and each loader calls DBconnect
' before using conn2 and cmd2.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.SQLite

Partial Public Class DB_Copy
    ''' <summary>
    ''' Late-bound target connection and command. Erstelle_Tabellen only sets their connection
    ''' string, connection and text, so a caller must assign provider objects that match
    ''' Datenbankart before calling it.
    ''' </summary>
    Private conn_ziel, cmd_ziel As Object
    'Datenbankart: 1=SQlite , 2=MSSQl , 3=MySql 

    Private Function Erstelle_Tabellen() As Boolean
        Dim reader_Quell As SQLiteDataReader
        Dim conn_Quell As New SQLiteConnection
        Dim cmd_Quell As New SQLiteCommand
        Dim DatenbankString As String
        Dim SQL_Str As String
        Dim MyConfig As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim MyConfagFile As String = MyConfig & "\EquusCRMconfig.ini"
        Dim MeinIni As New INIDatei(MyConfagFile)

        ' FailIfMissing makes Open throw instead of creating an empty database, so a missing
        ' source file lands in the first Catch and the method returns False.
        DatenbankString = "Data Source=" & Application.StartupPath & "\NEW_DATA.db3;FailIfMissing=true;"

        Dim Anzahl As Integer = 0

        Try
            conn_Quell.ConnectionString = DatenbankString
            cmd_Quell.Connection = conn_Quell
            conn_Quell.Open()
            ' This pass only counts the rows so the arrays can be sized; the identical query below
            ' fills them, and ORDER BY name gives both passes the same row order.
            cmd_Quell.CommandText = "SELECT * FROM sqlite_master WHERE type='table' ORDER BY name;"
            reader_Quell = cmd_Quell.ExecuteReader
            If reader_Quell.HasRows Then
                Do While reader_Quell.Read
                    Anzahl = Anzahl + 1
                Loop
            End If
            reader_Quell.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Klasse DB_Copy: Fehler beim ermitteln der Tabellen!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader_Quell IsNot Nothing Then reader_Quell.Close()
            conn_Quell.Close()
            Return False
        Finally
            conn_Quell.Close()
        End Try

        ' VB array bounds are upper indexes, so Anzahl - 1 yields exactly Anzahl slots; with zero
        ' tables the bound is -1, the arrays are empty and the creation loop never runs.
        Dim Name_Quell(Anzahl - 1) As String
        Dim sql_Quell(Anzahl - 1) As String

        Try
            ' The counter is reset and reused as the fill index for Name_Quell and sql_Quell.
            Anzahl = 0
            conn_Quell.ConnectionString = DatenbankString
            cmd_Quell.Connection = conn_Quell
            conn_Quell.Open()
            cmd_Quell.CommandText = "SELECT * FROM sqlite_master WHERE type='table' ORDER BY name;"
            reader_Quell = cmd_Quell.ExecuteReader
            If reader_Quell.HasRows Then
                Do While reader_Quell.Read
                    Name_Quell(Anzahl) = reader_Quell.Item("name")
                    sql_Quell(Anzahl) = reader_Quell.Item("sql")
                    Anzahl = Anzahl + 1
                Loop
            End If
        Catch ex As Exception
            reader_Quell.Close()
            conn_Quell.Close()
        Finally
            reader_Quell.Close()
            conn_Quell.Close()
        End Try

        Try
            ' Tables are processed from the last name to the first, and each one gets its own
            ' open/close cycle on the target connection.
            For i As Integer = sql_Quell.Length - 1 To 0 Step -1
                ' sqlite_sequence is SQLite's internal autoincrement bookkeeping table; it,
                ' XP_PROC and sysdiagrams are skipped through the empty Then branch.
                If Name_Quell(i) = "XP_PROC" OrElse Name_Quell(i) = "sqlite_sequence" OrElse Name_Quell(i) = "sysdiagrams" Then
                Else
                    Dim SQL_Str_Ziel As String

                    SQL_Str_Ziel = sql_Quell(i)

                    conn_ziel.ConnectionString = DatenbankString_Ziel
                    cmd_ziel.Connection = conn_ziel
                    conn_ziel.Open()

                    'OB Tabelle bereits vorhanden ist, löschen 
                    'vorhandene Tabelle löschen
                    Try
                        ' Backtick quoting is MySQL syntax. If the target rejects it, the error is
                        ' shown and a second form is tried with its failure ignored, and the
                        ' CREATE below still runs.
                        cmd_ziel.CommandText = "DROP TABLE IF EXISTS `" & Name_Quell(i) & "`;"
                        cmd_ziel.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Fehler: Klasse DB_Copy: Löschen bereits vorhandner Tabellen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Try
                            cmd_ziel.CommandText = "DROP TABLE [IF EXISTS] `" & Name_Quell(i) & "`;"
                            cmd_ziel.ExecuteNonQuery()
                        Catch exl As Exception

                        End Try
                    End Try

                    ' Case 1 sends the SQLite text unchanged, since source and target share the
                    ' dialect.
                    Select Case Datenbankart
                        Case 1

                        Case 2
                            Dim sysstring As String = SQL_Str_Ziel
                            ' InStr is 1-based and returns 0 when the text is not found, so iTitle
                            ' > 1 below means a primary key clause occurs somewhere after the
                            ' first character.
                            Dim iTitle As Integer = InStr(1, sysstring.ToLower, "primary key", CompareMethod.Text)

                            Dim ist_prim_Key As Integer = InStr(1, sysstring.ToLower, "primary key", CompareMethod.Text)
                            Dim Feldname_PrimKey As String

                            ' Brackets are turned into double quotes so that all identifiers share
                            ' one quote mark. Splitting on it then puts names at odd indexes: for
                            ' CREATE TABLE "Kunde" ("ID" int PRIMARY KEY, "Name" TEXT), arr(1) is
                            ' Kunde and arr(3) is ID.
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("BLOB", "image")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("integer", "int")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("integer", "int")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("INTEGER", "int")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("[", """")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("]", """")
                            Dim arr() As String = SQL_Str_Ziel.Split("""")
                            If iTitle > 1 Then
                                ' The key column is taken as the first quoted name after the table
                                ' name, that is, the table's first column.
                                Feldname_PrimKey = arr(3)
                                SQL_Str_Ziel = SQL_Str_Ziel.Replace("PRIMARY KEY", "")
                                SQL_Str_Ziel = SQL_Str_Ziel.Replace("AUTOINCREMENT", "")
                                ' Column-level PRIMARY KEY and AUTOINCREMENT are removed, and a
                                ' table-level key is added by replacing "))". For example, ...Name
                                ' VARCHAR(50)) becomes ...Name VARCHAR(50) ,PRIMARY KEY ([ID])).
                                SQL_Str_Ziel = SQL_Str_Ziel.Replace("))", ") ,PRIMARY KEY ([" & Feldname_PrimKey & "]))")
                            End If
                            ' A double quote preceded by a space becomes "[", and one followed by
                            ' a space becomes "]", restoring MS SQL bracket identifiers; quotes
                            ' with other neighbours stay as they are.
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace(" """, "[")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("""" & " ", "]")
                        Case 3
                            Dim sysstring As String = SQL_Str_Ziel
                            Dim iTitle As Integer = InStr(1, sysstring.ToLower, "primary key", CompareMethod.Text)

                            Dim ist_prim_Key As Integer = InStr(1, sysstring.ToLower, "primary key", CompareMethod.Text)
                            Dim Feldname_PrimKey As String

                            ' For MySQL, BLOB becomes longblob and brackets become backticks.
                            ' AUTOINCREMENT is renamed to AUTO_INCREMENT only when a primary key
                            ' clause was found.
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("BLOB", "longblob")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("integer", "int")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("integer", "int")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("INTEGER", "int")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("[", "`")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("]", "`")

                            Dim arr() As String = SQL_Str_Ziel.Split("`")
                            Dim arr2() As String = SQL_Str_Ziel.Split(",")
                            If iTitle > 1 Then
                                Feldname_PrimKey = arr(3)
                                SQL_Str_Ziel = SQL_Str_Ziel.Replace("AUTOINCREMENT", "AUTO_INCREMENT")
                            End If
                            ' SQLite führt umbenannte Tabellen als "Name" (DB_Update: Artikel_Buchung); MySQL quotiert mit `
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("""", "`")
                            SQL_Str_Ziel = SQL_Str_Ziel.Replace("""" & " ", "]")
                    End Select
                    ' If the translated statement fails here, control leaves the loop through the
                    ' outer Catch, so tables later in the order are not created and the method
                    ' returns False.
                    cmd_ziel.CommandText = SQL_Str_Ziel
                    cmd_ziel.ExecuteNonQuery()
                    conn_ziel.Close()
                    Anzahl = Anzahl + 1
                End If
            Next
            MessageBox.Show("Tabellenstruktur wurde erfolgreich erstellt", "Tabellenstruktur", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse DB_Copy: Erstellen der Tabellen auf der ZielDatenbank", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader_Quell.Close()
            conn_ziel.Close()
            conn_Quell.Close()
            Return False
        Finally
            conn_ziel.Close()
            conn_Quell.Close()
        End Try
        Return True
    End Function
End Class

''' <summary>
''' Loads image columns from the first row of the Mandant table and decodes the stored bytes into
''' Image objects.
''' </summary>
Public Class Drucken_Grafiken

    Public conn As Object
    Public conn2 As Object
    Public cmd As Object
    Public cmd2 As Object
    Public reader As Object
    Public reader2 As Object

    Public DatenbankString As String

    ''' <summary>
    ''' Copies both connection/command/reader sets and the connection string from a new DBinterface
    ''' into the public fields; the loaders call it so that conn2 and cmd2 are set before use.
    ''' </summary>
    Function DBconnect()
        Dim Connection As New DBinterface

        conn = Connection.Connection_1
        cmd = Connection.Command_1
        reader = Connection.DataReader_1
        conn2 = Connection.Connection_2
        cmd2 = Connection.Command_2
        reader2 = Connection.DataReader_2

        DatenbankString = Connection.Datenbankstring


    End Function

    ''' <summary>
    ''' Returns the Bild_Header image from the first Mandant row. It returns Nothing when the table
    ''' has no rows, when decoding fails, or after a database error has been shown.
    ''' </summary>
    Public Function LadeBild_Header() As Image
        Dim myImage As Bitmap


        DBconnect()

        conn2.ConnectionString = DatenbankString
        cmd2.Connection = conn2

        Try
            conn2.Open()
            cmd2.CommandText = "SELECT Bild_Header FROM Mandant;"
            reader2 = cmd2.ExecuteReader
            ' Read comes before HasRows, but HasRows reports on the whole result set, and only the
            ' first row is ever read.
            reader2.Read()
            If reader2.HasRows Then
                Try
                    ' A DBNull column fails the conversion to Byte() inside the inner Try, and
                    ' myImage then stays Nothing.
                    Dim ImageData As Byte() = reader2("Bild_Header")
                    ' The MemoryStream is not disposed because GDI+ needs the source stream for as
                    ' long as the Image lives.
                    Dim ms As New System.IO.MemoryStream(ImageData)
                    myImage = Image.FromStream(ms)
                Catch exi As Exception

                End Try

                Return myImage

            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Bild_Header", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader2.Close()
        Finally
            reader2.Close()
            conn2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same sequence as LadeBild_Header, reading the Bild_Footer column instead.
    ''' </summary>
    Public Function LadeBild_Footer() As Image
        Dim myImage As Bitmap

        DBconnect()

        conn2.ConnectionString = DatenbankString
        cmd2.Connection = conn2

        Try
            conn2.Open()
            cmd2.CommandText = "SELECT Bild_Footer FROM Mandant;"
            reader2 = cmd2.ExecuteReader
            reader2.Read()
            If reader2.HasRows Then
                Try
                    Dim ImageData As Byte() = reader2("Bild_Footer")
                    Dim ms As New System.IO.MemoryStream(ImageData)
                    myImage = Image.FromStream(ms)
                Catch exi As Exception

                End Try

                Return myImage

            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Bild_Header", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader2.Close()
        Finally
            reader2.Close()
            conn2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same sequence as LadeBild_Header, reading the Bild_Boxenschild column instead.
    ''' </summary>
    Public Function LadeBild_Boxenschild() As Image
        Dim myImage As Bitmap

        DBconnect()

        conn2.ConnectionString = DatenbankString
        cmd2.Connection = conn2

        Try
            conn2.Open()
            cmd2.CommandText = "SELECT Bild_Boxenschild FROM Mandant;"
            reader2 = cmd2.ExecuteReader
            reader2.Read()
            If reader2.HasRows Then
                Try
                    Dim ImageData As Byte() = reader2("Bild_Boxenschild")
                    Dim ms As New System.IO.MemoryStream(ImageData)
                    myImage = Image.FromStream(ms)
                Catch exi As Exception

                End Try

                Return myImage

            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Bild_Header", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader2.Close()
        Finally
            reader2.Close()
            conn2.Close()
        End Try

    End Function
End Class
