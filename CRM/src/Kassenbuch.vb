Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Kassenbuch: bar bezahlte Posten (Zahlart 2, Status 1) nach Bezahldatum, Anfangs- und
''' Endbestand; Einnahmen und Ausgaben der Kasse werden hier gebucht.
''' </summary>
Public Class Kassenbuch

    ''' <summary>
    ''' Filled by DBconnect from a fresh DBinterface on every load. The fields are declared without
    ''' a type, so their members are resolved late, at run time.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String

    Private Sub Kassenbuch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives the first day of the current month. On the 17th, AddDays(1 - 17) goes back 16 days
        ' to the 1st.
        DateTimePicker_Von.Value = Date.Today.AddDays(1 - Date.Today.Day)
        DateTimePicker_Bis.Value = Date.Today
        LadeKassenbuch()
    End Sub

    ''' <summary>
    ''' Replaces the connection, command and reader with new ones from DBinterface, together with
    ''' the connection string. LadeKassenbuch calls it first on every load.
    ''' </summary>
    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the cash posts paid between Von and Bis, then shows the opening and
    ''' closing balances, which KassenbuchInfo computes separately. It runs on form load, on the
    ''' refresh button and after every cash booking.
    ''' </summary>
    Public Function LadeKassenbuch()
        DBconnect()
        Dim Kasse As New KassenbuchInfo
        Dim PI As New PostenInfo
        With DataGridView_Kasse
            ' Rows are cleared and the columns are reset on every call, so repeated loads do not
            ' add to the previous result.
            .Rows.Clear()
            .ColumnCount = 7
            .Columns(0).Name = "ID_Posten"
            .Columns(1).Name = "Bezahlt am"
            .Columns(2).Name = "E/A"
            .Columns(3).Name = "Beleg-Nr."
            .Columns(4).Name = "Buchungstext"
            .Columns(5).Name = "MwSt"
            .Columns(6).Name = "Betrag"
            .Columns(0).Visible = False
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Posten where BezahldatumUNIX >= @Von and BezahldatumUNIX <= @Bis and Zahlart = '2' and Status = '1' order by BezahldatumUNIX asc;"
            cmd.Parameters.Clear()
            ' Both bounds are the start of the picked day as a timestamp. Bis is inclusive, so
            ' posts stamped with the start of the Bis day are listed.
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' The receipt number is the post's invoice number. A post without an invoice
                ' number gets its receipt number with a "Q-" prefix instead.
                Dim Beleg As String = PI.Get_Rechnungsnummer(CInt(reader("ID_Posten")))
                If Beleg = "" Then Beleg = "Q-" & PI.Get_Quittungssnummer(CInt(reader("ID_Posten")))
                ' The values must follow the order of the seven column names set above.
                ' GetBuchungsartString turns the stored Buchungsart into the E/A text.
                DataGridView_Kasse.Rows.Add(reader("ID_Posten").ToString, reader("Bezahldatum").ToString, GetBuchungsartString(reader("Buchungsart")), Beleg,
                                            reader("Postentext").ToString, reader("MWST").ToString & " %", reader("Bruttobetrag").ToString & " €")
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Kassenbuch laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' The opening balance is the balance at the end of the day before Von, so Von 1 March
        ' counts everything paid before 1 March. Both labels count every cash post up to their
        ' day, not only the rows shown.
        Label_Anfangsbestand.Text = "Anfangsbestand: " & Kasse.Zeige_KassenBestand(DateTimePicker_Von.Value.AddDays(-1)) & " €"
        Label_Summe.Text = "Kassenbestand: " & Kasse.Zeige_KassenBestand(DateTimePicker_Bis.Value) & " €"
    End Function

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        LadeKassenbuch()
    End Sub

    ''' <summary>
    ''' Öffnet Posten_neu als Kassenbuchung (bar, sofort bezahlt)
    ''' </summary>
    Private Sub Kassenbuchung(ByVal Einnahme As Boolean)
        ' Right 66 gates new posts here and on the contact card alike.
        If MDI.RechteString(66) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The dialog gets its connection and fills its VAT and contact lists before EinnahmeKasse
        ' or AusgabeKasse presets it as a cash booking.
        Dim NeuerPosten As New Posten_neu
        NeuerPosten.DBconnect()
        NeuerPosten.BindCombo_MWST()
        NeuerPosten.BindCombo_Kontakte()
        If Einnahme Then NeuerPosten.EinnahmeKasse() Else NeuerPosten.AusgabeKasse()
        ' ShowDialog is modal, so the reload below runs only after the dialog closes and then
        ' includes any saved booking.
        NeuerPosten.ShowDialog()
        LadeKassenbuch()
    End Sub

    Private Sub ToolStripButton_Einnahme_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Einnahme.Click
        Kassenbuchung(True)
    End Sub

    Private Sub ToolStripButton_Ausgabe_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Ausgabe.Click
        Kassenbuchung(False)
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        ' A new report maker is created for each print. The same ReportDocument feeds both the
        ' print dialog and the preview, which opens as a docked, non-modal document tab.
        ReportDocument_Kassenbuch.ReportMaker = New Drucken_Finanzen_Kassenbuch
        Dim drucken As New Drucken_Vorschau
        drucken.PrintDialog_Vorschau.Document = ReportDocument_Kassenbuch
        drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Kassenbuch
        drucken.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
