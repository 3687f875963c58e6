''' <summary>
''' Issue 14: gesetzliche Feiertage, fest und vom Ostersonntag abhängig, je Bundesland (FeierTage)
''' </summary>
Public Class FeiertageTests

    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    <Fact>
    Public Sub Feiertage_fest_und_nach_Ostern_je_Bundesland()
        Dim Feiertage As New CRM.FeierTage
        Assert.Equal(New Date(2024, 3, 31), Feiertage.Ostersonntag(2024))
        Assert.Equal(New Date(2025, 4, 20), Feiertage.Ostersonntag(2025))
        Assert.Equal(New Date(2038, 4, 25), Feiertage.Ostersonntag(2038))
        Assert.Equal("Ostermontag", Feiertage.GetFeiertag(New Date(2025, 4, 21), CRM.Land.NichtAngegeben))
        Assert.Equal("Tag der Arbeit", Feiertage.GetFeiertag(New Date(2025, 5, 1), CRM.Land.Niedersachsen))
        Assert.Equal("Fronleichnam", Feiertage.GetFeiertag(New Date(2025, 6, 19), CRM.Land.Bayern))
        Assert.Equal("", Feiertage.GetFeiertag(New Date(2025, 6, 19), CRM.Land.Niedersachsen))
        Assert.Equal("Reformationstag", Feiertage.GetFeiertag(New Date(2025, 10, 31), CRM.Land.Sachsen))
        Assert.Equal("Buß- und Bettag", Feiertage.GetFeiertag(New Date(2025, 11, 19), CRM.Land.Sachsen))
        Assert.Equal("", Feiertage.GetFeiertag(New Date(2025, 11, 19), CRM.Land.Bayern))
        Assert.Equal("", Feiertage.GetFeiertag(New Date(2025, 6, 20), CRM.Land.Bayern))
    End Sub

End Class
