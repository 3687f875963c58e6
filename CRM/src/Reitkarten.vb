Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Ausbildungskarten (Tabelle Reitkarte): eine Karte wird für einen Kontakt mit einer Zahl von
''' Einheiten zu einem Preis ausgestellt; die Reitstunden, die über die Karte laufen, tragen ihre
''' Nummer (Kontakt_Termine.ID_RK). Die Liste zeigt alle Karten, rechts die gewählte Karte mit
''' Bemerkung und ihren Stunden. Drucken_Reitkarten liest die Felder der Standardinstanz.
''' </summary>
Public Class Reitkarten

    ''' <summary>
    ''' ID_Reitkarte is the number of the card shown on the right, and 0 means none. Speichern,
    ''' Löschen and Drucken do nothing while it is 0.
    ''' </summary>
    Private conn, cmd, reader
    Private DatenbankString As String
    Private ID_Reitkarte As Integer = 0

    ''' <summary>
    ''' DBconnect runs once in Load. Every later method reuses the same connection and command,
    ''' opening and closing the connection around each query.
    ''' </summary>
    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Reitkarten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DBconnect must come first because BindComboKontakt and LadeReitkarten use conn and cmd.
        ' Leeren comes last so the detail area starts empty with ID 0.
        DBconnect()
        DataGridView_Reitkarten.ColumnCount = 6
        Dim Überschriften() As String = {"Nr.", "Ausgestellt am", "Ausgestellt für", "Einheiten", "genutzt", "Preis"}
        ' Header i goes to column i, so the array length must match ColumnCount: six headers for
        ' six columns, then four for four.
        For i As Integer = 0 To Überschriften.Length - 1
            DataGridView_Reitkarten.Columns(i).HeaderText = Überschriften(i)
        Next
        DataGridView_Termine.ColumnCount = 4
        Überschriften = {"Datum", "Zeit", "Betreff", "Status"}
        For i As Integer = 0 To Überschriften.Length - 1
            DataGridView_Termine.Columns(i).HeaderText = Überschriften(i)
        Next
        BindComboKontakt()
        ' The price box starts with the default from MDI.Preis_RK.
        TextBox_Preis.Text = MDI.Preis_RK
        LadeReitkarten()
        Leeren()
    End Sub

    ''' <summary>
    ''' Reitschüler und Kontakte (Status 0 und 1), für die eine Karte ausgestellt werden kann.
    ''' </summary>
    Private Sub BindComboKontakt()
        Dim tbl As New DataTable
        tbl.Columns.Add("ID", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        ' A blank first row with ID 0 lets the combo start with no contact. Button_Ausstellen
        ' rejects that 0.
        tbl.Rows.Add(0, "")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT ID_Kontakt, Namen FROM Kontakt WHERE Status <= '1' ORDER BY Namen"
            reader = cmd.ExecuteReader
            While reader.Read
                tbl.Rows.Add(CInt(reader("ID_Kontakt")), reader("Namen").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitkarten BindComboKontakt", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Binding happens after the Try, so after a failed query the combo still gets the blank
        ' row.
        ComboBox_Kontakt.DataSource = tbl
        ComboBox_Kontakt.DisplayMember = "Name"
        ComboBox_Kontakt.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' Alle Karten, die neueste zuerst, mit der Zahl der Stunden, die schon über sie laufen.
    ''' </summary>
    Public Sub LadeReitkarten()
        DataGridView_Reitkarten.Rows.Clear()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' The subquery counts the Kontakt_Termine rows that carry this card's number. The LEFT
            ' JOIN keeps cards whose contact row is missing; their Namen is DBNull, which ToString
            ' turns into an empty string.
            cmd.CommandText = "SELECT Reitkarte.ID_RK, Reitkarte.Datum, Kontakt.Namen, Reitkarte.Einheiten, Reitkarte.Preis, " &
                              "(SELECT COUNT(*) FROM Kontakt_Termine WHERE Kontakt_Termine.ID_RK = Reitkarte.ID_RK) AS Genutzt " &
                              "FROM Reitkarte LEFT JOIN Kontakt ON Kontakt.ID_Kontakt = Reitkarte.ID_Kontakt ORDER BY Reitkarte.ID_RK DESC"
            reader = cmd.ExecuteReader
            While reader.Read
                ' The grid order differs from the SELECT order: Genutzt is placed before Preis,
                ' matching the headers.
                DataGridView_Reitkarten.Rows.Add(CInt(reader("ID_RK")), reader("Datum").ToString, reader("Namen").ToString, reader("Einheiten").ToString, reader("Genutzt").ToString, reader("Preis").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitkarten LadeReitkarten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' ClearSelection keeps any row from looking chosen while the detail area is empty.
        DataGridView_Reitkarten.ClearSelection()
    End Sub

    ''' <summary>
    ''' Leeren resets ID_Reitkarte to 0 along with the fields, which disables the actions that check
    ''' it.
    ''' </summary>
    Private Sub Leeren()
        ID_Reitkarte = 0
        Text_Nummer.Text = String.Empty
        Label_Austellungsdatum.Text = String.Empty
        Label_Kontakt.Text = String.Empty
        Label_Einheiten.Text = String.Empty
        Label_Genutzt.Text = String.Empty
        Label_Preis.Text = String.Empty
        RichTextKontaktBemerkung.Text = String.Empty
        DataGridView_Termine.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Zeigt die Karte mit der Nummer ID und die Stunden, die über sie laufen; False, wenn es sie
    ''' nicht gibt.
    ''' </summary>
    Public Function LadeReitkarte(ByVal ID As Integer) As Boolean
        ' Leeren runs first, so an unknown ID leaves an empty detail area and ID_Reitkarte 0,
        ' which becomes the False result.
        Leeren()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' @ID_RK is bound once and serves both queries, because only CommandText changes
            ' between them.
            cmd.Parameters.AddWithValue("@ID_RK", ID)
            cmd.CommandText = "SELECT Reitkarte.*, Kontakt.Namen FROM Reitkarte LEFT JOIN Kontakt ON Kontakt.ID_Kontakt = Reitkarte.ID_Kontakt WHERE Reitkarte.ID_RK = @ID_RK"
            reader = cmd.ExecuteReader
            While reader.Read
                ID_Reitkarte = CInt(reader("ID_RK"))
                Text_Nummer.Text = CStr(ID_Reitkarte)
                Label_Austellungsdatum.Text = reader("Datum").ToString
                Label_Kontakt.Text = reader("Namen").ToString
                Label_Einheiten.Text = reader("Einheiten").ToString
                Label_Preis.Text = reader("Preis").ToString
                RichTextKontaktBemerkung.Text = reader("Bemerkung").ToString
            End While
            reader.Close()
            ' The hours are read only when the card was found.
            If ID_Reitkarte > 0 Then
                cmd.CommandText = "SELECT Termine.Datum, Termine.Zeit, Termine.ZeitEnde, Termine.Betreff, Termine.Status FROM Kontakt_Termine JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine WHERE Kontakt_Termine.ID_RK = @ID_RK ORDER BY Termine.UNIXTime DESC"
                reader = cmd.ExecuteReader
                While reader.Read
                    ' The time column joins start and end, e.g. "10:00 - 11:00". The status number
                    ' is turned into text by GetTerminStatusString.
                    DataGridView_Termine.Rows.Add(reader("Datum").ToString, reader("Zeit").ToString & " - " & reader("ZeitEnde").ToString, reader("Betreff").ToString, GetTerminStatusString(reader("Status")))
                End While
                reader.Close()
                ' The count is the number of hour rows just added to the grid, e.g. 3 rows give
                ' "(davon genutzt: 3)".
                Label_Genutzt.Text = "(davon genutzt: " & DataGridView_Termine.Rows.Count & ")"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitkarten LadeReitkarte", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Parameters are cleared in Finally, so the next command on the shared object starts
            ' empty even after an error.
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return ID_Reitkarte > 0
    End Function

    Private Sub DataGridView_Reitkarten_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Reitkarten.CellClick
        ' A click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        LadeReitkarte(CInt(DataGridView_Reitkarten.Rows(e.RowIndex).Cells(0).Value))
    End Sub

    ''' <summary>
    ''' Eine Kartennummer eingeben und mit Enter die Karte zeigen.
    ''' </summary>
    Private Sub Text_Nummer_KeyDown(sender As Object, e As KeyEventArgs) Handles Text_Nummer.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' SuppressKeyPress keeps the Enter key from reaching the text box.
        e.SuppressKeyPress = True
        ' The text is saved because LadeReitkarte calls Leeren, which empties Text_Nummer; on
        ' failure it is put back. Val reads leading digits, so "12a" gives 12 and "abc" gives 0,
        ' which finds no card.
        Dim Nummer As String = Text_Nummer.Text
        If Not LadeReitkarte(CInt(Val(Nummer))) Then
            Text_Nummer.Text = Nummer
            MessageBox.Show("Es gibt keine Ausbildungskarte mit der Nummer " & Nummer & ".", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the right is "N", after showing the message; callers then exit.
    ''' </summary>
    Private Function Keine_Rechte(ByVal Recht As Integer) As Boolean
        If MDI.RechteString(Recht) <> "N" Then Return False
        MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function

    ''' <summary>
    ''' Stellt eine neue Karte für den gewählten Kontakt aus und zeigt sie.
    ''' </summary>
    Private Sub Button_Ausstellen_Click(sender As Object, e As EventArgs) Handles Button_Ausstellen.Click
        If Keine_Rechte(62) Then Exit Sub
        ' Appending "" turns a Nothing SelectedValue into "", and Val gives 0. The blank combo row
        ' also gives 0.
        Dim Kontakt As Integer = CInt(Val(ComboBox_Kontakt.SelectedValue & ""))
        If Kontakt <= 0 Then
            MessageBox.Show("Bitte wählen Sie aus, für wen die Karte ausgestellt wird.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' IsNumeric is checked here so that CDbl on the price below cannot fail on text.
        If Not IsNumeric(TextBox_Preis.Text) Then
            MessageBox.Show("Bitte geben Sie einen Preis ein.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Neu As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", Kontakt)
            cmd.Parameters.AddWithValue("@Datum", Date.Today.ToShortDateString)
            cmd.Parameters.AddWithValue("@UNIXDatum", CStr(GetTimestamp(Date.Today)))
            cmd.Parameters.AddWithValue("@Einheiten", CInt(NumericUpDown_Einheiten.Value))
            ' The price is stored as text with two decimals, e.g. input 35 becomes "35.00" or
            ' "35,00" depending on culture. Bemerkung starts as an empty literal.
            cmd.Parameters.AddWithValue("@Preis", CDbl(TextBox_Preis.Text).ToString("0.00"))
            ' Appending "" makes the user value a string even when Benutzer_ID is Nothing.
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID & "")
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            cmd.CommandText = "insert into Reitkarte (ID_Kontakt,Datum,UNIXDatum,Einheiten,Preis,Bemerkung,EquusUser,Last_Change) values (@ID_Kontakt,@Datum,@UNIXDatum,@Einheiten,@Preis,'',@EquusUser,@Last_Change)"
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' LetzteID supplies the query text for the last inserted ID. It runs on the same
            ' still-open connection right after the insert. On any error Neu stays 0 and no card
            ' is shown.
            cmd.CommandText = New DBinterface().LetzteID()
            Neu = CInt(cmd.ExecuteScalar())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitkarten Ausstellen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The list is reloaded before the new card is displayed, so the list includes it.
        LadeReitkarten()
        If Neu > 0 Then LadeReitkarte(Neu)
    End Sub

    ''' <summary>
    ''' Speichert die Bemerkung der gezeigten Karte.
    ''' </summary>
    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        If ID_Reitkarte = 0 Then Exit Sub
        If Keine_Rechte(63) Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Only Bemerkung is changed, together with the user and time of the change.
            cmd.Parameters.AddWithValue("@Bemerkung", RichTextKontaktBemerkung.Text)
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID & "")
            cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
            cmd.Parameters.AddWithValue("@ID_RK", ID_Reitkarte)
            cmd.CommandText = "update Reitkarte set Bemerkung = @Bemerkung, EquusUser = @EquusUser, Last_Change = @Last_Change where ID_RK = @ID_RK"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitkarten Speichern", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub ToolStripButton_Löschen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Löschen.Click
        If ID_Reitkarte = 0 Then Exit Sub
        If Keine_Rechte(64) Then Exit Sub
        ' Any answer other than Yes cancels, and No is the default button.
        If MessageBox.Show("Möchten Sie die Ausbildungskarte Nr. " & ID_Reitkarte & " löschen?", "Ausbildungskarte löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_RK", ID_Reitkarte)
            ' Only the Reitkarte row is deleted. This statement does not change Kontakt_Termine
            ' rows that carry its number.
            cmd.CommandText = "delete from Reitkarte where ID_RK = @ID_RK"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitkarten Löschen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The detail area is cleared and the list reloaded whether or not the delete succeeded, so
        ' the list reflects the database.
        Leeren()
        LadeReitkarten()
    End Sub

    Private Sub ToolStripButton_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Aktualisieren.Click
        ' The shown number is kept and the card reloaded, so its details and hours are refreshed
        ' along with the combo and the list.
        Dim Gezeigt As Integer = ID_Reitkarte
        BindComboKontakt()
        LadeReitkarten()
        If Gezeigt > 0 Then LadeReitkarte(Gezeigt)
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        ' Printing needs a shown card. Preview and print dialog share one document with a new
        ' report maker.
        If ID_Reitkarte = 0 Then Exit Sub
        ReportDocument_Reitkarte.ReportMaker = New Drucken_Reitkarten
        Dim Vorschau As New Drucken_Vorschau
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_Reitkarte
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Reitkarte
        Vorschau.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
