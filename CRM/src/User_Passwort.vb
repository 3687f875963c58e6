''' <summary>
''' Datei > Mein Passwort ändern: der angemeldete Benutzer ändert sein Passwort in EquusUser,
''' gespeichert wie in der Benutzerverwaltung.
''' </summary>
Public Class User_Passwort

    Dim conn, cmd, reader As Object
    Dim DatenbankString As String
    Dim ID_User As String

    ''' <summary>
    ''' Fills the database objects. It is called from the Load handler, so they exist before
    ''' Speichern can be clicked, and it returns no value.
    ''' </summary>
    Private Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        DatenbankString = dbi.Datenbankstring()
    End Function

    ''' <summary>
    ''' Benutzer, dessen Passwort geändert wird
    ''' </summary>
    Public Sub id(ByVal Benutzer_ID As String)
        ID_User = Benutzer_ID
    End Sub

    Private Sub User_Passwort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        ' Start with no message; later messages in this label give the reason a save failed.
        Label_Meldung.Text = String.Empty
        TextBox_Passwort_alt.Select()
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, whose message goes to Label_Meldung
    ''' while the form stays open; only a successful change closes it with DialogResult OK, so the
    ''' caller can tell a change from a cancel.
    ''' </summary>
    Private Sub Button_Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Speichern.Click
        If TextBox_Passwort_1.Text = String.Empty Then
            Label_Meldung.Text = "Bitte ein neues Passwort eingeben."
        ElseIf TextBox_Passwort_1.Text <> TextBox_Passwort_2.Text Then
            ' A mismatch, for example abc against abd, empties both new-password boxes but keeps
            ' the old one.
            Label_Meldung.Text = "Bitte das Passwort korrekt bestätigen."
            TextBox_Passwort_1.Text = String.Empty
            TextBox_Passwort_2.Text = String.Empty
        ElseIf PasswortÄndern(TextBox_Passwort_alt.Text, TextBox_Passwort_1.Text) Then
            MessageBox.Show("Ihr Passwort wurde geändert.", "Passwort ändern", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Ändert das Passwort nur, wenn das alte Passwort stimmt.
    ''' </summary>
    Private Function PasswortÄndern(ByVal Alt As String, ByVal Neu As String) As Boolean
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Passwort FROM EquusUser where ID_User = @ID_User;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_User", ID_User)
            reader = cmd.ExecuteReader()
            ' False when no row matches ID_User or when the stored text differs from the old
            ' password; AndAlso keeps the column from being read when Read found no row.
            Dim Stimmt As Boolean = reader.Read() AndAlso reader("Passwort").ToString = Alt
            ' The reader is closed before the update runs on the same command and connection.
            reader.Close()
            If Not Stimmt Then
                Label_Meldung.Text = "Das alte Passwort ist falsch."
                ' Only the old-password box is emptied, and Finally still closes the connection.
                TextBox_Passwort_alt.Text = String.Empty
                Return False
            End If
            cmd.CommandText = "update EquusUser set Passwort = @Passwort where ID_User = @ID_User;"
            ' Clears @ID_User from the SELECT so it is not added twice.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Passwort", Neu)
            cmd.Parameters.AddWithValue("@ID_User", ID_User)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            ' Database errors appear in the label instead of a message box, and returning False
            ' keeps the form open.
            Label_Meldung.Text = ex.Message
            Return False
        Finally
            conn.Close()
        End Try
    End Function

End Class
