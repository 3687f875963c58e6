''' <summary>
''' Liste "Offene Termine" im Übersichtsfenster: die offenen allgemeinen Termine (Terminart 0,
''' Status 0) des angemeldeten Benutzers, die ältesten zuerst; fällige (heute oder früher) rot.
''' Die Terminfenster laden sie nach dem Speichern mit LadeÜbersicht neu.
''' </summary>
Public Class Übersicht_Termine

    Private conn, cmd, reader As Object
    Private DatenbankString As String

    Sub DBconnect()
        Dim DBinterface As New DBinterface()
        conn = DBinterface.Connection_1()
        cmd = DBinterface.Command_1()
        reader = DBinterface.DataReader_1()
        DatenbankString = DBinterface.Datenbankstring
    End Sub

    Private Sub main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LadeÜbersicht()
    End Sub

    Public Sub LadeÜbersicht()
        DBconnect()
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Datum", "Zeit", "Betreff")
        ' Computed once before the query, so every row is compared with the same midnight
        ' timestamp.
        Dim Heute As Long = GetTimestamp(Date.Today)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Only appointments of Terminart 0 with Status 0 that belong to the signed-in user;
            ' sorting by UNIXTime and then Zeit puts the oldest day first and orders each day by
            ' its time text.
            cmd.CommandText = "SELECT ID_Termine, Datum, Zeit, UNIXTime, Betreff FROM Termine where Terminart = '0' and Status = '0' and EquusUser = @EquusUser order by UNIXTime, Zeit;"
            ' The user ID is passed as text; & "" turns Nothing into empty text.
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID & "")
            reader = cmd.ExecuteReader()
            ' The flag is true when the appointment's day is today or earlier; Val of UNIXTime &
            ' "" gives 0 for a null or non-numeric value, so such a row also counts as due, since
            ' 0 <= Heute.
            While reader.Read()
                Übersicht_Listen.Zeile(DataGridView_Liste, Val(reader("UNIXTime") & "") <= Heute, reader("ID_Termine"), reader("Datum"), reader("Zeit"), reader("Betreff"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht offene Termine", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Clears the @EquusUser parameter and closes the connection, on error as well.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

    Private Sub DataGridView_Liste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Liste.CellDoubleClick
        Dim ID_Termine As Integer = Übersicht_Listen.ID(DataGridView_Liste, e)
        ' An ID of 0 means there is no appointment to open.
        If ID_Termine = 0 Then Exit Sub
        Kalender.Termin_Öffnen(ID_Termine)
    End Sub

End Class
