''' <summary>
''' Datenzugriff auf die gespeicherten Emails (Tabelle Email) und die eigenen Ordner (Tabelle
''' Email_Ordner): Status, Markierung, Ordner einer Email setzen, eine Email lesen, löschen und den
''' Ordnerbaum füllen. Ordner: 0 Posteingang, -1 Postausgang, -2 Gesendet, -3 Gelöscht, -5 Entwürfe,
''' -4 der Knoten der eigenen Ordner, deren Emails Ordner = ID_Ordner tragen.
''' </summary>
Public Class EmailInfo

    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String

    Public Sub New()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Sub

    ''' <summary>
    ''' Führt einen Befehl aus; Werte sind Paare aus Parametername und Wert.
    ''' </summary>
    Private Function Ausführen(ByVal SQL As String, ByVal ParamArray Werte() As Object) As Integer
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            For i As Integer = 0 To Werte.Length - 1 Step 2
                Dim Parameter = cmd.CreateParameter()
                Parameter.ParameterName = Werte(i)
                Parameter.Value = Werte(i + 1)
                cmd.Parameters.Add(Parameter)
            Next
            cmd.CommandText = SQL
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Email", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 0
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Status: -1 neu, 0 ungelesen, 1 gelesen, 2 gesendet, 3 beantwortet, 4 weitergeleitet
    ''' </summary>
    Public Sub Set_Emailstatus(ByVal ID_Email As Integer, ByVal Status As Integer)
        Ausführen("Update Email set Status = @Status WHERE ID_Email = @ID_Email;", "@Status", CStr(Status), "@ID_Email", ID_Email)
    End Sub

    Public Sub Verschieben(ByVal ID_Email As Integer, ByVal Ordner As Integer)
        Ausführen("Update Email set Ordner = @Ordner WHERE ID_Email = @ID_Email;", "@Ordner", CStr(Ordner), "@ID_Email", ID_Email)
    End Sub

    ''' <summary>
    ''' Schaltet die Markierung (Spalte Mark '1'/'0') um
    ''' </summary>
    Public Sub Markieren(ByVal ID_Email As Integer)
        Ausführen("Update Email set Mark = case when Mark = '1' then '0' else '1' end WHERE ID_Email = @ID_Email;", "@ID_Email", ID_Email)
    End Sub

    ''' <summary>
    ''' Löscht die Email endgültig (aus dem Ordner Gelöscht)
    ''' </summary>
    Public Sub Löschen(ByVal ID_Email As Integer)
        Ausführen("Delete from Email WHERE ID_Email = @ID_Email;", "@ID_Email", ID_Email)
    End Sub

    Public Sub Ordner_anlegen(ByVal Bezeichnung As String)
        Ausführen("insert into Email_Ordner (Bezeichnung,Root,EquusUser) values (@Bezeichnung,'-4',@EquusUser);", "@Bezeichnung", Bezeichnung, "@EquusUser", MDI.Benutzer_ID & "")
    End Sub

    ''' <summary>
    ''' Löscht einen eigenen Ordner; seine Emails kommen in den Ordner Gelöscht
    ''' </summary>
    Public Sub Ordner_löschen(ByVal ID_Ordner As Integer)
        Ausführen("Update Email set Ordner = '-3' WHERE Ordner = @Ordner;", "@Ordner", CStr(ID_Ordner))
        Ausführen("Delete from Email_Ordner WHERE ID_Ordner = @ID_Ordner;", "@ID_Ordner", ID_Ordner)
    End Sub

    ''' <summary>
    ''' Die gespeicherte Email (Spalte Mailobject); Nothing, wenn es sie nicht gibt
    ''' </summary>
    Public Function Lade_Email(ByVal ID_Email As Integer) As LumiSoft.Net.Mail.Mail_Message
        Dim Daten As Byte() = Nothing
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Dim Parameter = cmd.CreateParameter()
            Parameter.ParameterName = "@ID_Email"
            Parameter.Value = ID_Email
            cmd.Parameters.Add(Parameter)
            cmd.CommandText = "SELECT Mailobject FROM Email where ID_Email = @ID_Email;"
            reader = cmd.ExecuteReader()
            If reader.Read() Then Daten = reader("Mailobject")
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Email laden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        If Daten Is Nothing Then Return Nothing
        Return LumiSoft.Net.Mail.Mail_Message.ParseFromByte(Daten)
    End Function

    ''' <summary>
    ''' Füllt einen Baum mit den festen Ordnern und den eigenen Ordnern des Benutzers. Tag ist die
    ''' Nummer des Ordners (Spalte Email.Ordner), Name die Bezeichnung ohne Zähler.
    ''' </summary>
    Public Sub Ordnerbaum(ByVal Baum As TreeView)
        Baum.Nodes.Clear()
        Dim Nummern() As Integer = {0, -1, -2, -5, -3, -4}
        Dim Namen() As String = {"Posteingang", "Postausgang", "Gesendet", "Entwürfe", "Gelöscht", "Eigene Ordner"}
        For i As Integer = 0 To Nummern.Length - 1
            Baum.Nodes.Add(New TreeNode(Namen(i)) With {.Name = Namen(i), .Tag = Nummern(i)})
        Next
        Dim Eigene As TreeNode = Baum.Nodes(Baum.Nodes.Count - 1)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Dim Parameter = cmd.CreateParameter()
            Parameter.ParameterName = "@EquusUser"
            Parameter.Value = MDI.Benutzer_ID & ""
            cmd.Parameters.Add(Parameter)
            cmd.CommandText = "SELECT ID_Ordner,Bezeichnung FROM Email_Ordner where EquusUser = @EquusUser order by Bezeichnung;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                Eigene.Nodes.Add(New TreeNode(reader("Bezeichnung")) With {.Name = reader("Bezeichnung"), .Tag = CInt(reader("ID_Ordner"))})
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Emailordner laden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        Baum.ExpandAll()
    End Sub

End Class
