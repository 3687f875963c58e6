''' <summary>
''' Auswahl eines Kontakts mit dem Status Status (Suche im Namen); die Wahl steht danach in
''' MDI.Kontaktauswahl_ID_Kontakt und MDI.Kontaktauswahl_Kontakt_ID ("0" ohne Wahl).
''' </summary>
Public Class Kontakte_Auswahl

    ''' <summary>
    ''' Set before the form loads; it is passed as a string parameter to filter Kontakt.Status.
    ''' </summary>
    Public Status As Integer

    Dim conn, cmd, reader As Object
    Dim DatenbankString As String

    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        DatenbankString = dbi.Datenbankstring()
    End Function

    Private Sub Kontakte_Auswahl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The results are reset before any query, so an earlier selection never survives into this
        ' dialog.
        MDI.Kontaktauswahl_ID_Kontakt = "0"
        MDI.Kontaktauswahl_Kontakt_ID = "0"
        DBconnect()
        LadeKontakte()
    End Sub

    ''' <summary>
    ''' Runs on load and after every keystroke in the search box, rebuilding the grid from scratch
    ''' each time.
    ''' </summary>
    Private Sub LadeKontakte() Handles TextBox_Suche.TextChanged
        DataGridView_Kontakte.Rows.Clear()
        DataGridView_Kontakte.ColumnCount = 3
        ' The hidden columns 0 and 1 carry ID_Kontakt and Kontakt_ID, which
        ' Button_Übernehmen_Click reads back.
        DataGridView_Kontakte.Columns(0).Visible = False
        DataGridView_Kontakte.Columns(1).Visible = False
        DataGridView_Kontakte.Columns(2).Name = "Namen"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT ID_Kontakt,Kontakt_ID,Namen FROM Kontakt where Status = @Status and Namen like @Suche order by Namen;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Status", CStr(Status))
            ' The search text is wrapped in %, so "mei" matches "Meier, Hans", and an empty box
            ' lists every contact with this Status.
            cmd.Parameters.AddWithValue("@Suche", "%" & TextBox_Suche.Text & "%")
            reader = cmd.ExecuteReader
            While reader.Read
                DataGridView_Kontakte.Rows.Add(reader("ID_Kontakt"), reader("Kontakt_ID"), reader("Namen"))
            End While
            reader.Close()
        Catch ex As Exception
            ' On error the grid keeps only the rows added so far.
            MessageBox.Show(ex.Message, "Fehler: Kontakte auswählen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Übernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Übernehmen.Click, DataGridView_Kontakte.CellDoubleClick
        ' CurrentRow is Nothing when the search found no rows; the selection then stays "0".
        If DataGridView_Kontakte.CurrentRow Is Nothing Then Exit Sub
        MDI.Kontaktauswahl_ID_Kontakt = CStr(DataGridView_Kontakte.CurrentRow.Cells(0).Value)
        MDI.Kontaktauswahl_Kontakt_ID = CStr(DataGridView_Kontakte.CurrentRow.Cells(1).Value)
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Close()
    End Sub

End Class
