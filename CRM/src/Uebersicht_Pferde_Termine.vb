''' <summary>
''' Liste "Termine Pferde" im Übersichtsfenster: die offenen Termine (Status 0), denen ein Pferd
''' (Kontakt mit Status 2) zugewiesen ist, die ältesten zuerst; fällige (heute oder früher) rot.
''' Pferde hängen wie in der Pferdekarte über Kontakt_Termine.ID_Kontakt an ihren Terminen.
''' </summary>
Public Class Übersicht_Pferde_Termine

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
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Datum", "Pferd", "Art", "Betreff")
        Dim Heute As Long = GetTimestamp(Date.Today)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Termine.ID_Termine, Termine.Terminart, Termine.Datum, Termine.UNIXTime, Termine.Betreff, Kontakt.Namen FROM Termine JOIN Kontakt_Termine ON Termine.ID_Termine = Kontakt_Termine.ID_Termine JOIN Kontakt ON Kontakt_Termine.ID_Kontakt = Kontakt.ID_Kontakt where Kontakt.Status = '2' and Termine.Status = '0' order by Termine.UNIXTime, Kontakt.Namen;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                Übersicht_Listen.Zeile(DataGridView_Liste, Val(reader("UNIXTime") & "") <= Heute, reader("ID_Termine"), reader("Datum"), reader("Namen"), GetTerminArtString(reader("Terminart") & ""), reader("Betreff"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht Termine Pferde", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

    Private Sub DataGridView_Liste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Liste.CellDoubleClick
        Dim ID_Termine As Integer = Übersicht_Listen.ID(DataGridView_Liste, e)
        If ID_Termine = 0 Then Exit Sub
        Kalender.Termin_Öffnen(ID_Termine)
    End Sub

End Class
