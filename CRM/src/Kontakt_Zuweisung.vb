''' <summary>
''' Weist einem Datensatz (z.B. einem Termin) Kontakte zu: Kontakttabelle nennt die Zuordnungstabelle (z.B.
''' Kontakt_Termine) mit ihrer Spalte für den Datensatz und dessen ID; Zuweisung trägt einen Kontakt ein. Als Dialog
''' zeigt das Fenster alle Kontakte (links) und die zugewiesenen (rechts).
''' </summary>
Public Class Kontakt_Zuweisung

    ''' <summary>
    ''' Zuordnungstabelle, ZuordnungsIDSpalte and ID are set only in Kontakttabelle, and the SQL in
    ''' Zuweisung, LadeListen and the remove button splices these names into its text, so
    ''' Kontakttabelle must run before any of them.
    ''' </summary>
    Dim Zuordnungstabelle As String
    Dim ZuordnungsIDSpalte As String
    Dim ID As Integer

    ''' <summary>
    ''' These late-bound objects come from DBinterface and are shared by every method here; each
    ''' method opens conn, clears the parameters of cmd and closes conn again.
    ''' </summary>
    Dim conn, cmd, reader As Object
    Dim DatenbankString As String

    Public Sub DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        DatenbankString = dbi.Datenbankstring()
    End Sub

    ''' <summary>
    ''' Tabelle und IDSpalte nennen den Datensatz selbst (z.B. Termine, ID_Termine); die Zuweisung schreibt in
    ''' Zuordnungstabelle (Spalten ZuordnungsIDSpalte und ID_Kontakt).
    ''' </summary>
    Public Sub Kontakttabelle(ByVal Tabelle As String, ByVal Zuordnungstabelle As String, ByVal IDSpalte As String, ByVal ZuordnungsIDSpalte As String, ByVal ID As Integer)
        ' Tabelle and IDSpalte are accepted here but neither is stored.
        Me.Zuordnungstabelle = Zuordnungstabelle
        Me.ZuordnungsIDSpalte = ZuordnungsIDSpalte
        Me.ID = ID
        DBconnect()
    End Sub

    ''' <summary>
    ''' Trägt den Kontakt beim Datensatz ein, wenn er dort noch nicht steht.
    ''' </summary>
    Public Sub Zuweisung(ByVal ID_Kontakt As Integer)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Counting the pair first keeps it unique; for example, with ID 5 and contact 12
            ' already linked, the count is 1 and nothing is inserted.
            cmd.CommandText = "SELECT count(*) FROM " & Zuordnungstabelle & " where " & ZuordnungsIDSpalte & " = @ID and ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", CStr(ID))
            cmd.Parameters.AddWithValue("@ID_Kontakt", CStr(ID_Kontakt))
            ' The insert reuses the two parameters set for the count, so they must not be cleared
            ' between the two statements.
            If CInt(cmd.ExecuteScalar) = 0 Then
                cmd.CommandText = "insert into " & Zuordnungstabelle & " (" & ZuordnungsIDSpalte & ",ID_Kontakt) values (@ID,@ID_Kontakt);"
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kontakt zuweisen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Clearing in Finally leaves the shared command empty for the next caller, even after
            ' an error.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Kontakt_Zuweisung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If Kontakttabelle was not called first, Zuordnungstabelle is empty, the right-hand query
        ' cannot run, and Lade shows its error message.
        LadeListen()
    End Sub

    ''' <summary>
    ''' Links die Kontakte, deren Name die Suche enthält, rechts die zugewiesenen; Spalte 0 ist die ID.
    ''' </summary>
    Private Sub LadeListen() Handles TextBox_Suche.TextChanged
        ' This also runs on every change to TextBox_Suche; the search text wrapped as "%text%"
        ' matches any name that contains it, and an empty box lists all contacts.
        Lade(DataGridView_Kontakte, "SELECT ID_Kontakt,Namen,Status FROM Kontakt where Namen like @Suche order by Namen;")
        Lade(DataGridView_Zugewiesen, "SELECT Kontakt.ID_Kontakt,Kontakt.Namen,Kontakt.Status FROM Kontakt JOIN " & Zuordnungstabelle & " Z ON Kontakt.ID_Kontakt = Z.ID_Kontakt where Z." & ZuordnungsIDSpalte & " = @ID order by Kontakt.Namen;")
    End Sub

    Private Sub Lade(ByVal Liste As DataGridView, ByVal SQL As String)
        ' Arten turns Status 0 to 3 into a label; for example, Status 2 gives "Pferd", any value
        ' outside 0 to 3 gives an empty cell, and Val turns non-numeric text into 0, which shows
        ' "Person".
        Dim Arten() As String = {"Person", "Kontakt", "Pferd", "Ressource"}
        ' Each reload rebuilds the three columns; the hidden column 0 holds the ID that the add
        ' and remove handlers read.
        Liste.Rows.Clear()
        Liste.ColumnCount = 3
        Liste.Columns(0).Visible = False
        Liste.Columns(1).Name = "Namen"
        Liste.Columns(2).Name = "Art"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Parameters follow the placeholders in the SQL text: the left query uses only @Suche
            ' and the right query uses only @ID.
            If SQL.Contains("@Suche") Then cmd.Parameters.AddWithValue("@Suche", "%" & TextBox_Suche.Text & "%")
            If SQL.Contains("@ID") Then cmd.Parameters.AddWithValue("@ID", CStr(ID))
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Art As Integer = CInt(Val(reader("Status")))
                Liste.Rows.Add(reader("ID_Kontakt"), reader("Namen"), If(Art >= 0 And Art <= 3, Arten(Art), ""))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kontaktzuweisung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Hinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Hinzufügen.Click, DataGridView_Kontakte.CellDoubleClick
        ' A double-click on a row of the left grid also lands here and assigns that contact.
        If DataGridView_Kontakte.CurrentRow Is Nothing Then Exit Sub
        ' Zuweisung skips a contact that is already assigned, so adding it twice changes nothing
        ' before both lists reload.
        Zuweisung(CInt(DataGridView_Kontakte.CurrentRow.Cells(0).Value))
        LadeListen()
    End Sub

    Private Sub Button_Entfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Entfernen.Click
        If DataGridView_Zugewiesen.CurrentRow Is Nothing Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Every row that links this record to the selected contact is deleted.
            cmd.CommandText = "delete from " & Zuordnungstabelle & " where " & ZuordnungsIDSpalte & " = @ID and ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", CStr(ID))
            cmd.Parameters.AddWithValue("@ID_Kontakt", CStr(DataGridView_Zugewiesen.CurrentRow.Cells(0).Value))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Zuweisung entfernen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Both lists are reloaded even when the delete failed, so the grids always show the stored
        ' state.
        LadeListen()
    End Sub

    Private Sub Button_Schließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Schließen.Click
        Close()
    End Sub

End Class
