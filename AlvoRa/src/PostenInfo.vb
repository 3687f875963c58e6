Public Class PostenInfo
    ''' <summary>
    ''' conn, cmd and reader serve the read queries of every method, while conn2 and cmd2 carry the
    ''' writes of Kopiere_Posten and Auto_Posten_Buchung. All are typed Object, so each member call
    ''' on them is late-bound and resolved at run time against whatever DBinterface hands out.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    ''' <summary>
    ''' Copied from DBinterface; every method assigns it to ConnectionString right before Open, so
    ''' DBconnect must have run first.
    ''' </summary>
    Dim DatenbankString As String
    ''' <summary>
    ''' Builds a new DBinterface on each call and overwrites all six connection objects and the
    ''' connection string, so every query method calls it before its first database step.
    ''' Auto_Posten_Buchung calls it a second time to get fresh objects for its write phase. Nothing
    ''' is returned and no caller uses a result.
    ''' </summary>
    Private Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        conn2 = DB.Connection_2
        cmd2 = DB.Command_2
        reader2 = DB.DataReader_2
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Parameter_setzen(ByVal Befehl As Object, ByVal Werte As Object())
        ' Clearing first keeps the parameters of an earlier statement on a reused command from
        ' being sent again. With Werte Nothing the command ends up with no parameters, which the
        ' update-only entries of Auto_Posten_Buchung depend on.
        Befehl.Parameters.Clear()
        If Werte Is Nothing Then Return
        For Nr As Integer = 0 To Werte.Length - 1
            ' Names follow array positions, so Werte(0) binds to @p0, Werte(1) to @p1 and so on,
            ' and the SQL text must use its placeholders in that same order. Concatenating with an
            ' empty string sends each value as text, e.g. the Integer 12 goes out as "12" and
            ' Nothing as an empty string.
            Befehl.Parameters.AddWithValue("@p" & Nr, "" & Werte(Nr))
        Next
    End Sub

    ''' <summary>
    ''' Returns whether any Posten row has this ID, Postentyp and ID_Artikel; the three numbers are
    ''' written into the SQL text as quoted literals.
    ''' </summary>
    Public Function Is_Posten_gebucht(ByVal ID As Integer, ByVal P_Typ As Integer, ByVal ID_Artikel As Integer) As Boolean
        DBconnect()

        Dim hasrows As Boolean = False
        Dim SQLSearchString As String = "Select ID,Postentyp,ID_Artikel from Posten where (ID ='" & ID & "' and Postentyp ='" & P_Typ & "' and ID_Artikel ='" & ID_Artikel & "');"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader
            ' HasRows is taken before reading, so the answer does not depend on the loop below,
            ' which only steps through the rows without using them.
            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                Loop
            End If

            reader.Close()
            Return hasrows

        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller gets False, the
            ' Boolean default.
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Is_Posten_gebucht", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            ' Runs after both the Return and the Catch, so conn is closed on every path; in the
            ' error path it follows the Catch's own Close.
            conn.Close()
        End Try
    End Function

    Public Function Get_PostenText(ByVal ID As Integer) As String
        DBconnect()
        Dim Postentext As String

        ' Matches on ID_Posten, unlike Is_Posten_gebucht, which matches the ID column.
        Dim SQLSearchString As String = "Select ID_Posten,Postentext from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            ' Each row overwrites Postentext, so the last row read wins; with no row the String is
            ' never assigned and Nothing is returned.
            Do While reader.Read
                ' A NULL column cannot convert to String, so it raises an error that the Catch
                ' below reports.
                Postentext = reader("Postentext")
            Loop
            reader.Close()
            Return Postentext

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Postentext", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads the payment-type text for an ID_Zahlart from Rechnung_Zahlart, whereas
    ''' Get_Zahlart_Posten_ID reads the numeric Zahlart stored on a Posten.
    ''' </summary>
    Public Function Get_Zahlart_String(ByVal ID As Integer) As String
        DBconnect()
        Dim Zahlart As String
        Dim hasrows As Boolean
        Dim SQLSearchString As String = "Select ID_Zahlart,Zahlart from Rechnung_Zahlart where ID_Zahlart ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader
            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    Zahlart = reader("Zahlart")
                Loop
            Else
                ' A single space, not an empty string, marks an unknown payment type; the Catch
                ' sets the same value, so callers see " " both for a missing row and for an error.
                Zahlart = " "
            End If

            reader.Close()
            Return Zahlart
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Zahlart als String", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
            Zahlart = " "

        Finally
            conn.Close()
        End Try
        ' Reached only from the error path, since the Try returns on success; it hands back the "
        ' " set in the Catch.
        Return Zahlart
    End Function

    ''' <summary>
    ''' Returns 0 both when no row matches and, through the Integer default, when the query fails.
    ''' </summary>
    Public Function Get_Zahlart_Posten_ID(ByVal ID As Integer) As Integer
        DBconnect()
        Dim Zahlart As Integer
        Dim hasrows As Boolean
        Dim SQLSearchString As String = "Select ID_Posten,Zahlart from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader
            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    Zahlart = reader("Zahlart")
                Loop
            Else
                Zahlart = 0
            End If

            reader.Close()
            Return Zahlart

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Zahlart", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Returns Bruttobetrag as the reader gives it, converted to String, without rounding or
    ''' formatting, unlike the per-unit variants below.
    ''' </summary>
    Public Function Get_Posten_Betrag_Brutto_gesamt(ByVal ID As Integer) As String
        DBconnect()
        Dim Bruttobetrag As String
        Dim SQLSearchString As String = "Select ID_Posten,Bruttobetrag from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Bruttobetrag = reader("Bruttobetrag")
            Loop
            reader.Close()
            Return Bruttobetrag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bruttobetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function

    Public Function Get_Posten_Betrag_Brutto_einzel(ByVal ID As Integer) As String
        DBconnect()
        Dim Menge As Object
        Dim BruttoGesamt As Object
        Dim BruttoEinzel As Double
        Dim Bruttobetrag As String
        Dim SQLSearchString As String = "Select ID_Posten,Bruttobetrag,Menge from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                BruttoGesamt = reader("Bruttobetrag")

                Menge = reader("Menge")
                ' Divides the stored total by Menge and rounds half away from zero, e.g.
                ' Bruttobetrag 10 and Menge 3 give 3.333... and then 3.33. Both operands are
                ' Object, so the division is late-bound on whatever types the reader returned.
                BruttoEinzel = RoundCorrect(BruttoGesamt / Menge, 2)
                ' "#0.#0" prints at least one integer digit and two decimals in the current
                ' culture, e.g. 3.3 becomes "3.30" and 0.5 becomes "0.50".
                Bruttobetrag = BruttoEinzel.ToString("#0.#0")
            Loop
            reader.Close()
            Return Bruttobetrag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bruttobetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds RBBrutto_gesamt back to Bruttobetrag before dividing by Menge, so the per-unit price
    ''' includes that amount.
    ''' </summary>
    Public Function Get_Posten_Betrag_Brutto_einzel_Orginal(ByVal ID As Integer) As String
        DBconnect()
        Dim Menge As Object
        Dim BruttoGesamt As Double
        Dim RBBruttoGesamt As Double
        Dim BruttoEinzel As Double = 0.0
        Dim RBBruttoEinzel As Double = 0.0
        ' Preset to "0.00", so a missing row returns a formatted zero instead of Nothing.
        Dim Bruttobetrag As String = 0.0.ToString("#0.#0")
        Dim SQLSearchString As String = "Select ID_Posten,Bruttobetrag,Menge,RBBrutto_gesamt from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                BruttoGesamt = reader("Bruttobetrag")
                ' The RBBrutto_gesamt total is held in RBBruttoEinzel; e.g. Bruttobetrag 90,
                ' RBBrutto_gesamt 10 and Menge 4 give (90 + 10) / 4 = 25 and "25.00".
                RBBruttoEinzel = reader("RBBrutto_gesamt")
                Menge = reader("Menge")

                BruttoEinzel = RoundCorrect(((BruttoGesamt + RBBruttoEinzel) / Menge), 2)
                Bruttobetrag = BruttoEinzel.ToString("#0.#0")
            Loop
            reader.Close()
            Return Bruttobetrag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Brutto_Einzel_Orginal", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Net counterpart of Get_Posten_Betrag_Brutto_einzel_Orginal, using Nettobetrag and
    ''' RBNetto_gesamt; it returns "0.00" when no row matches.
    ''' </summary>
    Public Function Get_Posten_Betrag_Netto_einzel_Orginal(ByVal ID As Integer) As String
        DBconnect()
        Dim Menge As Object
        Dim NettoGesamt As Double
        Dim RBNettoGesamt As Double
        Dim NettoEinzel As Double
        Dim RBNettoEinzel As Double
        Dim Nettobetrag As String = 0.0.ToString("#0.#0")
        Dim SQLSearchString As String = "Select ID_Posten,Nettobetrag,Menge,RBNetto_gesamt from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                NettoGesamt = reader("Nettobetrag")
                RBNettoGesamt = reader("RBNetto_gesamt")
                Menge = reader("Menge")
                NettoEinzel = RoundCorrect(((NettoGesamt + RBNettoGesamt) / Menge), 2)
                Nettobetrag = NettoEinzel.ToString("#0.#0")
            Loop
            reader.Close()
            Return Nettobetrag

        Catch ex As Exception
            ' This Catch shows no message, so a failure passes silently and the function returns
            ' Nothing.
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns Menge, followed by the ME column on a new line when mit_einheit is True.
    ''' </summary>
    Public Function Get_Postenmenge(ByVal ID As Integer, ByVal mit_einheit As Boolean) As String
        DBconnect()
        Dim Menge As String
        Dim Postenmenge As String
        Dim Einheit As String
        Dim SQLSearchString As String = "Select ID_Posten,Menge,ME from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Postenmenge = reader("Menge")
                Einheit = reader("ME")
            Loop

            reader.Close()
            If mit_einheit = True Then
                ' E.g. Menge "2" and ME "kg" become "2", a line break and "kg"; with no row both
                ' parts are Nothing and only the line break remains.
                Postenmenge = Postenmenge & vbNewLine & Einheit
            End If
            Menge = Postenmenge
            Return Menge

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Postenmenge", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Spells the last matching row's Bruttobetrag through BetragInWorten; with no row Bruttobetrag
    ''' stays 0 and the result is "null".
    ''' </summary>
    Public Function Get_Betrag_Brutto_gesamt_in_Worte(ByVal ID As Integer) As String
        DBconnect()
        Dim Bruttobetrag_String As String
        Dim Bruttobetrag As Double
        Dim SQLSearchString As String = "Select ID_Posten,Bruttobetrag from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Bruttobetrag = reader("Bruttobetrag")
            Loop
            Bruttobetrag_String = BetragInWorten(Bruttobetrag)
            reader.Close()
            Return Bruttobetrag_String

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bruttobetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the net total from gross. The per-unit gross is rounded to cents, divided by (1 +
    ''' MWST / 100) and rounded again, then multiplied by Menge and rounded once more.
    ''' </summary>
    Public Function Get_Posten_Betrag_Netto_gesamt(ByVal ID As Integer) As String
        DBconnect()
        Dim Nettobetrag As String
        Dim Bruttobetrag As Double
        Dim Bruttoeinzel As Double
        Dim Bruttoeinzel_korr As Double
        Dim Menge As Double
        Dim Nettoeinzel As Double
        Dim MwST As Double
        Dim SQLSearchString As String = "Select ID_Posten,Bruttobetrag,Menge,MWST from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Bruttobetrag = reader("Bruttobetrag")
                Menge = reader("Menge")
                MwST = reader("MWST")
            Loop
            reader.Close()
            ' E.g. Bruttobetrag 35.70, Menge 3 and MWST 19 give 11.90, then 11.90 / 1.19 = 10.00,
            ' then 30.00. With no row Menge stays 0 and 0 / 0 is NaN. Math.Sign in RoundCorrect
            ' then throws, so the Catch reports it and Nothing is returned.
            Bruttoeinzel = RoundCorrect(Bruttobetrag / Menge, 2)
            Nettoeinzel = RoundCorrect(Bruttoeinzel / ((MwST / 100) + 1), 2)
            Nettobetrag = RoundCorrect(Nettoeinzel * Menge, 2)
            ' The Double was stored as culture text and is parsed back by CDbl under the same
            ' culture, then printed with two decimals, e.g. 30 becomes "30.00".
            Nettobetrag = CDbl(Nettobetrag).ToString("#0.#0")

            Return Nettobetrag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Nettobetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Per-unit net price, derived like Get_Posten_Betrag_Netto_gesamt but without multiplying by
    ''' Menge.
    ''' </summary>
    Public Function Get_Posten_Betrag_Netto_einzel(ByVal ID As Integer) As String
        DBconnect()
        Dim Nettobetrag As String
        Dim Bruttobetrag As Double
        Dim Bruttoeinzel As Double
        Dim Bruttoeinzel_korr As Double
        Dim Menge As Double
        Dim Nettoeinzel As Double
        Dim MwST As Double
        Dim SQLSearchString As String = "Select ID_Posten,Bruttobetrag,Menge,MWST from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Bruttobetrag = reader("Bruttobetrag")
                Menge = reader("Menge")
                MwST = reader("MWST")
            Loop
            reader.Close()
            Bruttoeinzel = RoundCorrect(Bruttobetrag / Menge, 2)
            ' Rounded to three decimals here and to two only by the format below; e.g. a unit
            ' gross of 5.00 at MWST 19 gives 4.2016..., then 4.202, and finally "4.20".
            Nettoeinzel = RoundCorrect(Bruttoeinzel / ((MwST / 100) + 1), 3)
            Nettobetrag = CType(Nettoeinzel, String)
            Nettobetrag = CDbl(Nettobetrag).ToString("#0.#0")
            Return Nettobetrag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Nettobetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' VAT part of the total: Bruttobetrag minus the net total derived exactly as in
    ''' Get_Posten_Betrag_Netto_gesamt. For Bruttobetrag 35.70, Menge 3 and MWST 19 that pairs a net
    ''' 30.00 with a VAT of 5.70.
    ''' </summary>
    Public Function Get_Betrag_gesamt_MWST(ByVal ID As Integer) As String
        DBconnect()
        Dim Bruttobetrag As Double
        Dim Menge As Double
        Dim Bruttoeinzel As Double
        Dim Bruttoeinzel_korr As Double
        Dim Nettoeinzel As Double
        Dim Nettobetrag As Double
        Dim MwST As Double
        Dim MwStBetrag_Gesamt As String
        Dim SQLSearchString As String = "Select ID_Posten,MWST,Bruttobetrag,Menge from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Bruttobetrag = reader("Bruttobetrag")
                Menge = reader("Menge")
                MwST = reader("MWST")
            Loop
            reader.Close()
            Bruttoeinzel = RoundCorrect(Bruttobetrag / Menge, 2)
            Nettoeinzel = RoundCorrect(Bruttoeinzel / ((MwST / 100) + 1), 2)
            Nettobetrag = RoundCorrect(Nettoeinzel * Menge, 2)
            ' The difference is rounded again because subtracting two Doubles can leave tiny
            ' binary remainders.
            MwStBetrag_Gesamt = CType(RoundCorrect(Bruttobetrag - Nettobetrag, 2), String)
            MwStBetrag_Gesamt = CDbl(MwStBetrag_Gesamt).ToString("#0.#0")
            Return MwStBetrag_Gesamt

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - MwStbetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' MWST is read as a Double and returned as its text, e.g. 19 becomes "19"; with no row it
    ''' stays 0 and "0" is returned.
    ''' </summary>
    Public Function Get_MWST_Satz(ByVal ID As Integer) As String
        DBconnect()
        Dim MWST_Satz As String
        Dim MWST As Double
        Dim SQLSearchString As String = "Select ID_Posten,MWST,Bruttobetrag,Menge from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                MWST = reader("MWST")
            Loop
            reader.Close()
            MWST_Satz = MWST
            Return MWST_Satz

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - MwStbetrag", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the Datum column converted to String; no date parsing or reformatting happens here.
    ''' </summary>
    Public Function Get_Postendatum(ByVal ID As Integer) As String
        DBconnect()
        Dim Postendatum As String
        Dim SQLSearchString As String = "Select ID_Posten,Datum from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Postendatum = reader("Datum")
            Loop
            reader.Close()
            Return Postendatum

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Postendatum", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows Posten to Rechnung_Posten to Rechnung. If the Posten is linked to several invoices,
    ''' the last row read supplies the number, and with no link the result is an empty string.
    ''' </summary>
    Public Function Get_Rechnungsnummer(ByVal ID As Integer) As String
        DBconnect()
        Dim hasrows As Boolean
        Dim SQLSearchString As String = "SELECT Rechnung.ID_Rechnung, Rechnung.Rechnungsnummer,Posten.ID_Posten FROM Posten JOIN Rechnung_Posten ON Posten.ID_Posten = Rechnung_Posten.ID_Posten JOIN Rechnung ON Rechnung_Posten.ID_Rechnung = Rechnung.ID_Rechnung where Posten.ID_Posten='" & ID & "';"
        Dim Rechnungsnummer As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    Rechnungsnummer = reader("Rechnungsnummer")
                Loop
            Else
                Rechnungsnummer = ""
            End If

            reader.Close()
            Return Rechnungsnummer

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns ID_Quittung from Posten_Quittung as text; an empty string means no link row exists
    ''' for the Posten.
    ''' </summary>
    Public Function Get_Quittungssnummer(ByVal ID As Integer) As String
        DBconnect()
        Dim hasrows As Boolean
        Dim SQLSearchString As String = "select * from Posten_Quittung where ID_Posten='" & ID & "';"
        Dim Quittungsnummer As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    Quittungsnummer = reader("ID_Quittung")
                Loop
            Else
                Quittungsnummer = ""
            End If

            reader.Close()
            Return Quittungsnummer

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Quittungsnummersnummer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns ID_Mandant; 0 when no row matches and, through the Integer default, when the query
    ''' fails.
    ''' </summary>
    Public Function Get_Mandant_Int(ByVal ID As Integer) As Integer
        DBconnect()
        Dim Mandant As Integer
        Dim hasrows As Boolean
        Dim SQLSearchString As String = "Select ID_Posten,ID_Mandant from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader
            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    Mandant = reader("ID_Mandant")
                Loop
            Else
                Mandant = 0
            End If

            reader.Close()
            Return Mandant

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Get_Mandant_Int", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Looks for a Posten with Postentyp 9 whose ID column equals ID_P and whose ID_Kontakt equals
    ''' ID_K. Kopiere_Posten writes its copies in exactly that shape, with ID set to the source
    ''' ID_Posten.
    ''' </summary>
    Public Function Is_BG_gebucht(ByVal ID_P As Integer, ByVal ID_K As Integer) As Boolean
        DBconnect()
        Dim hasrows As Boolean
        Dim In_BG As Boolean
        Dim SQLSearchString As String = "Select ID from Posten where (ID ='" & ID_P & "' and Postentyp ='9') and ID_Kontakt ='" & ID_K & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows

            ' Only existence is needed, so the reader is closed without reading any row.
            reader.Close()
            Return hasrows
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - In BG gebucht", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' True as soon as any Rechnung_Posten row links the Posten; unlike Is_In_Rechnung_gebucht it
    ''' does not require the referenced Rechnung row to exist.
    ''' </summary>
    Public Function Is_In_Vorbereitung(ByVal ID As Integer) As Boolean
        DBconnect()
        Dim hasrows As Boolean
        Dim In_Rechnung As Boolean
        Dim Rechnungsnummer As String
        Dim SQLSearchString As String = "Select ID_Posten,ID_Rechnung from Rechnung_Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows

            reader.Close()
            Return hasrows
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - In Vorbereitung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    Public Function Is_In_Rechnung_gebucht(ByVal ID As Integer) As Boolean
        DBconnect()
        Dim hasrows As Boolean
        Dim In_Rechnung As Boolean
        Dim Rechnungsnummer As String
        ' Uses the same inner join as Get_Rechnungsnummer, so a link row counts only when the
        ' Rechnung row is present too.
        Dim SQLSearchString As String = "SELECT Rechnung.ID_Rechnung, Rechnung.Rechnungsnummer,Posten.ID_Posten FROM Posten JOIN Rechnung_Posten ON Posten.ID_Posten = Rechnung_Posten.ID_Posten JOIN Rechnung ON Rechnung_Posten.ID_Rechnung = Rechnung.ID_Rechnung where Posten.ID_Posten='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows
            If hasrows = True Then
                In_Rechnung = True
            Else
                In_Rechnung = False
            End If

            reader.Close()
            Return In_Rechnung
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - In Rechnung gebucht", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads only the first row, without a loop; e.g. Vorname "A" and Nachname "B" give "B, A", and
    ''' an unknown ID gives String.Empty.
    ''' </summary>
    Public Function Get_Kontakt_String(ByVal ID As Integer) As String
        DBconnect()
        Dim Kontakt As String
        Try

            Dim SQLSearchString = "SELECT Vorname,Nachname from Kontakt where ID_Kontakt ='" & ID & "'"
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Dim HasRows As Boolean = reader.hasrows
            If HasRows Then
                reader.Read()
                Kontakt = reader("Nachname") & ", " & reader("Vorname")
            Else
                Kontakt = String.Empty
            End If
            reader.Close()

            Return Kontakt

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Kontakt_String", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' The value is kept as a String and converted to the Integer return type on the way out; with
    ''' no row the String is Nothing, which converts to 0.
    ''' </summary>
    Public Function Get_Posten_Kontakt_ID(ByVal ID As Integer) As Integer
        DBconnect()

        Dim KontaktID As String
        Dim SQLSearchString As String = "Select ID_Posten,ID_Kontakt from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                KontaktID = reader("ID_Kontakt")
            Loop
            reader.Close()
            Return KontaktID

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Kontakt_ID", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern for ID_Pferd; the variable named KontaktID holds the ID_Pferd value here, and
    ''' no row yields 0.
    ''' </summary>
    Public Function Get_Posten_Pferd_ID(ByVal ID As Integer) As Integer
        DBconnect()

        Dim KontaktID As String
        Dim SQLSearchString As String = "Select ID_Posten,ID_Pferd from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                KontaktID = reader("ID_Pferd")
            Loop
            reader.Close()
            Return KontaktID

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Pferd_ID", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern for ID_Artikel; KontaktID holds the ID_Artikel value here, and no row yields 0.
    ''' </summary>
    Public Function Get_Posten_Artikel_ID(ByVal ID As Integer) As Integer
        DBconnect()

        Dim KontaktID As String
        Dim SQLSearchString As String = "Select ID_Posten,ID_Artikel from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                KontaktID = reader("ID_Artikel")
            Loop
            reader.Close()
            Return KontaktID

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Artikel_ID", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Buchungsart is read as text and converted to Integer at the Return. A non-numeric value
    ''' raises a conversion error there, which the Catch reports before the function returns 0.
    ''' </summary>
    Public Function Get_Posten_Buchungsart(ByVal ID As Integer) As Integer
        DBconnect()
        Dim Buchungsart As String
        Dim SQLSearchString As String = "Select ID_Posten,Buchungsart from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read

                Buchungsart = reader("Buchungsart")
            Loop
            reader.Close()
            Return Buchungsart

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Buchungsart", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same conversion for Status: the text becomes an Integer on return, and no row yields 0.
    ''' </summary>
    Public Function Get_PostenStatus(ByVal ID As Integer) As Integer
        DBconnect()

        Dim Postenstatus As String
        Dim SQLSearchString As String = "Select ID_Posten,Status from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Postenstatus = reader("Status")
            Loop
            reader.Close()
            Return Postenstatus

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - PostenStatus", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns Rabattsatz as text. On error the Catch sets 0, which becomes "0", and the Return
    ''' after the Try hands it back.
    ''' </summary>
    Public Function Get_Posten_Rabattsatz(ByVal ID As Integer) As String
        DBconnect()

        Dim Rabattsatz As String
        Dim SQLSearchString As String = "Select ID_Posten,Rabattsatz from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Rabattsatz = reader("Rabattsatz")
            Loop
            reader.Close()
            Return Rabattsatz

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Rabattsatz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
            Rabattsatz = 0
        Finally
            conn.Close()
        End Try
        Return Rabattsatz
    End Function
    ''' <summary>
    ''' Returns Bezahldatum as text; a NULL value makes the conversion to String fail, which the
    ''' Catch reports.
    ''' </summary>
    Public Function Get_Posten_Bezahldatum(ByVal ID As Integer) As String
        DBconnect()
        Dim Bezahldatum As String
        Dim SQLSearchString As String = "Select ID_Posten,Bezahldatum from Posten where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader

            Do While reader.Read
                Bezahldatum = reader("Bezahldatum")
            Loop
            reader.Close()
            Return Bezahldatum

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bezahldatum", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    Public Function Get_Anzahl_Posten_Kontakt_alle(ByVal ID_Kontakt As String) As Integer
        Dim SQLSearchString As String = "SELECT * FROM Posten where ID_Kontakt = @p0 order by UNIXDatum desc;"
        DBconnect()
        Dim hasrows As Boolean
        Dim anzahl As Integer
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            Parameter_setzen(cmd, New Object() {ID_Kontakt})
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    anzahl = anzahl + 1
                Loop
            Else
                anzahl = 0
            End If

            reader.Close()

        Catch ex As Exception
            ' On an error the count reached so far is kept and returned by the Return after the
            ' Try.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            conn.Close()

        End Try
        Return anzahl
    End Function
    ''' <summary>
    ''' Counts the Rechnung_Posten link rows of one invoice; Get_Rechnung_Posten_IDs uses it to size
    ''' its array.
    ''' </summary>
    Public Function Get_Anzahl_Posten_Rechnung(ByVal ID_Rechnung As String) As Integer
        Dim SQLSearchString As String = "SELECT * FROM Rechnung_Posten where ID_Rechnung = @p0;"


        DBconnect()
        Dim hasrows As Boolean
        Dim anzahl As Integer
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQLSearchString
            Parameter_setzen(cmd, New Object() {ID_Rechnung})
            reader = cmd.ExecuteReader

            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    anzahl = anzahl + 1
                Loop
            Else
                anzahl = 0
            End If

            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            reader.Close()
        Finally
            conn.Close()

        End Try

        Return anzahl

    End Function

    Public Function Get_Rechnung_Posten_IDs(ByVal ID As Integer) As String()
        DBconnect()
        ' A separate PostenInfo instance runs the count with its own DBconnect, so this instance's
        ' conn, cmd and reader stay as set above.
        Dim PI As New PostenInfo
        Dim ArraySize As Integer = PI.Get_Anzahl_Posten_Rechnung(ID)
        ' VB array bounds are inclusive, so ArraySize links give ArraySize + 1 slots and the last
        ' slot stays Nothing. E.g. 3 links fill IDs(0) to IDs(2) and leave IDs(3) Nothing, and no
        ' links give a single Nothing entry.
        Dim IDs(ArraySize) As String
        Dim hasrows As Boolean
        Dim Zaehler As Integer = 0
        Dim SQLSearchString As String = "SELECT * FROM Rechnung_Posten where ID_Rechnung ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLSearchString
            reader = cmd.ExecuteReader
            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read
                    ' If more rows come back than were counted, the write past the upper bound
                    ' throws and the message shows Zaehler, the number of IDs stored; the array is
                    ' still returned.
                    IDs(Zaehler) = reader("ID_Posten")
                    Zaehler = Zaehler + 1
                Loop

            End If


            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Posteninfo: Get_Rechnung_Posten IDs: " & Zaehler, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try

        Return IDs
    End Function

    ''' <summary>
    ''' Writes a new Posten that carries Anteil percent of an existing one for the contact
    ''' ID_Kontakt. The source row is read on conn, the prices are scaled and the discount is
    ''' applied again, and the insert runs on conn2. Nothing is written when the source row is
    ''' missing or the price calculation fails. The function has no Return, so callers get only the
    ''' side effect.
    ''' </summary>
    Public Function Kopiere_Posten(ByVal ID_Posten As String, ByVal ID_Kontakt As String, ByVal Anteil As Double, ByVal Rabatt As Boolean)
        DBconnect()

        Dim Posten_Kopie_Schreiben As Boolean = True
        Dim Mandant As String
        Dim Berechnen As String
        Dim EquusUser As String
        Dim Postentext As String
        Dim Menge As String
        Dim [ME] As String
        Dim SKNR As String
        Dim Bruttobetrag As String
        Dim Bruttoeinzel As String
        Dim Nettobetrag As String
        Dim Nettoeinzzel As String
        Dim RBNettoGesamt As String
        Dim RBBruttoGesamt As String
        Dim RBNettoEinzel As String
        Dim RBBruttoEinzel As String
        Dim RBBetrag_flag As String
        Dim Rabattsatz As String
        Dim Kostenstelle As String
        Dim Buchungsart As Integer
        Dim EinzelpreisAnteil As String
        Dim Kontakt_ID As Integer
        Dim MWST_Satz As Integer
        Dim Artikel_ID As Integer
        Dim ID_Pferd As Integer
        Dim Zahlart As Integer
        Dim Posten_Kopie_Anlegen As String
        Dim i As Integer
        Dim NettoberechnungStr As String
        Dim akkAnteilNetto As Double
        Dim akkAnteilBrutto As Double
        Dim MWSatz As String

        ' PI supplies RoundCorrect for all price steps below.
        Dim PI As New PostenInfo

        Dim SQLSearchString As String = "SELECT * FROM Posten where ID_Posten = @p0;"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.CommandText = SQLSearchString
            Parameter_setzen(cmd, New Object() {ID_Posten})
            conn.Open()
            Dim Anzahl_Original As Integer = 0
            Dim Anzahl_Kopie As Integer = 0

            reader = cmd.ExecuteReader
            ' HasRows decides whether anything gets written; with no source row the method only
            ' closes the connection.
            Posten_Kopie_Schreiben = reader.HasRows

            If Posten_Kopie_Schreiben = True Then
                Do While reader.Read
                    Buchungsart = reader("Buchungsart")
                    Menge = reader("Menge")
                    Postentext = reader("Postentext")
                    MWST_Satz = reader("MWST")
                    Kontakt_ID = reader("ID_Kontakt")
                    Artikel_ID = reader("ID_Artikel")
                    Zahlart = reader("Zahlart")
                    [ME] = reader("ME")
                    ID_Pferd = reader("ID_Pferd")
                    SKNR = reader("SKNR")
                    EquusUser = reader("EquusUser")
                    Berechnen = reader("Berechnen")
                    Mandant = reader("ID_Mandant")
                    'Werte für Splitting
                    Bruttobetrag = reader("Bruttobetrag")
                    ' Each optional column sits in its own Try, so a missing or NULL column falls
                    ' back to a default ("0" for amounts, "B" for the flag, " " for Kostenstelle)
                    ' instead of stopping the copy.
                    Try
                        Bruttoeinzel = reader("Bruttoeinzel")
                    Catch ex As Exception
                        Bruttoeinzel = "0"
                    End Try

                    Try
                        Nettobetrag = reader("Nettobetrag")
                    Catch ex As Exception
                        Nettobetrag = "0"
                    End Try
                    Try
                        Nettoeinzzel = reader("Nettoeinzel")
                    Catch ex As Exception
                        Nettoeinzzel = "0"
                    End Try

                    Try
                        RBBetrag_flag = reader("Rabatt_Flag")
                    Catch ex As Exception
                        RBBetrag_flag = "B"
                    End Try

                    Try
                        RBNettoGesamt = reader("RBNetto_gesamt")
                    Catch ex As Exception
                        RBNettoGesamt = "0"
                    End Try
                    Try
                        RBBruttoGesamt = reader("RBBrutto_gesamt")
                    Catch ex As Exception
                        RBBruttoGesamt = "0"
                    End Try

                    'Rabattsatz - wenn kein Rabatt angegeben wurde
                    Try
                        Rabattsatz = reader("Rabattsatz")
                    Catch ex As Exception
                        Rabattsatz = "0"
                    End Try

                    'Kostenstelle
                    Try
                        Kostenstelle = reader("Kostenstelle")
                    Catch ex As Exception
                        Kostenstelle = " "
                    End Try

                Loop
                ' The unscaled unit gross price is normalised to two decimals before it goes into
                ' the text. That text adds lines such as "Einzelpreis: 119.00 EUR, inkl. 19%
                ' Mwst." and "Ihr Anteil: 50%".
                Dim Brutto_KopieDbl As Double = CType(Bruttoeinzel, Double)
                Bruttoeinzel = Brutto_KopieDbl.ToString("#0.#0")

                '3. Postentext auf Einzelpreis zu 100% und akk. anteil anpassen
                Postentext = Postentext & vbNewLine & "Einzelpreis: " & Bruttoeinzel & " EUR, " & "inkl. " & MWST_Satz & "% Mwst." & vbNewLine _
                & "Ihr Anteil: " & Anteil & "%"
                'Rabatt anpassen
                If Rabatt = True Then

                Else
                    ' Without Rabatt the rate is forced to "0", so both discount amounts computed
                    ' below come out as 0.
                    Rabattsatz = "0"

                End If


                Try
                    'Einzelpreis neu berechnen
                    EinzelpreisAnteil = CType(PI.RoundCorrect((CType(Bruttoeinzel, Double) * Anteil / 100), 2), String)
                    Bruttoeinzel = EinzelpreisAnteil
                    'Brutto Gesamt berechnen
                    Bruttobetrag = CType(PI.RoundCorrect(Bruttoeinzel * CType(Menge, Double), 2), String)
                    Bruttobetrag = CDbl(Bruttobetrag).ToString("#0.#0")
                    '5.Netto Berechnung


                    NettoberechnungStr = CType(PI.RoundCorrect(CType(Nettoeinzzel, Double) * Anteil / 100, 2), String)
                    Nettoeinzzel = NettoberechnungStr
                    Nettobetrag = CType(PI.RoundCorrect(Nettoeinzzel * CType(Menge, Double), 2), String)
                    Nettobetrag = CDbl(Nettobetrag).ToString("#0.#0")


                    '6 Rabatt anpassen
                    RBNettoGesamt = CType(PI.RoundCorrect(CType(Nettobetrag, Double) - CType(NettoberechnungStr, Double) * ((100 - CType(Rabattsatz, Double)) / 100) * CType(Menge, Double), 2), String)
                    RBNettoGesamt = CDbl(RBNettoGesamt).ToString("#0.#0")
                    ' Same for gross: 119.00 − 59.50 × 0.9 × 2 = 11.90.
                    RBBruttoGesamt = CType(PI.RoundCorrect(CType(Bruttobetrag, Double) - CType(EinzelpreisAnteil, Double) * ((100 - CType(Rabattsatz, Double)) / 100) * CType(Menge, Double), 2), String)
                    'Brutto anpassen bei Bruttoabrechnung
                    If RBBetrag_flag = "B" Then
                        RBBetrag_flag = "B"

                        Bruttobetrag = CType(PI.RoundCorrect(CType(Bruttobetrag, Double) - CType(RBBruttoGesamt, Double), 2), String)
                        Bruttobetrag = CDbl(Bruttobetrag).ToString("#0.#0")
                    Else
                        RBBetrag_flag = "N"
                        Nettobetrag = CType(PI.RoundCorrect(CType(Nettobetrag, Double) - CType(RBNettoGesamt, Double), 2), String)
                        Nettobetrag = CDbl(Nettobetrag).ToString("#0.#0")
                        Bruttobetrag = CType(PI.RoundCorrect(CType(Nettobetrag, Double) * ((100 + CType(MWST_Satz, Integer)) / 100), 2), String)
                        Bruttobetrag = CDbl(Bruttobetrag).ToString("#0.#0")
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler: Kopiere Posten - Berechne Rabatt", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    reader.Close()
                    ' Leaving here skips the insert; the outer Finally still closes conn.
                    Exit Function
                End Try

                ' The copy gets Postentyp '9', Status '0' and Mahnstufe '0'. Its ID column is set
                ' to the source ID_Posten and its ID_Kontakt to the argument rather than the
                ' source's contact, which is the shape Is_BG_gebucht searches for.
                Posten_Kopie_Anlegen = "insert into Posten(ID_Mandant,Berechnen,ID_Pferd,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) " _
                & "values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15, '9', @p16, '0', '0', @p17, " _
                & "@p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25);"
                ' The array order must match @p0 to @p25 in the column list above. Datum is
                ' today's short date, and UNIXDatum is GetTimestamp of that date at midnight.
                Dim Posten_Kopie_Werte As Object() = {Mandant, Berechnen, ID_Pferd, Kostenstelle, Rabattsatz, Bruttoeinzel, Nettobetrag, Nettoeinzzel, RBBruttoGesamt, RBNettoGesamt, RBBetrag_flag, _
                Artikel_ID, [ME], SKNR, Date.Now.ToShortDateString, Funktionen.GetTimestamp(CType(Date.Now.ToShortDateString, Date)), Buchungsart, Postentext, _
                Menge, MWST_Satz, Bruttobetrag, Zahlart, ID_Kontakt, ID_Posten, Date.Now.ToString, EquusUser}


                Try
                    conn2.ConnectionString = DatenbankString
                    cmd2.Connection = conn2
                    ' The insert uses the second connection, opened and closed just for this
                    ' statement.
                    conn2.Open()
                    cmd2.CommandText = Posten_Kopie_Anlegen
                    Parameter_setzen(cmd2, Posten_Kopie_Werte)
                    cmd2.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler: Kopiere_Posten Schreiben Posten - " & i, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Finally
                    conn2.Close()
                End Try

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " bei Posten: " & Postentext, "Fehler: Kopiere - " & i, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Every Posten_Auto row of the given ID_Pferd that ends on or after Datum gets Datum and its
    ''' timestamp as the new end; rows ending earlier keep their end date.
    ''' </summary>
    Public Function Set_Auto_Posten_Datum(ByVal ID_A_Pferd As Integer, ByVal Datum As String) As Boolean
        DBconnect()

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Datum must convert to Date under the current culture, and a failure throws and
            ' returns False. The text is bound as @p0, while its timestamp is written into the SQL
            ' text.
            cmd.CommandText = "Update Posten_Auto set EndetDatum = @p0, EndetUNIXDatum ='" & Funktionen.GetTimestamp(CType(Datum, Date)) & "'" _
            & " where (ID_Pferd = '" & ID_A_Pferd & "' and EndetUNIXDatum >='" & Funktionen.GetTimestamp(CType(Datum, Date)) & "');"
            Parameter_setzen(cmd, New Object() {Datum})
            cmd.ExecuteNonQuery()

            ' True means the statement ran, not that any row changed, since the affected-row count
            ' is not checked.
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse PostenInfo - Set_Auto_Posten_Datum", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sets Berechnen on every Posten whose ID equals ID_Termin and whose Postentyp matches; it
    ''' returns True once the statement has run, whatever the number of rows changed.
    ''' </summary>
    Public Function Set_Berechnung_Posten(ByVal ID_Termin As Integer, ByVal berechnen As String, ByVal Postentyp As Integer) As Boolean
        DBconnect()

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "Update Posten set Berechnen = @p0 where ID = '" & ID_Termin & "' and Postentyp = '" & Postentyp & "';"
            Parameter_setzen(cmd, New Object() {berechnen})

            cmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse PostenInfo - Set_Berechnen_Posten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            conn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Reads the due Posten_Auto rows and walks each day from the day after LastCheckDatum up to
    ''' today. It queues Posten inserts, stock bookings and LastCheck updates in arrays, and runs
    ''' them one by one on conn2 only after the reading connection is closed.
    ''' </summary>
    Public Function Auto_Posten_Buchung()
        DBconnect()

        Dim ID As Integer
        Dim Posten_Anlegen As Boolean = True
        Dim Postentext As String
        Dim Buchungsart As Integer
        Dim Menge As String
        Dim Bruttobetrag As String
        Dim Kontakt_ID As Integer
        Dim Artikel_ID As Integer
        Dim Zahlart As Integer
        Dim [ME] As String
        Dim Pferd_ID As Integer
        Dim SKNR As String
        Dim EquusUser As String
        Dim Berechnen As String
        Dim Rechnunganlegen As String
        Dim faellig As Integer
        Dim Tag As Integer
        Dim Monat As Integer
        Dim Bruttoeinzel As String
        Dim Nettobetrag As String
        Dim Nettoeinzzel As String
        Dim RBBruttoGesamt As String
        Dim RBNettoGesamt As String
        Dim RBBetrag_flag As String
        Dim Rabattsatz As String
        Dim Kostenstelle As String
        Dim MWST As Integer
        Dim Last_Check As Date
        Dim Last_Check_Str As String
        Dim ID_PA As Integer
        Dim Mandant As String
        Dim Posten_Anlegen_anzahl As Integer
        Dim Buchung_Anzahl As Integer
        Dim Update_PA_anzahl As Integer
        ' These parallel arrays share one index. Inserts and Insert_Werte hold a statement and its
        ' values, while Stops and Stop_Werte hold the stock booking that belongs to the Posten
        ' insert at the same index. Each array has 100000 slots, since VB bounds are inclusive.
        Dim Inserts(99999) As String
        Dim Insert_Werte(99999)() As Object
        Dim Stops(99999) As String
        Dim Stop_Werte(99999)() As Object
        Dim Artikel_Bestand_Status As String = 0
        Dim ArtikelInfo As New ArtikelInfo
        ' A row is due when it was last checked before today, ends today or later, and starts
        ' today or earlier, each compared with GetTimestamp of today's date.
        Dim SQLSearchString As String = "SELECT * FROM Posten_Auto where (LastCheckUNIXDatum <'" & Funktionen.GetTimestamp(CType(Date.Today.ToShortDateString, Date)) & "' and EndetUNIXDatum >= '" & Funktionen.GetTimestamp(CType(Date.Today.ToShortDateString, Date)) & "')and UNIXDatum <='" & Funktionen.GetTimestamp(CType(Date.Today.ToShortDateString, Date)) & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            cmd.CommandText = SQLSearchString
            conn.Open()
            Posten_Anlegen_anzahl = 0
            Buchung_Anzahl = 0
            ' The body runs once. With rows, the flag is cleared after each row; without rows,
            ' HasRows has already set it False.
            Do While Posten_Anlegen = True

                reader = cmd.ExecuteReader
                Posten_Anlegen = reader.HasRows
                If Posten_Anlegen = True Then

                    Do While reader.Read
                        Last_Check = reader("LastCheckDatum")
                        ' Processing starts the day after the last check, so a day that was
                        ' already checked is not booked again.
                        Last_Check = Last_Check.AddDays(1)
                        ID_PA = reader("ID_PA")
                        Tag = reader("Tag")
                        Monat = reader("Monat")
                        Buchungsart = reader("Buchungsart")
                        Menge = reader("Menge")
                        Postentext = reader("Postentext")
                        MWST = reader("MWST")
                        Bruttobetrag = reader("Bruttobetrag")
                        Kontakt_ID = reader("ID_Kontakt")
                        Artikel_ID = reader("ID_Artikel")
                        Zahlart = reader("Zahlart")
                        [ME] = reader("ME")
                        Pferd_ID = reader("ID_Pferd")
                        SKNR = reader("SKNR")
                        EquusUser = reader("EquusUser")
                        ' Generated Posten are always marked Berechnen "J", whatever the schedule
                        ' row holds.
                        Berechnen = "J"
                        faellig = reader("Faellig")
                        'Werte für Splitting

                        Try
                            Bruttoeinzel = reader("Bruttoeinzel")
                        Catch ex As Exception
                            Bruttoeinzel = "0"
                        End Try

                        Try
                            Nettobetrag = reader("Nettobetrag")
                        Catch ex As Exception
                            Nettobetrag = "0"
                        End Try
                        Try
                            Nettoeinzzel = reader("Nettoeinzel")
                        Catch ex As Exception
                            Nettoeinzzel = "0"
                        End Try

                        Try
                            RBBetrag_flag = reader("Rabatt_Flag")
                        Catch ex As Exception
                            RBBetrag_flag = "B"
                        End Try

                        Try
                            RBNettoGesamt = reader("RBNetto_gesamt")
                        Catch ex As Exception
                            RBNettoGesamt = "0"
                        End Try
                        Try
                            RBBruttoGesamt = reader("RBBrutto_gesamt")
                        Catch ex As Exception
                            RBBruttoGesamt = "0"
                        End Try

                        'Rabattsatz - wenn kein Rabatt angegeben wurde
                        Try
                            Rabattsatz = reader("Rabattsatz")
                        Catch ex As Exception
                            Rabattsatz = "0"
                        End Try

                        'Kostenstelle
                        Try
                            Kostenstelle = reader("Kostenstelle")
                        Catch ex As Exception
                            Kostenstelle = " "
                        End Try

                        'Mandant
                        Try
                            Mandant = reader("ID_Mandant")
                        Catch ex As Exception
                            ' A missing or unreadable ID_Mandant falls back to "1".
                            Mandant = "1"
                        End Try

                        ' E.g. LastCheckDatum on the 10th with today the 13th visits the 11th,
                        ' 12th and 13th.
                        Do While Last_Check <= Date.Today
                            Select Case faellig
                                ' Faellig 0 or -1 books monthly: only the visited day whose day of
                                ' month equals Tag gets a Posten. E.g. Tag 12 books on the 12th,
                                ' while the 11th and 13th only queue a LastCheck update. A message
                                ' box appears for each such booking.
                                Case 0, -1
                                    If Tag = Last_Check.Day Then
                                        MessageBox.Show(Tag.ToString & ", " & Last_Check.Day.ToString, "Monatliche Buchung durchführen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Rechnunganlegen = "insert into Posten(ID_Pferd,ID_Mandant,Berechnen,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) " _
                                        & "values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15, '4', @p16, '0', '0', @p17, " _
                                        & "@p18, @p19, @p20, @p21, @p22, '0', @p23, @p24);"
                                        ' The insert takes index k and the LastCheck update index
                                        ' k + 1, whose Insert_Werte entry stays Nothing, so
                                        ' Parameter_setzen runs that update without parameters.
                                        Inserts(Posten_Anlegen_anzahl) = Rechnunganlegen
                                        ' Values follow @p0 to @p24 of the insert; the text gets
                                        ' two spaces, the month number, a slash and the year of
                                        ' the visited day appended.
                                        Insert_Werte(Posten_Anlegen_anzahl) = New Object() {Pferd_ID, Mandant, Berechnen, Kostenstelle, Rabattsatz, Bruttoeinzel, Nettobetrag, Nettoeinzzel, RBBruttoGesamt, RBNettoGesamt, RBBetrag_flag, _
                                        Artikel_ID, [ME], SKNR, Last_Check.ToShortDateString, Funktionen.GetTimestamp(CType(Last_Check.ToShortDateString, Date)), Buchungsart, Postentext & "  " & Last_Check.Month & "/" & Last_Check.Year, _
                                        Menge, MWST, Bruttobetrag, Zahlart, Kontakt_ID, DateTime.Now.ToString, EquusUser}

                                        ' A stock booking is queued only when
                                        ' Get_Artikel_Bestandskontrolle returns True; its
                                        ' Buchungsstatus is 1 when Get_Lagerbestand_verfügbar is
                                        ' above 0 and 0 otherwise.
                                        If ArtikelInfo.Get_Artikel_Bestandskontrolle(Artikel_ID) = True Then
                                            If ArtikelInfo.Get_Lagerbestand_verfügbar(Artikel_ID) > 0 Then
                                                Artikel_Bestand_Status = 1
                                            Else
                                                Artikel_Bestand_Status = 0

                                            End If
                                            Dim Buchungsinsert As String = "insert into Artikel_Buchung(ID_Posten,ID_Artikel,Buchungsstatus,Buchungsart,Buchungsmenge,Buchungsgrund,Last_Change,EquusUser) values(@p0,@p1,@p2,@p3,@p4,'0',@p5,@p6)"
                                            Stops(Posten_Anlegen_anzahl) = Buchungsinsert
                                            ' Slot 0 binds to ID_Posten and is overwritten with
                                            ' the new Posten's ID during the write phase.
                                            Stop_Werte(Posten_Anlegen_anzahl) = New Object() {"%Posten", Artikel_ID, Artikel_Bestand_Status, Buchungsart, Menge, DateTime.Now.ToString, EquusUser}
                                        End If


                                        Posten_Anlegen_anzahl = Posten_Anlegen_anzahl + 1
                                        ' The update stores today's date, not the visited day, so
                                        ' after the run the row falls out of the selection until
                                        ' tomorrow; with several visited days the same update is
                                        ' queued once per day.
                                        Dim Last_Check_Update As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & Funktionen.GetTimestamp(CType(Date.Now.ToShortDateString, Date)) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                        Inserts(Posten_Anlegen_anzahl) = Last_Check_Update
                                        Posten_Anlegen_anzahl = Posten_Anlegen_anzahl + 1
                                    Else
                                        ' A visited day that does not match Tag still queues an
                                        ' update, so the index advances by one.
                                        Dim Last_Check_Update As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & Funktionen.GetTimestamp(CType(Date.Now.ToShortDateString, Date)) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                        Inserts(Posten_Anlegen_anzahl) = Last_Check_Update

                                        Posten_Anlegen_anzahl = Posten_Anlegen_anzahl + 1
                                    End If
                                ' Faellig 1 queues nothing, not even the LastCheck update.
                                Case 1

                                ' Faellig 2 books every visited day, so the three days of the
                                ' example give three Posten, each with two spaces and that day's
                                ' short date after the text.
                                Case 2

                                    Dim Posten_Insert As String = "insert into Posten(ID_Pferd,ID_Mandant,Berechnen,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) " _
                                    & "values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15, '4', @p16, '0', '0', @p17, " _
                                    & "@p18, @p19, @p20, @p21, @p22, '0', @p23, @p24);"

                                    Inserts(Posten_Anlegen_anzahl) = Posten_Insert
                                    Insert_Werte(Posten_Anlegen_anzahl) = New Object() {Pferd_ID, Mandant, Berechnen, Kostenstelle, Rabattsatz, Bruttoeinzel, Nettobetrag, Nettoeinzzel, RBBruttoGesamt, RBNettoGesamt, RBBetrag_flag, _
                                    Artikel_ID, [ME], SKNR, Last_Check.ToShortDateString, Funktionen.GetTimestamp(CType(Last_Check.ToShortDateString, Date)), Buchungsart, Postentext & "  " & Last_Check.ToShortDateString, _
                                    Menge, MWST, Bruttobetrag, Zahlart, Kontakt_ID, DateTime.Now.ToString, EquusUser}
                                    If ArtikelInfo.Get_Artikel_Bestandskontrolle(Artikel_ID) = True Then
                                        If ArtikelInfo.Get_Lagerbestand_verfügbar(Artikel_ID) > 0 Then
                                            Artikel_Bestand_Status = 1
                                        Else
                                            Artikel_Bestand_Status = 0

                                        End If
                                        Dim Buchungsinsert As String = "insert into Artikel_Buchung(ID_Posten,ID_Artikel,Buchungsstatus,Buchungsart,Buchungsmenge,Buchungsgrund,Last_Change,EquusUser) values(@p0,@p1,@p2,@p3,@p4,'0',@p5,@p6)"
                                        Stops(Posten_Anlegen_anzahl) = Buchungsinsert
                                        Stop_Werte(Posten_Anlegen_anzahl) = New Object() {"%Posten", Artikel_ID, Artikel_Bestand_Status, Buchungsart, Menge, DateTime.Now.ToString, EquusUser}
                                    End If


                                    Posten_Anlegen_anzahl = Posten_Anlegen_anzahl + 1
                                    Dim Last_Check_Update As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & Funktionen.GetTimestamp(CType(Date.Now.ToShortDateString, Date)) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                    Inserts(Posten_Anlegen_anzahl) = Last_Check_Update
                                    Posten_Anlegen_anzahl = Posten_Anlegen_anzahl + 1

                            End Select
                            Last_Check = Last_Check.AddDays(1)
                        Loop
                        ' Ends the outer loop once the reader's rows have been handled.
                        Posten_Anlegen = False
                    Loop
                    reader.Close()
                Else
                    reader.Close()
                End If

            Loop
            conn.close()
            reader.Close()
            Try

                ' Fresh connection objects for the write phase; the reading connection is already
                ' closed at this point.
                DBconnect()
                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2
                conn2.Open()

                ' Runs the queued statements in index order, so each Posten insert runs before its
                ' LastCheck update.
                For Buchung_Anzahl = 0 To Posten_Anlegen_anzahl - 1
                    Dim Insert As Integer
                    Dim PostenID As Integer

                    'Postenanlegen und Buchen
                    'Posten anlegen
                    Try
                        cmd2.CommandText = Inserts(Buchung_Anzahl)
                        Parameter_setzen(cmd2, Insert_Werte(Buchung_Anzahl))
                        Insert = cmd2.ExecuteNonQuery
                    Catch ex As Exception
                        ' A failed statement counts as 0 rows, so no stock booking follows it.
                        Insert = 0
                    End Try
                    'Bestandsbuchung nach Posten.Anlegen
                    If Insert = 1 Then


                        ' The row with the highest ID_Posten is taken as the one just inserted,
                        ' which holds only if no other insert lands in between.
                        cmd2.CommandText = "select ID_Posten from Posten order by ID_Posten desc"
                        cmd2.Parameters.Clear()
                        PostenID = cmd2.ExecuteScalar

                        Try
                            Dim Buchungswerte As Object() = Stop_Werte(Buchung_Anzahl)
                            ' For an update entry, or a Posten without stock control, Stop_Werte
                            ' is Nothing, so this line throws and the empty Catch skips the
                            ' booking; otherwise slot 0 receives the new ID.
                            Buchungswerte(0) = PostenID
                            cmd2.CommandText = Stops(Buchung_Anzahl)
                            Parameter_setzen(cmd2, Buchungswerte)
                            cmd2.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try

                    End If



                Next

            Catch ex As Exception
                ' An error outside the per-statement Try, e.g. in ExecuteScalar, ends the write
                ' phase and leaves the remaining queued statements unrun.
                MessageBox.Show(ex.Message, "Fehler: Auto_Posten_Buchung Schreiben Posten - " & ID_PA, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally
                conn2.Close()
            End Try


        Catch ex As Exception
            MessageBox.Show(ex.Message & " bei Posten: " & Postentext, "Fehler: Auto_Posten_Buchung - " & ID_PA, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()

        Finally
            conn.Close()
        End Try


    End Function
    ''' <summary>
    ''' Rounds half away from zero, unlike Math.Round's default of half to even. The sign is set
    ''' aside, the magnitude is scaled by 10^decimals, raised by 0.5, floored and scaled back. E.g.
    ''' 0.125 to 2 decimals goes 12.5, 13, 0.13, and -0.125 gives -0.13, where Math.Round would give
    ''' 0.12. NaN makes Math.Sign throw.
    ''' </summary>
    Public Function RoundCorrect(ByVal value As Double, ByVal decimals As Integer) As Double
        Dim sign As Integer = Math.Sign(value)
        value = Math.Abs(value)
        value *= Math.Pow(10, decimals)
        value += 0.5
        value = Math.Floor(value)
        value /= Math.Pow(10, decimals)
        Return sign * value
    End Function

    ''' <summary>
    ''' Spells the whole part of an amount in German words joined without spaces, appends any cents
    ''' as "NN/100", and returns "null" for 0.
    ''' </summary>
    Private Function BetragInWorten(ByVal Betrag As Double) As String
        Dim Str As String
        Dim Zahl As String
        Dim i As Integer
        Dim Sub_Betrag(4) As String
        Dim Pre_Sub_Betrag As String
        Dim Gruppe(3) As String
        Dim Sub_Betrag_Text(3) As String

        If Betrag = 0 Then
            Return "null"
        End If
        Gruppe(1) = "einemilliarde"
        Sub_Betrag_Text(1) = "milliarden"
        Gruppe(2) = "einemillion"
        Sub_Betrag_Text(2) = "millionen"
        Gruppe(3) = "eintausend"
        Sub_Betrag_Text(3) = "tausend"
        Str = LTrim(Microsoft.VisualBasic.Str(Int(Betrag))) ' whole euros in words; the cents follow as a fraction
        ' Pads with leading zeros to 12 digits, so the number splits into four groups of three:
        ' billions, millions, thousands and units.
        For i = 1 To 12 - Len(Str)
            Pre_Sub_Betrag = Pre_Sub_Betrag & "0"
        Next
        Str = Pre_Sub_Betrag & Str
        For i = 1 To 4
            ' E.g. 1234.50 pads to "000000001234", giving the groups "000", "000", "001" and
            ' "234".
            Zahl = Mid(Str, (i - 1) * 3 + 1, 3)
            If Zahl <> "000" Then
                If i <> 4 Then
                    ' A group of exactly one in the upper three uses the fixed singular word, e.g.
                    ' "eintausend"; other counts get GetGruppe plus the plural word, so "002"
                    ' thousands gives "zweitausend".
                    If Zahl = "001" Then
                        Sub_Betrag(i) = Gruppe(i)
                    Else
                        Sub_Betrag(i) = GetGruppe(Zahl) & Sub_Betrag_Text(i)
                    End If
                Else
                    ' The units group takes no suffix, and "001" here gives "eins", so 1001 reads
                    ' "eintausendeins".
                    Sub_Betrag(i) = GetGruppe(Zahl)
                End If
            End If
        Next
        BetragInWorten = Sub_Betrag(1) & Sub_Betrag(2) & Sub_Betrag(3) & Sub_Betrag(4)
        ' Cents are the rounded fractional part times 100, so 1234.50 ends as
        ' "eintausendzweihundertvierunddreißig 50/100"; whole amounts get no cents part.
        If Math.Round((Betrag - Int(Betrag)) * 100) > 0 Then BetragInWorten = Trim(BetragInWorten & " " & Math.Round((Betrag - Int(Betrag)) * 100) & "/100")
    End Function

    ''' <summary>
    ''' Turns a three-digit group into German words in German order (hundreds, ones, tens), so "234"
    ''' gives "zweihundert", "vierund" and "dreißig"; unset parts add empty strings.
    ''' </summary>
    Private Function GetGruppe(ByVal Gruppe As String) As String
        Dim Str_Hund As String
        Dim Str_Einer As String
        Dim Str_Zehner As String
        Dim Str As String
        If Val(Mid(Gruppe, 1, 1)) > 0 Then
            If Mid(Gruppe, 1, 1) = "1" Then
                Str_Hund = "einhundert"
            Else
                ' Choose is 1-based, so the digit plus 1 picks its word; digit 2 picks the third
                ' entry, "zwei".
                Str_Hund = Choose(Val(Mid(Gruppe, 1, 1)) + 1, "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun") & "hundert"
            End If
        End If
        ' Values 10 to 19 have their own words: the value minus 9 picks from the list starting at
        ' "zehn", so 13 picks the fourth entry, "dreizehn".
        If Val(Right(Gruppe, 2)) >= 10 And Val(Right(Gruppe, 2)) < 20 Then
            Str_Einer = Choose(Val(Right(Gruppe, 2)) - 9, "zehn", "elf", "zwölf", "dreizehn", "vierzehn", "fünfzehn", "sechzehn", "siebzehn", "achtzehn", "neunzehn")
        Else
            If Val(Mid(Gruppe, 2, 1)) > 1 Then
                ' The tens digit minus 1 picks the tens word, so 2 gives "zwanzig"; a tens digit
                ' of 0 or 1 leaves it empty.
                Str_Zehner = Choose(Val(Mid(Gruppe, 2, 1)) - 1, "zwanzig", "dreißig", "vierzig", "fünfzig", "sechzig", "siebzig", "achtzig", "neunzig")
            End If
            If Val(Mid(Gruppe, 3, 1)) > 0 Then
                ' Without a tens word the ones digit stands alone, e.g. "eins" for 1. With one it
                ' takes "und", and 1 is shortened to "einund", as in "einundzwanzig".
                If Str_Zehner = "" Then
                    Str_Einer = Choose(Val(Mid(Gruppe, 3, 1)) + 1, "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun")
                Else
                    If Mid(Gruppe, 3, 1) = "1" Then
                        Str_Einer = "einund"
                    Else
                        Str_Einer = Choose(Val(Mid(Gruppe, 3, 1)) + 1, "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun") & "und"
                    End If
                End If
            End If
        End If
        Return (Str_Hund & Str_Einer & Str_Zehner)
    End Function
End Class
