''' <summary>
''' Weist einem Termin einen Reitschüler mit Pferd zu (Reitstunde) oder ein Pferd mit seinem
''' Besitzer (Ausbildung = True: Beritt, Turnier) und bucht die Einheiten als Posten (Postentyp 1)
''' auf den Reitschüler bzw. Besitzer, außer die Stunde läuft über eine Ausbildungskarte (ID_RK).
''' Die aufrufenden Terminfenster setzen vor ShowDialog SetID, Datum, die Zeiten, den Buchungstext
''' und blenden Teile aus.
''' </summary>
Public Class Reitstunden_Paarung_Zuweisung

    ''' <summary>
    ''' Placed at the start of the Posten text. When it is empty, Trim removes the leading blank.
    ''' </summary>
    Public Buchungstext As String = String.Empty
    ''' <summary>
    ''' DatumAnfang, DatumEnde, ZeitAnfang and ZeitEnde go unchanged into TerminInfo.Termin_Is_Free.
    ''' ZeitAnfang and ZeitEnde must also be set before Datum is called, because the label is built
    ''' there.
    ''' </summary>
    Public DatumAnfang As String
    Public DatumEnde As String
    Public ZeitAnfang As String
    Public ZeitEnde As String
    ''' <summary>
    ''' Reitvorlage des Termins (ID_RV); ihre Preise P1 bis P4 schlagen den Betrag vor.
    ''' </summary>
    Public ID_Vorlage As Integer
    Public Paarung As Boolean
    ''' <summary>
    ''' Pferd mit Besitzer statt Reitschüler mit Pferd.
    ''' </summary>
    Public Ausbildung As Boolean
    ''' <summary>
    ''' Turnier/Rennen: die ID des Besitzers steht danach in MDI.temp_Texteingabe.
    ''' </summary>
    Public Turnier_Rennen As Boolean
    ''' <summary>
    ''' Pferdeauswahl bei "alle": 3 = Pferde in Ausbildung, sonst alle Pferde im Bestand.
    ''' </summary>
    Public Pferde_Kat As Integer

    ''' <summary>
    ''' Set only through SetID. Without it, the booking is written with appointment ID 0.
    ''' </summary>
    Dim ID_Termine As Integer
    ''' <summary>
    ''' Used for the Posten date and UNIXDatum. If Datum is never called it stays today.
    ''' </summary>
    Dim Termindatum As Date = Date.Today
    ''' <summary>
    ''' The radio buttons can raise CheckedChanged before Load has bound the combos. This flag makes
    ''' Lade_Pferde and Betrag_vorschlagen do nothing until Load has filled them.
    ''' </summary>
    Dim Geladen As Boolean = False
    Dim conn, cmd, reader
    Dim DatenbankString As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Public Sub SetID(ByVal ID_Termine As Integer)
        Me.ID_Termine = ID_Termine
    End Sub

    Public Sub Datum(ByVal Datum As String)
        ' CDate parses the text using the current culture; unparseable text throws to the caller.
        Termindatum = CDate(Datum)
        Label_Datum.Text = "Termin am " & Termindatum.ToShortDateString & "  " & ZeitAnfang & " - " & ZeitEnde
    End Sub

    Private Sub Reitstunden_Paarung_Zuweisung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This is the only DBconnect call, so every helper below reuses the same connection and
        ' command objects.
        DBconnect()
        Fülle(ComboBox_Reitschüler, "SELECT ID_Kontakt AS ID, Namen FROM Kontakt where Status <= '1' order by Namen asc", Nothing)
        Fülle(ComboBox_MWST, "SELECT ID_MWST AS ID, MWST_Satz AS Namen FROM Rechnung_MWST order by ID_MWST", Nothing)
        ' The VAT rate is chosen by display text; Zuweisen later reads it back with Val.
        ComboBox_MWST.Text = "19"
        Geladen = True
        ' Lade_Pferde ends in Besitzer_wählen, which suggests a price only in training mode. The
        ' explicit Betrag_vorschlagen call after it covers the rider case.
        Lade_Pferde()
        Betrag_vorschlagen()
    End Sub

    ''' <summary>
    ''' The SQL must alias its columns as ID and Namen. A non-Nothing Leer adds a leading row with
    ''' ID 0.
    ''' </summary>
    Private Sub Fülle(ByVal Combo As ComboBox, ByVal sql As String, ByVal Leer As String)
        Dim tbl As New DataTable
        tbl.Columns.Add("ID", GetType(Integer))
        tbl.Columns.Add("Name", GetType(String))
        If Leer IsNot Nothing Then tbl.Rows.Add(0, Leer)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            While reader.Read
                tbl.Rows.Add(CInt(reader("ID")), reader("Namen").ToString)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Paarung_Zuweisung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' On error the combo is still bound to whatever rows were read, possibly none.
            conn.Close()
        End Try
        Combo.DataSource = tbl
        Combo.DisplayMember = "Name"
        Combo.ValueMember = "ID"
        ' With an empty list there is no selection, so Gewählt returns 0 and Zuweisen reports the
        ' missing choice.
        If tbl.Rows.Count = 0 Then Combo.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Schulpferde (Favorit = J) oder alle Pferde der Auswahl Pferde_Kat; archivierte Pferde
    ''' (Kategorie -1) nie.
    ''' </summary>
    Private Sub Lade_Pferde()
        If Not Geladen Then Exit Sub
        Dim Filter As String
        ' Both Checked and Visible are required. When the school-horse option is hidden, the
        ' choice falls through to Pferde_Kat.
        If RadioButton_Schulpferde.Checked And RadioButton_Schulpferde.Visible Then
            Filter = " and Favorit = 'J'"
        ElseIf Pferde_Kat = 3 Then
            Filter = " and Briefanrede = 'J'"
        Else
            Filter = String.Empty
        End If
        Fülle(ComboBox_Pferd, "SELECT ID_Kontakt AS ID, Namen FROM Kontakt where Status = '2' and Kategorie <> '-1'" & Filter & " order by Namen asc", Nothing)
        ' After the horse list is refilled, the owner and price follow the newly selected horse.
        Besitzer_wählen()
    End Sub

    Private Sub RadioButton_Alle_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Alle.CheckedChanged, RadioButton_Schulpferde.CheckedChanged
        Lade_Pferde()
    End Sub

    Private Sub ComboBox_Pferd_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Pferd.SelectionChangeCommitted
        Besitzer_wählen()
    End Sub

    Private Sub ComboBox_Reitschüler_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Reitschüler.SelectionChangeCommitted
        Betrag_vorschlagen()
    End Sub

    Private Sub CheckBox_Reitkarte_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Reitkarte.CheckedChanged
        TextBox_Reitkarte.Enabled = CheckBox_Reitkarte.Checked
        TextBox_Betrag.Enabled = Not CheckBox_Reitkarte.Checked
    End Sub

    Private Function Gewählt(ByVal Combo As ComboBox) As Integer
        ' Returns 0 when nothing is selected, which Zuweisen treats as "missing".
        If Combo.SelectedIndex < 0 OrElse Combo.SelectedValue Is Nothing Then Return 0
        Return CInt(Combo.SelectedValue)
    End Function

    ''' <summary>
    ''' Bei Ausbildung steht in der Auswahl der Besitzer des Pferdes (Kontakt.Handy).
    ''' </summary>
    Private Sub Besitzer_wählen()
        If Not Ausbildung Then Exit Sub
        ' The owner's ID is read from the horse's Handy field. Val turns text such as "57" into
        ' 57, and empty or non-numeric text into 0.
        Dim Besitzer As Integer = CInt(Val(Kontaktfeld(Gewählt(ComboBox_Pferd), "Handy")))
        ComboBox_Reitschüler.SelectedValue = Besitzer
        ' If the horse has no owner, or the owner is not in the contact list, the selection is
        ' cleared so Zuweisen reports the missing owner.
        If Besitzer = 0 Or Gewählt(ComboBox_Reitschüler) <> Besitzer Then ComboBox_Reitschüler.SelectedIndex = -1
        Betrag_vorschlagen()
    End Sub

    Private Function Kontaktfeld(ByVal ID_Kontakt As Integer, ByVal Feld As String) As String
        Dim Wert As String = String.Empty
        ' ID 0 returns an empty string without a query. A missing row also yields an empty string,
        ' and Feld must be a Kontakt column name.
        If ID_Kontakt = 0 Then Return Wert
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = @ID_Kontakt"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            If reader.Read Then Wert = reader(Feld).ToString
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Paarung_Zuweisung Kontakt", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return Wert
    End Function

    ''' <summary>
    ''' Preis je Einheit aus der Reitvorlage: P1 normal, P2 ermäßigt, P3 Vereinsmitglied, P4
    ''' ermäßigtes Vereinsmitglied (Kontakt.Ermaessigt, Kontakt.RV_Mitglied).
    ''' </summary>
    Private Sub Betrag_vorschlagen()
        ' No price is suggested until Load has finished, or when the appointment has no template.
        If Not Geladen Or ID_Vorlage = 0 Then Exit Sub
        Dim Kontakt As Integer = Gewählt(ComboBox_Reitschüler)
        Dim Spalte As String = "P1"
        If Kontakt > 0 Then
            Dim Ermäßigt As Boolean = Kontaktfeld(Kontakt, "Ermaessigt") = "J"
            Dim Mitglied As Boolean = Kontaktfeld(Kontakt, "RV_Mitglied") = "J"
            ' Member and reduced gives P4, member only P3, reduced only P2, and neither (or no
            ' contact selected) P1.
            If Mitglied And Ermäßigt Then
                Spalte = "P4"
            ElseIf Mitglied Then
                Spalte = "P3"
            ElseIf Ermäßigt Then
                Spalte = "P2"
            End If
        End If
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Reitvorlage where ID_RV = @ID_RV"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_RV", ID_Vorlage)
            reader = cmd.ExecuteReader
            ' The amount is overwritten only if the template row exists; otherwise the typed value
            ' stays.
            If reader.Read Then TextBox_Betrag.Text = reader(Spalte).ToString
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Paarung_Zuweisung Reitvorlage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Buchen_Click(sender As Object, e As EventArgs) Handles Button_Buchen.Click
        ' The dialog closes with OK only after a successful write, and stays open otherwise so the
        ' input can be corrected.
        If Zuweisen() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Schreibt die Paarung in Kontakt_Termine und bucht sie; False, wenn etwas fehlt.
    ''' </summary>
    Public Function Zuweisen() As Boolean
        Dim Pferd As Integer = Gewählt(ComboBox_Pferd)
        Dim Kontakt As Integer = Gewählt(ComboBox_Reitschüler)
        If Pferd = 0 Then
            MessageBox.Show("Bitte ein Pferd wählen.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If Kontakt = 0 Then
            If Ausbildung Then
                MessageBox.Show("Für das Pferd ist kein Besitzer eingetragen.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Bitte einen Reitschüler wählen.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        End If
        Dim Karte As Integer = 0
        If GroupBox_Reitkarte.Visible And CheckBox_Reitkarte.Checked Then
            ' The card number counts only when the group is visible and ticked. Val of non-numeric
            ' text gives 0, which triggers the prompt.
            Karte = CInt(Val(TextBox_Reitkarte.Text))
            If Karte = 0 Then
                MessageBox.Show("Bitte die Nummer der Ausbildungskarte eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If
        Dim Betrag As Double = 0
        ' Betrag stays 0 when a card is used, the amount group is hidden or the field is blank,
        ' and then no Posten is written.
        If GroupBox_Betrag.Visible And Karte = 0 And TextBox_Betrag.Text.Trim <> String.Empty Then
            If Not Double.TryParse(TextBox_Betrag.Text, Betrag) Then
                MessageBox.Show("Bitte einen gültigen Betrag eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If
        Dim t As New TerminInfo
        ' A schedule conflict can be overridden; the default button is No, so pressing Enter
        ' cancels.
        If Not t.Termin_Is_Free(DatumAnfang, DatumEnde, ZeitAnfang, ZeitEnde, Pferd, True) Then
            If MessageBox.Show("Das Pferd ist zu dieser Zeit schon eingeteilt. Trotzdem zuweisen?", "Zuweisung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return False
        End If

        Dim Menge As Decimal = NumericUpDown_Einheiten.Value
        Dim MWST As Double = Val(ComboBox_MWST.Text)
        ' Net unit price from gross, for example 25 at 19 %: 25 / 1.19 = 21.0084, rounded to
        ' 21.01. With 2 units, Nettobetrag is 42.02 and Bruttobetrag 50.00.
        Dim Netto As Double = Math.Round(Betrag / (1 + MWST / 100), 2)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' ID_RK stores the card number, or 0 when the lesson is billed as a Posten.
            cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK,Bemerkung) values (@ID_Termine,@ID_Kontakt,@ID_Pferd,@ID_RK,@Bemerkung)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            cmd.Parameters.AddWithValue("@ID_Kontakt", Kontakt)
            cmd.Parameters.AddWithValue("@ID_Pferd", Pferd)
            cmd.Parameters.AddWithValue("@ID_RK", Karte)
            cmd.Parameters.AddWithValue("@Bemerkung", TextBox_Bemerkung.Text)
            cmd.ExecuteNonQuery()
            If Betrag > 0 Then
                cmd.CommandText = "insert into Posten (ID_Mandant,Berechnen,ID_Pferd,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) values " &
                                  "('1','J',@ID_Pferd,'','0',@Bruttoeinzel,@Nettobetrag,@Nettoeinzel,'0,00','0,00','B','0','Einheit','0',@Datum,@UNIXDatum,'1','0','0','0',@Postentext,@Menge,@MWST,@Bruttobetrag,'0',@ID_Kontakt,@ID_Termine,@Last_Change,@EquusUser)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Pferd", Pferd)
                cmd.Parameters.AddWithValue("@Bruttoeinzel", Betrag.ToString("#0.00"))
                cmd.Parameters.AddWithValue("@Nettobetrag", (Netto * Menge).ToString("#0.00"))
                cmd.Parameters.AddWithValue("@Nettoeinzel", Netto.ToString("#0.00"))
                cmd.Parameters.AddWithValue("@Datum", Termindatum.ToShortDateString)
                cmd.Parameters.AddWithValue("@UNIXDatum", CStr(GetTimestamp(Termindatum)))
                ' The result takes the form "Buchungstext date start - horse name"; amounts are
                ' formatted with two decimals in the current culture.
                cmd.Parameters.AddWithValue("@Postentext", Trim(Buchungstext & " " & Termindatum.ToShortDateString & " " & ZeitAnfang) & " - " & ComboBox_Pferd.Text)
                cmd.Parameters.AddWithValue("@Menge", CStr(Menge))
                cmd.Parameters.AddWithValue("@MWST", CStr(MWST))
                cmd.Parameters.AddWithValue("@Bruttobetrag", (Betrag * Menge).ToString("#0.00"))
                cmd.Parameters.AddWithValue("@ID_Kontakt", Kontakt)
                cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
                cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
                cmd.Parameters.AddWithValue("@EquusUser", CStr(MDI.Benutzer_ID))
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Paarung_Zuweisung Zuweisen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The owner ID is handed back only after the writes succeed.
        If Turnier_Rennen Then MDI.temp_Texteingabe = CStr(Kontakt)
        Return True
    End Function

End Class
