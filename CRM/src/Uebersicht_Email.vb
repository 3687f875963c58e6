''' <summary>
''' Liste "Ungelesene Emails" im Übersichtsfenster: die ungelesenen Emails (Status 0) des angemeldeten
''' Benutzers im Posteingang und in seinen eigenen Ordnern (Ordner 0 und größer; Postausgang,
''' Gesendet, Gelöscht und Entwürfe sind negativ), die neuesten zuerst. Ein Doppelklick öffnet die Email
''' in Email_lesen, das sie als gelesen markiert und diese Liste neu lädt.
''' </summary>
Public Class Übersicht_Email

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
        LadeEmailÜbersicht()
    End Sub

    Public Sub LadeEmailÜbersicht()
        DBconnect()
        Übersicht_Listen.Einrichten(DataGridView_Liste, "Von", "Betreff", "Datum")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT ID_Email, Von, Betreff, Datum, Ordner FROM Email where EquusUser = @EquusUser and Status = '0' order by UNIXDatum desc;"
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID & "")
            reader = cmd.ExecuteReader()
            While reader.Read()
                If Val(reader("Ordner") & "") >= 0 Then
                    Übersicht_Listen.Zeile(DataGridView_Liste, False, reader("ID_Email"), reader("Von"), reader("Betreff"), reader("Datum"))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Übersicht ungelesene Emails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridView_Liste.ClearSelection()
    End Sub

    Private Sub DataGridView_Liste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Liste.CellDoubleClick
        Dim ID_Email As Integer = Übersicht_Listen.ID(DataGridView_Liste, e)
        If ID_Email = 0 Then Exit Sub
        Dim Lesen As New Email_lesen
        Lesen.Show()
        Lesen.ID(ID_Email)
        Lesen.LadeEmailDetails(ID_Email)
    End Sub

End Class
