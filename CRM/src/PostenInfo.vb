''' <summary>
''' Reads single fields of booking items (Posten) and of the related invoice, receipt, payment-type
''' and contact tables, derives net, VAT and per-unit amounts from the stored gross amount, and
''' writes new or changed items. Each public method calls DBconnect first, which replaces the shared
''' conn, cmd and reader fields (and the second set) with objects from a new DBinterface; the method
''' then opens, queries and closes the connection itself. Because these fields are shared, one
''' instance must not run two of its methods at once. Most getters select by ID_Posten, keep the
''' value of the last row read, fall back to a fixed value or Nothing when no row exists, and show a
''' message box on errors. Kopiere_Posten and Auto_Posten_Buchung insert new items, the latter from
''' the recurring entries in Posten_Auto. RoundCorrect and BetragInWorten serve the amount methods.
''' </summary>
Public Class PostenInfo
    ''' <summary>
    ''' These are late-bound Objects, replaced by every DBconnect call. The second set carries the
    ''' writes in Kopiere_Posten and Auto_Posten_Buchung.
    ''' </summary>
    Dim conn, conn2
    Dim cmd, cmd2
    Dim reader, reader2
    Dim DatenbankString As String


    ''' <summary>
    ''' Creates one DBinterface and takes both connection/command/reader triples and the connection
    ''' string from it. Whatever the fields held before is dropped, so a method must not call
    ''' DBconnect while it still needs an open reader or connection from the old objects.
    ''' </summary>
    Private Function DBconnect()

        Dim u As New DBinterface
        conn = u.Connection_1
        cmd = u.Command_1
        reader = u.DataReader_1
        conn2 = u.Connection_2
        cmd2 = u.Command_2
        reader2 = u.DataReader_2

        DatenbankString = u.Datenbankstring

    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string, so AddWithValue always receives a value. Every value
    ''' goes in as a string; numbers passed by callers are converted implicitly. Parameters are
    ''' added to the command without clearing it first.
    ''' </summary>
    Private Sub AddParameter(ByVal command As Object, ByVal name As String, ByVal value As String)
        If value Is Nothing Then value = ""
        command.Parameters.AddWithValue(name, value)
    End Sub

    ''' <summary>
    ''' Returns True when at least one Posten row has this value in the referencing ID column (not
    ''' ID_Posten) together with the given Postentyp and article. The read loop only drains the
    ''' rows. The result is HasRows, or False after an error.
    ''' </summary>
    Function Is_Posten_gebucht(ByVal ID As Integer, ByVal P_Typ As Integer, ByVal ID_Artikel As Integer) As Boolean
        Dim SQL As String
        DBconnect()
        Dim Rows As Boolean
        Rows = False
        SQL = "Select ID,Postentyp,ID_Artikel from Posten " & _
        "where (ID ='" & ID & "' and Postentyp ='" & P_Typ & "' and ID_Artikel ='" & ID_Artikel & "');"
        Try

            ' The getters below follow the same steps: set the connection string, bind the
            ' command, open, run, read, and close the reader. The Finally closes the connection
            ' again even when the Catch has already closed it.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            Dim hasrows As Boolean = reader.HasRows
            If hasrows Then
                Do While reader.Read

                Loop
            End If
            reader.Close()
            Rows = hasrows
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Is_Posten_gebucht", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return Rows
    End Function


    ''' <summary>
    ''' Returns the Postentext of the last row read. With no matching row the result is Nothing.
    ''' </summary>
    Function Get_PostenText(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Postentext from Posten " & _
        "where ID_Posten ='" & ID & "';"


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Postentext")
            Loop
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Postentext", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

    ''' <summary>
    ''' Looks up the payment-type text in Rechnung_Zahlart. With no row, or after an error, a single
    ''' space is returned, so callers get a non-empty string either way.
    ''' </summary>
    Function Get_Zahlart_String(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim rows As Boolean
        Dim T As String

        SQL = "Select ID_Zahlart,Zahlart from Rechnung_Zahlart " & _
        "where ID_Zahlart ='" & ID & "';"


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("Zahlart")
                Loop
            Else
                T = " "
            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Zahlart als String", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
            T = " "
        Finally
            conn.Close()
        End Try

        Return T

    End Function


    ''' <summary>
    ''' Reads the payment-type ID stored on the item. If the item is missing, or the query fails, T
    ''' keeps the Integer default 0.
    ''' </summary>
    Function Get_Zahlart_Posten_ID(ByVal ID As Integer) As Integer
        DBconnect()
        Dim SQL As String
        Dim rows As Boolean
        Dim T As Integer

        SQL = "Select ID_Posten,Zahlart from Posten " & _
        "where ID_Posten ='" & ID & "';"


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("Zahlart")
                Loop
            Else
                T = 0
            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Zahlart", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function


#Region "Postenwerte"
    ''' <summary>
    ''' Returns the stored gross total, converted implicitly to a string. The result is Nothing when
    ''' the item is not found.
    ''' </summary>
    Function Get_Posten_Betrag_Brutto_gesamt(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Bruttobetrag from Posten " & _
        "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Bruttobetrag")
            Loop
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bruttobetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

    ''' <summary>
    ''' The per-unit gross is the stored total divided by the quantity, rounded half away from zero
    ''' to two places. For example, 25 over 3 gives 8.333…, which rounds to 8.33 and is formatted as
    ''' "8.33"; the decimal separator follows the current culture.
    ''' </summary>
    Function Get_Posten_Betrag_Brutto_einzel(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim Menge, Brutto
        Dim Einzelbetrag As Double
        Dim T As String

        SQL = "Select ID_Posten,Bruttobetrag,Menge from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                Brutto = reader("Bruttobetrag")
                Menge = reader("Menge")

                ' Brutto and Menge are untyped, so this division is late-bound on whatever types
                ' the reader returns.
                Einzelbetrag = RoundCorrect(Brutto / Menge, 2)

                T = Einzelbetrag.ToString("#0.#0")
            Loop
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bruttobetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

    ''' <summary>
    ''' Unlike Get_Posten_Betrag_Brutto_einzel, this adds the item's total discount back before
    ''' dividing, giving the per-unit price before the discount. For example, Bruttobetrag 90,
    ''' RBBrutto_gesamt 10 and Menge 2 give (90 + 10) / 2 = 50, returned as "50.00". Without a row,
    ''' the preformatted zero is returned.
    ''' </summary>
    Function Get_Posten_Betrag_Brutto_einzel_Orginal(ByVal ID As Integer) As String
        DBconnect()
        'Bruttobetrag aus der Tabelle auslesen, da durch die Rundung bei der Berechnung etc der Wert verfälscht wird. Deshalb wird der Originalpreis der jeweiligen Posten wie bei Berechnung eingegeben verwendet.
        Dim SQL As String
        Dim Menge
        Dim Brutto As Double = 0
        Dim Rabatt_Brutto As Double = 0
        Dim T As String = CDbl(0).ToString("#0.#0")

        SQL = "Select ID_Posten,Bruttobetrag,Menge,RBBrutto_gesamt from Posten " & _
             "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                Brutto = reader("Bruttobetrag")
                Rabatt_Brutto = reader("RBBrutto_gesamt")
                Menge = reader("Menge")

                T = RoundCorrect((Brutto + Rabatt_Brutto) / Menge, 2).ToString("#0.#0")

            Loop

            reader.Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Brutto_Einzel_Orginal", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

    ''' <summary>
    ''' This is the net counterpart: (Nettobetrag + RBNetto_gesamt) / Menge, rounded to two places.
    ''' Errors show no message here; the method returns the formatted zero unless a row was computed
    ''' before the failure.
    ''' </summary>
    Function Get_Posten_Betrag_Netto_einzel_Orginal(ByVal ID As Integer) As String
        DBconnect()
        'Nettobetrag aus der Tabelle auslesen, da durch die Rundung bei der Berechnung etc der Wert verfälscht wird. Deshalb wird der Originalpreis der jeweiligen Posten wie bei Berechnung eingegeben verwendet.
        Dim SQL As String
        Dim Menge
        Dim Brutto As Double
        Dim Rabatt_Brutto As Double
        Dim T As String = CDbl(0).ToString("#0.#0")
        SQL = "Select ID_Posten,Nettobetrag,Menge,RBNetto_gesamt from Posten " & _
             "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                ' The local variables are named Brutto but hold the net columns.
                Brutto = reader("Nettobetrag")
                Rabatt_Brutto = reader("RBNetto_gesamt")
                Menge = reader("Menge")
                T = RoundCorrect((Brutto + Rabatt_Brutto) / Menge, 2).ToString("#0.#0")

            Loop

            reader.Close()


        Catch ex As Exception
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function


    ''' <summary>
    ''' Returns the quantity. With mit_einheit, the unit is added on a second line after CR LF, for
    ''' example "3", a line break, "kg". With no matching row M stays Nothing, so the result is
    ''' Nothing, or only the line break when the unit is requested.
    ''' </summary>
    Function Get_Postenmenge(ByVal ID As Integer, ByVal mit_einheit As Boolean) As String
        DBconnect()
        Dim SQL As String
        Dim T As String
        Dim M, Einheit As String

        SQL = "Select ID_Posten,Menge,ME from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            Do While reader.Read
                M = reader("Menge")
                Einheit = reader("ME")

            Loop
            reader.Close()

            If mit_einheit = True Then
                M = M & Chr(13) & Chr(10) & Einheit
            End If

            T = M

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Postenmenge", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T

    End Function


    ''' <summary>
    ''' Spells the stored gross total with BetragInWorten. If no row is found, B stays 0 and the
    ''' result is "null".
    ''' </summary>
    Function Get_Betrag_Brutto_gesamt_in_Worte(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String
        Dim B As Double

        SQL = "Select ID_Posten,Bruttobetrag from Posten " & _
            "where ID_Posten ='" & ID & "';"


        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                B = reader("Bruttobetrag")
            Loop

            T = BetragInWorten(B)

            reader.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bruttobetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T

    End Function

    ''' <summary>
    ''' Derives the net total from the stored gross instead of reading Nettobetrag. The per-unit
    ''' gross is rounded to two places, divided by 1 plus rate/100 and rounded again, then
    ''' multiplied by the quantity and rounded. For example, 119 for Menge 2 at 19 % gives 59.50,
    ''' then 50.00, then "100.00". Because rounding happens per unit, the total can differ from a
    ''' direct division: 2.00 for Menge 3 at 7 % gives 0.67, then 0.63, then 1.89, where 2 / 1.07
    ''' gives 1.87.
    ''' </summary>
    Function Get_Posten_Betrag_Netto_gesamt(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String
        Dim p_br, p_e, Menge As Double
        Dim p, m, MWSt As Double

        SQL = "Select ID_Posten,Bruttobetrag,Menge,MWST from Posten " & _
           "where ID_Posten ='" & ID & "';"

        Dim Einzelpreis As String

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                p_br = reader("Bruttobetrag")
                Menge = reader("Menge")
                MWSt = reader("MWST")

            Loop

            reader.Close()

            p_e = RoundCorrect(p_br / Menge, 2)
            m = RoundCorrect(p_e / ((MWSt / 100) + 1), 2)
            T = RoundCorrect(m * Menge, 2)
            T = CDbl(T).ToString("#0.#0") 'Runden
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Nettobetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T

    End Function

    ''' <summary>
    ''' Uses the same derivation as the net total, but the division is rounded to three places
    ''' before the result is formatted to two. For example, 10 for Menge 3 at 19 % gives 3.33, then
    ''' 2.798, shown as "2.80".
    ''' </summary>
    Function Get_Posten_Betrag_Netto_einzel(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String
        Dim p_br, p_e, Menge As Double
        Dim p, m, MWSt As Double

        SQL = "Select ID_Posten,Bruttobetrag,Menge,MWST from Posten " & _
           "where ID_Posten ='" & ID & "';"

        Dim Einzelpreis As String

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                p_br = reader("Bruttobetrag")
                Menge = reader("Menge")
                MWSt = reader("MWST")
            Loop
            reader.Close()

            p_e = RoundCorrect(p_br / Menge, 2)
            m = RoundCorrect(p_e / ((MWSt / 100) + 1), 3)

            T = CStr(m)
            T = CDbl(T).ToString("#0.#0")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Nettobetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

    ''' <summary>
    ''' The VAT total is the gross minus the net total, derived exactly as in
    ''' Get_Posten_Betrag_Netto_gesamt. The two returned figures therefore add up to the stored
    ''' gross, rounded to two places. For example, 119 for Menge 2 at 19 % gives a net of 100.00 and
    ''' a VAT of "19.00".
    ''' </summary>
    Function Get_Betrag_gesamt_MWST(ByVal ID As Integer) As String
        DBconnect()

        Dim SQL As String
        Dim T As String
        Dim p_br, p_e, Menge As Double
        Dim p, m, MWSt As Double

        SQL = "Select ID_Posten,MWST,Bruttobetrag,Menge from Posten " & _
           "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                p_br = reader("Bruttobetrag")
                Menge = reader("Menge")
                MWSt = reader("MWST")
            Loop

            reader.Close()

            p_e = RoundCorrect(p_br / Menge, 2)
            m = RoundCorrect(p_e / ((MWSt / 100) + 1), 2)
            p = RoundCorrect(m * Menge, 2)
            T = RoundCorrect(p_br - p, 2)
            T = CDbl(T).ToString("#0.#0")  'Runden

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - MwStbetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T


    End Function

    ''' <summary>
    ''' Returns the stored rate through CStr of a Double, for example "19", or "7,5" under a German
    ''' culture. When no row is found, MWSt stays 0 and "0" is returned.
    ''' </summary>
    Function Get_MWST_Satz(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String
        Dim MWSt As Double

        SQL = "Select ID_Posten,MWST,Bruttobetrag,Menge from Posten " & _
           "where ID_Posten ='" & ID & "';"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                MWSt = reader("MWST")
            Loop
            reader.Close()
            T = CStr(MWSt)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - MwStbetrag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

#End Region

    ''' <summary>
    ''' Returns the Datum column as stored, converted implicitly to text. The result is Nothing if
    ''' the item is not found.
    ''' </summary>
    Function Get_Postendatum(ByVal ID As Integer) As String
        DBconnect()

        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Datum from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Datum")
            Loop

            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Postendatum", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T

    End Function

    ''' <summary>
    ''' Follows Posten to Rechnung_Posten to Rechnung with inner joins, so only items linked to an
    ''' existing invoice return a number; otherwise "" is returned. If an item is linked to several
    ''' invoices, the last row read wins.
    ''' </summary>
    Function Get_Rechnungsnummer(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim rows As Boolean
        Dim T As String

        SQL = "SELECT Rechnung.ID_Rechnung, Rechnung.Rechnungsnummer,Posten.ID_Posten" & _
        " FROM Posten" & _
        " JOIN Rechnung_Posten ON" & _
        " Posten.ID_Posten = Rechnung_Posten.ID_Posten" & _
        " JOIN Rechnung ON" & _
        " Rechnung_Posten.ID_Rechnung = Rechnung.ID_Rechnung" & _
        " where Posten.ID_Posten='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("Rechnungsnummer")
                Loop
            Else
                T = ""
            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T
    End Function

    ''' <summary>
    ''' Reads the receipt ID from the Posten_Quittung link table. It returns "" when the item has no
    ''' receipt, and the last receipt read when it has several.
    ''' </summary>
    Function Get_Quittungssnummer(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim rows As Boolean
        Dim T As String

        SQL = "select * from Posten_Quittung where ID_Posten='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("ID_Quittung")
                Loop
            Else
                T = ""
            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Quittungsnummersnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T
    End Function

    ''' <summary>
    ''' Returns the client ID of the item, or 0 when the item does not exist.
    ''' </summary>
    Function Get_Mandant_Int(ByVal ID As Integer) As Integer
        DBconnect()


        Dim SQL As String
        Dim T As Integer
        Dim rows As Boolean

        SQL = "Select ID_Posten,ID_Mandant from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("ID_Mandant")
                Loop
            Else
                T = 0
            End If

            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Get_Mandant_Int", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return T
    End Function

    ''' <summary>
    ''' Returns True when a Posten of type 9 exists whose ID column holds ID_P for contact ID_K.
    ''' Type 9 with the source's ID_Posten in ID is exactly what Kopiere_Posten inserts, so this
    ''' shows whether a copy already exists for that contact.
    ''' </summary>
    Function Is_BG_gebucht(ByVal ID_P As Integer, ByVal ID_K As Integer) As Boolean
        'Bereitgestellt ist gebucht.
        DBconnect()

        Dim SQL As String
        Dim rows As Boolean

        SQL = "Select ID from Posten " & _
        "where (ID ='" & ID_P & "' and Postentyp ='9') and ID_Kontakt ='" & ID_K & "';"


        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            ' The reader is closed right after HasRows; no row is read.
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - In BG gebucht", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return rows
    End Function

    ''' <summary>
    ''' Checks only the Rechnung_Posten link table, without joining Rechnung. Unlike
    ''' Is_In_Rechnung_gebucht, it is True as soon as a link row exists, whether or not the invoice
    ''' row exists.
    ''' </summary>
    Function Is_In_Vorbereitung(ByVal ID As Integer) As Boolean
        DBconnect()
        Dim SQL As String
        Dim rows As Boolean

        SQL = "Select ID_Posten,ID_Rechnung from Rechnung_Posten" & _
        " where ID_Posten ='" & ID & "';"
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            rows = reader.HasRows
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - In Vorbereitung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return rows
    End Function
    Function Is_In_Rechnung_gebucht(ByVal ID As Integer) As Boolean
        DBconnect()
        Dim rows, r As Boolean
        Dim SQL As String

        'Hier keine "*" verwenden wegen gleich hießende spalten von Posten und Vermerk, die sich überschreiben und eine Fehlermeldung verursachen
        '      Posten.* eingeben

        SQL = "SELECT Rechnung.ID_Rechnung, Rechnung.Rechnungsnummer,Posten.ID_Posten" & _
        " FROM Posten" & _
        " JOIN Rechnung_Posten ON" & _
        " Posten.ID_Posten = Rechnung_Posten.ID_Posten" & _
        " JOIN Rechnung ON" & _
        " Rechnung_Posten.ID_Rechnung = Rechnung.ID_Rechnung" & _
        " where Posten.ID_Posten='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            ' Returns True only when the inner joins reach an existing Rechnung row. It returns
            ' False when the item is not linked and after an error.
            rows = reader.HasRows
            If rows = True Then
                r = True
            Else
                r = False
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - In Rechnung gebucht", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        Return r
    End Function

    ''' <summary>
    ''' Returns "Nachname, Vorname" through the function name, using only the first row. It returns
    ''' String.Empty for an unknown contact, and Nothing after an error because the name is then
    ''' never assigned.
    ''' </summary>
    Function Get_Kontakt_String(ByVal ID As Integer) As String
        DBconnect()


        Try
            Dim SQL As String
            Dim Rows As Boolean

            SQL = "SELECT Vorname,Nachname from Kontakt where ID_Kontakt ='" & ID & "'"

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            Rows = reader.HasRows
            If Rows = True Then
                reader.Read()
                Get_Kontakt_String = reader("Nachname") & ", " & reader("Vorname")
            Else
                Get_Kontakt_String = String.Empty
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Kontakt_String", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' T is a String while the function returns Integer, so the value is converted on return; an
    ''' unknown item leaves T as Nothing, which converts to 0. A DBNull column cannot be assigned to
    ''' the String and ends in the Catch with a message.
    ''' </summary>
    Function Get_Posten_Kontakt_ID(ByVal ID As Integer) As Integer
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,ID_Kontakt from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("ID_Kontakt")


            Loop
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Kontakt_ID", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T

    End Function

    ''' <summary>
    ''' Works like Get_Posten_Kontakt_ID, but for the horse ID; it returns 0 when the item is not
    ''' found.
    ''' </summary>
    Function Get_Posten_Pferd_ID(ByVal ID As Integer) As Integer
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,ID_Pferd from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("ID_Pferd")
            Loop
            reader.Close()

            'einfacher mit int kontrolle auch (geht aber mit colwert)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Pferd_ID", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T

    End Function

    ''' <summary>
    ''' Works like Get_Posten_Kontakt_ID, but for the article ID; it uses the same String-to-Integer
    ''' conversion on return.
    ''' </summary>
    Function Get_Posten_Artikel_ID(ByVal ID As Integer) As Integer
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,ID_Artikel from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("ID_Artikel")
            Loop
            reader.Close()

            'einfacher mit int kontrolle auch (geht aber mit colwert)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Artikel_ID", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T

    End Function

    ''' <summary>
    ''' Returns the stored Buchungsart. Posten.LadePostenliste treats 1 as an expense and every
    ''' other value as income.
    ''' </summary>
    Function Get_Posten_Buchungsart(ByVal ID As Integer) As Integer
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Buchungsart from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Buchungsart")
            Loop
            reader.Close()

            'einfacher mit int kontrolle auch (geht aber mit colwert)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Posten Buchungsart", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T

    End Function

    ''' <summary>
    ''' Returns the stored status. Status 0 is the value the open-items list in Posten filters on.
    ''' </summary>
    Function Get_PostenStatus(ByVal ID As Integer) As Integer
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Status from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Status")
            Loop
            reader.Close()

            'einfacher mit int kontrolle auch (geht aber mit colwert)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - PostenStatus", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T

    End Function


    ''' <summary>
    ''' Returns the rate as text. After an error, 0 is assigned and returned as "0".
    ''' </summary>
    Function Get_Posten_Rabattsatz(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Rabattsatz from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Rabattsatz")
            Loop
            reader.Close()

            'einfacher mit int kontrolle auch (geht aber mit colwert)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Rabattsatz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
            T = 0
        Finally
            conn.Close()
        End Try
        Return T

    End Function

    ''' <summary>
    ''' Returns Bezahldatum as text, or Nothing when the item is not found.
    ''' </summary>
    Function Get_Posten_Bezahldatum(ByVal ID As Integer) As String
        DBconnect()
        Dim SQL As String
        Dim T As String

        SQL = "Select ID_Posten,Bezahldatum from Posten " & _
            "where ID_Posten ='" & ID & "';"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL

            reader = cmd.ExecuteReader
            Do While reader.Read
                T = reader("Bezahldatum")
            Loop
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Posteninfo - Bezahldatum", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
        Return T

    End Function

    ''' <summary>
    ''' Counts a contact's items by reading every row and incrementing, so the work grows with the
    ''' number of rows. After an error, the count reached so far is returned.
    ''' </summary>
    Function Get_Anzahl_Posten_Kontakt_alle(ByVal ID_Kontakt As String) As Integer
        'Ohne Status wegen Aufzählung Offen-Bezahlt
        Dim SQL As String = "SELECT * FROM Posten" & _
        " where ID_Kontakt = @ID_Kontakt" & _
        " order by UNIXDatum desc;"

        DBconnect()
        Dim rows As Boolean
        Dim anzahl As Integer
        Try


            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            ' The ID is bound as a parameter instead of being placed in the query text.
            AddParameter(cmd, "@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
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


    ''' <summary>
    ''' Counts an invoice's link rows the same way. Get_Rechnung_Posten_IDs uses this count to size
    ''' its array.
    ''' </summary>
    Function Get_Anzahl_Posten_Rechnung(ByVal ID_Rechnung As String) As Integer
        Dim SQL As String = "SELECT * FROM Rechnung_Posten" & _
        " where ID_Rechnung = @ID_Rechnung;"
        DBconnect()
        Dim rows As Boolean
        Dim anzahl As Integer
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            AddParameter(cmd, "@ID_Rechnung", ID_Rechnung)
            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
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

    Function Get_Rechnung_Posten_IDs(ByVal ID As Integer) As String()
        DBconnect()

        ' The count runs on a separate PostenInfo, so its DBconnect does not replace the fields
        ' this method uses.
        Dim PI As New PostenInfo
        Dim anzahl As Integer = PI.Get_Anzahl_Posten_Rechnung(CStr(ID))
        ' A VB array declaration takes the upper bound, so T has anzahl + 1 slots. For example,
        ' with 3 items indices 0 to 2 are filled and index 3 stays Nothing. If more rows come back
        ' than were counted, the index runs past the end into the Catch, whose title shows how
        ' many IDs were stored.
        Dim T(anzahl) As String
        Dim rows As Boolean
        Dim zaehler As Integer = 0
        Dim SQL As String = "SELECT * FROM Rechnung_Posten" & _
       " where ID_Rechnung ='" & ID & "';"
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T(zaehler) = reader("ID_Posten")
                    zaehler = zaehler + 1

                Loop
            End If
            reader.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Posteninfo: Get_Rechnung_Posten IDs: " & CStr(zaehler), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return T
    End Function

    ''' <summary>
    ''' Reads the matching items twice: once to count them, then to collect their IDs. It then
    ''' updates each ID in turn on the same connection. Errors in the update loop are shown, but the
    ''' function still returns True; it returns False only after a failure in the reading part.
    ''' </summary>
    Function Set_Posten_Umbuchung(ByVal ID_K_alt As Integer, ByVal ID_K_neu As Integer) As Boolean

        'Alle Posten die Status =0 haben und der alten ID_Kontakt zugeordnet sind, bekommen eine neue ID_Kontakt zugeordnet, um bei Verschmelzung von zweierlei Kontakten zu vermeiden, dass alle Posten in "Offen" erscheinen
        Dim SQL As String
        DBconnect()

        'Alle Posten mit Status 0 und alter Kontakt ID zählen
        SQL = "SELECT * FROM Posten" & _
        " where Status='0' and ID_Kontakt = '" & ID_K_alt & "'" & _
        " order by UNIXDatum desc;"

        Dim rows As Boolean
        Dim T As String
        Dim anzahl As Integer

        Try


            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("ID_Posten")
                    anzahl = anzahl + 1

                Loop
            End If
            reader.Close()


            'Die Zählung Posten_ID String und Anzahl
            Dim Posten_alt_IDs(anzahl) As String
            Dim Posten_neu_IDs(anzahl) As String
            Dim j As Integer = 0


            SQL = "SELECT * FROM Posten" & _
         " where Status='0' and ID_Kontakt = '" & ID_K_alt & "'" & _
         " order by UNIXDatum desc;"

            cmd.CommandText = SQL
            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    T = reader("ID_Posten")
                    Posten_alt_IDs(j) = T
                    j = j + 1
                Loop
            End If
            reader.Close()


            Try
                If anzahl = 0 Then

                Else


                    Dim i As Integer = 1
                    ' i runs from 1 to anzahl and addresses index i - 1, so the spare last slot is
                    ' never read. With anzahl 0 nothing is updated.
                    Do Until i > anzahl
                        ' Each update also stamps Last_Change with the current time as local text,
                        ' and records the logged-in user ID.
                        cmd.CommandText = "Update Posten set ID_Kontakt ='" & ID_K_neu & "', " & _
                        "Last_Change = '" & System.DateTime.Now.ToString & "', " & _
                        "EquusUser ='" & MDI.Benutzer_ID & "' where ID_Posten = '" & Posten_alt_IDs(i - 1) & "' ;"
                        cmd.ExecuteNonQuery()
                        i = i + 1
                    Loop

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Funktion Set_Posten_Umbuchung - Ausführung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try

            Set_Posten_Umbuchung = True


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse PostenInfo - Set_Posten_Umbuchung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Set_Posten_Umbuchung = False
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Copies one item to contact ID_Kontakt as type 9 with status 0 and dunning level 0, dated
    ''' today. The amounts are scaled to Anteil percent and optionally discounted. The source's
    ''' ID_Posten goes into the ID column so that Is_BG_gebucht can find the copy. The function
    ''' returns no value.
    ''' </summary>
    Function Kopiere_Posten(ByVal ID_Posten As String, ByVal ID_Kontakt As String, ByVal Anteil As Double, ByVal Rabatt As Boolean)
        'eingabeparameter:PostenID der zu kopierende Posten, ID Kontakt Empfänger, Anteil an der Rechnung, Rabatt Ja Nein
        'z.B. soll für beide Beteiligte vom Kontakt ID=1 nach gleicher Leistung jeweis 50€ berechnet werden, außerdem bekommt Kontakt ID=2 30% Rabatt. 

        DBconnect()
        Dim SQL As String = "SELECT * FROM Posten" & _
         " where ID_Posten = @ID_Posten;"


        Dim rows As Boolean = True

        Dim Berechnen, Datum, EquusUser, IDMandant, Bruttobetrag, Bruttoeinzel, Nettobetrag, Nettoeinzel, Rabatt_Flag, RBNetto_gesamt, RBBrutto_gesamt, Rabattsatz, Kostenstelle, SKNR, Postentext, Posteninfo As String
        Dim Zaehler, mwst, Buchungsart, Status, Mahnstufe, Postentyp As Integer
        Dim [ME], Menge As String
        Dim Faellig, ID_K, ID_A, Zahlart, ID_Pferd As Integer
        Dim UNIXDatum As Date
        Dim InsertSQL As String

        Dim PI As New PostenInfo

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.CommandText = SQL
            AddParameter(cmd, "@ID_Posten", ID_Posten)
            conn.Open()
            Dim Zaehler2 As Integer = 0
            Dim zaehler3 As Integer = 0
            reader = cmd.ExecuteReader
            rows = reader.HasRows
            If rows = True Then
                Do While reader.Read
                    ' The source's Buchungsart is read into the variable Postentyp and written
                    ' back as @Buchungsart. The new item's Postentyp is fixed to 9 in the insert.
                    Postentyp = reader("Buchungsart")
                    Menge = reader("Menge")
                    Postentext = reader("Postentext")
                    mwst = reader("MWST")
                    ID_K = reader("ID_Kontakt")
                    ID_A = reader("ID_Artikel")
                    Zahlart = reader("Zahlart")
                    [ME] = reader("ME")
                    ID_Pferd = reader("ID_Pferd")
                    SKNR = reader("SKNR")
                    EquusUser = reader("EquusUser")
                    Berechnen = reader("Berechnen")
                    IDMandant = reader("ID_Mandant")
                    Bruttobetrag = reader("Bruttobetrag")
                    ' Optional columns are read in their own Try blocks. A missing column or a
                    ' DBNull ends in the Catch, and a default is used instead: "0" for amounts and
                    ' the rate, "B" for the discount flag, and a space for the cost centre.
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
                        Nettoeinzel = reader("Nettoeinzel")
                    Catch ex As Exception
                        Nettoeinzel = "0"
                    End Try
                    Try
                        Rabatt_Flag = reader("Rabatt_Flag")
                    Catch ex As Exception
                        Rabatt_Flag = "B"
                    End Try
                    Try
                        RBNetto_gesamt = reader("RBNetto_gesamt")
                    Catch ex As Exception
                        RBNetto_gesamt = "0"
                    End Try
                    Try
                        RBBrutto_gesamt = reader("RBBrutto_gesamt")
                    Catch ex As Exception
                        RBBrutto_gesamt = "0"
                    End Try
                    Try
                        Rabattsatz = reader("Rabattsatz")
                    Catch ex As Exception
                        Rabattsatz = "0"
                    End Try
                    Try
                        Kostenstelle = reader("Kostenstelle")
                    Catch ex As Exception
                        Kostenstelle = " "
                    End Try

                Loop


            End If
            reader.Close()
            Dim Bruttoeinzel_Wert As Double = CDbl(Bruttoeinzel)
            Bruttoeinzel = Bruttoeinzel_Wert.ToString("#0.#0")
            ' The text gets two added lines, for example "Einzelpreis: 100.00 EUR, inkl. 19%
            ' Mwst." and "Ihr Anteil: 50%". The separator follows the current culture.
            Postentext = Postentext & Chr(13) & Chr(10) & "Einzelpreis: " & Bruttoeinzel & " EUR, inkl. " & CStr(mwst) & "% Mwst." & Chr(13) & Chr(10) & "Ihr Anteil: " & CStr(Anteil) & "%"


            ' Without Rabatt, the rate becomes "0". Both discount amounts below are then zero, and
            ' the share stays undiscounted.
            If Rabatt = True Then


            Else
                Rabattsatz = "0"
            End If
            Dim Bruttobetrag_alt As String
            Dim Nettobetrag_alt As String

            'Nun werden die Beträge errechnet
            Try

                ' The share is applied per unit and then multiplied by the quantity. For example,
                ' Bruttoeinzel 100, Anteil 50 and Menge 2 give 50.00 per unit and 100.00 in total.
                ' The net side is derived the same way from Nettoeinzel, not from the gross.
                Bruttobetrag_alt = CStr(PI.RoundCorrect(CDbl(Bruttoeinzel) * (Anteil) / 100, 2))
                Bruttoeinzel = Bruttobetrag_alt
                Bruttobetrag = CStr(PI.RoundCorrect(CDbl(Bruttoeinzel) * CDbl(Menge), 2))
                Bruttobetrag = CDbl(Bruttobetrag).ToString("#0.#0")

                Nettobetrag_alt = CStr(PI.RoundCorrect(CDbl(Nettoeinzel) * (Anteil) / 100, 2))
                Nettoeinzel = Nettobetrag_alt
                Nettobetrag = CStr(PI.RoundCorrect(CDbl(Nettoeinzel) * CDbl(Menge), 2))
                Nettobetrag = CDbl(Nettobetrag).ToString("#0.#0")


                ' The discount is the share total minus the discounted per-unit share times the
                ' quantity. For example, a share total of 50, a per-unit share of 50, Menge 1 and
                ' rate 30 give 50 − 50 × 0.7 = 15.
                RBNetto_gesamt = CStr(PI.RoundCorrect(CDbl(Nettobetrag) - (CDbl(Nettobetrag_alt) * ((100 - CDbl(Rabattsatz)) / 100)) * CDbl(Menge), 2))
                RBNetto_gesamt = CDbl(RBNetto_gesamt).ToString("#0.#0")
                RBBrutto_gesamt = CStr(PI.RoundCorrect(CDbl(Bruttobetrag) - (CDbl(Bruttobetrag_alt) * ((100 - CDbl(Rabattsatz)) / 100)) * CDbl(Menge), 2))


                ' With flag B, only the gross total is reduced by the gross discount (50 − 15 =
                ' 35), and the net total keeps its undiscounted share. Any other flag becomes N:
                ' the net total is reduced and the gross is recomputed from it, so a net of 50 −
                ' 15 = 35 at 19 % gives a gross of 41.65.
                If Rabatt_Flag = "B" Then
                    Rabatt_Flag = "B"
                    ' RBBrutto_gesamt is a String here and is converted implicitly for the
                    ' subtraction.
                    Bruttobetrag = CStr(PI.RoundCorrect(CDbl(Bruttobetrag) - RBBrutto_gesamt, 2))
                    Bruttobetrag = CDbl(Bruttobetrag).ToString("#0.#0")

                Else
                    Rabatt_Flag = "N"
                    Nettobetrag = CStr(PI.RoundCorrect(CDbl(Nettobetrag) - RBNetto_gesamt, 2))
                    Nettobetrag = CDbl(Nettobetrag).ToString("#0.#0")
                    Bruttobetrag = CStr(PI.RoundCorrect(CDbl(Nettobetrag) * ((100 + mwst) / 100), 2))
                    Bruttobetrag = CDbl(Bruttobetrag).ToString("#0.#0")
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Kopiere Posten - Berechne Rabatt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                conn.Close()
                ' A calculation error ends the method before anything is inserted.
                Exit Function
            End Try


            InsertSQL = "insert into Posten(ID_Mandant,Berechnen,ID_Pferd,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) values(" & _
                    "@ID_Mandant,@Berechnen,@ID_Pferd,@Kostenstelle,@Rabattsatz,@Bruttoeinzel,@Nettobetrag,@Nettoeinzel,@RBBrutto_gesamt,@RBNetto_gesamt,@Rabatt_Flag,@ID_Artikel,@ME,@SKNR,@Datum,@UNIXDatum, " & _
                    "'9', @Buchungsart, '0', '0', @Postentext, @Menge, @MWST, @Bruttobetrag, @Zahlart, @ID_Kontakt, @ID, @Last_Change, @EquusUser);"

            ' The parameters go onto cmd2, the command of the second connection. The reader on the
            ' first connection was closed above.
            AddParameter(cmd2, "@ID_Mandant", IDMandant)
            AddParameter(cmd2, "@Berechnen", Berechnen)
            AddParameter(cmd2, "@ID_Pferd", ID_Pferd)
            AddParameter(cmd2, "@Kostenstelle", Kostenstelle)
            AddParameter(cmd2, "@Rabattsatz", Rabattsatz)
            AddParameter(cmd2, "@Bruttoeinzel", Bruttoeinzel)
            AddParameter(cmd2, "@Nettobetrag", Nettobetrag)
            AddParameter(cmd2, "@Nettoeinzel", Nettoeinzel)
            AddParameter(cmd2, "@RBBrutto_gesamt", RBBrutto_gesamt)
            AddParameter(cmd2, "@RBNetto_gesamt", RBNetto_gesamt)
            AddParameter(cmd2, "@Rabatt_Flag", Rabatt_Flag)
            AddParameter(cmd2, "@ID_Artikel", ID_A)
            AddParameter(cmd2, "@ME", [ME])
            AddParameter(cmd2, "@SKNR", SKNR)
            ' The new item is dated today, and its UNIX date is computed from the short date text,
            ' not taken from the source item.
            AddParameter(cmd2, "@Datum", System.DateTime.Now.ToShortDateString)
            AddParameter(cmd2, "@UNIXDatum", Funktionen.GetTimestamp(System.DateTime.Now.ToShortDateString))
            AddParameter(cmd2, "@Buchungsart", Postentyp)
            AddParameter(cmd2, "@Postentext", Postentext)
            AddParameter(cmd2, "@Menge", Menge)
            AddParameter(cmd2, "@MWST", mwst)
            AddParameter(cmd2, "@Bruttobetrag", Bruttobetrag)
            AddParameter(cmd2, "@Zahlart", Zahlart)
            AddParameter(cmd2, "@ID_Kontakt", ID_Kontakt)
            ' The ID column receives the source item's ID_Posten, which links the copy back to it.
            AddParameter(cmd2, "@ID", ID_Posten)
            AddParameter(cmd2, "@Last_Change", System.DateTime.Now.ToString)
            AddParameter(cmd2, "@EquusUser", EquusUser)

            Try
                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2
                conn2.Open()
                cmd2.CommandText = InsertSQL
                ' An insert error shows a message, and the method then continues to its Finally
                ' without returning a status.
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Kopiere_Posten Schreiben Posten - " & CStr(Zaehler), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                conn2.Close()
            End Try

        Catch ex As Exception

            MessageBox.Show(ex.Message & " bei Posten: " & Postentext, "Fehler: Kopiere - " & CStr(Zaehler), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()


        Finally
            conn.Close()
        End Try


    End Function


    ''' <summary>
    ''' Ends a horse's recurring entries on Datum. Every Posten_Auto row of that horse whose end is
    ''' on or after Datum gets Datum as its new end; rows that already end earlier keep their date.
    ''' The function returns False only when the update fails.
    ''' </summary>
    Function Set_Auto_Posten_Datum(ByVal ID_A_Pferd As Integer, ByVal Datum As String) As Boolean
        DBconnect()
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "Update Posten_Auto " & _
            "set EndetDatum = @Datum," & _
            " EndetUNIXDatum ='" & Funktionen.GetTimestamp(Datum) & "' where (ID_Pferd = '" & ID_A_Pferd & "' and EndetUNIXDatum >='" & Funktionen.GetTimestamp(Datum) & "');"
            ' Adding the parameter after setting CommandText works because nothing runs until
            ' ExecuteNonQuery.
            AddParameter(cmd, "@Datum", Datum)
            cmd.ExecuteNonQuery()
            Set_Auto_Posten_Datum = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse PostenInfo - Set_Auto_Posten_Datum", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Set_Auto_Posten_Datum = False
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sets Berechnen on every Posten whose ID column holds ID_Termin and whose type matches. It
    ''' returns True even when no row matched, because the affected-row count is not checked.
    ''' </summary>
    Function Set_Berechnung_Posten(ByVal ID_Termin As Integer, ByVal berechnen As String, ByVal Postentyp As Integer) As Boolean
        DBconnect()
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "Update Posten " & _
            "set Berechnen = @Berechnen where ID = '" & ID_Termin & "' and Postentyp = '" & Postentyp & "';"
            AddParameter(cmd, "@Berechnen", berechnen)
            cmd.ExecuteNonQuery()
            Set_Berechnung_Posten = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse PostenInfo - Set_Berechnen_Posten", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Set_Berechnung_Posten = False
        Finally
            conn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Reads the Posten_Auto entries that were last checked before today, have not ended and have
    ''' started. For each one, it walks day by day from the day after the last check up to today,
    ''' queuing an insert for every due day and a last-check update. After reading, the queue runs
    ''' on the second connection. Each statement that affects one row has its stock booking written
    ''' with the new item's ID.
    ''' </summary>
    Function Auto_Posten_Buchung()

        DBconnect()

        Dim b As Boolean = True

        Dim Berechnen, Datum, EquusUser, IDMandant, Bruttobetrag, Bruttoeinzel, Nettobetrag, Nettoeinzel, Rabatt_Flag, RBNetto_gesamt, RBBrutto_gesamt, Rabattsatz, Kostenstelle, SKNR, Postentext, Posteninfo As String
        Dim mwst, Buchungsart, Status, Mahnstufe, Postentyp As Integer
        Dim [ME], Menge As String
        Dim Faellig, ID_K, ID_A, Zahlart, ID_Pferd As Integer
        Dim UNIXDatum As Date
        Dim InsertSQL As String

        'Für Auto Buchung
        Dim ID_PA, Tag, Monat, EndetUNIXDatum, Jahr As Integer
        Dim i1, i2, i3, i4 As Integer
        ' Both arrays share one index, i4. A stock booking is stored at the same index as the
        ' Posten insert it belongs to, while update statements take indexes that have no stock
        ' entry. Up to 100000 statements fit; one more throws and goes to the outer Catch before
        ' anything is written.
        Dim InsertSQL_Array(99999) As String
        Dim BLSQL_Array(99999) As String

        Dim Buchungsstatus_String As String = CStr(0)
        Dim AI As New ArtikelInfo
        Dim SQL As String

        ' The three conditions compare UNIX timestamps with today's date: last checked before
        ' today, ending today or later, and starting today or earlier.
        SQL = "SELECT * FROM Posten_Auto" & _
       " where (LastCheckUNIXDatum <'" & Funktionen.GetTimestamp(System.DateTime.Today.ToShortDateString) & "'" & _
       " and EndetUNIXDatum >= '" & Funktionen.GetTimestamp(System.DateTime.Today.ToShortDateString) & "')" & _
       "and UNIXDatum <='" & Funktionen.GetTimestamp(System.DateTime.Today.ToShortDateString) & "';"



        Dim LastDate As Date

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.CommandText = SQL

            conn.Open()

            i4 = 0 ' Index der CMDs
            i2 = 0 ' Index der Posten_Auto_Buchungen

            ' The outer While runs the query only once. b becomes False either from HasRows when
            ' nothing is due, or after the rows have been processed.
            While b = True
                reader = cmd.ExecuteReader
                b = reader.HasRows
                If b = True Then
                    Do While reader.Read
                        LastDate = reader("LastCheckDatum")
                        ' Walking starts on the day after the last check, so a day that was
                        ' already checked is not booked twice.
                        LastDate = LastDate.AddDays(+1)

                        ID_PA = reader("ID_PA")

                        Tag = reader("Tag")
                        Monat = reader("Monat")

                        Buchungsart = reader("Buchungsart")
                        Menge = reader("Menge")
                        Postentext = reader("Postentext")
                        mwst = reader("MWST")
                        Bruttobetrag = reader("Bruttobetrag")
                        ID_K = reader("ID_Kontakt")
                        ID_A = reader("ID_Artikel")
                        Zahlart = reader("Zahlart")
                        [ME] = reader("ME")
                        ID_Pferd = reader("ID_Pferd")
                        SKNR = reader("SKNR")
                        EquusUser = reader("EquusUser")
                        ' Datum is reused as the value of the Berechnen column and is set to "J"
                        ' for every automatic item.
                        Datum = "J"
                        Faellig = reader("Faellig")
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
                            Nettoeinzel = reader("Nettoeinzel")
                        Catch ex As Exception
                            Nettoeinzel = "0"
                        End Try
                        Try
                            Rabatt_Flag = reader("Rabatt_Flag")
                        Catch ex As Exception
                            Rabatt_Flag = "B"
                        End Try
                        Try
                            RBNetto_gesamt = reader("RBNetto_gesamt")
                        Catch ex As Exception
                            RBNetto_gesamt = "0"
                        End Try
                        Try
                            RBBrutto_gesamt = reader("RBBrutto_gesamt")
                        Catch ex As Exception
                            RBBrutto_gesamt = "0"
                        End Try
                        Try
                            Rabattsatz = reader("Rabattsatz")
                        Catch ex As Exception
                            Rabattsatz = "0"
                        End Try
                        Try
                            Kostenstelle = reader("Kostenstelle")
                        Catch ex As Exception
                            Kostenstelle = " "
                        End Try
                        ' The client defaults to 1 when the column is missing or DBNull.
                        Try
                            IDMandant = reader("ID_Mandant")
                        Catch ex As Exception
                            IDMandant = "1"
                        End Try
                        ' For example, with the last check on the 3rd, today the 6th, Faellig 0
                        ' and Tag 5, the days 4, 5 and 6 are walked, and only the 5th queues an
                        ' insert.
                        Do Until LastDate > System.DateTime.Today
                            ' Faellig -1 and 0 book monthly on day Tag, 1 books yearly on day Tag
                            ' of month Monat, and 2 books every day. Any other value queues
                            ' nothing, so the entry keeps its old check date and is selected again
                            ' on the next run.
                            Select Case Faellig
                                Case -1, 0, 1 ' monatlich am Tag, jährlich am Tag im Monat

                                    ' The month is compared only for Faellig 1.
                                    If Tag = LastDate.Day And (Faellig <> 1 Or Monat = LastDate.Month) Then
                                        ' Automatic items get Postentyp 4, status 0, dunning level
                                        ' 0 and ID 0, and are dated on the walked day. Their text
                                        ' gets two spaces and the month/year of that day appended.
                                        InsertSQL = "insert into Posten(ID_Pferd,ID_Mandant,Berechnen,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) values(" & _
                                                "'" & ID_Pferd & "'," & _
                                                "'" & IDMandant & "'," & _
                                                "'" & Datum & "'," & _
                                                "'" & Kostenstelle & "'," & _
                                                "'" & Rabattsatz & "'," & _
                                                "'" & Bruttoeinzel & "'," & _
                                                "'" & Nettobetrag & "'," & _
                                                "'" & Nettoeinzel & "'," & _
                                                "'" & RBBrutto_gesamt & "'," & _
                                                "'" & RBNetto_gesamt & "'," & _
                                                "'" & Rabatt_Flag & "'," & _
                                                "'" & ID_A & "'," & _
                                                "'" & [ME] & "'," & _
                                                "'" & SKNR & "'," & _
                                                "'" & LastDate.ToShortDateString & "'," & _
                                                "'" & Funktionen.GetTimestamp(LastDate.ToShortDateString) & "', " & _
                                                "'4', " & _
                                                "'" & Buchungsart & "', " & _
                                                "'0', " & _
                                                "'0', " & _
                                                "'" & Postentext & "  " & LastDate.Month & "/" & LastDate.Year & "', " & _
                                                "'" & Menge & "', " & _
                                                "'" & mwst & "', " & _
                                                "'" & Bruttobetrag & "', " & _
                                                "'" & Zahlart & "', " & _
                                                "'" & ID_K & "', " & _
                                                "'0', " & _
                                                "'" & System.DateTime.Now.ToString & "', " & _
                                                "'" & EquusUser & "');"

                                        InsertSQL_Array(i4) = InsertSQL


                                        ' Stock is checked when the statement is queued, before
                                        ' any queued item is written, so items booked earlier in
                                        ' the same run do not lower the availability read here.
                                        If AI.Get_Artikel_Bestandskontrolle(ID_A) = True Then ' Lagerbestand gegeben
                                            If AI.Get_Lagerbestand_verfügbar(ID_A) > 0 Then
                                                ' Buchungsstatus is "1" when stock is available and
                                                ' "0" otherwise.
                                                Buchungsstatus_String = "1" ' Artikel verkauft, keine weitere Artikelbuchung nötig
                                            Else
                                                Buchungsstatus_String = "0"
                                            End If
                                            Dim BLSQL As String
                                            ' '%Posten' is a placeholder that the write loop
                                            ' replaces with the ID of the Posten that was just
                                            ' inserted.
                                            BLSQL = "insert into Artikel_Buchung(ID_Posten,ID_Artikel,Buchungsstatus,Buchungsart,Buchungsmenge,Buchungsgrund,Last_Change,EquusUser) values('%Posten','" & ID_A & "','" & Buchungsstatus_String & "','" & Buchungsart & "','" & Menge & "','0','" & System.DateTime.Now.ToString & "', '" & EquusUser & "')"

                                            BLSQL_Array(i4) = BLSQL


                                        End If

                                        i4 = i4 + 1
                                        Dim SQL_PA_Update As String 'Hat nötig werden Aktualisieren für diesen Monat
                                        ' A last-check update is queued for each walked day,
                                        ' whether it matches or not, so several identical updates
                                        ' can follow each other. Each one sets the check date to
                                        ' today.
                                        SQL_PA_Update = "update Posten_Auto set LastCheckDatum = '" & System.DateTime.Now.ToShortDateString & "'," & _
                                                    " LastCheckUNIXDatum = '" & Funktionen.GetTimestamp(System.DateTime.Now.ToShortDateString) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                        InsertSQL_Array(i4) = SQL_PA_Update

                                        i4 = i4 + 1
                                    Else

                                        Dim SQL_PA_Update As String 'Hat nötig werden Aktualisieren next month
                                        SQL_PA_Update = "update Posten_Auto set LastCheckDatum = '" & System.DateTime.Now.ToShortDateString & "'," & _
                                        " LastCheckUNIXDatum = '" & Funktionen.GetTimestamp(System.DateTime.Now.ToShortDateString) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                        InsertSQL_Array(i4) = SQL_PA_Update

                                        i4 = i4 + 1

                                    End If

                                Case 2 ' Tagesabrechnung

                                    ' Daily entries use the same insert, but the full short date
                                    ' is appended to the text.
                                    InsertSQL = "insert into Posten(ID_Pferd,ID_Mandant,Berechnen,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) values(" & _
                                             "'" & ID_Pferd & "'," & _
                                             "'" & IDMandant & "'," & _
                                             "'" & Datum & "'," & _
                                             "'" & Kostenstelle & "'," & _
                                             "'" & Rabattsatz & "'," & _
                                             "'" & Bruttoeinzel & "'," & _
                                             "'" & Nettobetrag & "'," & _
                                             "'" & Nettoeinzel & "'," & _
                                             "'" & RBBrutto_gesamt & "'," & _
                                             "'" & RBNetto_gesamt & "'," & _
                                             "'" & Rabatt_Flag & "'," & _
                                             "'" & ID_A & "'," & _
                                             "'" & [ME] & "'," & _
                                             "'" & SKNR & "'," & _
                                             "'" & LastDate.ToShortDateString & "'," & _
                                             "'" & Funktionen.GetTimestamp(LastDate.ToShortDateString) & "', " & _
                                             "'4', " & _
                                             "'" & Buchungsart & "', " & _
                                             "'0', " & _
                                             "'0', " & _
                                             "'" & Postentext & "  " & LastDate.ToShortDateString & "', " & _
                                             "'" & Menge & "', " & _
                                             "'" & mwst & "', " & _
                                             "'" & Bruttobetrag & "', " & _
                                             "'" & Zahlart & "', " & _
                                             "'" & ID_K & "', " & _
                                             "'0', " & _
                                             "'" & System.DateTime.Now.ToString & "', " & _
                                             "'" & EquusUser & "');"

                                    InsertSQL_Array(i4) = InsertSQL

                                    If AI.Get_Artikel_Bestandskontrolle(ID_A) = True Then ' Lagerbestand gegeben
                                        If AI.Get_Lagerbestand_verfügbar(ID_A) > 0 Then
                                            Buchungsstatus_String = "1" ' Artikel verkauft, keine weitere Artikelbuchung nötig
                                        Else
                                            Buchungsstatus_String = "0"
                                        End If
                                        Dim BLSQL As String
                                        BLSQL = "insert into Artikel_Buchung(ID_Posten,ID_Artikel,Buchungsstatus,Buchungsart,Buchungsmenge,Buchungsgrund,Last_Change,EquusUser) values('%Posten','" & ID_A & "','" & Buchungsstatus_String & "','" & Buchungsart & "','" & Menge & "','0','" & System.DateTime.Now.ToString & "', '" & EquusUser & "')"

                                        BLSQL_Array(i4) = BLSQL

                                    End If

                                    i4 = i4 + 1
                                    Dim SQL_PA_Update As String 'Hat nötig werden Aktualisieren next month
                                    SQL_PA_Update = "update Posten_Auto set LastCheckDatum = '" & System.DateTime.Now.ToShortDateString & "'," & _
                                    " LastCheckUNIXDatum = '" & Funktionen.GetTimestamp(System.DateTime.Now.ToShortDateString) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                    InsertSQL_Array(i4) = SQL_PA_Update

                                    i4 = i4 + 1

                            End Select

                            LastDate = LastDate.AddDays(+1)
                        Loop

                        b = False

                    Loop
                    reader.Close()

                Else
                    reader.Close()
                End If
            End While


            conn.close()
            reader.Close()


            Try

                ' DBconnect runs again to get objects for the second connection. The arrays still
                ' hold the queued statements.
                DBconnect()
                'USING CMD2 und Conn 2 Verbindung aufbauen
                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2
                conn2.Open()

                ' Statements run in queue order. A failing one counts as 0 rows and is skipped
                ' without a message.
                For i2 = 0 To i4 - 1
                    Dim ERG As Integer
                    Try
                        cmd2.CommandText = InsertSQL_Array(i2)
                        ERG = cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        ERG = 0
                    End Try

                    ' One affected row starts the stock step, for the Posten_Auto updates as well
                    ' as for the inserts.
                    If ERG = 1 Then

                        Dim ERG2 As Integer
                        'WICHTIG ERG2 --> Den GERADE erzeugten Posten aus der Datenbankeinlesen (nicht zweit berechnung im schleifendurchgang durchführen)
                        cmd2.CommandText = New DBinterface().LetzteID()
                        ERG2 = cmd2.ExecuteScalar

                        Try

                            ' Indexes without a stock booking hold Nothing. Replace then throws,
                            ' and the empty Catch moves on; it does the same when the stock insert
                            ' itself fails.
                            Dim S As String = BLSQL_Array(i2).Replace("%Posten", ERG2)

                            cmd2.CommandText = S
                            cmd2.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try

                    End If


                Next
            Catch ex As Exception

                MessageBox.Show(ex.Message, "Fehler: Auto_Posten_Buchung Schreiben Posten - " & CStr(ID_PA), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Finally
                conn2.Close()
            End Try


        Catch ex As Exception

            MessageBox.Show(ex.Message & " bei Posten: " & Postentext, "Fehler: Auto_Posten_Buchung - " & CStr(ID_PA), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()


        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rounds half away from zero: the absolute value is scaled up, 0.5 is added, the result is
    ''' floored, scaled back, and the sign is restored. For example, 0.125 to two places gives 12.5,
    ''' then 13, then 0.13, and −2.5 to zero places gives −3, where Math.Round's default gives −2.
    ''' The result follows the binary Double, so 1.005 is held just below itself and gives 1.00.
    ''' </summary>
    Function RoundCorrect(ByVal value As Double, ByVal decimals As Integer) As Double
        Dim sign As Integer = Math.Sign(value)
        value = Math.Abs(value)
        value *= 10 ^ decimals
        value += 0.5
        value = Math.Floor(value) / (10 ^ decimals)
        Return sign * value
    End Function

    ''' <summary>
    ''' Spells the whole-euro part in German words and adds the cents as a fraction. For example,
    ''' 12.50 gives "zwölf 50/100", 1025 gives "eintausendfünfundzwanzig", 0 gives "null", and 0.50
    ''' gives "50/100".
    ''' </summary>
    Private Function BetragInWorten(ByVal Betrag As Double) As String
        Dim IntBetragStelle As Integer 'Gruppencounter
        Dim strBetragGruppe As String 'Dreigruppe
        Dim strNull As String
        Dim strBetrag As String
        Dim strMilliarde(3) As String
        Dim strMilliardeMehrheit(3) As String
        Dim strBetragsAusgabe(4) As String
        'Initialisierung
        Dim i As Integer
        If Betrag = 0 Then
            BetragInWorten = "null"
            Exit Function
        End If

        strMilliarde(1) = "einemilliarde"
        strMilliardeMehrheit(1) = "milliarden"
        strMilliarde(2) = "einemillion"
        strMilliardeMehrheit(2) = "millionen"
        strMilliarde(3) = "eintausend"
        strMilliardeMehrheit(3) = "tausend"

        ' Str puts a leading space before positive numbers, which LTrim removes. The digits are
        ' then left-padded with zeros to twelve characters.
        strBetrag = LTrim(Str(Int(Betrag))) 'Euro in Worten, Cent als Bruch (z.B. 12,50: "zwölf 50/100")

        'Auf entsprechende länge auffüllen
        For i = 1 To 12 - Len(strBetrag) 'länge soll dann 12 sein
            strNull = strNull & "0"
        Next
        strBetrag = strNull & strBetrag 'Mit nullen aufgefüllt

        For IntBetragStelle = 1 To 4 'für alle vier gruppen
            'betrag mit stelle.
            strBetragGruppe = Mid(strBetrag, (IntBetragStelle - 1) * 3 + 1, 3)
            If strBetragGruppe <> "000" Then
                If IntBetragStelle <> 4 Then
                    If strBetragGruppe = "001" Then 'singular
                        strBetragsAusgabe(IntBetragStelle) = strMilliarde(IntBetragStelle)
                    Else
                        strBetragsAusgabe(IntBetragStelle) = GetGruppe_DE(strBetragGruppe) & strMilliardeMehrheit(IntBetragStelle)
                    End If
                Else
                    ' The units group has no suffix, so 1 gives "eins".
                    strBetragsAusgabe(IntBetragStelle) = GetGruppe_DE(strBetragGruppe)
                End If
            End If
        Next IntBetragStelle
        BetragInWorten = strBetragsAusgabe(1) & strBetragsAusgabe(2) & strBetragsAusgabe(3) & strBetragsAusgabe(4)
        ' The cents are the fraction times 100, rounded, and they appear only when they are not
        ' zero.
        If Math.Round((Betrag - Int(Betrag)) * 100) > 0 Then BetragInWorten = Trim(BetragInWorten & " " & Math.Round((Betrag - Int(Betrag)) * 100) & "/100")
    End Function
    ''' <summary>
    ''' Spells one three-digit group: hundreds, then units before tens as German does. For example,
    ''' "125" gives "einhundert" + "fünfund" + "zwanzig".
    ''' </summary>
    Private Function GetGruppe_DE(ByVal Gruppe As String) As String
        Dim strHunderter As String
        Dim strZehner As String
        Dim strEiner As String
        If Val(Mid(Gruppe, 1, 1)) > 0 Then
            If Mid(Gruppe, 1, 1) = "1" Then
                strHunderter = "einhundert"
            Else
                ' Choose is 1-based, hence the +1: digit 2 picks "zwei".
                strHunderter = Choose(Val(Mid(Gruppe, 1, 1)) + 1, "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun") + "hundert"
            End If
        End If
        ' The numbers 10 to 19 are whole words taken from the last two digits, so "012" gives
        ' "zwölf".
        If Val(Right(Gruppe, 2)) >= 10 And Val(Right(Gruppe, 2)) < 20 Then
            strEiner = Choose(Val(Right(Gruppe, 2)) - 9, "zehn", "elf", "zwölf", "dreizehn", "vierzehn", "fünfzehn", "sechzehn", "siebzehn", "achtzehn", "neunzehn")
        Else
            If Val(Mid(Gruppe, 2, 1)) > 1 Then
                strZehner = Choose(Val(Mid(Gruppe, 2, 1)) - 1, "zwanzig", "dreißig", "vierzig", "fünfzig", "sechzig", "siebzig", "achtzig", "neunzig")
            End If
            If Val(Mid(Gruppe, 3, 1)) > 0 Then
                If strZehner = "" Then
                    strEiner = Choose(Val(Mid(Gruppe, 3, 1)) + 1, "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun")
                Else
                    ' When there are tens, a 1 becomes "einund", so "021" gives "einundzwanzig".
                    ' Without tens it stays "eins", so "301" gives "dreihunderteins".
                    If Mid(Gruppe, 3, 1) = "1" Then
                        strEiner = "einund" 'Wegen ein bzw. eins
                    Else
                        strEiner = Choose(Val(Mid(Gruppe, 3, 1)) + 1, "null", "eins", "zwei", "drei", "vier", "fünf", "sechs", "sieben", "acht", "neun") + "und"
                    End If
                End If
            End If
        End If
        ' Joining hundreds, units and tens in this order produces the German word order.
        GetGruppe_DE = strHunderter & strEiner & strZehner
    End Function

End Class
