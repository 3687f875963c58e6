''' <summary>
''' Dialog: eine Kategoriezeile anlegen (Button1) oder umbenennen (Button_Ändern, Zeile ID) in der
''' Tabelle Tabelle, Textspalte Spalte (z.B. Pferd_Kat/Wert). Tabelle und Spalte setzt der Aufrufer.
''' </summary>
Public Class Kategorie

    Public Tabelle As String
    Public Spalte As String
    Public ID As Integer

    Private conn, cmd As Object
    Private DatenbankString As String

    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>Führt den Befehl mit @Wert (und @ID) aus; True, wenn eine Zeile geschrieben wurde.</summary>
    Private Function Schreiben(SQL As String) As Boolean
        If Text_Hinzufügen.Text.Trim = String.Empty Then
            MessageBox.Show("Bitte eine Bezeichnung eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            cmd.Parameters.AddWithValue("@Wert", Text_Hinzufügen.Text.Trim)
            cmd.Parameters.AddWithValue("@ID", ID)
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kategorie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            conn.Close()
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Schreiben("INSERT INTO " & Tabelle & " (" & Spalte & ") VALUES (@Wert);") Then Me.Close()
    End Sub

    Private Sub Button_Ändern_Click(sender As Object, e As EventArgs) Handles Button_Ändern.Click
        If Schreiben("UPDATE " & Tabelle & " SET " & Spalte & " = @Wert WHERE ID = @ID;") Then Me.Close()
    End Sub

    Private Sub Kategorie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Button_Ändern.Visible Then AcceptButton = Button_Ändern
    End Sub

End Class
