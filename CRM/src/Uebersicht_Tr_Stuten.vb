''' <summary>
''' Liste "Trächtige Stuten" im Übersichtsfenster: die Stuten (Pferd, Geschlecht 1 in Strasse), die in
''' der Pferdekarte als trächtig (J in Email_3) eingetragen sind, nach Namen; ein Doppelklick öffnet
''' die Pferdekarte.
''' </summary>
Public Class Übersicht_Tr_Stuten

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
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Stute", "Lebensnummer")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' The query below has no parameters, and clearing removes any that are left on the
            ' command.
            cmd.Parameters.Clear()
            ' All filter values are fixed in the text, and the rows come back sorted by Namen.
            cmd.CommandText = "SELECT ID_Kontakt, Namen, Firma1 FROM Kontakt where Status = '2' and Strasse = '1' and Email_3 = 'J' order by Namen;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                Übersicht_Listen.Zeile(DataGridView_Liste, False, reader("ID_Kontakt"), reader("Namen"), reader("Firma1"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht trächtige Stuten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' No parameters were added, so only the connection needs closing, on error as well.
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

    Private Sub DataGridView_Liste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Liste.CellDoubleClick
        ' The ID goes to Pferd_öffnen together with the text of the clicked row's Stute cell,
        ' where & "" turns an empty cell into empty text. The cell is read by the name Stute, so
        ' that column name and this lookup must stay in step.
        Dim ID_Pferd As Integer = Übersicht_Listen.ID(DataGridView_Liste, e)
        If ID_Pferd = 0 Then Exit Sub
        Übersicht_Listen.Pferd_öffnen(ID_Pferd, DataGridView_Liste.Rows(e.RowIndex).Cells("Stute").Value & "")
    End Sub

End Class
