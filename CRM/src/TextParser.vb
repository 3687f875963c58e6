''' <summary>
''' Füllt eine Textvorlage (z.B. den Einstellervertrag aus den Einstellungen) für ein Pferd: die
''' Platzhalter in eckigen Klammern werden durch die Daten des Pferdes, seines Besitzers und das
''' heutige Datum ersetzt.
''' </summary>
Public Class TextParser

    ''' <summary>
    ''' Vorlage: Text mit Platzhaltern; Text: Name des Pferdes, wie ihn der Aufrufer zeigt;
    ''' ID_Kontakt: das Pferd. Parameter4/Parameter5 nutzt der Einstellervertrag nicht (0).
    ''' </summary>
    Public Function Paser(ByVal Vorlage As String, ByVal Text As String, ByVal ID_Kontakt As String, ByVal Parameter4 As Integer, ByVal Parameter5 As Integer) As String
        If Vorlage Is Nothing Then Return String.Empty
        Dim Pferd As New PferdeInfo
        Dim ID As Integer = CInt(Val(ID_Kontakt))
        Dim Besitzer As Integer = Pferd.Get_Pferd_Besitzer_ID(ID)
        Dim Felder As New Dictionary(Of String, String) From {
            {"[Pferdename]", Text},
            {"[Lebensnummer]", Pferd.Get_Pferd_Lebensnummer_String(ID)},
            {"[Rasse]", Pferd.Get_Pferd_Rasse_String(ID)},
            {"[Farbe]", Pferd.Get_Pferd_Farbe_String(ID)},
            {"[Geschlecht]", Pferd.Get_Pferd_Geschlecht(ID)},
            {"[Geburtsdatum]", Pferd.Get_Pferd_Geburtsdatum_String(ID)},
            {"[Chipnummer]", Pferd.Get_Pferd_Chipnummer_String(ID)},
            {"[Box]", Pferd.Get_Pferd_Box_String(ID)},
            {"[Datum]", Date.Today.ToShortDateString}}
        For Each Feld In {"Vorname", "Nachname", "Firma1", "Strasse", "PLZ", "Ort"}
            Felder.Add("[Besitzer_" & Feld & "]", Besitzer_Feld(Besitzer, Feld))
        Next
        Dim Ergebnis As String = Vorlage
        For Each f In Felder
            Ergebnis = Ergebnis.Replace(f.Key, f.Value)
        Next
        Return Ergebnis
    End Function

    Private Function Besitzer_Feld(ID_Besitzer As Integer, Spalte As String) As String
        If ID_Besitzer = 0 Then Return String.Empty
        Dim dbif As New DBinterface
        Dim conn As Object = dbif.Connection_1()
        Dim cmd As Object = dbif.Command_1()
        Try
            conn.ConnectionString = dbif.Datenbankstring
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT " & Spalte & " FROM Kontakt WHERE ID_Kontakt = @ID;"
            cmd.Parameters.AddWithValue("@ID", ID_Besitzer)
            Dim Wert As Object = cmd.ExecuteScalar()
            If Wert Is Nothing OrElse IsDBNull(Wert) Then Return String.Empty
            Return Wert.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TextParser", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return String.Empty
        Finally
            conn.Close()
        End Try
    End Function

End Class
