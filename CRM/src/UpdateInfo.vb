''' <summary>
''' Hinweis beim Start (AutoUpdate.AutoUpdateCheck), dass der Update-Server eine neuere Version anbietet
''' </summary>
Public Class UpdateInfo

End Class
