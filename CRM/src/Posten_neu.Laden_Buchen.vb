Partial Public Class Posten_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Der Öffner bindet MwSt und Kontakte (und lädt einen vorhandenen Posten) vor dem Anzeigen;
    ''' hier wird nur gebunden, was noch fehlt.
    ''' </summary>
    Private Sub Posten_neu_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The opener may already have bound lists and set selections before the form shows, so
        ' only missing connections and lists are created here; binding again would replace the
        ' data source and lose those selections.
        If conn Is Nothing Then DBconnect()
        If ComboBox_MwSt.DataSource Is Nothing Then BindCombo_MWST()
        If ComboBox_Kontakt.DataSource Is Nothing Then BindCombo_Kontakte()
        Binde_Auswahllisten()
        ComboBox_Mandant.Enabled = MDI.Multimandant
        ' ID_Posten stays "0" unless LadePostenDetails has loaded an item, so this decides between
        ' booking a new item and changing a loaded one.
        If ID_Posten = "0" Then
            'Neuer Posten: buchen statt ändern
            ToolStripButton_Ändern.Visible = False
            ToolStripSeparator1.Visible = False
            ' Defaults apply only when nothing is selected, so choices made by EinnahmeKasse and
            ' the other setup methods survive.
            If ComboBox_Buchungsart.SelectedIndex < 0 Then ComboBox_Buchungsart.SelectedIndex = 0
            If ComboBox_Fälligkeit.SelectedIndex < 0 Then ComboBox_Fälligkeit.SelectedIndex = 0
        Else
            'Geladener Posten: nur ändern
            ToolStripButton_Buchen.Visible = False
            ToolStripSeparator1.Visible = False
            ' The change handler picks its table from this checkbox, so the checkbox is locked for
            ' a loaded item.
            CheckBox_Auto_Posten.Enabled = False
        End If
        ' The auto fields are usable only while the checkbox is ticked;
        ' CheckBox_Auto_Posten_CheckedChanged keeps this in step afterwards.
        GroupBox_Auto_Posten.Enabled = CheckBox_Auto_Posten.Checked
    End Sub

    ''' <summary>
    ''' Copies the connections, commands, readers and connection string from a new DBinterface into
    ''' the form's fields. The other methods share conn and cmd: each opens the connection before
    ''' use and closes it in Finally.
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
    ''' Bindet eine Auswahlliste (ID als Integer); mit Vorgabe steht vorne die Zeile 0, so dass bei
    ''' Zahlart und MwSt der Index der ID entspricht.
    ''' </summary>
    Private Sub Binde(ByVal Combo As ComboBox, ByVal SQL As String, ByVal Spalte_ID As String, ByVal Spalte_Text As String, ByVal Vorgabe As String)
        ' Builds a table with an Integer ID column and a text column and binds the combo box to
        ' it. With a placeholder, the row (0, Vorgabe) comes first. For example, MwSt IDs 1 and 2
        ' give rows 0, 1 and 2, so index and ID match when the IDs run from 1 without gaps.
        If conn Is Nothing Then DBconnect()
        Dim dt As New DataTable("Bind")
        dt.Columns.Add(Spalte_ID, GetType(Integer))
        dt.Columns.Add(Spalte_Text, GetType(String))
        If Vorgabe IsNot Nothing Then dt.Rows.Add(0, Vorgabe)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            ' The command is shared, so parameters left from an earlier statement are removed
            ' first.
            cmd.Parameters.Clear()
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' CInt fails on a non-numeric or null ID, and the read then ends in the handler.
                dt.Rows.Add(CInt(reader(Spalte_ID)), reader(Spalte_Text).ToString)
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Posten - Auswahlliste " & Spalte_Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' Binding after the Try gives the box a data source even when the read failed, with the
        ' rows read so far, so the Load checks will not bind it again.
        With Combo
            .DataSource = dt
            .DisplayMember = Spalte_Text
            .ValueMember = Spalte_ID
        End With
    End Sub

    Public Sub BindCombo_MWST()
        Binde(ComboBox_MwSt, "SELECT ID_MWST,MWST_Satz FROM Rechnung_MWST order by ID_MWST", "ID_MWST", "MWST_Satz", "Bitte wählen...")
    End Sub

    ''' <summary>
    ''' Active contacts are those with Status 1. Horses come from the same table with Status 2, so a
    ''' horse's value is a contact ID.
    ''' </summary>
    Public Sub BindCombo_Kontakte()
        Binde(ComboBox_Kontakt, "SELECT ID_Kontakt,Namen FROM Kontakt where Status = '1' order by Namen", "ID_Kontakt", "Namen", "Bitte wählen...")
    End Sub

    Public Sub BindComboZahlart()
        Binde(ComboBox_Zahlart, "SELECT ID_Zahlart,Zahlart FROM Rechnung_Zahlart order by ID_Zahlart", "ID_Zahlart", "Zahlart", "Bitte wählen...")
    End Sub

    ''' <summary>
    ''' Zahlart, Pferde (Kontakt Status 2) und Mandant, soweit noch nicht gebunden
    ''' </summary>
    Private Sub Binde_Auswahllisten()
        ' Mandant has no placeholder, so its first company is selected by default.
        If ComboBox_Zahlart.DataSource Is Nothing Then BindComboZahlart()
        If ComboBox_Pferd.DataSource Is Nothing Then Binde(ComboBox_Pferd, "SELECT ID_Kontakt,Namen FROM Kontakt where Status = '2' order by Namen", "ID_Kontakt", "Namen", "kein Pferd")
        If ComboBox_Mandant.DataSource Is Nothing Then Binde(ComboBox_Mandant, "SELECT ID_Mandant,Firma FROM Mandant order by ID_Mandant", "ID_Mandant", "Firma", Nothing)
    End Sub

    ''' <summary>
    ''' Lädt einen Posten zum Ändern (Modus 1 = Posten aus einer Liste oder Rechnung)
    ''' </summary>
    Public Sub LadePostenDetails(ByVal ID_Posten As Integer, ByVal Modus As Integer)
        ' The lists are bound first so that the SelectedValue assignments below find their rows.
        ' ID_Posten is stored as text so that the Load handler shows the change button.
        Binde_Auswahllisten()
        Me.ID_Posten = CStr(ID_Posten)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select * from Posten where ID_Posten = @ID_Posten;"
            cmd.Parameters.Clear()
            ' The ID is passed as a parameter rather than embedded in the text.
            cmd.Parameters.AddWithValue("@ID_Posten", ID_Posten)
            reader = cmd.ExecuteReader
            If reader.Read Then
                ' Each column is read as text. Val only accepts a dot as decimal separator, so
                ' commas are replaced before numbers are read.
                Dim Wert = Function(Spalte As String) reader(Spalte).ToString
                Dim Menge As Double = Val(Wert("Menge").Replace(",", "."))
                ' A missing or zero quantity becomes 1, which keeps the division below from
                ' dividing by zero.
                If Menge <= 0 Then Menge = 1
                Dim MwSt As Double = Val(Wert("MWST").Replace(",", "."))
                Dim Brutto_einzel As String = Wert("Bruttoeinzel")
                ' Rows without a stored unit gross price get one derived from the total: 23.80 for
                ' quantity 2 gives 11.90.
                If Val(Brutto_einzel.Replace(",", ".")) = 0 Then Brutto_einzel = RoundCorrect(Val(Wert("Bruttobetrag").Replace(",", ".")) / Menge, 2).ToString("#0.00")
                ' Empty IDs become 0, which selects the placeholder row where one exists.
                ComboBox_Pferd.SelectedValue = CInt(Val(Wert("ID_Pferd")))
                ComboBox_Kontakt.SelectedValue = CInt(Val(Wert("ID_Kontakt")))
                ComboBox_Zahlart.SelectedValue = CInt(Val(Wert("Zahlart")))
                ComboBox_Mandant.SelectedValue = CInt(Val(Wert("ID_Mandant")))
                ComboBox_Buchungsart.SelectedIndex = CInt(Val(Wert("Buchungsart")))
                ' CDate reads the stored date text in the current culture.
                DateTimePicker_Buchung.Value = CDate(Wert("Datum"))
                ComboBox_MwSt.Text = Wert("MWST")
                ' Setting a radio button runs its handler, which recalculates a price from the
                ' text boxes. The prices are written after this line so the stored values win. Any
                ' flag other than N counts as gross.
                If Wert("Rabatt_Flag") = "N" Then RadioButtonNetto.Checked = True Else RadioButtonBrutto.Checked = True
                TextBox_VK_brutto.Text = Brutto_einzel
                ' The net price is the gross price divided by 1 plus the rate, so 11.90 at 19
                ' gives 10.00. A stored unit net price above 0 replaces it.
                TextBox_VK_Netto.Text = RoundCorrect(CDbl(Brutto_einzel) / (MwSt / 100 + 1), 2).ToString("#0.00")
                If Val(Wert("Nettoeinzel").Replace(",", ".")) > 0 Then TextBox_VK_Netto.Text = Wert("Nettoeinzel")
                NumericUpDown_Menge.Value = CDec(Menge)
                ComboBox_ME.Text = Wert("ME")
                RichTextBox_Postentext.Text = Wert("Postentext")
                TextBox_SK.Text = Wert("SKNR")
                TextBox_Kostenstelle.Text = Wert("Kostenstelle")
                ' An empty rate becomes 0 so that Set_Rabat can convert it.
                TextBox_Rabatt.Text = If(Wert("Rabattsatz") = "", "0", Wert("Rabattsatz"))
                Button_Artikel_wählen.Tag = CInt(Val(Wert("ID_Artikel")))
                ' N means the box is checked, the reverse of the J/N mapping used when saving.
                CheckBox_Berechnung.Checked = (Wert("Berechnen") = "N")
            End If
            ' When no row matches, the fields keep their values, but ID_Posten has already been
            ' set.
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Posten laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' Stock is shown only for an article with stock control; otherwise the box holds 0, which
        ' the change handler compares with the quantity.
        Dim AI As New ArtikelInfo
        TextBox_verfuegbarer_Lagerbestand.Text = "0"
        If Button_Artikel_wählen.Tag > 0 AndAlso AI.Get_Artikel_Bestandskontrolle(Button_Artikel_wählen.Tag) Then
            TextBox_verfuegbarer_Lagerbestand.Text = CStr(AI.Get_Lagerbestand_verfügbar(Button_Artikel_wählen.Tag))
        End If
        ToolStripButton_Ändern.Visible = True
    End Sub

    ''' <summary>
    ''' Bucht den neuen Posten (je Kontakt der Sammelbuchung einen) oder den automatischen Posten.
    ''' Artikel mit Bestandskontrolle bekommen eine Artikelbuchung (1 verkauft, 0 vorreserviert),
    ''' Kasseneinnahmen eine Quittung.
    ''' </summary>
    Private Sub ToolStripButton_Buchen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Buchen.Click
        ' The right is looked up at position 69 for automatic items and at 66 for others; N blocks
        ' the booking.
        If MDI.RechteString(If(CheckBox_Auto_Posten.Checked, 69, 66)) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Below 1 covers both no selection (-1) and the placeholder row at 0.
        If ComboBox_MwSt.SelectedIndex < 1 Then
            MsgBox("Sie müssen einen MwSt-Satz auswählen.")
            Exit Sub
        End If
        If ComboBox_Zahlart.SelectedIndex < 1 Then
            MsgBox("Sie müssen eine Zahlart auswählen.")
            Exit Sub
        End If
        ' Normally one contact, and a missing selection becomes "0". For a Sammelbuchung the list
        ' in Sammel_Kontakte replaces it, and one item is booked per contact.
        Dim Kontakte() As String = {CStr(If(ComboBox_Kontakt.SelectedValue, 0))}
        If Sammelbuchung AndAlso Sammel_Kontakte IsNot Nothing Then Kontakte = Sammel_Kontakte
        ' Only the first entry is checked. Cash bookings may go without a contact.
        If Kontakte(0) = "0" And Not Kassenbuchung Then
            MsgBox("Bitte einen Kontakt oder ein Pferd auswählen.")
            Exit Sub
        End If

        ' The amounts are computed once, and the same values are written for every contact.
        If Not Set_Rabat() Then Exit Sub
        Dim Datum As Date = DateTimePicker_Buchung.Value.Date
        ' Postentyp 0 is booked as type 3.
        Dim Typ As Integer = If(Postentyp = 0, 3, Postentyp)
        ' The Tag may hold a number or text; an empty Tag gives 0, meaning no article.
        Dim ID_Artikel As Integer = CInt(Val(CStr(Button_Artikel_wählen.Tag)))
        Dim AI As New ArtikelInfo
        ' AndAlso skips the stock lookup when there is no article.
        Dim Bestandskontrolle As Boolean = ID_Artikel > 0 AndAlso AI.Get_Artikel_Bestandskontrolle(ID_Artikel)
        Dim Neue_Posten As New List(Of Integer)

        ' All statements share the one connection opened here. An exception ends the loop: items
        ' already inserted for earlier contacts remain, the message is shown and the form stays
        ' open.
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            For Each ID_Kontakt In Kontakte
                cmd.Parameters.Clear()
                ' Values are collected by parameter name so that both inserts share them; a
                ' Nothing value is written as an empty string below.
                Dim Werte As New Dictionary(Of String, Object) From {
                    {"@ID_Pferd", CStr(If(ComboBox_Pferd.SelectedValue, 0))}, {"@ID_Artikel", CStr(ID_Artikel)}, {"@ID_Kontakt", ID_Kontakt},
                    {"@ID_Mandant", CStr(If(ComboBox_Mandant.SelectedValue, 1))}, {"@Rabattsatz", TextBox_Rabatt.Text}, {"@Bruttoeinzel", Brutto_Einzel},
                    {"@Bruttobetrag", Bruttobetrag}, {"@Nettoeinzel", Netto_Einzel}, {"@Nettobetrag", Nettobetrag}, {"@RBBrutto_gesamt", RBBrutto_gesamt},
                    {"@RBNetto_gesamt", RBNetto_gesamt}, {"@Rabatt_Flag", Rabatt_Flag}, {"@Kostenstelle", TextBox_Kostenstelle.Text},
                    {"@Postentext", RichTextBox_Postentext.Text}, {"@Menge", CStr(NumericUpDown_Menge.Value)}, {"@ME", ComboBox_ME.Text}, {"@SKNR", TextBox_SK.Text},
                    {"@MWST", ComboBox_MwSt.Text.Replace(" %", "")}, {"@Datum", Datum.ToShortDateString}, {"@UNIXDatum", CStr(GetTimestamp(Datum))},
                    {"@Buchungsart", CStr(ComboBox_Buchungsart.SelectedIndex)}, {"@Zahlart", CStr(ComboBox_Zahlart.SelectedValue)},
                    {"@EquusUser", CStr(MDI.Benutzer_ID)}, {"@Last_Change", DateTime.Now.ToString}}
                ' Automatic items go into Posten_Auto with their schedule and get no stock booking
                ' or receipt.
                If CheckBox_Auto_Posten.Checked Then
                    Dim Ende As Date = DateTimePicker_Auto_Ende.Value.Date
                    Werte.Add("@Faellig", CStr(ComboBox_Fälligkeit.SelectedIndex))
                    Werte.Add("@Tag", CStr(NumericUpDown_Tag.Value))
                    Werte.Add("@Monat", CStr(NumericUpDown_Monat.Value))
                    Werte.Add("@EndetDatum", Ende.ToShortDateString)
                    Werte.Add("@EndetUNIXDatum", CStr(GetTimestamp(Ende)))
                    'Geprüft bis zum Vortag des Beginns, die erste Buchung prüft den Beginn selbst
                    Werte.Add("@LastCheckDatum", Datum.AddDays(-1).ToShortDateString)
                    Werte.Add("@LastCheckUNIXDatum", CStr(GetTimestamp(Datum.AddDays(-1))))
                    cmd.CommandText = "insert into Posten_Auto (ID_Pferd,ID_Artikel,ID_Kontakt,ID_Mandant,Rabattsatz,Bruttoeinzel,Bruttobetrag,Nettoeinzel,Nettobetrag,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,Kostenstelle,Postentext,Menge,ME,SKNR,MWST,Datum,UNIXDatum,Buchungsart,Zahlart,EquusUser,Last_Change,Faellig,Tag,Monat,EndetDatum,EndetUNIXDatum,LastCheckDatum,LastCheckUNIXDatum) " &
                                      "values (@ID_Pferd,@ID_Artikel,@ID_Kontakt,@ID_Mandant,@Rabattsatz,@Bruttoeinzel,@Bruttobetrag,@Nettoeinzel,@Nettobetrag,@RBBrutto_gesamt,@RBNetto_gesamt,@Rabatt_Flag,@Kostenstelle,@Postentext,@Menge,@ME,@SKNR,@MWST,@Datum,@UNIXDatum,@Buchungsart,@Zahlart,@EquusUser,@Last_Change,@Faellig,@Tag,@Monat,@EndetDatum,@EndetUNIXDatum,@LastCheckDatum,@LastCheckUNIXDatum);"
                Else
                    ' A paid item (status 1) gets the booking date as its payment date; otherwise
                    ' the payment date is empty, with timestamp 0.
                    Werte.Add("@Postentyp", CStr(Typ))
                    Werte.Add("@Status", CStr(Postenstatus))
                    Werte.Add("@Berechnen", If(CheckBox_Berechnung.Checked, "N", "J"))
                    Werte.Add("@ID", CStr(ID_Objekt))
                    Werte.Add("@Bezahldatum", If(Postenstatus = 1, Datum.ToShortDateString, ""))
                    Werte.Add("@BezahldatumUNIX", If(Postenstatus = 1, CStr(GetTimestamp(Datum)), "0"))
                    cmd.CommandText = "insert into Posten (ID_Pferd,ID_Artikel,ID_Kontakt,ID_Mandant,Rabattsatz,Bruttoeinzel,Bruttobetrag,Nettoeinzel,Nettobetrag,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,Kostenstelle,Postentext,Menge,ME,SKNR,MWST,Datum,UNIXDatum,Buchungsart,Zahlart,EquusUser,Last_Change,Postentyp,Status,Mahnstufe,Berechnen,ID,Bezahldatum,BezahldatumUNIX,ZahlInfo) " &
                                      "values (@ID_Pferd,@ID_Artikel,@ID_Kontakt,@ID_Mandant,@Rabattsatz,@Bruttoeinzel,@Bruttobetrag,@Nettoeinzel,@Nettobetrag,@RBBrutto_gesamt,@RBNetto_gesamt,@Rabatt_Flag,@Kostenstelle,@Postentext,@Menge,@ME,@SKNR,@MWST,@Datum,@UNIXDatum,@Buchungsart,@Zahlart,@EquusUser,@Last_Change,@Postentyp,@Status,'0',@Berechnen,@ID,@Bezahldatum,@BezahldatumUNIX,' ');"
                End If
                ' Each entry becomes one parameter, named like its placeholder in the statement.
                For Each w In Werte
                    cmd.Parameters.AddWithValue(w.Key, If(w.Value, ""))
                Next
                cmd.ExecuteNonQuery()
                If CheckBox_Auto_Posten.Checked Then Continue For

                cmd.Parameters.Clear()
                ' Fetches the ID of the row just inserted. It runs on the same open connection
                ' directly after the insert, with the old parameters cleared.
                cmd.CommandText = New DBinterface().LetzteID()
                Dim Neue_ID As Integer = CInt(cmd.ExecuteScalar)
                Neue_Posten.Add(Neue_ID)
                If Bestandskontrolle Then
                    cmd.CommandText = "insert into Artikel_Buchung (ID_Posten,ID_Artikel,Buchungsstatus,Buchungsart,Buchungsmenge,Buchungsgrund,Last_Change,EquusUser) values (@ID_Posten,@ID_Artikel,@Buchungsstatus,@Buchungsart,@Buchungsmenge,'0',@Last_Change,@EquusUser);"
                    cmd.Parameters.AddWithValue("@ID_Posten", Neue_ID)
                    cmd.Parameters.AddWithValue("@ID_Artikel", ID_Artikel)
                    ' Available stock is read again for each item: status 1 when it covers the
                    ' quantity, otherwise 0.
                    cmd.Parameters.AddWithValue("@Buchungsstatus", If(AI.Get_Lagerbestand_verfügbar(ID_Artikel) >= NumericUpDown_Menge.Value, "1", "0"))
                    cmd.Parameters.AddWithValue("@Buchungsart", CStr(ComboBox_Buchungsart.SelectedIndex))
                    cmd.Parameters.AddWithValue("@Buchungsmenge", CStr(NumericUpDown_Menge.Value))
                    cmd.Parameters.AddWithValue("@Last_Change", DateTime.Now.ToString)
                    cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
                    cmd.ExecuteNonQuery()
                End If
                ' Each new item gets its own receipt row.
                If Quittung Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "insert into Posten_Quittung (ID_Posten) values (@ID_Posten);"
                    cmd.Parameters.AddWithValue("@ID_Posten", CStr(Neue_ID))
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Posten buchen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            conn.Close()
        End Try

        ' The prompt defaults to No and prints only the receipt of the first new item.
        If Quittung AndAlso Neue_Posten.Count > 0 AndAlso MessageBox.Show("Möchten Sie eine Quittung drucken?", "Quittung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim dq As New Drucken_Quittung
            dq.ID_Posten = Neue_Posten(0)
            Dim ReportDocument_Quittung As New ReportPrinting.ReportDocument
            ReportDocument_Quittung.DocumentName = "Quittung"
            ReportDocument_Quittung.ReportMaker = dq
            Dim drucken As New Drucken_Vorschau
            drucken.PrintDialog_Vorschau.Document = ReportDocument_Quittung
            drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Quittung
            ' The preview opens as a document in the main window's dock panel, and this form then
            ' closes.
            drucken.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        End If
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Abbrechen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub CheckBox_Auto_Posten_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Auto_Posten.CheckedChanged
        GroupBox_Auto_Posten.Enabled = CheckBox_Auto_Posten.Checked
    End Sub

    ''' <summary>
    ''' Jährliche Posten brauchen den Monat
    ''' </summary>
    Private Sub ComboBox_Fälligkeit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fälligkeit.SelectedIndexChanged
        ' Index 1 shows and enables the month. Booking writes the month value to Posten_Auto even
        ' while it is hidden.
        NumericUpDown_Monat.Visible = (ComboBox_Fälligkeit.SelectedIndex = 1)
        NumericUpDown_Monat.Enabled = NumericUpDown_Monat.Visible
        Label10.Visible = NumericUpDown_Monat.Visible
    End Sub

End Class
