''' <summary>
''' Kassenbestand: bar bezahlte Posten (Zahlart 2, Status 1), Einnahmen plus, Ausgaben minus
''' </summary>
Public Class KassenbuchInfo
    ''' <summary>
    ''' These fields are replaced by DBconnect on every call of Zeige_KassenBestand.
    ''' </summary>
    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String

    Private Function DBconnect()
        Dim u As New DBinterface
        conn = u.Connection_1
        cmd = u.Command_1
        reader = u.DataReader_1
        DatenbankString = u.Datenbankstring
    End Function

    ''' <summary>
    ''' Bestand am Ende des Tages Datum, z.B. "150,00"
    ''' </summary>
    Function Zeige_KassenBestand(ByVal Datum As Date) As String
        DBconnect()
        Dim Bestand As Double = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Buchungsart,Bruttobetrag FROM Posten where Zahlart = '2' and Status = '1' and BezahldatumUNIX < @Bis;"
            cmd.Parameters.Clear()
            ' The bound is the start of the following day and is exclusive, so every post stamped
            ' on Datum itself still counts. For Datum 31 March, all posts before the 1 April
            ' timestamp are included.
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(Datum.Date.AddDays(1))))
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' Val accepts only a dot as the decimal mark, so the comma is swapped first:
                ' "150,50" becomes 150.5. Buchungsart "1" is an expense and lowers the balance;
                ' any other value raises it.
                Dim Betrag As Double = Val(reader("Bruttobetrag").ToString.Replace(",", "."))
                If reader("Buchungsart").ToString = "1" Then Bestand -= Betrag Else Bestand += Betrag
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse KassenbuchInfo - Kassenbestand", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' After a database error the message is shown and the sum reached so far, possibly 0, is
        ' still returned.
        Return Bestand.ToString("#0.00")
    End Function

End Class
