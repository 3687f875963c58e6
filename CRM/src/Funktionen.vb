Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Allgemeine Funktionen für CRM und AlvoRa (beide Programme bauen diese Datei):
''' Zeitstempel, Wochentage, Klartexte der Status- und Typcodes, Größen, Emailadressen,
''' Prozessor-ID der Netzwerklizenz, AES-Schlüssel und Salz aus der Lizenz.
''' </summary>
Public Module Funktionen

    ''' <summary>
    ''' UNIX-Zeitstempel (Sekunden seit dem 01.01.1970) eines Datums, ohne Umrechnung der Zeitzone
    ''' </summary>
    Public Function GetTimestamp(ByVal Datum As Date) As Long
        Return CLng((Datum - New Date(1970, 1, 1)).TotalSeconds)
    End Function

    ''' <summary>
    ''' Name des Wochentags, 0 = Sonntag wie DayOfWeek
    ''' </summary>
    Public Function Wochentag(ByVal Tag As Integer) As String
        Dim Tage() As String = {"Sonntag", "Montag", "Dienstag", "Mittwoch", "Donnerstag", "Freitag", "Samstag"}
        Return Tage(Tag Mod 7)
    End Function

    ''' <summary>
    ''' Nummer des Wochentags in der Woche ab Montag: Montag = 1 ... Sonntag = 7
    ''' </summary>
    Public Function Wochentagindex(ByVal Tag As Integer) As Integer
        If Tag Mod 7 = 0 Then
            Return 7
        End If
        Return Tag Mod 7
    End Function

    Public Function GetTerminStatusString(ByVal Status As Object) As String
        Select Case Val(Status)
            Case 0 : Return "offen"
            Case 1 : Return "wird erledigt"
            Case 2 : Return "abgeschlossen"
            Case 3 : Return "warten"
            Case 4 : Return "verschoben"
        End Select
        Return String.Empty
    End Function

    Public Function GetTerminArtString(ByVal Terminart As Object) As String
        Select Case Val(Terminart)
            Case 0 : Return "Termin"
            Case 1 : Return "Impfung"
            Case 2 : Return "Schmied"
            Case 3 : Return "Wurmkur"
            Case 4 : Return "Rosse"
            Case 5 : Return "Abfohlen"
            Case 6 : Return "Besamung"
            Case 7 : Return "Natursprung"
            Case 8 : Return "Reitstunde"
            Case 10 : Return "Verleih"
            Case 11 : Return "Beritt/Ausbildung"
            Case 12 : Return "Tierarzt"
            Case 13 : Return "Turnier/Rennen"
        End Select
        Return String.Empty
    End Function

    Public Function GetPferdeGeschlechtString(ByVal Geschlecht As Object) As String
        Select Case CStr(Geschlecht)
            Case "0" : Return "Hengst"
            Case "1" : Return "Stute"
            Case "2" : Return "Wallach"
        End Select
        Return String.Empty
    End Function

    ''' <summary>
    ''' Status eines Postens: 0 = offen, 1 = bezahlt, 2 = storniert
    ''' </summary>
    Public Function GetPostenStatusString(ByVal Status As Object) As String
        Select Case Val(Status)
            Case 0 : Return "offen"
            Case 1 : Return "bezahlt"
            Case 2 : Return "storniert"
        End Select
        Return String.Empty
    End Function

    Public Function GetPostenTypString(ByVal Postentyp As Object) As String
        Select Case Val(Postentyp)
            Case 1 : Return "Termin"
            Case 3 : Return "manuell"
            Case 4 : Return "automatisch"
            Case 9 : Return "Besitzergemeinschaft"
        End Select
        Return String.Empty
    End Function

    Public Function GetBuchungsartString(ByVal Buchungsart As Object) As String
        Select Case Val(Buchungsart)
            Case 0 : Return "Einnahme"
            Case 1 : Return "Ausgabe"
        End Select
        Return String.Empty
    End Function

    ''' <summary>
    ''' Art der Wiedervorlage: 1 Kontakt, 2 Dokument, 3 Email, 4 Pferd
    ''' </summary>
    Public Function GetWVTyp(ByVal WVTyp As Object) As String
        Select Case Val(WVTyp)
            Case 1 : Return "Kontakt"
            Case 2 : Return "Dokument"
            Case 3 : Return "Email"
            Case 4 : Return "Pferd"
        End Select
        Return String.Empty
    End Function

    ''' <summary>
    ''' Bildindex der Anhanggrafik zur Dateiendung: 0 Datei, 1 Bild, 2 PDF, 3 Word, 4 Excel, 5 Office
    ''' </summary>
    Public Function Endung(ByVal Dateiname As String) As Integer
        Select Case Path.GetExtension(Dateiname).ToLower
            Case ".jpg", ".jpeg", ".png", ".gif", ".bmp", ".tif", ".tiff" : Return 1
            Case ".pdf" : Return 2
            Case ".doc", ".docx", ".rtf" : Return 3
            Case ".xls", ".xlsx", ".csv" : Return 4
            Case ".ppt", ".pptx", ".odt", ".ods", ".odp" : Return 5
        End Select
        Return 0
    End Function

    Public Function GetFileSize(ByVal Dateipfad As String) As String
        If Not File.Exists(Dateipfad) Then
            Return String.Empty
        End If
        Return Größe(New FileInfo(Dateipfad).Length)
    End Function

    Public Function GetStreamSize(ByVal Datenstrom As Stream) As String
        Return Größe(Datenstrom.Length)
    End Function

    Private Function Größe(ByVal Bytes As Long) As String
        If Bytes >= 1048576 Then
            Return Format(Bytes / 1048576, "0.00") & " MB"
        ElseIf Bytes >= 1024 Then
            Return Format(Bytes / 1024, "0.00") & " KB"
        End If
        Return Bytes & " Byte"
    End Function

    ''' <summary>
    ''' Alle Emailadressen eines Textes, z.B. einer Empfängerzeile "Name adresse, Name2 adresse2"
    ''' </summary>
    Public Function GetAllEMailAddresses(ByVal Text As String) As List(Of String)
        Dim Adressen As New List(Of String)
        For Each Treffer As Match In Regex.Matches(Text, "[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,}")
            Adressen.Add(Treffer.Value)
        Next
        Return Adressen
    End Function

    ''' <summary>
    ''' Kennung des Rechners, mit der die Netzwerklizenz ihre Zeile in der Tabelle Lizenz findet
    ''' </summary>
    Public Function ShowProcID() As String
        Return Environment.MachineName & "-" & Environment.ProcessorCount
    End Function

    ''' <summary>
    ''' AES-Schlüssel und Salz, die die gültige Lizenz dem Hauptfenster gibt
    ''' </summary>
    Public Function Schlüssel() As Byte()
#If ALVORA Then
        Return AlvoRa.AES_Key
#Else
        Return MDI.AES_Key
#End If
    End Function

    Public Function Salz() As Byte()
#If ALVORA Then
        Return AlvoRa.AES_Salt
#Else
        Return MDI.AES_Salt
#End If
    End Function

End Module
