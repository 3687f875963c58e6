''' <summary>
''' Memo zu einem Kontakt oder Pferd: neu (ID_Memo leer) oder das Memo ID_Memo ändern. Kontakt_ID ist der
''' Hauptkontakt, unter dem die Karte auch die Memos seiner Personen zeigt.
''' </summary>
Public Class Memos

    Public ID_Kontakt As String
    Public Kontakt_ID As String
    ''' <summary>
    ''' Empty means a new memo: Load then skips the query, and saving inserts a row instead of
    ''' updating ID_Memo.
    ''' </summary>
    Public ID_Memo As String = String.Empty

    ''' <summary>
    ''' These are untyped, so their members are bound at run time. DBconnect fills them from one
    ''' DBinterface, and Load calls it first, so saving works only after the form has loaded.
    ''' </summary>
    Dim conn, cmd, reader As Object
    Dim DatenbankString As String

    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        DatenbankString = dbi.Datenbankstring()
    End Function

    Private Sub Memos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        DateTimePicker_Datum.Value = Date.Today
        ' A new memo opens with today's date and an empty text.
        If ID_Memo = String.Empty Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Datum,Memotext FROM Memo where ID_Memo = @ID_Memo;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Memo", ID_Memo)
            reader = cmd.ExecuteReader
            ' If no row matches ID_Memo, the form keeps today's date and an empty text.
            If reader.Read Then
                DateTimePicker_Datum.Value = CDate(reader("Datum"))
                RichTextBox_Memo.Text = reader("Memotext")
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Memo laden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This runs even when the query fails, so the shared command keeps no parameters and
            ' the connection does not stay open.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Speichern.Click
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Only a new memo stores both contact ids. An update changes only date, text,
            ' timestamp and user.
            If ID_Memo = String.Empty Then
                cmd.CommandText = "insert into Memo (ID_Kontakt,Datum,Memotext,Kontakt_ID,UNIXTime,EquusUser) values (@ID_Kontakt,@Datum,@Memotext,@Kontakt_ID,@UNIXTime,@EquusUser)"
                cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
                cmd.Parameters.AddWithValue("@Kontakt_ID", Kontakt_ID)
            Else
                cmd.CommandText = "update Memo set Datum = @Datum, Memotext = @Memotext, UNIXTime = @UNIXTime, EquusUser = @EquusUser where ID_Memo = @ID_Memo"
                cmd.Parameters.AddWithValue("@ID_Memo", ID_Memo)
            End If
            ' The date is sent as a short date string in the current culture.
            cmd.Parameters.AddWithValue("@Datum", DateTimePicker_Datum.Value.ToShortDateString)
            cmd.Parameters.AddWithValue("@Memotext", RichTextBox_Memo.Text)
            ' The timestamp uses the chosen day at midnight, so the time part of the picker never
            ' changes it.
            cmd.Parameters.AddWithValue("@UNIXTime", GetTimestamp(DateTimePicker_Datum.Value.Date))
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID)
            cmd.ExecuteNonQuery()
            ' The form closes only after the command ran. On an error it stays open with the input
            ' intact.
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Memo speichern", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Close()
    End Sub

End Class
