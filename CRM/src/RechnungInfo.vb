''' <summary>
''' Rechnungsdaten: Kopf (Status 0 neu, 1 gespeichert, 2 gebucht/offen, 3 bezahlt, 4 storniert),
''' Beträge aus den zugewiesenen Posten, Nummernvergabe und Buchung.
''' </summary>
Public Class RechnungInfo
    ''' <summary>
    ''' Declared without a type, these fields are Object, so every call on them is late-bound.
    ''' DBconnect fills them again before each query.
    ''' </summary>
    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String

    ''' <summary>
    ''' Takes the connection, command, reader and connection string from a new DBinterface into the
    ''' fields. It returns nothing, and every database method here calls it first.
    ''' </summary>
    Private Function DBconnect()
        Dim u As New DBinterface
        conn = u.Connection_1
        cmd = u.Command_1
        reader = u.DataReader_1
        DatenbankString = u.Datenbankstring
    End Function

    ''' <summary>
    ''' Erste Spalte Spalte der ersten Zeile einer Abfrage mit einem Parameter @ID, "" wenn keine Zeile
    ''' </summary>
    Private Function Lese(ByVal SQL As String, ByVal ID As Object, ByVal Spalte As String) As String
        ' DBconnect must run before ConnectionString is set, because it replaces conn and cmd.
        DBconnect()
        Dim T As String = ""
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            ' Any parameters left on the command are cleared, so only @ID is sent.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", ID)
            reader = cmd.ExecuteReader
            ' Only the first row is read. A NULL column gives "" through ToString. A column name
            ' missing from the result throws and ends up in the Catch below.
            If reader.Read Then T = reader(Spalte).ToString
            reader.Close()
        Catch ex As Exception
            ' After an error T is still "", so the numeric getters that pass it to Val return 0.
            MessageBox.Show(ex.Message, "Fehler: Klasse RechnungInfo - " & Spalte, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return T
    End Function

    Private Function Lese_Rechnung(ByVal ID_Rechnung As Object, ByVal Spalte As String) As String
        Return Lese("select * from Rechnung where ID_Rechnung = @ID;", ID_Rechnung, Spalte)
    End Function

    Private Function Ausfuehren(ByVal SQL As String, ByVal ParamArray Werte() As Object) As Integer
        DBconnect()
        Dim n As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            For i As Integer = 0 To Werte.Length - 1 Step 2
                cmd.Parameters.AddWithValue(Werte(i), Werte(i + 1))
            Next
            n = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse RechnungInfo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return n
    End Function

    Function Get_Last_Change(ByVal ID_Rechnung As Integer) As String
        Return Lese_Rechnung(ID_Rechnung, "Last_Change")
    End Function

    Function Get_Status_Int(ByVal ID_Rechnung As Integer) As Integer
        ' Val("") is 0, so an unknown invoice reads as status 0.
        Return CInt(Val(Lese_Rechnung(ID_Rechnung, "Status")))
    End Function

    ''' <summary>
    ''' True, wenn der Beleg Rechnung und Lieferschein zugleich ist (RL = 'J')
    ''' </summary>
    Function Get_Status_R_L(ByVal ID_Rechnung As Integer) As Boolean
        ' Only the exact text "J" counts; anything else, including "", gives False.
        Return Lese_Rechnung(ID_Rechnung, "RL") = "J"
    End Function

    Function Get_Zahlart_Int(ByVal ID_Rechnung As Integer) As Integer
        Return CInt(Val(Lese_Rechnung(ID_Rechnung, "Zahlart")))
    End Function

    Function Get_Mandant_Int(ByVal ID_Rechnung As Integer) As Integer
        Return CInt(Val(Lese_Rechnung(ID_Rechnung, "ID_Mandant")))
    End Function

    Function Get_Rech_Firma(ByVal ID_Rechnung As Integer) As String
        Return Lese_Rechnung(ID_Rechnung, "Rech_Firma")
    End Function

    Function Get_Rech_Namen(ByVal ID_Rechnung As Integer) As String
        Return Lese_Rechnung(ID_Rechnung, "Rech_Namen")
    End Function

    Function Get_Rech_Strasse(ByVal ID_Rechnung As Integer) As String
        Return Lese_Rechnung(ID_Rechnung, "Rech_Strasse")
    End Function

    Function Get_Rech_PLZ_Ort(ByVal ID_Rechnung As Integer) As String
        Return Lese_Rechnung(ID_Rechnung, "Rech_PLZ_Ort")
    End Function

    Function Get_Zahlart_String(ByVal Zahlart As Integer) As String
        Return Lese("select * from Rechnung_Zahlart where ID_Zahlart = @ID;", Zahlart, "Zahlart")
    End Function

    Function Get_Lieferart_String(ByVal Lieferart As String) As String
        Return Lese("select * from Rechnung_Lieferart where ID_Lieferart = @ID;", Lieferart, "Lieferart")
    End Function

    ''' <summary>
    ''' True, wenn auf den Kontakt schon eine Rechnung gebucht wurde (Status 2 und höher)
    ''' </summary>
    Function Get_Kontakt_Buchung(ByVal ID_Kontakt As String) As Boolean
        ' Any matching row is enough; only whether an ID came back matters, not its value.
        Return Lese("select ID_Rechnung from Rechnung where ID_Kontakt = @ID and Status >= '2';", ID_Kontakt, "ID_Rechnung") <> ""
    End Function

    ''' <summary>
    ''' Bruttobetrag, Menge und MwSt-Satz je Posten der Rechnung
    ''' </summary>
    Private Function Posten_der_Rechnung(ByVal ID_Rechnung As Object) As List(Of Double())
        ' Each array holds the gross amount at index 0, the quantity at 1 and the VAT rate at 2.
        ' The list is empty when the invoice has no linked items or the query fails.
        DBconnect()
        Dim Liste As New List(Of Double())
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Posten.Bruttobetrag, Posten.Menge, Posten.MWST FROM Posten JOIN Rechnung_Posten ON Posten.ID_Posten = Rechnung_Posten.ID_Posten where Rechnung_Posten.ID_Rechnung = @ID;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", ID_Rechnung)
            reader = cmd.ExecuteReader
            Do While reader.Read
                Liste.Add(New Double() {Zahl(reader("Bruttobetrag")), Zahl(reader("Menge")), Zahl(reader("MWST"))})
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse RechnungInfo - Posten der Rechnung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return Liste
    End Function

    ''' <summary>
    ''' Betrag aus deutschem oder invariantem Text, leer oder NULL = 0
    ''' </summary>
    Private Function Zahl(ByVal Wert As Object) As Double
        ' The comma is replaced first because Val reads only a dot as the decimal separator:
        ' "12,50" gives 12.5. Val stops at the first character it cannot read, so "1.234,50"
        ' becomes "1.234.50" and gives 1.234. A NULL value gives "" and so 0.
        Return Val(Wert.ToString.Replace(",", "."))
    End Function

    Function Get_Gesamtbetrag_Double(ByVal Rechnung_ID As String) As Double
        Dim Summe As Double = 0
        ' Only index 0 is summed, and the quantity is ignored. Bruttobetrag is taken as the line
        ' total, as Get_MwSt also does when it divides by the quantity.
        For Each p In Posten_der_Rechnung(Rechnung_ID)
            Summe += p(0)
        Next
        ' Math.Round without a mode rounds midpoints to the even digit.
        Return Math.Round(Summe, 2)
    End Function

    Function Get_Rechnung_Gesamtbetrag_String(ByVal Rechnung_ID As Integer) As String
        ' "#0.00" uses the current culture's decimal separator.
        Return Get_Gesamtbetrag_Double(CStr(Rechnung_ID)).ToString("#0.00")
    End Function

    ''' <summary>
    ''' Enthaltene MwSt je Satz, eine Zeile je Satz, z.B. "19 %: 5,13 €". Je Posten gerechnet wie
    ''' PostenInfo.Get_Betrag_gesamt_MWST (Einzelpreis netto gerundet).
    ''' </summary>
    Function Get_MwSt(ByVal ID_Rechnung As Integer) As String
        Dim PI As New PostenInfo
        Dim Saetze As New SortedDictionary(Of Double, Double)
        For Each p In Posten_der_Rechnung(ID_Rechnung)
            ' A quantity of 0 is treated as 1, so the division below cannot divide by zero.
            Dim Menge As Double = If(p(1) = 0, 1, p(1))
            ' For gross 11.90, quantity 2 and rate 19: the unit gross is 5.95, and 5.95 / 1.19
            ' gives a unit net of 5.00. The next line then gives VAT 11.90 - 10.00 = 1.90.
            Dim Netto_einzel As Double = PI.RoundCorrect(PI.RoundCorrect(p(0) / Menge, 2) / (p(2) / 100 + 1), 2)
            Dim MwSt As Double = PI.RoundCorrect(p(0) - PI.RoundCorrect(Netto_einzel * Menge, 2), 2)
            ' The sorted dictionary lists the rates in ascending order, so 7 % comes before 19 %.
            If Saetze.ContainsKey(p(2)) Then Saetze(p(2)) += MwSt Else Saetze.Add(p(2), MwSt)
        Next
        Dim T As String = ""
        For Each s In Saetze
            If T <> "" Then T &= vbNewLine
            ' The rate is joined as a Double, so a rate like 7.5 shows with the culture's decimal
            ' separator.
            T &= s.Key & " %: " & s.Value.ToString("#0.00") & " €"
        Next
        Return T
    End Function

    ''' <summary>
    ''' Vergibt die laufende Nummer des Mandanten (Spalte Nummer) einmal je Rechnung und gibt die
    ''' Rechnungsnummer im Format des Mandanten zurück: % steht für die laufende Nummer.
    ''' </summary>
    Function Set_Rechnungsnummer(ByVal ID_Rechnung As Integer, ByVal ID_Mandant As Integer, ByVal Rech_Format As String) As String
        ' A number already stored (1 or more) is reused, so calling this again on the same invoice
        ' does not use up a new number.
        Dim Nummer As Integer = CInt(Val(Lese_Rechnung(ID_Rechnung, "Nummer")))
        If Nummer < 1 Then
            ' The next number is the client company's highest plus 1. With no invoices yet, max
            ' returns NULL, which reads as "", then 0, so the first number is 1.
            Nummer = CInt(Val(Lese("select max(Nummer) as Nummer from Rechnung where ID_Mandant = @ID;", ID_Mandant, "Nummer"))) + 1
            Ausfuehren("update Rechnung set Nummer = @Nummer where ID_Rechnung = @ID_Rechnung;", "@Nummer", Nummer, "@ID_Rechnung", ID_Rechnung)
        End If
        ' An empty format gives the bare number. A format without % gets it appended: "RE-" with
        ' number 7 gives "RE-7", while "R%/A" gives "R7/A".
        If String.IsNullOrEmpty(Rech_Format) Then Rech_Format = "%"
        If Not Rech_Format.Contains("%") Then Rech_Format &= "%"
        Return Rech_Format.Replace("%", CStr(Nummer))
    End Function

    ''' <summary>
    ''' Bucht die Rechnung: Nummer, Datum, Fälligkeit (Rechnungsdatum + Nettotage), Status, Gebucht
    ''' </summary>
    Sub Set_Buchung(ByVal ID_Rechnung As Integer, ByVal Rechnungsnummer As String, ByVal Rechnungsdatum As Date, ByVal Status As Integer, ByVal Buchung As Integer)
        ' The due date is the invoice date plus Nettotage; for example, the 1st plus 14 gives the
        ' 15th. A missing Nettotage reads as 0, so the invoice is due the same day.
        Dim Faellig As Date = Rechnungsdatum.Date.AddDays(Val(Lese_Rechnung(ID_Rechnung, "Nettotage")))
        ' Dates are stored twice: as short date text in the current culture and as a GetTimestamp
        ' value. Status and Gebucht are written as text.
        Ausfuehren("update Rechnung set Rechnungsnummer = @Rechnungsnummer, Rechnungsdatum = @Rechnungsdatum, RechnungsdatumUNIX = @RechnungsdatumUNIX, " &
                   "DatumFaellig = @DatumFaellig, DatumFaelligUNIX = @DatumFaelligUNIX, Status = @Status, Gebucht = @Gebucht, Last_Change = @Last_Change, EquusUser = @EquusUser where ID_Rechnung = @ID_Rechnung;",
                   "@Rechnungsnummer", Rechnungsnummer, "@Rechnungsdatum", Rechnungsdatum.ToShortDateString, "@RechnungsdatumUNIX", CStr(GetTimestamp(Rechnungsdatum.Date)),
                   "@DatumFaellig", Faellig.ToShortDateString, "@DatumFaelligUNIX", CStr(GetTimestamp(Faellig)), "@Status", CStr(Status), "@Gebucht", CStr(Buchung),
                   "@Last_Change", DateTime.Now.ToString, "@EquusUser", CStr(MDI.Benutzer_ID), "@ID_Rechnung", ID_Rechnung)
    End Sub

    ''' <summary>
    ''' Wiedervorlage zum Fälligkeitstag der gebuchten Rechnung, auf den Kontakt der Rechnung
    ''' </summary>
    Sub Set_WV(ByVal ID_Rechnung As String, ByVal tmpRechnung As String)
        ' Reads the DatumFaellig that Set_Buchung writes, so this call only gives the real due
        ' date after booking. Text that cannot be parsed falls back to today.
        Dim Faellig As String = Lese_Rechnung(ID_Rechnung, "DatumFaellig")
        Dim d As Date
        If Not Date.TryParse(Faellig, d) Then d = Date.Today
        ' The type is fixed at '1' and Erledigt at 'N'. WVTyp_ID is the invoice's contact, read in
        ' a separate query.
        Ausfuehren("insert into WV (Datum,DatumUNIX,DatumFaellig,Titel,Grund,Aktion,WVTyp,WVTyp_ID,Erledigt,EquusUser) values (@Datum,@DatumUNIX,@DatumFaellig,@Titel,@Grund,@Aktion,'1',@WVTyp_ID,'N',@EquusUser);",
                   "@Datum", d.ToShortDateString, "@DatumUNIX", CStr(GetTimestamp(d)), "@DatumFaellig", d.ToShortDateString,
                   "@Titel", "Rechnung " & tmpRechnung & " fällig", "@Grund", "Zahlungseingang Rechnung " & tmpRechnung, "@Aktion", "Zahlung prüfen",
                   "@WVTyp_ID", Lese_Rechnung(ID_Rechnung, "ID_Kontakt"), "@EquusUser", CStr(MDI.Benutzer_ID))
    End Sub

    ''' <summary>
    ''' Setzt Rechnung, ihre Posten und ihre Artikelbuchungen auf einen neuen Status, mit Datum
    ''' (Bezahl- bzw. Stornodatum) und Buchungskennzeichen, z.B. bezahlt (3, 1, 2) oder storniert (4, 2, 2)
    ''' </summary>
    Sub Set_RechnungsStatus_und_PostenStatus(ByVal ID_Rechnung As Integer, ByVal Rechnungsstatus As Integer, ByVal Postenstatus As Integer, ByVal Artikelstatus As Integer, ByVal Datum As Date, ByVal Buchung As Integer)
        ' The date text and timestamp are worked out once, so the invoice and its items get the
        ' same date.
        Dim Tag As String = Datum.ToShortDateString
        Dim UNIX As String = CStr(GetTimestamp(Datum.Date))
        ' Each of the three statements runs on its own connection. If one fails, its error is
        ' shown and the following ones still run.
        Ausfuehren("update Rechnung set Status = @Status, Bezahldatum = @Datum, BezahldatumUNIX = @UNIX, Gebucht = @Gebucht, Last_Change = @Last_Change, EquusUser = @EquusUser where ID_Rechnung = @ID_Rechnung;",
                   "@Status", CStr(Rechnungsstatus), "@Datum", Tag, "@UNIX", UNIX, "@Gebucht", CStr(Buchung), "@Last_Change", DateTime.Now.ToString, "@EquusUser", CStr(MDI.Benutzer_ID), "@ID_Rechnung", ID_Rechnung)
        ' Only items linked through Rechnung_Posten change, so items that were never assigned keep
        ' their status.
        Ausfuehren("update Posten set Status = @Status, Bezahldatum = @Datum, BezahldatumUNIX = @UNIX, Last_Change = @Last_Change, EquusUser = @EquusUser where ID_Posten in (select ID_Posten from Rechnung_Posten where ID_Rechnung = @ID_Rechnung);",
                   "@Status", CStr(Postenstatus), "@Datum", Tag, "@UNIX", UNIX, "@Last_Change", DateTime.Now.ToString, "@EquusUser", CStr(MDI.Benutzer_ID), "@ID_Rechnung", ID_Rechnung)
        ' Article bookings are matched by ID_Rechnung, and here they only get the new status and
        ' Last_Change.
        Ausfuehren("update Artikel_Buchung set Buchungsstatus = @Status, Last_Change = @Last_Change where ID_Rechnung = @ID_Rechnung;",
                   "@Status", CStr(Artikelstatus), "@Last_Change", DateTime.Now.ToString, "@ID_Rechnung", ID_Rechnung)
    End Sub

End Class
