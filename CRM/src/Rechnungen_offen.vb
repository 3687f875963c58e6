Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Gebuchte, noch nicht bezahlte Rechnungen (Status 2) im Zeitraum: bezahlen, stornieren, drucken
''' </summary>
Public Class Rechnungen_offen

    ''' <summary>
    ''' These are late-bound Object fields, refilled by DBconnect at the start of every load.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String

    Private Sub Rechnungen_offen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The right is checked before anything is loaded. Me.Close followed by Exit Sub leaves the
        ' form without setting dates or querying.
        If MDI.RechteString(97) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        DateTimePicker_Von.Value = New Date(Date.Today.Year, 1, 1)
        DateTimePicker_Bis.Value = Date.Today
        LadeRechnungenliste()
    End Sub

    ''' <summary>
    ''' DBconnect takes a fresh connection, command, reader and connection string from a new
    ''' DBinterface.
    ''' </summary>
    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    ''' <summary>
    ''' Lädt die offenen Rechnungen wie der Bericht Drucken_Rechnung_offene_Rechnungen und summiert sie
    ''' </summary>
    Public Function LadeRechnungenliste()
        DBconnect()
        Dim rInfo As New RechnungInfo
        Dim Summe As Double = 0
        With DataGridView_Rechnungen
            .Rows.Clear()
            .ColumnCount = 6
            .Columns(0).Name = "ID_Rechnung"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Rechnungsnummer"
            .Columns(3).Name = "Rechnung an"
            .Columns(4).Name = "Fällig am"
            .Columns(5).Name = "Betrag"
            .Columns(0).Visible = False
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Only status '2' rows within the inclusive date range are read, newest first. The
            ' bounds come from the pickers cut to midnight.
            cmd.CommandText = "SELECT * FROM Rechnung where RechnungsdatumUNIX >= @Von and RechnungsdatumUNIX <= @Bis and Status = '2' order by RechnungsdatumUNIX desc;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' The total is taken as a Double per invoice, so the same value feeds both the sum
                ' and the displayed amount.
                Dim Betrag As Double = rInfo.Get_Gesamtbetrag_Double(reader("ID_Rechnung").ToString)
                Summe += Betrag
                ' Column 4 shows DatumFaellig as stored; the amount is formatted "#0.00" with a
                ' euro sign.
                DataGridView_Rechnungen.Rows.Add(reader("ID_Rechnung").ToString, reader("Rechnungsdatum").ToString, reader("Rechnungsnummer").ToString,
                                                 (reader("Rech_Firma").ToString & " " & reader("Rech_Namen").ToString).Trim, reader("DatumFaellig").ToString, Betrag.ToString("#0.00") & " €")
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Offene Rechnungen laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' The label is set after the Try, so after an error it sums only the rows loaded before
        ' it.
        Label_Summe.Text = "Summe: " & Summe.ToString("#0.00") & " €"
    End Function

    ''' <summary>
    ''' The function returns 0 when no row is current, and the callers treat 0 as "nothing
    ''' selected". Otherwise the hidden ID column is converted with CInt.
    ''' </summary>
    Private Function Gewaehlte_Rechnung() As Integer
        If DataGridView_Rechnungen.CurrentRow Is Nothing Then Return 0
        Return CInt(DataGridView_Rechnungen.CurrentRow.Cells(0).Value)
    End Function

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        LadeRechnungenliste()
    End Sub

    Private Sub ToolStripButton_Bezahlt_buchen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Bezahlt_buchen.Click
        ' Booking a payment needs its own right, checked before the selection.
        If MDI.RechteString(94) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Gewaehlte_Rechnung() = 0 Then Exit Sub
        Dim rzahlung As New Rechnung_Zahlung
        ' The invoice ID goes to the dialog as a string. ShowDialog blocks, so the reload after it
        ' sees whatever the dialog saved.
        rzahlung.SetID(CStr(Gewaehlte_Rechnung()))
        rzahlung.ShowDialog()
        LadeRechnungenliste()
    End Sub

    ''' <summary>
    ''' Storno: Rechnung Status 4 (Stornodatum heute), ihre Posten Status 2 (storniert); die Posten
    ''' bleiben der Rechnung zugewiesen, damit die Stornorechnung sie druckt.
    ''' </summary>
    Private Sub ToolStripButton_Stornieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Stornieren.Click
        If MDI.RechteString(93) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The ID is read once and reused for the confirmation and the status change.
        Dim ID As Integer = Gewaehlte_Rechnung()
        If ID = 0 Then Exit Sub
        ' Button2 (No) is the default, so pressing Enter does not cancel the invoice. Column 2
        ' supplies the invoice number shown in the question.
        If MessageBox.Show("Möchten Sie die Rechnung " & DataGridView_Rechnungen.CurrentRow.Cells(2).Value & " stornieren?", "Rechnung stornieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim rInfo As New RechnungInfo
        ' After this call the invoice has status 4. The following reload therefore drops it,
        ' because the list shows status 2 only.
        rInfo.Set_RechnungsStatus_und_PostenStatus(ID, 4, 2, 2, Date.Today, 1)
        LadeRechnungenliste()
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        ' Same print path as the journal: a fresh report maker, one document shared by dialog and
        ' preview, docked as a tab.
        ReportDocument_offene_Rechnungen.ReportMaker = New Drucken_Rechnung_offene_Rechnungen
        Dim drucken As New Drucken_Vorschau
        drucken.PrintDialog_Vorschau.Document = ReportDocument_offene_Rechnungen
        drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_offene_Rechnungen
        drucken.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub DataGridView_Rechnungen_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Rechnungen.CellDoubleClick
        ' The selection is checked through Gewaehlte_Rechnung, and the ID goes to the receipt as a
        ' string.
        If Gewaehlte_Rechnung() = 0 Then Exit Sub
        Dim Beleg As New Rechnung_Beleg
        Beleg.ID_Rechnung = CStr(Gewaehlte_Rechnung())
        Beleg.Lade_Rechnungs_Details()
        Beleg.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
