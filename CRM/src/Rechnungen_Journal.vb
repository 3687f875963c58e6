Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Journal der bezahlten Rechnungen (Status 3) im Zeitraum mit Summe der Zahlbeträge
''' </summary>
Public Class Rechnungen_Journal

    ''' <summary>
    ''' These fields have no declared type, so they are Object and every call on them binds late at
    ''' run time. DBconnect refills them before each load.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String

    Private Sub Rechnungen_Journal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The range starts on 1 January of the current year and ends today, and the list is loaded
        ' once with that range.
        DateTimePicker_Von.Value = New Date(Date.Today.Year, 1, 1)
        DateTimePicker_Bis.Value = Date.Today
        LadeRechnungenliste()
    End Sub

    ''' <summary>
    ''' DBconnect builds a new DBinterface and takes its connection, command, reader and connection
    ''' string. LadeRechnungenliste calls it first, so each reload works on fresh objects.
    ''' </summary>
    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    ''' <summary>
    ''' Wie der Bericht Drucken_Rechnung_Journal: Zahlbetrag, ohne Zahlbetrag der Rechnungsbetrag
    ''' </summary>
    Public Function LadeRechnungenliste()
        DBconnect()
        Dim rInfo As New RechnungInfo
        Dim Summe As Double = 0
        With DataGridView_Rechnungen
            ' Rows are cleared and the columns are set up again on every call, so a reload
            ' replaces the list instead of adding to it.
            .Rows.Clear()
            .ColumnCount = 7
            .Columns(0).Name = "ID_Rechnung"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Rechnungsnummer"
            .Columns(3).Name = "Rechnung an"
            .Columns(4).Name = "Rechnungsbetrag"
            .Columns(5).Name = "Zahlbetrag"
            .Columns(6).Name = "Bezahlt am"
            ' The hidden column 0 holds the invoice ID that the double-click handler reads back.
            .Columns(0).Visible = False
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Rechnung where RechnungsdatumUNIX >= @Von and RechnungsdatumUNIX <= @Bis and Status = '3' order by RechnungsdatumUNIX desc;"
            ' The command may still carry parameters from earlier use, so they are cleared before
            ' @Von and @Bis are bound. Both bounds are inclusive, and .Date cuts each picker value
            ' to midnight.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
            reader = cmd.ExecuteReader
            Do While reader.Read
                Dim Rechnungsbetrag As String = rInfo.Get_Rechnung_Gesamtbetrag_String(CInt(reader("ID_Rechnung")))
                Dim Zahlbetrag As Double
                ' Example: a row whose ZahlBetrag is empty fails TryParse, so the invoice total
                ' string is converted with CDbl and used instead. If that string is not numeric,
                ' CDbl throws and the Catch ends the load with only the rows added so far.
                If Not Double.TryParse(reader("ZahlBetrag").ToString, Zahlbetrag) Then Zahlbetrag = CDbl(Rechnungsbetrag)
                ' Summe adds exactly the value shown in column 5, so the label matches that
                ' column.
                Summe += Zahlbetrag
                ' Company and name are joined with a space and trimmed, so a missing part leaves
                ' no stray blank.
                DataGridView_Rechnungen.Rows.Add(reader("ID_Rechnung").ToString, reader("Rechnungsdatum").ToString, reader("Rechnungsnummer").ToString,
                                                 (reader("Rech_Firma").ToString & " " & reader("Rech_Namen").ToString).Trim, Rechnungsbetrag & " €", Zahlbetrag.ToString("#0.00") & " €", reader("Bezahldatum").ToString)
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Rechnungsjournal laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes the connection on success and on error; the reader is closed only on
            ' the success path.
            conn.Close()
        End Try
        ' The label is set after the Try, so after an error it shows the sum of the rows already
        ' loaded. Example: 50 and 25.5 give "Summe Zahlbetrag: 75,50 €" under a German culture.
        Label_Summe.Text = "Summe Zahlbetrag: " & Summe.ToString("#0.00") & " €"
    End Function

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        LadeRechnungenliste()
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        If MDI.RechteString(98) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A new report maker is assigned on each click. The same document goes to the print dialog
        ' and the preview control, so both use it.
        ReportDocument_Rechnungsjournal.ReportMaker = New Drucken_Rechnung_Journal
        Dim drucken As New Drucken_Vorschau
        drucken.PrintDialog_Vorschau.Document = ReportDocument_Rechnungsjournal
        drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Rechnungsjournal
        drucken.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub DataGridView_Rechnungen_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Rechnungen.CellDoubleClick
        ' CurrentRow is Nothing when the grid is empty.
        If DataGridView_Rechnungen.CurrentRow Is Nothing Then Exit Sub
        Dim Beleg As New Rechnung_Beleg
        ' The ID must be set before Lade_Rechnungs_Details, which loads the invoice for that ID.
        Beleg.ID_Rechnung = DataGridView_Rechnungen.CurrentRow.Cells(0).Value
        Beleg.Lade_Rechnungs_Details()
        Beleg.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
