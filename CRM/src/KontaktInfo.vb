''' <summary>
''' Daten eines Kontakts aus der Tabelle Kontakt für Rechnungen, Drucke und Termine: Name, Anschrift, USt-ID,
''' Sprache (SB6), Zahlart (SB2), Abrechnungsart (SB1), B2B (Spalte Outlook) und die Personen einer
''' Besitzergemeinschaft (SB5) mit ihren Anteilen in Prozent (SB8).
''' </summary>
Public Class KontaktInfo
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
    ''' Die Zeilen der Abfrage (Parameter @ID) als Texte; DBNull wird zu "".
    ''' </summary>
    Private Function Lesen(ByVal SQL As String, ByVal ID As Object) As List(Of String())
        Dim Zeilen As New List(Of String())
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", CStr(ID))
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Werte(reader.FieldCount - 1) As String
                For i As Integer = 0 To reader.FieldCount - 1
                    If Not IsDBNull(reader(i)) Then Werte(i) = CStr(reader(i)) Else Werte(i) = String.Empty
                Next
                Zeilen.Add(Werte)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse KontaktInfo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        Return Zeilen
    End Function

    ''' <summary>
    ''' Die Spalten des Kontakts, leer wenn es ihn nicht gibt.
    ''' </summary>
    Private Function Felder(ByVal ID_Kontakt As Object, ByVal Spalten As String) As String()
        Dim Zeilen As List(Of String()) = Lesen("SELECT " & Spalten & " FROM Kontakt WHERE ID_Kontakt = @ID;", ID_Kontakt)
        If Zeilen.Count = 0 Then Return New String(Spalten.Split(","c).Length - 1) {}
        Return Zeilen(0)
    End Function

    Private Function Feld(ByVal ID_Kontakt As Object, ByVal Spalte As String) As String
        Return Felder(ID_Kontakt, Spalte)(0) & String.Empty
    End Function

    Private Function Zahl(ByVal Text As String) As Double
        Dim Wert As Double
        Double.TryParse(Text, Wert)
        Return Wert
    End Function

    ''' <summary>
    ''' ID_Kontakt und Anteil (SB8) der Personen einer Besitzergemeinschaft.
    ''' </summary>
    Private Function Personen(ByVal ID_Kontakt As Integer) As List(Of String())
        Return Lesen("SELECT ID_Kontakt,SB8 FROM Kontakt WHERE Kontakt_ID = @ID and Status ='0' order by ID_Kontakt;", ID_Kontakt)
    End Function

    Public Function Get_Kontakt_Namen(ByVal ID_Kontakt As Integer) As String
        Return Feld(ID_Kontakt, "Namen")
    End Function

    Public Function Get_Kontakt_Firma(ByVal ID_Kontakt As Integer) As String
        Return Feld(ID_Kontakt, "Firma1")
    End Function

    Public Function Get_Kontakt_Strasse(ByVal ID_Kontakt As Integer) As String
        Return Feld(ID_Kontakt, "Strasse")
    End Function

    Public Function Get_Kontakt_PLZ_Ort(ByVal ID_Kontakt As Integer) As String
        Dim F() As String = Felder(ID_Kontakt, "PLZ,Ort")
        Return Trim(F(0) & " " & F(1))
    End Function

    ''' <summary>
    ''' Der Ort eines Kontakts oder einer Person mit dieser PLZ, leer wenn keiner einen hat.
    ''' </summary>
    Public Function Get_Ort_zur_PLZ(ByVal PLZ As String) As String
        Dim Zeilen As List(Of String()) = Lesen("SELECT Ort FROM Kontakt WHERE PLZ = @ID and Ort <> '' and Status in ('0','1') order by ID_Kontakt desc;", PLZ)
        If Zeilen.Count = 0 Then Return String.Empty
        Return Zeilen(0)(0)
    End Function

    Public Function Get_Kontakt_Briefanrede(ByVal ID_Kontakt As String) As String
        Return Feld(ID_Kontakt, "Briefanrede")
    End Function

    Public Function Get_Kontakt_USTID(ByVal ID_Kontakt As Integer) As String
        Return Feld(ID_Kontakt, "SB9")
    End Function

    ''' <summary>
    ''' Die Anschrift in Zeilen: Firma, Firma 2, Vorname Nachname, Straße, PLZ Ort (leere Zeilen entfallen).
    ''' </summary>
    Public Function Get_Kontakt_All_String(ByVal KontaktID As Integer) As String
        Dim F() As String = Felder(KontaktID, "Firma1,Firma2,Vorname,Nachname,Strasse,PLZ,Ort")
        Dim Zeilen() As String = {F(0), F(1), Trim(F(2) & " " & F(3)), F(4), Trim(F(5) & " " & F(6))}
        Return String.Join(vbNewLine, Array.FindAll(Zeilen, Function(z) Trim(z) <> String.Empty))
    End Function

    ''' <summary>
    ''' Der Name mit den Telefonnummern, je eine Zeile.
    ''' </summary>
    Public Function Get_Kontakt_Namen_All_Telefon(ByVal ID_Besitzer As String) As String
        Dim F() As String = Felder(ID_Besitzer, "Namen,Telefon,Telefon_2,Handy")
        Return String.Join(vbNewLine, Array.FindAll(F, Function(z) Trim(z) <> String.Empty))
    End Function

    ''' <summary>
    ''' Die Sprache der Belege: "EN" oder "DE". Kontakte speichern den Text der Auswahl, Personen ihren Index (1 = EN).
    ''' </summary>
    Public Function Get_Kontakt_Sprachcode(ByVal ID_Kontakt As String) As String
        Select Case Trim(Feld(ID_Kontakt, "SB6"))
            Case "EN", "1" : Return "EN"
        End Select
        Return "DE"
    End Function

    ''' <summary>
    ''' Status des Kontakts (0 Person, 1 Kontakt, 2 Pferd, 3 Ressource), -1 wenn es ihn nicht gibt.
    ''' </summary>
    Public Function Get_Kontakt_Status(ByVal TerminKontakte As String) As Integer
        Dim Zeilen As List(Of String()) = Lesen("SELECT Status FROM Kontakt WHERE ID_Kontakt = @ID;", TerminKontakte)
        If Zeilen.Count = 0 Then Return -1
        Return CInt(Val(Zeilen(0)(0)))
    End Function

    ''' <summary>
    ''' Abrechnungsart (SB1): 0 Einzel, 1 Monatlich, 2 Pauschale.
    ''' </summary>
    Public Function Get_Kontakt_Abrechnung_ID(ByVal ID_Kontakt As Integer) As Integer
        Return CInt(Val(Feld(ID_Kontakt, "SB1")))
    End Function

    ''' <summary>
    ''' Zahlart (SB2) als Index der Zahlartenauswahl.
    ''' </summary>
    Public Function Get_Kontakt_Zahlart(ByVal ID_Kontakt As String) As Integer
        Return CInt(Val(Feld(ID_Kontakt, "SB2")))
    End Function

    Public Function Is_B2B(ByVal ID_Kontakt As String) As Boolean
        Return Feld(ID_Kontakt, "Outlook") = "J"
    End Function

    Public Function Is_Besitzgemeinschaft(ByVal ID_Kontakt As String) As Boolean
        Return Feld(ID_Kontakt, "SB5") = "J"
    End Function

    ''' <summary>
    ''' Summe der Anteile (Prozent) der Personen einer Besitzergemeinschaft, auf 2 Stellen gerundet.
    ''' </summary>
    Public Function Get_Personen_Anteile(ByVal ID_Kontakt As Integer) As Double
        Dim Summe As Double = 0
        For Each Person As String() In Personen(ID_Kontakt)
            Summe += Zahl(Person(1))
        Next
        Return Math.Round(Summe, 2)
    End Function

    Public Function Get_Personen_Anzahl(ByVal ID_Kontakt As Integer) As Integer
        Return Personen(ID_Kontakt).Count
    End Function

    Public Function Get_Personen_IDs(ByVal ID_Kontakt As Integer) As String()
        Return Personen(ID_Kontakt).ConvertAll(Function(Person) Person(0)).ToArray
    End Function

    Public Function Get_Personen_Einzelanteil(ByVal ID_Person As Integer) As Double
        Return Zahl(Feld(ID_Person, "SB8"))
    End Function

    ''' <summary>
    ''' Überträgt die Besitzergemeinschaft (SB5 "J"/"N") des Kontakts auf seine Personen.
    ''' </summary>
    Public Sub Set_Kontakt_BG(ByVal ID_Kontakt As String, ByVal Belegungsgruppe As String)
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "update Kontakt set SB5 = @SB5 where Kontakt_ID = @ID and Status ='0';"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@SB5", Belegungsgruppe)
            cmd.Parameters.AddWithValue("@ID", ID_Kontakt)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse KontaktInfo - Set_Kontakt_BG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
    End Sub

End Class
