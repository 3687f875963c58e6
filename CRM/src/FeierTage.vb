''' <summary>
''' Art eines Feiertags für FeierTag: fester Tag ("Tag.Monat") oder Abstand in Tagen zum Ostersonntag.
''' </summary>
Public Enum FeiertagsArt
    TestDatumFeiertag
    TageHinzuFeiertag
End Enum

''' <summary>
''' Bundesländer mit den Nummern von MDI.Bundesland (0 = nicht angegeben: nur bundesweite Feiertage).
''' </summary>
Public Enum Land
    NichtAngegeben = 0
    Bayern = 1
    BadenWürttemberg = 2
    Brandenburg = 3
    Hessen = 4
    MecklenburgVorpommern = 5
    Niedersachsen = 6
    NordrheinWestfalen = 7
    RheinlandPfalz = 8
    Sachsen = 9
    SachsenAnhalt = 10
    SchleswigHolstein = 11
    Thüringen = 12
    Berlin = 13
    Bremen = 14
    Hamburg = 15
    Saarland = 16
End Enum

''' <summary>
''' Gesetzliche Feiertage nach Bundesland. GetFeiertag gibt den Namen des Feiertags eines Tages
''' zurück (mehrere durch ", " getrennt) oder einen leeren Text.
''' </summary>
Public Class FeierTage

    ''' <summary>
    ''' Filled once in the constructor and only read afterwards. GetFeiertag walks the entries in
    ''' this order, so two holidays on one day are named in list order.
    ''' </summary>
    Private Feiertage As New List(Of FeierTag)

    Public Sub New()
        ' Alle holds every Land value, including NichtAngegeben = 0, so a state number of 0
        ' matches only the entries given Alle.
        Dim Alle As Land() = CType([Enum].GetValues(GetType(Land)), Land())
        Feiertage.Add(New FeierTag("Neujahr", "01.01", FeiertagsArt.TestDatumFeiertag, Alle))
        Feiertage.Add(New FeierTag("Heilige Drei Könige", "06.01", FeiertagsArt.TestDatumFeiertag, {Land.BadenWürttemberg, Land.Bayern, Land.SachsenAnhalt}))
        Feiertage.Add(New FeierTag("Internationaler Frauentag", "08.03", FeiertagsArt.TestDatumFeiertag, {Land.Berlin, Land.MecklenburgVorpommern}))
        ' Movable holidays carry a day offset from Easter Sunday: -2 is the Friday before it and 1
        ' the Monday after. 39, 49, 50 and 60 land on a Thursday, Sunday, Monday and Thursday.
        Feiertage.Add(New FeierTag("Karfreitag", -2, FeiertagsArt.TageHinzuFeiertag, Alle))
        Feiertage.Add(New FeierTag("Ostersonntag", 0, FeiertagsArt.TageHinzuFeiertag, {Land.Brandenburg, Land.Hessen}))
        Feiertage.Add(New FeierTag("Ostermontag", 1, FeiertagsArt.TageHinzuFeiertag, Alle))
        Feiertage.Add(New FeierTag("Tag der Arbeit", "01.05", FeiertagsArt.TestDatumFeiertag, Alle))
        Feiertage.Add(New FeierTag("Christi Himmelfahrt", 39, FeiertagsArt.TageHinzuFeiertag, Alle))
        Feiertage.Add(New FeierTag("Pfingstsonntag", 49, FeiertagsArt.TageHinzuFeiertag, {Land.Brandenburg, Land.Hessen}))
        Feiertage.Add(New FeierTag("Pfingstmontag", 50, FeiertagsArt.TageHinzuFeiertag, Alle))
        Feiertage.Add(New FeierTag("Fronleichnam", 60, FeiertagsArt.TageHinzuFeiertag, {Land.BadenWürttemberg, Land.Bayern, Land.Hessen, Land.NordrheinWestfalen, Land.RheinlandPfalz, Land.Saarland}))
        Feiertage.Add(New FeierTag("Mariä Himmelfahrt", "15.08", FeiertagsArt.TestDatumFeiertag, {Land.Saarland}))
        Feiertage.Add(New FeierTag("Weltkindertag", "20.09", FeiertagsArt.TestDatumFeiertag, {Land.Thüringen}))
        Feiertage.Add(New FeierTag("Tag der Deutschen Einheit", "03.10", FeiertagsArt.TestDatumFeiertag, Alle))
        Feiertage.Add(New FeierTag("Reformationstag", "31.10", FeiertagsArt.TestDatumFeiertag, {Land.Brandenburg, Land.Bremen, Land.Hamburg, Land.MecklenburgVorpommern, Land.Niedersachsen, Land.Sachsen, Land.SachsenAnhalt, Land.SchleswigHolstein, Land.Thüringen}))
        Feiertage.Add(New FeierTag("Allerheiligen", "01.11", FeiertagsArt.TestDatumFeiertag, {Land.BadenWürttemberg, Land.Bayern, Land.NordrheinWestfalen, Land.RheinlandPfalz, Land.Saarland}))
        Feiertage.Add(New FeierTag("1. Weihnachtstag", "25.12", FeiertagsArt.TestDatumFeiertag, Alle))
        Feiertage.Add(New FeierTag("2. Weihnachtstag", "26.12", FeiertagsArt.TestDatumFeiertag, Alle))
    End Sub

    ''' <summary>
    ''' Ostersonntag eines Jahres (gregorianischer Kalender, Gaußsche Osterformel).
    ''' </summary>
    Public Function Ostersonntag(ByVal Jahr As Integer) As Date
        ' Every step is integer arithmetic, because \ and Mod truncate. The values combine into n,
        ' which encodes the month as n \ 31 and the day as n Mod 31 + 1.
        Dim a As Integer = Jahr Mod 19
        Dim b As Integer = Jahr \ 100
        Dim c As Integer = Jahr Mod 100
        Dim d As Integer = b \ 4
        Dim e As Integer = b Mod 4
        Dim f As Integer = (b + 8) \ 25
        Dim g As Integer = (b - f + 1) \ 3
        Dim h As Integer = (19 * a + b - d - g + 15) Mod 30
        Dim i As Integer = c \ 4
        Dim k As Integer = c Mod 4
        Dim l As Integer = (32 + 2 * e + 2 * i - h - k) Mod 7
        Dim m As Integer = (a + 11 * h + 22 * l) \ 451
        Dim n As Integer = h + l - 7 * m + 114
        ' Example: n = 123 gives month 123 \ 31 = 3 and day 123 Mod 31 + 1 = 31. With h in 0..29,
        ' l in 0..6 and m equal to 0 or 1, n stays in 114..149, so the month is always 3 or 4.
        Return New Date(Jahr, n \ 31, (n Mod 31) + 1)
    End Function

    ''' <summary>
    ''' Bundesland is cast to Land without a range check. A number in no holiday's Länder array,
    ''' such as 17 or -1, matches nothing and yields an empty string.
    ''' </summary>
    Public Function GetFeiertag(ByVal Datum As Date, ByVal Bundesland As Integer) As String
        ' Easter Sunday of the date's year is computed once per call and passed to GetDatum of
        ' each entry.
        Dim Ostern As Date = Ostersonntag(Datum.Year)
        Dim Namen As New List(Of String)
        For Each Tag As FeierTag In Feiertage
            ' Datum.Date drops the time of day, so any time on the holiday matches. The state test
            ' comes first and must hold as well.
            If Array.IndexOf(Tag.Länder, CType(Bundesland, Land)) >= 0 AndAlso Tag.GetDatum(Ostern) = Datum.Date Then
                Namen.Add(Tag.Feiertag)
            End If
        Next
        ' Buß- und Bettag (Sachsen): der Mittwoch vor dem 23. November.
        If Bundesland = Land.Sachsen Then
            Dim Bettag As New Date(Datum.Year, 11, 22)
            ' Steps back from the 22nd to the nearest Wednesday on or before it. If the 22nd is a
            ' Friday (5), (5 - 3 + 7) Mod 7 = 2 days back. If it is a Wednesday, 0 days.
            Bettag = Bettag.AddDays(-((Bettag.DayOfWeek - DayOfWeek.Wednesday + 7) Mod 7))
            If Bettag = Datum.Date Then Namen.Add("Buß- und Bettag")
        End If
        ' With no match, String.Join returns an empty string rather than Nothing.
        Return String.Join(", ", Namen)
    End Function

End Class
