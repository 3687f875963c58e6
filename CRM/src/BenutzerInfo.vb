''' <summary>
''' Angaben zu einem Benutzer (Tabelle EquusUser) für Belege und Karten
''' </summary>
Public Class BenutzerInfo
    ''' <summary>
    ''' The fields are refreshed by DBconnect at the start of every read, as in ArtikelInfo.
    ''' </summary>
    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String

    Private Function DBconnect()
        Dim u As New DBinterface
        conn = u.Connection_1
        cmd = u.Command_1
        reader = u.DataReader_1
        DatenbankString = u.Datenbankstring
    End Function

    ''' <summary>
    ''' Reads the given columns of one user row and joins them with single spaces, trimming after
    ''' each step. For example, Vorname "" and Nachname "B" give "B" with no leading space. A
    ''' missing user or an error (after its message box) gives "".
    ''' </summary>
    Private Function Lese_Benutzer(ByVal Benutzer_ID As Integer, ByVal ParamArray Spalten() As String) As String
        DBconnect()
        Dim T As String = ""
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select * from EquusUser where ID_User = @ID_User;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_User", Benutzer_ID)
            reader = cmd.ExecuteReader
            If reader.Read Then
                For Each Spalte In Spalten
                    T = (T & " " & reader(Spalte).ToString).Trim
                Next
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse BenutzerInfo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return T
    End Function

    ''' <summary>
    ''' Vorname und Nachname
    ''' </summary>
    Function Get_Benutzer_String(ByVal Benutzer_ID As Integer) As String
        Return Lese_Benutzer(Benutzer_ID, "Vorname", "Nachname")
    End Function

    Function Get_Benutzer_Email(ByVal Benutzer_ID As Integer) As String
        Return Lese_Benutzer(Benutzer_ID, "Email")
    End Function

    Function Get_Benutzer_Telefon(ByVal Benutzer_ID As Integer) As String
        Return Lese_Benutzer(Benutzer_ID, "Telefon")
    End Function

End Class
