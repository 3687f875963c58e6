''' <summary>
''' Liste "Offene Aufgaben" im Übersichtsfenster: die nicht abgeschlossenen Aufgaben (Tabelle Task,
''' Status nicht 2) des angemeldeten Benutzers; fällige (Fälligkeit heute oder früher) rot.
''' </summary>
Public Class Übersicht_Aufgaben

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
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Aufgabe", "Fällig", "Status")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT ID_Task, Betreff, Faellig, Status FROM Task where EquusUser = @EquusUser and (Status is null or Status <> '2') order by ID_Task;"
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID & "")
            reader = cmd.ExecuteReader()
            While reader.Read()
                Dim Fällig As Date
                Dim IstFällig As Boolean = Date.TryParse(reader("Faellig") & "", Fällig) AndAlso Fällig <= Date.Today
                Übersicht_Listen.Zeile(DataGridView_Liste, IstFällig, reader("ID_Task"), reader("Betreff"), reader("Faellig"), GetTerminStatusString(reader("Status") & ""))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht offene Aufgaben", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

End Class
