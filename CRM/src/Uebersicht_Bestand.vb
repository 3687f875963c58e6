''' <summary>
''' Liste "Aktueller Bestand" im Übersichtsfenster: die Pferde, deren Boxenbelegung den heutigen Tag
''' einschließt, mit Box und Einzugstag, nach Namen; ein Doppelklick öffnet die Pferdekarte.
''' </summary>
Public Class Übersicht_Bestand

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
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Pferd", "Box", "seit")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Kontakt.ID_Kontakt, Kontakt.Namen, Boxen.Bezeichnung, Boxen_Belegung.Anfang FROM Kontakt JOIN Boxen_Belegung ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen where Boxen_Belegung.AnfangUNIX <= @Heute and Boxen_Belegung.EndeUNIX >= @Heute order by Kontakt.Namen;"
            cmd.Parameters.AddWithValue("@Heute", CStr(GetTimestamp(Date.Today)))
            reader = cmd.ExecuteReader()
            While reader.Read()
                Übersicht_Listen.Zeile(DataGridView_Liste, False, reader("ID_Kontakt"), reader("Namen"), reader("Bezeichnung"), reader("Anfang"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht Bestand", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

    Private Sub DataGridView_Liste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Liste.CellDoubleClick
        Dim ID_Pferd As Integer = Übersicht_Listen.ID(DataGridView_Liste, e)
        If ID_Pferd = 0 Then Exit Sub
        Übersicht_Listen.Pferd_öffnen(ID_Pferd, DataGridView_Liste.Rows(e.RowIndex).Cells("Pferd").Value & "")
    End Sub

End Class
