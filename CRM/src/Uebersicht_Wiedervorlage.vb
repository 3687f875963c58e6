''' <summary>
''' Liste "Fällige Wiedervorlagen" im Übersichtsfenster: die nicht erledigten Wiedervorlagen (Tabelle
''' WV), deren Fälligkeitstag heute oder früher ist, in der Reihenfolge ihrer Vorlage. Ein Doppelklick
''' öffnet die Wiedervorlage in Wiedervorlage_Neu wie die Wiedervorlagenliste; danach lädt die Liste neu.
''' </summary>
Public Class Übersicht_Wiedervorlage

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
        LadeWiedevorlageÜbersicht()
    End Sub

    Public Sub LadeWiedevorlageÜbersicht()
        DBconnect()
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Fällig am", "Titel", "Grund", "Typ")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT ID_WV, DatumFaellig, Titel, Grund, WVTyp FROM WV where Erledigt <> 'J' order by DatumUNIX;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' DatumFaellig ist ein Datumstext (TT.MM.JJJJ), so wird erst hier verglichen
                Dim Fällig As Date
                If Date.TryParse(reader("DatumFaellig") & "", Fällig) AndAlso Fällig <= Date.Today Then
                    Übersicht_Listen.Zeile(DataGridView_Liste, True, reader("ID_WV"), reader("DatumFaellig"), reader("Titel"), reader("Grund"), GetWVTyp(reader("WVTyp") & ""))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht Wiedervorlagen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

    Private Sub DataGridView_Liste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Liste.CellDoubleClick
        Dim ID_WV As Integer = Übersicht_Listen.ID(DataGridView_Liste, e)
        If ID_WV = 0 Then Exit Sub
        Dim WiedervorlageNeu As New Wiedervorlage_Neu
        WiedervorlageNeu.DBconnect()
        WiedervorlageNeu.ID(ID_WV)
        WiedervorlageNeu.LadeWVDetails(ID_WV)
        WiedervorlageNeu.ShowDialog()
        LadeWiedevorlageÜbersicht()
    End Sub

End Class
