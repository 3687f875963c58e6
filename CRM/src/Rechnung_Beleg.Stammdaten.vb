Partial Public Class Rechnung_Beleg
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Die Daten lädt der Öffner (NeueRechnung oder ID_Rechnung + Lade_Rechnungs_Details) vor Show.
    ''' </summary>
    Private Sub Rechnung_Beleg_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Position 95 of the rights string gates the whole form: a value of "N" shows the notice
        ' and closes the form before any control is set up.
        If MDI.RechteString(95) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        ' The mandant choice and the booking label are offered only when more than one mandant is
        ' in use.
        ComboBox_Mandant.Enabled = MDI.Multimandant
        Label_Buchung.Visible = MDI.Multimandant
        ' The posting-date filter group starts enabled or disabled according to the checkbox state
        ' at load time.
        GroupBox_Posten_Datum.Enabled = CheckBox_Datumsfilter.Checked
    End Sub

    ''' <summary>
    ''' Each call builds a new DBinterface and overwrites all the shared late-bound fields, so every
    ''' query method calls this first and then sets the connection string itself.
    ''' </summary>
    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        conn2 = DB.Connection_2
        cmd2 = DB.Command_2
        reader2 = DB.DataReader_2
        DatenbankString = DB.Datenbankstring
    End Function

    ''' <summary>
    ''' Bindet eine Auswahlliste an eine Stammtabelle: Zeile 0 "Bitte wählen...", dann die Einträge
    ''' nach ID, so dass der Index der ID entspricht. Die ID ist Text wie in Rechnung.Zahlart/Lieferart.
    ''' </summary>
    Private Sub BindeStammdaten(ByVal Combo As ComboBox, ByVal SQL As String, ByVal Spalte_ID As String, ByVal Spalte_Text As String)
        DBconnect()
        Dim dt As New DataTable("Bind")
        dt.Columns.Add("ID", GetType(String))
        dt.Columns.Add("Text", GetType(String))
        ' Row 0 is the placeholder with ID "0". Because the query sorts by ID, a row's index
        ' equals its ID only while the IDs run 1, 2, 3 without gaps.
        dt.Rows.Add("0", "Bitte wählen...")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            ' The statement takes no parameters, and clearing drops any left from earlier use of
            ' the command object.
            cmd.Parameters.Clear()
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' Both columns are stored as text via ToString, so the ValueMember compares as a
                ' string.
                dt.Rows.Add(reader(Spalte_ID).ToString, reader(Spalte_Text).ToString)
            Loop
            reader.Close()
        Catch ex As Exception
            ' The caption names the text column that failed. The table read so far, at least the
            ' placeholder row, is still bound below.
            MessageBox.Show(ex.Message, "Fehler: Rechnung Beleg - " & Spalte_Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' Binding comes after the Finally, so the combo is bound even when the query failed.
        With Combo
            .DataSource = dt
            .DisplayMember = "Text"
            .ValueMember = "ID"
        End With
    End Sub

    Public Function BindComboZahlart()
        BindeStammdaten(ComboBox_Zahlart, "SELECT ID_Zahlart,Zahlart FROM Rechnung_Zahlart order by ID_Zahlart", "ID_Zahlart", "Zahlart")
    End Function

    Public Function BindComboLieferart()
        BindeStammdaten(ComboBox_Lieferung, "SELECT ID_Lieferart,Lieferart FROM Rechnung_Lieferart order by ID_Lieferart", "ID_Lieferart", "Lieferart")
    End Function

    ''' <summary>
    ''' Zeigt die Posten der Rechnung (Spalte 0 = ID_Posten), die Summe brutto und die MwSt.
    ''' </summary>
    Public Function Zeige_zugewiesene_Posten()
        DBconnect()
        With DataGrid_Positionen
            ' Clearing the rows first and resetting the columns lets repeated calls rebuild the
            ' grid instead of appending to it.
            .Rows.Clear()
            .ColumnCount = 6
            .Columns(0).Name = "ID_Posten"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Buchungstext"
            .Columns(3).Name = "Menge"
            .Columns(4).Name = "MwSt"
            .Columns(5).Name = "Betrag"
            .Columns(0).Visible = False
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Posten.ID_Posten,Posten.Datum,Posten.Postentext,Posten.Menge,Posten.ME,Posten.MWST,Posten.Bruttobetrag FROM Posten JOIN Rechnung_Posten ON Posten.ID_Posten = Rechnung_Posten.ID_Posten where Rechnung_Posten.ID_Rechnung = @ID_Rechnung order by Posten.UNIXDatum;"
            cmd.Parameters.Clear()
            ' A Nothing ID is sent as an empty string rather than as a null parameter.
            cmd.Parameters.AddWithValue("@ID_Rechnung", If(ID_Rechnung, ""))
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' Menge and ME are joined with a space, e.g. "2" and "Std" give "2 Std". MwSt gets
                ' " %" and the amount " €", and no value is reformatted.
                DataGrid_Positionen.Rows.Add(reader("ID_Posten").ToString, reader("Datum").ToString, reader("Postentext").ToString, reader("Menge").ToString & " " & reader("ME").ToString, reader("MWST").ToString & " %", reader("Bruttobetrag").ToString & " €")
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Rechnung Beleg - Zugewiesene Posten", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' Val reads the leading number of the ID text, so "12" gives 12 and "" gives 0. The total
        ' and the VAT text come from RechnungInfo after the connection has closed.
        Label_Rechnung_Summe_brutto.Text = rInfo.Get_Rechnung_Gesamtbetrag_String(CInt(Val(ID_Rechnung))) & " €"
        RichTextBox_MWST.Text = rInfo.Get_MwSt(CInt(Val(ID_Rechnung)))
    End Function

End Class
