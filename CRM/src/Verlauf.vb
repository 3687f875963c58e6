''' <summary>
''' Fortschrittsfenster langer Abläufe (DB_Copy, Outlook-Abgleich): der Aufrufer setzt Text,
''' Label_Text und ProgressBar_Verlauf und zeigt es mit Show.
''' </summary>
Public Class Verlauf

End Class
