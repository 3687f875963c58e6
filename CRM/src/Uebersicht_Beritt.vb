''' <summary>
''' Liste "Ausbildung heute" im Übersichtsfenster: die Ausbildungs- und Beritttermine (Terminart 11) des heutigen Tages, nach der
''' Uhrzeit; ein Doppelklick öffnet den Termin in Termine_Beritt.
''' </summary>
Public Class Übersicht_Beritt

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
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Zeit", "Betreff", "Status")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Termine halten in UNIXTime und UNIXTimeEnde den Anfangs- und den Endtag (0 Uhr)
            cmd.CommandText = "SELECT ID_Termine, Zeit, ZeitEnde, Betreff, Status FROM Termine where Terminart = '11' and UNIXTime <= @Heute and UNIXTimeEnde >= @Heute order by Zeit;"
            cmd.Parameters.AddWithValue("@Heute", CStr(GetTimestamp(Date.Today)))
            reader = cmd.ExecuteReader()
            While reader.Read()
                Übersicht_Listen.Zeile(DataGridView_Liste, False, reader("ID_Termine"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff"), GetTerminStatusString(reader("Status") & ""))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht Ausbildung heute", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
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
