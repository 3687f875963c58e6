''' <summary>
''' Eine Kachel des Stallplans: Feld X/Y im Raster des Stallgebäudes Boxen_Kat_ID. Steht dort laut
''' Boxenplan eine Box (Control_ID > 0, 1 = Box), zeigt die Kachel deren Bezeichnung und das Pferd,
''' das heute darin steht. Im Bearbeitungsmodus ordnet das Kontextmenü eine Box zu oder entfernt sie.
''' </summary>
Public Class Stallplan_Control_Box

    ''' <summary>
    ''' X and Y place the tile in the grid of building Boxen_Kat_ID. All three must be set before
    ''' Get_Control_ID, because every query of this tile filters by them.
    ''' </summary>
    Public X As Integer
    Public Y As Integer
    Public Boxen_Kat_ID As Integer
    ''' <summary>
    ''' Get_Control_ID resets and re-reads both fields, and 0 means the field holds nothing.
    ''' </summary>
    Public Control_ID As Integer = 0
    Public Boxen_ID As Integer = 0
    Public EditMode As Boolean = False

    ''' <summary>
    ''' Opens its own connection for each call. Only text starting with uppercase "SELECT" is read
    ''' into the table; anything else runs as a non-query and returns an empty table. On an error
    ''' the message is shown and the table is returned as filled so far.
    ''' </summary>
    Private Function Abfrage(SQL As String, Werte As Dictionary(Of String, Object)) As DataTable
        Dim dbif As New DBinterface
        Dim conn As Object = dbif.Connection_1()
        Dim cmd As Object = dbif.Command_1()
        Dim dt As New DataTable
        Try
            conn.ConnectionString = dbif.Datenbankstring
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            For Each w In Werte
                cmd.Parameters.AddWithValue(w.Key, w.Value)
            Next
            If SQL.StartsWith("SELECT") Then
                Dim reader As Object = cmd.ExecuteReader()
                dt.Load(reader)
                reader.Close()
            Else
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Stallplan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns a new dictionary on each call, so a caller can add parameters to it without
    ''' affecting later calls.
    ''' </summary>
    Private Function Feld() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"@Kat", Boxen_Kat_ID}, {"@X", X}, {"@Y", Y}}
    End Function

    ''' <summary>Liest, was auf diesem Feld steht, und beschriftet die Kachel.</summary>
    Public Sub Get_Control_ID()
        ' Resetting first leaves a blank tile when the field has no row.
        Control_ID = 0
        Boxen_ID = 0
        Label_Box.Text = String.Empty
        Label_Pferd.Text = String.Empty
        ' The LEFT JOIN still returns a plan row whose box no longer exists, with an empty
        ' Bezeichnung. If there are several rows, the last one wins.
        For Each r As DataRow In Abfrage("SELECT Boxenplan.Control_ID, Boxenplan.Boxen_ID, Boxen.Bezeichnung FROM Boxenplan LEFT JOIN Boxen ON Boxen.ID_Boxen = Boxenplan.Boxen_ID WHERE Boxenplan.Boxen_Kat_ID = @Kat and Boxenplan.X = @X and Boxenplan.Y = @Y;", Feld()).Rows
            Control_ID = CInt(Val(r("Control_ID").ToString))
            Boxen_ID = CInt(Val(r("Boxen_ID").ToString))
            Label_Box.Text = r("Bezeichnung").ToString
        Next
        If Boxen_ID > 0 Then
            Dim Pferde As New List(Of String)
            ' A horse counts when today's timestamp lies between AnfangUNIX and EndeUNIX, with
            ' both ends included. Several horses are listed one per line.
            For Each r As DataRow In Abfrage("SELECT Kontakt.Namen FROM Boxen_Belegung JOIN Kontakt ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt WHERE Boxen_Belegung.ID_Boxen = @ID and Boxen_Belegung.AnfangUNIX <= @Datum and Boxen_Belegung.EndeUNIX >= @Datum;", New Dictionary(Of String, Object) From {{"@ID", Boxen_ID}, {"@Datum", CStr(GetTimestamp(Date.Today))}}).Rows
                Pferde.Add(r("Namen").ToString)
            Next
            Label_Pferd.Text = String.Join(vbLf, Pferde)
            ' Orange marks an occupied box and green an empty one.
            BackColor = If(Pferde.Count > 0, System.Drawing.Color.FromArgb(255, 230, 200), System.Drawing.Color.FromArgb(220, 245, 220))
        Else
            BackColor = System.Drawing.SystemColors.Control
        End If
    End Sub

    ''' <summary>Setzt die Box auf dieses Feld (0 entfernt, was dort steht).</summary>
    Public Sub Box_zuordnen(ByVal ID_Box As Integer)
        ' Clears this field, then removes the chosen box from every field. Moving box 7 from 2/3
        ' to 4/5 deletes the row at 4/5, then the row of box 7 at 2/3, and then inserts box 7 at
        ' 4/5. Only this tile is re-read afterwards.
        Abfrage("DELETE FROM Boxenplan WHERE Boxen_Kat_ID = @Kat and X = @X and Y = @Y;", Feld())
        If ID_Box > 0 Then
            Dim Werte As Dictionary(Of String, Object) = Feld()
            Werte.Add("@Box", ID_Box)
            Abfrage("DELETE FROM Boxenplan WHERE Boxen_ID = @Box;", New Dictionary(Of String, Object) From {{"@Box", ID_Box}})
            Abfrage("INSERT INTO Boxenplan (Boxen_ID, X, Y, Control_ID, Boxen_Kat_ID, Rotation, Einstreu) VALUES (@Box, @X, @Y, 1, @Kat, 0, '');", Werte)
        End If
        Get_Control_ID()
    End Sub

    Private Sub ContextMenuBoxen_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuBoxen.Opening
        ' Outside edit mode the menu does not open.
        If Not EditMode Then
            e.Cancel = True
            Exit Sub
        End If
        ' The list is rebuilt on each opening from the boxes of this building, with the current
        ' box checked.
        BoxZuordnenToolStripMenuItem.DropDownItems.Clear()
        For Each r As DataRow In Abfrage("SELECT ID_Boxen, Bezeichnung FROM Boxen WHERE Box_Kategorie = @Kat order by Bezeichnung;", New Dictionary(Of String, Object) From {{"@Kat", CStr(Boxen_Kat_ID)}}).Rows
            Dim Eintrag As New ToolStripMenuItem(r("Bezeichnung").ToString) With {.Tag = CInt(r("ID_Boxen")), .Checked = CInt(r("ID_Boxen")) = Boxen_ID}
            ' The handler reads the box from the clicked item's Tag, so each entry assigns its own
            ' box.
            AddHandler Eintrag.Click, Sub(s As Object, a As EventArgs) Box_zuordnen(CInt(DirectCast(s, ToolStripMenuItem).Tag))
            BoxZuordnenToolStripMenuItem.DropDownItems.Add(Eintrag)
        Next
        EntfernenToolStripMenuItem.Enabled = Control_ID > 0
    End Sub

    Private Sub EntfernenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EntfernenToolStripMenuItem.Click
        ' Passing 0 skips the insert, so only this field's row is deleted.
        Box_zuordnen(0)
    End Sub

End Class
