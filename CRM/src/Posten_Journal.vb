Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Journal der bezahlten Posten (Status 1) im Zeitraum, wahlweise nur Einnahmen oder Ausgaben,
''' je Mandant, mit Saldo (Ausgaben negativ)
''' </summary>
Public Class Posten_Journal

    Dim conn, cmd, reader
    Dim DatenbankString As String
    Dim Geladen As Boolean = False

    Private Sub Posten_Journal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the start to the first day of the current month: on the 17th, AddDays(1 - 17) moves
        ' back 16 days to the 1st.
        DateTimePicker_Von.Value = Date.Today.AddDays(1 - Date.Today.Day)
        DateTimePicker_Bis.Value = Date.Today
        ComboBox_Anzeige.Items.AddRange(New Object() {"Alle Posten", "Einnahmen", "Ausgaben"})
        ComboBox_Anzeige.SelectedIndex = 0
        BindComboMandant()
        ComboBox_Mandant.Enabled = MDI.Multimandant
        ' Geladen is set only after both combo boxes are filled, because setting SelectedIndex and
        ' DataSource raises SelectedIndexChanged, and Filter_Changed must not reload the list
        ' during setup.
        Geladen = True
        LadePostenliste()
    End Sub

    ''' <summary>
    ''' Fills the shared conn, cmd, reader and DatenbankString fields from a new DBinterface; each
    ''' loader calls it before opening the connection.
    ''' </summary>
    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Public Function BindComboMandant()
        DBconnect()
        Dim dt As New DataTable("Bind")
        dt.Columns.Add("ID_Mandant", GetType(Integer))
        dt.Columns.Add("Firma", GetType(String))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT ID_Mandant,Firma FROM Mandant order by ID_Mandant"
            ' Clears any parameters left on the command by an earlier query.
            cmd.Parameters.Clear()
            reader = cmd.ExecuteReader
            Do While reader.Read
                dt.Rows.Add(CInt(reader("ID_Mandant")), reader("Firma").ToString)
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Postenjournal - BindCombo Mandant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' The binding runs after the Finally block, so the combo box still gets the table,
        ' possibly empty, when the query failed.
        With ComboBox_Mandant
            .DataSource = dt
            .DisplayMember = "Firma"
            .ValueMember = "ID_Mandant"
        End With
    End Function

    ''' <summary>
    ''' Builds the posting query and adds the parameter values, as strings, to the given dictionary;
    ''' the caller must pass an empty dictionary, since Add throws on a key that is already there.
    ''' </summary>
    Private Function Abfrage(ByVal Werte As Dictionary(Of String, String)) As String
        Dim SQL As String = "SELECT * FROM Posten where (UNIXDatum >= @Von and UNIXDatum <= @Bis) and Status = '1' and ID_Mandant = @ID_Mandant"
        ' Both bounds use the picked date's midnight (.Date), so the time part of either picker
        ' does not matter.
        Werte.Add("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
        Werte.Add("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
        ' Falls back to Mandant 1 when no Mandant is selected.
        Werte.Add("@ID_Mandant", CStr(If(ComboBox_Mandant.SelectedValue, 1)))
        ' Maps the display choice to Buchungsart: "Einnahmen" (index 1) gives 0, "Ausgaben" (index
        ' 2) gives 1, and "Alle Posten" adds no filter.
        If ComboBox_Anzeige.SelectedIndex > 0 Then
            SQL &= " and Buchungsart = @Buchungsart"
            Werte.Add("@Buchungsart", CStr(ComboBox_Anzeige.SelectedIndex - 1))
        End If
        Return SQL & " order by UNIXDatum desc;"
    End Function

    Public Function LadePostenliste()
        DBconnect()
        Dim Kontakt As New KontaktInfo
        Dim PI As New PostenInfo
        Dim Saldo As Double = 0
        Dim Werte As New Dictionary(Of String, String)
        With DataGridView_Posten
            ' The rows are cleared and the columns are set again on every load, so repeated calls
            ' do not stack rows.
            .Rows.Clear()
            .ColumnCount = 9
            .Columns(0).Name = "ID_Posten"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "E/A"
            .Columns(3).Name = "Buchungstext"
            .Columns(4).Name = "MwSt"
            .Columns(5).Name = "Betrag"
            .Columns(6).Name = "Bezahlart"
            .Columns(7).Name = "Bezahlt am"
            .Columns(8).Name = "Kontakt"
            .Columns(0).Visible = False
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = Abfrage(Werte)
            cmd.Parameters.Clear()
            For Each w In Werte
                cmd.Parameters.AddWithValue(w.Key, w.Value)
            Next
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' Val stops reading at a comma, so commas become dots first: "12,50" gives 12.5
                ' instead of 12.
                Dim Betrag As Double = Val(reader("Bruttobetrag").ToString.Replace(",", "."))
                ' Expenses (Buchungsart 1) are negated, so the saldo subtracts them and the E/A
                ' column is derived from the sign.
                If reader("Buchungsart").ToString = "1" Then Betrag = -Betrag
                Saldo += Betrag
                DataGridView_Posten.Rows.Add(reader("ID_Posten").ToString, reader("Datum").ToString, If(Betrag < 0, "A", "E"), reader("Postentext").ToString,
                                             reader("MWST").ToString & " %", Betrag.ToString("#0.00") & " €", PI.Get_Zahlart_String(CInt(Val(reader("Zahlart").ToString))),
                                             reader("Bezahldatum").ToString, Kontakt.Get_Kontakt_Namen(reader("ID_Kontakt")))
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Postenjournal laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' The saldo is written even after an error and then covers only the rows read before it.
        Label_Summe.Text = "Saldo: " & Saldo.ToString("#0.00") & " €"
    End Function

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        LadePostenliste()
    End Sub

    Private Sub Filter_Changed(sender As Object, e As EventArgs) Handles ComboBox_Anzeige.SelectedIndexChanged, ComboBox_Mandant.SelectedIndexChanged
        ' Ignores the change events raised while the form is still loading.
        If Geladen Then LadePostenliste()
    End Sub

    ''' <summary>
    ''' Der Bericht führt SQL_Drucken ohne Parameter aus; die Werte sind Zahlen aus dem Filter.
    ''' </summary>
    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        ' Reuses Abfrage with a fresh dictionary, so the printout uses the same filter as the
        ' grid.
        Dim Werte As New Dictionary(Of String, String)
        Dim SQL As String = Abfrage(Werte)
        For Each w In Werte
            ' Each placeholder is replaced by its value converted to Long and quoted, for example
            ' @ID_Mandant becomes '2'; a value that is not numeric makes CLng throw.
            SQL = SQL.Replace(w.Key, "'" & CLng(w.Value) & "'")
        Next
        Dim dr As New Drucken_Finanzen_Postenjournal
        dr.SQL_Drucken = SQL
        ReportDocument_Postenjournal.ReportMaker = dr
        Dim drucken As New Drucken_Vorschau
        drucken.PrintDialog_Vorschau.Document = ReportDocument_Postenjournal
        drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Postenjournal
        ' Shows the preview as a docked document in the main window's dock panel.
        drucken.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
