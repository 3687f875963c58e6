''' <summary>
''' Der Kategorienbaum der Dokumente (Tabelle DMS_Art): Root nennt die übergeordnete Kategorie (ID_Art), '0' die
''' oberste Ebene.
''' </summary>
Public Class DMSInfo
    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String

    Private Sub DBconnect()
        Dim DBI As New DBinterface
        conn = DBI.Connection_1
        cmd = DBI.Command_1
        reader = DBI.DataReader_1
        DatenbankString = DBI.Datenbankstring
    End Sub

    ''' <summary>
    ''' Hängt an Node (Tag = ID_Art, "0" für die oberste Ebene) die Kategorien darunter, jede mit ihren eigenen.
    ''' Eine eigene Verbindung, denn die Aufrufer lesen währenddessen noch mit ihrer.
    ''' </summary>
    Public Sub AddNodes(ByVal Node As TreeNode)
        Dim Kinder As New List(Of TreeNode)
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT ID_Art, Art FROM DMS_Art where Root = @Root and ID_Art <> @Root order by Art asc;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Root", CStr(Node.Tag))
            reader = cmd.ExecuteReader
            While reader.Read
                Kinder.Add(New TreeNode(Convert.ToString(reader("Art"))) With {.Tag = CStr(reader("ID_Art")), .ImageIndex = 0, .SelectedImageIndex = 0})
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: DMSInfo Kategorien", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        For Each Kind As TreeNode In Kinder
            Node.Nodes.Add(Kind)
            AddNodes(Kind)
        Next
    End Sub

End Class
