''' <summary>
''' Angaben zu einem Pferd (Kontakt mit Status 2) und seiner Box, für Karten, Drucke und Boards.
''' Spalten: Namen, Firma1 Lebensnummer, Firma2 Rasse, Nachname Farbe, Vorname Zuchtverband,
''' Strasse Geschlecht, PLZ Stockmaß, Email_2 Chipnummer, Handy Besitzer, Email Schmied, Homepage
''' Tierarzt, Telefon_2 Züchter, Kontakt_ID Abrechnung,
''' SB1A/SB2A Vater/Mutter, Bemerkung2 gesonderte Bemerkung, Futter_1..5 Futterplan.
''' </summary>
Public Class PferdeInfo

    Private conn, cmd, reader As Object
    Private DatenbankString As String

    Public Function DBconnect()
        Dim dbif As New DBinterface
        conn = dbif.Connection_1()
        cmd = dbif.Command_1()
        reader = dbif.DataReader_1()
        DatenbankString = dbif.Datenbankstring
    End Function

    ''' <summary>
    ''' Erster Wert der Abfrage (Parameter @ID) als Text; leerer Text, wenn es keine Zeile gibt.
    ''' </summary>
    Private Function Wert(SQL As String, ID As Object, Optional Datum As Object = Nothing) As String
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = SQL
            ' IDs kommen auch als Text; als Zahl, denn SQLite vergleicht einen Integer-Schlüssel nicht mit Text
            cmd.Parameters.AddWithValue("@ID", If(TypeOf ID Is String AndAlso IsNumeric(ID), CLng(ID), ID))
            If Datum IsNot Nothing Then cmd.Parameters.AddWithValue("@Datum", Datum)
            Dim Ergebnis As Object = cmd.ExecuteScalar()
            If Ergebnis Is Nothing OrElse IsDBNull(Ergebnis) Then Return String.Empty
            Return Ergebnis.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: PferdeInfo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return String.Empty
        Finally
            conn.Close()
        End Try
    End Function

    Private Function Spalte(ID_Kontakt As Object, Name As String) As String
        Return Wert("SELECT " & Name & " FROM Kontakt WHERE ID_Kontakt = @ID;", ID_Kontakt)
    End Function

    Public Function Get_Pferd_Namen_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Namen")
    End Function

    Public Function Get_Pferd_Lebensnummer_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Firma1")
    End Function

    Public Function Get_Pferd_Rasse_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Firma2")
    End Function

    Public Function Get_Pferd_Farbe_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Nachname")
    End Function

    Public Function Get_Pferd_Zuchtverband_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Vorname")
    End Function

    Public Function Get_Pferd_Geburtsdatum_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Geburtstag")
    End Function

    Public Function Get_Pferd_Chipnummer_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "Email_2")
    End Function

    Public Function Get_Pferd_Stockmass_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "PLZ")
    End Function

    Public Function Get_Pferd_Von_Hengst_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "SB1A")
    End Function

    Public Function Get_Pferd_Aus_der_Stute_String(ByVal ID_Kontakt As Integer) As String
        Return Spalte(ID_Kontakt, "SB2A")
    End Function

    ''' <summary>0 Hengst, 1 Stute, 2 Wallach; -1 ohne Angabe.</summary>
    Public Function Get_Pferd_Geschlecht_ID(ByVal ID_Pferd As Integer) As Integer
        Dim Geschlecht As String = Spalte(ID_Pferd, "Strasse")
        If Not IsNumeric(Geschlecht) Then Return -1
        Return CInt(Geschlecht)
    End Function

    Public Function Get_Pferd_Geschlecht(ByVal ID_Pferd As Integer) As String
        Return Funktionen.GetPferdeGeschlechtString(Spalte(ID_Pferd, "Strasse"))
    End Function

    Public Function Get_Pferd_Besitzer_ID(ByVal ID_Pferd As Integer) As Integer
        Return CInt(Val(Spalte(ID_Pferd, "Handy")))
    End Function

    Public Function Get_Pferd_Schmied_ID(ByVal ID_Pferd As Integer) As Integer
        Return CInt(Val(Spalte(ID_Pferd, "Email")))
    End Function

    Public Function Get_Pferd_TA_ID(ByVal ID_Pferd As Integer) As Integer
        Return CInt(Val(Spalte(ID_Pferd, "Homepage")))
    End Function

    Public Function Get_Pferd_Züchter_ID(ByVal ID_Pferd As Integer) As Integer
        Return CInt(Val(Spalte(ID_Pferd, "Telefon_2")))
    End Function

    Public Function Get_Pferd_Abrechnung_ID(ByVal ID_Pferd As Integer) As Integer
        Return CInt(Val(Spalte(ID_Pferd, "Kontakt_ID")))
    End Function

    ''' <summary>Die gesonderte Bemerkung, die auf den Boards unter dem Namen steht.</summary>
    Public Function Get_Pferd_Lotboard_Info_String(ByVal PferdID As Integer) As String
        Return Spalte(PferdID, "Bemerkung2")
    End Function

    ''' <summary>Fütterung Morgens, Mittags, Abends, Spät und Medikationen (Futter_1..5).</summary>
    Public Function Get_Pferd_Futterplan_Array(ByVal ID_Kontakt1 As String) As String()
        Dim Fütterung(4) As String
        For i As Integer = 0 To 4
            Fütterung(i) = Spalte(ID_Kontakt1, "Futter_" & (i + 1))
        Next
        Return Fütterung
    End Function

    ''' <summary>Zeile für die Belegungsliste: Name und Lebensnummer des Pferdes.</summary>
    Public Function Get_Boxen_Bestand_Info_String(ByVal ID As String) As String
        Dim Lebensnummer As String = Spalte(ID, "Firma1")
        Return Spalte(ID, "Namen") & If(Lebensnummer.Length > 0, " - " & Lebensnummer, "")
    End Function

    Public Function Get_Pferd_Boxen_Kategorie_String(ByVal boxenkathegorie As String) As String
        Return Wert("SELECT Wert FROM Boxen_Kat WHERE ID = @ID;", boxenkathegorie)
    End Function

    Private Const Belegung_heute As String = " FROM Boxen_Belegung JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen WHERE Boxen_Belegung.ID_Kontakt = @ID and Boxen_Belegung.AnfangUNIX <= @Datum and Boxen_Belegung.EndeUNIX >= @Datum order by Boxen_Belegung.AnfangUNIX desc"

    ''' <summary>True, wenn eine Boxenbelegung des Pferdes den Tag einschließt.</summary>
    Public Function Get_IstImBestand(ByVal ID_Pferd As Integer, ByVal Datum As Date) As Boolean
        Return Wert("SELECT Boxen.ID_Boxen" & Belegung_heute & ";", ID_Pferd, CStr(GetTimestamp(Datum.Date))) <> String.Empty
    End Function

    ''' <summary>ID der Box, in der das Pferd heute steht (0: keine).</summary>
    Public Function Get_Pferd_Box_ID(ByVal ID_Pferd As Integer) As Integer
        Return CInt(Val(Wert("SELECT Boxen.ID_Boxen" & Belegung_heute & ";", ID_Pferd, CStr(GetTimestamp(Date.Today)))))
    End Function

    ''' <summary>"Stallgebäude - Box" der heutigen Belegung; leer, wenn das Pferd nicht im Bestand ist.</summary>
    Public Function Get_Pferd_Box_String(ByVal PferdeID As String) As String
        Dim Kategorie As String = Wert("SELECT Boxen.Box_Kategorie" & Belegung_heute & ";", PferdeID, CStr(GetTimestamp(Date.Today)))
        If Kategorie = String.Empty Then Return String.Empty
        Return Get_Pferd_Boxen_Kategorie_String(Kategorie) & " - " & Wert("SELECT Boxen.Bezeichnung" & Belegung_heute & ";", PferdeID, CStr(GetTimestamp(Date.Today)))
    End Function

End Class
