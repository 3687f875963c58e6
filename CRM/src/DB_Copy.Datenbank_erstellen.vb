Partial Public Class DB_Copy

    ''' <summary>
    ''' Legt in der Zieldatenbank die Tabellen der Vorlage NEW_DATA.db3 an (Erstelle_Tabellen) und
    ''' übernimmt die Zeilen der Vorlage: Firma 1, Benutzer 1 und die Auswahllisten, ohne die das
    ''' Programm nicht starten kann. Datenbankart: 1 = SQLite, 2 = MSSQL, 3 = MySQL.
    ''' Gibt False zurück, wenn eine Tabelle oder eine Zeile nicht angelegt werden konnte.
    ''' </summary>
    Public Function Datenbank_erstellen(ByVal Art As Integer, ByVal Ziel As String) As Boolean
        Datenbankart = Art
        DatenbankString_Ziel = Ziel
        Select Case Datenbankart
            Case 1
                conn_ziel = New System.Data.SQLite.SQLiteConnection
                cmd_ziel = New System.Data.SQLite.SQLiteCommand
            Case 2
                conn_ziel = New System.Data.SqlClient.SqlConnection
                cmd_ziel = New System.Data.SqlClient.SqlCommand
            Case 3
                conn_ziel = New MySql.Data.MySqlClient.MySqlConnection
                cmd_ziel = New MySql.Data.MySqlClient.MySqlCommand
            Case Else
                Return False
        End Select

        copy_Verlauf.Text = "Datenbank erstellen"
        copy_Verlauf.Label_Text.Text = "Tabellen werden angelegt..."
        copy_Verlauf.Show()
        copy_Verlauf.Refresh()
        Try
            If Erstelle_Tabellen() = False Then
                Return False
            End If
            Return Kopiere_Tabellendaten()
        Finally
            copy_Verlauf.Close()
        End Try
    End Function

    ''' <summary>
    ''' Kopiert die Zeilen jeder Tabelle der Vorlage in die gleichnamige Tabelle des Ziels; die
    ''' Werte gehen als Parameter hinein.
    ''' </summary>
    Private Function Kopiere_Tabellendaten() As Boolean
        Dim conn_Quell As New System.Data.SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\NEW_DATA.db3;FailIfMissing=true;")
        Dim Tabellen As New List(Of String)
        Dim Tabelle As String = ""
        Try
            conn_Quell.Open()
            Dim cmd_Quell As New System.Data.SQLite.SQLiteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name <> 'sqlite_sequence' ORDER BY name;", conn_Quell)
            reader_quelle = cmd_Quell.ExecuteReader()
            Do While reader_quelle.Read()
                Tabellen.Add(reader_quelle.Item("name"))
            Loop
            reader_quelle.Close()

            copy_Verlauf.Label_Text.Text = "Daten werden übernommen..."
            copy_Verlauf.ProgressBar_Verlauf.Maximum = Tabellen.Count
            conn_ziel.ConnectionString = DatenbankString_Ziel
            cmd_ziel.Connection = conn_ziel
            conn_ziel.Open()
            For Each Tabelle In Tabellen
                cmd_Quell.CommandText = "SELECT * FROM [" & Tabelle & "];"
                reader_quelle = cmd_Quell.ExecuteReader()
                Do While reader_quelle.Read()
                    Dim Spalten As New List(Of String)
                    Dim Werte As New List(Of String)
                    cmd_ziel.Parameters.Clear()
                    For i As Integer = 0 To reader_quelle.FieldCount - 1
                        Spalten.Add(Bezeichner(reader_quelle.GetName(i)))
                        Werte.Add("@p" & i)
                        cmd_ziel.Parameters.AddWithValue("@p" & i, reader_quelle.GetValue(i))
                    Next
                    cmd_ziel.CommandText = "INSERT INTO " & Bezeichner(Tabelle) & " (" & String.Join(",", Spalten) & ") VALUES (" & String.Join(",", Werte) & ");"
                    cmd_ziel.ExecuteNonQuery()
                    zähler = zähler + 1
                Loop
                reader_quelle.Close()
                copy_Verlauf.ProgressBar_Verlauf.Value = Tabellen.IndexOf(Tabelle) + 1
                copy_Verlauf.Refresh()
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse DB_Copy: Übernehmen der Daten in die Tabelle " & Tabelle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            If reader_quelle IsNot Nothing Then reader_quelle.Close()
            conn_ziel.Close()
            conn_Quell.Close()
        End Try
    End Function

    ''' <summary>
    ''' Tabellen- und Spaltennamen in der Schreibweise des Ziels: `Name` für MySQL, sonst [Name]
    ''' </summary>
    Private Function Bezeichner(ByVal Name As String) As String
        If Datenbankart = 3 Then
            Return "`" & Name & "`"
        End If
        Return "[" & Name & "]"
    End Function

End Class
