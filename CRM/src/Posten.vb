Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Offene Posten (Status 0) im Zeitraum, wahlweise nur Einnahmen oder Ausgaben, je Mandant.
''' Neue Posten und Ausgaben werden über Posten_neu gebucht, ein Doppelklick ändert einen Posten.
''' </summary>
Public Class Posten

    ''' <summary>
    ''' The three fields are untyped, so every member call on them is late-bound. DBconnect fills
    ''' them with new objects from DBinterface before each database use.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String
    ''' <summary>
    ''' Stays False until Posten_Load has set the filters. While it is False, the
    ''' SelectedIndexChanged events raised as the combo boxes are filled and bound do not start a
    ''' reload. Load then loads the list once itself.
    ''' </summary>
    Dim Geladen As Boolean = False

    Private Sub Posten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default range runs from 1 January of the current year to today.
        DateTimePicker_Von.Value = New Date(Date.Today.Year, 1, 1)
        DateTimePicker_Bis.Value = Date.Today
        Comboox_Auswahl.Items.AddRange(New Object() {"Alle Posten", "Einnahmen", "Ausgaben"})
        Comboox_Auswahl.SelectedIndex = 0
        ' Binding the data source raises SelectedIndexChanged on ComboBox_Mandant. Geladen is
        ' still False here, so Filter_Changed ignores it.
        BindComboMandant()
        ' Without multi-client mode the box stays disabled on the entry selected by the binding,
        ' which comes from a list sorted by ID_Mandant.
        ComboBox_Mandant.Enabled = MDI.Multimandant
        Geladen = True
        LadePostenliste()
    End Sub

    ''' <summary>
    ''' Takes new connection, command and reader objects and the connection string from a new
    ''' DBinterface. Both the client binding and the list loading call it before they open the
    ''' connection.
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
            ' If the query fails, the empty table is still bound. SelectedValue is then Nothing,
            ' and Abfrage falls back to client 1.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT ID_Mandant,Firma FROM Mandant order by ID_Mandant"
            cmd.Parameters.Clear()
            reader = cmd.ExecuteReader
            Do While reader.Read
                dt.Rows.Add(CInt(reader("ID_Mandant")), reader("Firma").ToString)
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Posten - BindCombo Mandant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        With ComboBox_Mandant
            .DataSource = dt
            .DisplayMember = "Firma"
            .ValueMember = "ID_Mandant"
        End With
    End Function

    ''' <summary>
    ''' Abfrage der Liste mit ihren Parametern; Buchungsart nach der Auswahl (1 Einnahmen, 2 Ausgaben)
    ''' </summary>
    Private Function Abfrage(ByVal Werte As Dictionary(Of String, String)) As String
        ' Only items with Status 0, inside the chosen UNIX date range and for the chosen client,
        ' are selected. The values go into the caller's dictionary, which must start empty because
        ' Dictionary.Add throws on a repeated key.
        Dim SQL As String = "SELECT * FROM Posten where (UNIXDatum >= @Von and UNIXDatum <= @Bis) and Status = '0' and ID_Mandant = @ID_Mandant"
        Werte.Add("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.Date)))
        Werte.Add("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Value.Date)))
        ' If no client is selected, the value falls back to 1.
        Werte.Add("@ID_Mandant", CStr(If(ComboBox_Mandant.SelectedValue, 1)))
        ' The selection index maps to a stored Buchungsart one lower. Index 1 filters Buchungsart
        ' 0, and index 2 filters Buchungsart 1. Index 0 adds no filter.
        If Comboox_Auswahl.SelectedIndex > 0 Then
            SQL &= " and Buchungsart = @Buchungsart"
            Werte.Add("@Buchungsart", CStr(Comboox_Auswahl.SelectedIndex - 1))
        End If
        Return SQL & " order by UNIXDatum desc;"
    End Function

    Public Function LadePostenliste()
        DBconnect()
        Dim Kontakt As New KontaktInfo
        Dim Pferd As New PferdeInfo
        Dim Summe As Double = 0
        Dim Werte As New Dictionary(Of String, String)
        With DataGridView_Posten
            ' Rows are cleared and the nine columns are set again on every reload. The first
            ' column holds the Posten ID; it is hidden, and the double-click handler reads it.
            .Rows.Clear()
            .ColumnCount = 9
            .Columns(0).Name = "ID_Posten"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "E/A"
            .Columns(3).Name = "Buchungstext"
            .Columns(4).Name = "MwSt"
            .Columns(5).Name = "Betrag"
            .Columns(6).Name = "Postentyp"
            .Columns(7).Name = "auf Kontakt"
            .Columns(8).Name = "auf Pferd"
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
                ' The comma is replaced because Val reads only a dot as the decimal separator and
                ' stops at the first other character. For example, "12,50" becomes 12.5.
                Dim Betrag As Double = Val(reader("Bruttobetrag").ToString.Replace(",", "."))
                ' Buchungsart 1 counts as an expense and is subtracted; any other value is added.
                ' For example, an income of 100 and an expense of 30 give a sum of 70.
                If reader("Buchungsart").ToString = "1" Then Summe -= Betrag Else Summe += Betrag
                DataGridView_Posten.Rows.Add(reader("ID_Posten").ToString, reader("Datum").ToString, If(reader("Buchungsart").ToString = "1", "A", "E"), reader("Postentext").ToString,
                                             reader("MWST").ToString & " %", Betrag.ToString("#0.00") & " €", GetPostenTypString(reader("Postentyp")),
                                             Kontakt.Get_Kontakt_Namen(reader("ID_Kontakt")), Pferd.Get_Pferd_Namen_String(reader("ID_Pferd")))
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Offene Posten laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' The label is written even after an error. It then shows the sum of the rows read before
        ' the error.
        Label_Summe.Text = "Summe offene Posten: " & Summe.ToString("#0.00") & " €"
    End Function

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        LadePostenliste()
    End Sub

    Private Sub Filter_Changed(sender As Object, e As EventArgs) Handles Comboox_Auswahl.SelectedIndexChanged, ComboBox_Mandant.SelectedIndexChanged
        If Geladen Then LadePostenliste()
    End Sub

    ''' <summary>
    ''' Neuer Posten (Ausgabe = True: als Ausgabe), modal, danach neu laden
    ''' </summary>
    Private Sub Neuer_Posten(ByVal Ausgabe As Boolean)
        ' Right 66 set to "N" blocks both a new item and a new expense.
        If MDI.RechteString(66) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim NeuerPosten As New Posten_neu
        NeuerPosten.DBconnect()
        NeuerPosten.BindCombo_MWST()
        NeuerPosten.BindCombo_Kontakte()
        If Ausgabe Then NeuerPosten.AusgabeStandard()
        ' ShowDialog blocks until the dialog closes. The list is reloaded afterwards whether or
        ' not anything was saved.
        NeuerPosten.ShowDialog()
        NeuerPosten.Dispose()
        LadePostenliste()
    End Sub

    Private Sub ToolStripButton_Neuer_Posten_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neuer_Posten.Click
        Neuer_Posten(False)
    End Sub

    Private Sub ToolStripButton_Ausgabe_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Ausgabe.Click
        Neuer_Posten(True)
    End Sub

    Private Sub DataGridView_Posten_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Posten.CellDoubleClick
        If DataGridView_Posten.CurrentRow Is Nothing Then Exit Sub
        Dim NeuerPosten As New Posten_neu
        NeuerPosten.DBconnect()
        NeuerPosten.BindCombo_MWST()
        NeuerPosten.BindCombo_Kontakte()
        ' Cells(0) is the hidden ID_Posten column that LadePostenliste fills.
        NeuerPosten.LadePostenDetails(CInt(DataGridView_Posten.CurrentRow.Cells(0).Value), 1)
        NeuerPosten.ShowDialog()
        NeuerPosten.Dispose()
        LadePostenliste()
    End Sub

    ''' <summary>
    ''' Der Bericht führt SQL_Drucken ohne Parameter aus; die Werte sind Zahlen aus dem Filter.
    ''' </summary>
    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        Dim Werte As New Dictionary(Of String, String)
        Dim SQL As String = Abfrage(Werte)
        For Each w In Werte
            ' The report runs the text without parameters, so each placeholder is replaced by its
            ' value in quotes. CLng first turns every value into a whole number, so only digits go
            ' into the text, and it throws if a value is not numeric. No placeholder name is the
            ' start of another, so one Replace cannot alter another placeholder.
            SQL = SQL.Replace(w.Key, "'" & CLng(w.Value) & "'")
        Next
        Dim dr As New Drucken_Finanzen_offene_Posten
        dr.SQL_Drucken = SQL
        ReportDocument_offene_Posten.ReportMaker = dr
        Dim drucken As New Drucken_Vorschau
        drucken.PrintDialog_Vorschau.Document = ReportDocument_offene_Posten
        drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_offene_Posten
        ' The preview opens as a docked document tab and is not modal.
        drucken.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
