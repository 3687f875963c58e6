''' <summary>
''' Artikeldaten und Lagerbestand. Der Bestand steht nicht in der Tabelle Artikel, er ergibt sich
''' aus Artikel_Buchung: manuelle Buchungen (Buchungsstatus 9, Buchungsart 0 Zugang / 1 Abgang) und
''' Postenbuchungen (Buchungsart wie der Posten: 0 Einnahme = Verkauf, 1 Ausgabe = Einkauf).
''' Verkauft sind Buchungen mit Status 1 und 2, Status 0 ist vorreserviert.
''' Wird auch von AlvoRa übersetzt, daher nur DBinterface.
''' </summary>
Public Class ArtikelInfo
    ''' <summary>
    ''' The late-bound conn, cmd and reader fields are replaced by DBconnect from a new DBinterface
    ''' at the start of every query method, so no method relies on objects left over from an earlier
    ''' call.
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
    ''' Returns the column Spalte of the article row as text. It returns "" when no row matches, and
    ''' also after an error such as an unknown column name, once the message box has been shown.
    ''' Spalte is only used to index the reader, never in the SQL text.
    ''' </summary>
    Private Function Lese_Artikel(ByVal ID_Artikel As Integer, ByVal Spalte As String) As String
        DBconnect()
        Dim T As String = ""
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select * from Artikel where ID_Artikel = @ID_Artikel;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Artikel", ID_Artikel)
            reader = cmd.ExecuteReader
            ' Only the first matching row is read, and a database NULL becomes "" through
            ' ToString.
            If reader.Read Then T = reader(Spalte).ToString
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse ArtikelInfo - " & Spalte, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return T
    End Function

    Function Get_Artikel_Bestandskontrolle(ByVal ID_A As Integer) As Boolean
        ' Only the exact text "J" enables stock control, so a missing article ("" from
        ' Lese_Artikel) counts as not controlled.
        Return Lese_Artikel(ID_A, "Bestandskontrolle") = "J"
    End Function

    Function Get_Artikelbeschreibung(ByVal ID_Artikel As Integer) As String
        Return Lese_Artikel(ID_Artikel, "Bezeichnung_lang")
    End Function

    Function Get_VK_Brutto(ByVal ID_Artikel As Integer) As String
        Return Lese_Artikel(ID_Artikel, "VK_Brutto")
    End Function

    Function Get_Artikel_MwstSatz(ByVal ID_Artikel As Integer) As String
        Return Lese_Artikel(ID_Artikel, "MwstSatz")
    End Function

    Function Get_Artikel_ME(ByVal ID_Artikel As Integer) As String
        Return Lese_Artikel(ID_Artikel, "ME")
    End Function

    Function Get_Mandant_Int(ByVal ID_Artikel As Integer) As Integer
        ' Val turns "" into 0 and stops at the first non-numeric character, so a missing article
        ' gives mandant 0 instead of an exception.
        Return CInt(Val(Lese_Artikel(ID_Artikel, "ID_Mandant")))
    End Function

    ''' <summary>
    ''' Summe der Buchungsmengen eines Artikels; Reserviert = nur Status 0, sonst der Lagerbestand
    ''' aus Zu-/Abgängen und Verkäufen
    ''' </summary>
    Private Function Bestand(ByVal ID_Artikel As Integer, ByVal Reserviert As Boolean) As Double
        ' Both results are summed on the client over every booking row of the article, one query
        ' per call.
        DBconnect()
        Dim Summe As Double = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select Buchungsstatus,Buchungsart,Buchungsmenge from Artikel_Buchung where ID_Artikel = @ID_Artikel;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Artikel", ID_Artikel)
            reader = cmd.ExecuteReader
            Do While reader.Read
                Dim Status As String = reader("Buchungsstatus").ToString
                Dim Art As String = reader("Buchungsart").ToString
                Dim Menge As Double = 0
                ' A quantity that does not parse in the current culture stays 0 and adds nothing.
                Double.TryParse(reader("Buchungsmenge").ToString, Menge)
                ' Example rows (Status, Art, Menge): (9,0,10), (9,1,2), (2,0,3), (1,1,5), (0,0,4).
                ' Stock is 10 - 2 - 3 + 5 = 10 and reserved is 4. Any other status is ignored in
                ' both modes.
                If Reserviert Then
                    If Status = "0" Then Summe += Menge
                ElseIf Status = "9" Then
                    Summe += If(Art = "1", -Menge, Menge)
                ElseIf Status = "1" Or Status = "2" Then
                    ' For sales bookings the sign is reversed against manual ones: Art 1 (Ausgabe,
                    ' purchase) adds and Art 0 (Einnahme, sale) subtracts.
                    Summe += If(Art = "1", Menge, -Menge)
                End If
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse ArtikelInfo - Lagerbestand", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return Summe
    End Function

    Function Get_Lagerbestand_verfügbar(ByVal ID_A As Integer) As Integer
        ' Floor before CInt rounds toward minus infinity, so 2.5 gives 2 and -0.5 gives -1, not
        ' the banker's rounding CInt alone would use.
        Return CInt(Math.Floor(Bestand(ID_A, False)))
    End Function

    Function Get_Lagerbestand_reserviert(ByVal ID_Artikel As Integer) As Double
        Return Bestand(ID_Artikel, True)
    End Function

    ''' <summary>
    ''' Setzt die Artikelbuchungen einer Rechnung, die den Status Buchung haben, auf Status
    ''' </summary>
    Sub Set_Artikel_Buchung_Status_alle_in_Rechnung(ByVal ID_Rechnung As Integer, ByVal Status As Integer, ByVal Buchung As Integer)
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Only bookings of this invoice that currently have status Buchung are changed. Status
            ' values are compared and stored as text, hence the CStr calls. Last_Change is written
            ' in the current culture's date format.
            cmd.CommandText = "update Artikel_Buchung set Buchungsstatus = @Status, Last_Change = @Last_Change where ID_Rechnung = @ID_Rechnung and Buchungsstatus = @Buchung;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Status", CStr(Status))
            cmd.Parameters.AddWithValue("@Last_Change", DateTime.Now.ToString)
            cmd.Parameters.AddWithValue("@ID_Rechnung", ID_Rechnung)
            cmd.Parameters.AddWithValue("@Buchung", CStr(Buchung))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse ArtikelInfo - Artikelbuchungen der Rechnung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
    End Sub

End Class
