Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Gespeicherte, noch nicht gebuchte Rechnungen (Status 1); Doppelklick öffnet den Beleg
''' </summary>
Public Class Rechnungen_ungebucht

    ''' <summary>
    ''' These are late-bound Object fields, refilled by DBconnect before each load.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String

    Private Sub Rechnungen_ungebucht_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without the right, the form closes during Load and Exit Sub skips the query.
        If MDI.RechteString(88) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        ' Unlike the other invoice lists, there is no date range here; all unbooked invoices are
        ' loaded.
        LadeRechnungenliste()
    End Sub

    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Public Sub LadeRechnungenliste()
        DBconnect()
        Dim rInfo As New RechnungInfo
        With DataGridView_Rechnungen
            .Rows.Clear()
            .ColumnCount = 5
            .Columns(0).Name = "ID_Rechnung"
            .Columns(1).Name = "Datum"
            ' The column named Beleg shows the Rechnungsnummer field.
            .Columns(2).Name = "Beleg"
            .Columns(3).Name = "Rechnung an"
            .Columns(4).Name = "Betrag"
            .Columns(0).Visible = False
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Rows are ordered by ID descending, so the most recently created invoice comes first.
            ' The command takes no parameters, but leftover ones are still cleared.
            cmd.CommandText = "SELECT * FROM Rechnung where Status = '1' order by ID_Rechnung desc;"
            cmd.Parameters.Clear()
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' Each row asks RechnungInfo for its total by the integer ID. No sum is kept in
                ' this list.
                DataGridView_Rechnungen.Rows.Add(reader("ID_Rechnung").ToString, reader("Rechnungsdatum").ToString, reader("Rechnungsnummer").ToString,
                                                 (reader("Rech_Firma").ToString & " " & reader("Rech_Namen").ToString).Trim, rInfo.Get_Rechnung_Gesamtbetrag_String(CInt(reader("ID_Rechnung"))) & " €")
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Ungebuchte Rechnungen laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub ToolStripButton_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Aktualisieren.Click
        LadeRechnungenliste()
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        If MDI.RechteString(87) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Beleg As New Rechnung_Beleg
        ' NeueRechnung prepares an empty receipt before it is shown. This list is not reloaded
        ' here; Aktualisieren shows the new entry.
        Beleg.NeueRechnung()
        Beleg.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub DataGridView_Rechnungen_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Rechnungen.CellDoubleClick
        If DataGridView_Rechnungen.CurrentRow Is Nothing Then Exit Sub
        Dim Beleg As New Rechnung_Beleg
        ' The hidden ID column is assigned before the details are loaded, which depends on it.
        Beleg.ID_Rechnung = DataGridView_Rechnungen.CurrentRow.Cells(0).Value
        Beleg.Lade_Rechnungs_Details()
        Beleg.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
