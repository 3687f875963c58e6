' Describes one holiday whose date is either a fixed day and month or an offset in days from
' Easter Sunday, chosen by the FeiertagsArt value. GetDatum works out the date for the year of the
' given Easter Sunday. It also stores that date in Datum.
Option Explicit On
Option Strict On

Friend Class FeierTag

    Private art As FeiertagsArt
    Private m_feiertag As String
    Private m_datum As Date
    Private testDatum As String
    Private tageHinzu As Integer
    Private m_länder() As Land

    Public ReadOnly Property Feiertag() As String
        Get
            Return m_feiertag
        End Get
    End Property

    Public ReadOnly Property Datum() As Date
        Get
            Return m_datum
        End Get
    End Property

    Public ReadOnly Property Länder() As Land()
        Get
            Return m_länder
        End Get
    End Property

    Friend Sub New(ByVal feiertag As String, ByVal testDatum As String, ByVal art As FeiertagsArt, ByVal länder As Land())
        ' Fixed-date form: testDatum is a "day.month" string. The year is appended later in
        ' GetDatum.
        m_feiertag = feiertag : Me.testDatum = testDatum : tageHinzu = 0 : Me.art = art : Me.m_länder = länder
    End Sub

    Friend Sub New(ByVal feiertag As String, ByVal tageHinzu As Integer, ByVal art As FeiertagsArt, ByVal länder As Land())
        m_feiertag = feiertag : Me.tageHinzu = tageHinzu : Me.art = art : Me.m_länder = länder
    End Sub

    Public Function GetDatum(ByVal osterSonntag As Date) As Date
        ' Datum reads m_datum, so it holds a value only after GetDatum has run.
        If art = FeiertagsArt.TestDatumFeiertag Then m_datum = Date.Parse(testDatum & "." & osterSonntag.Year) Else m_datum = osterSonntag.AddDays(tageHinzu)
        ' The date is rebuilt as "day.month.year" text and parsed again, so it depends on the
        ' culture accepting day-first order.
        Return Date.Parse(m_datum.Day.ToString & "." & m_datum.Month.ToString & "." & osterSonntag.Year)
    End Function

End Class
