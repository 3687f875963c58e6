Imports System.Globalization

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gemeinsame Vorbereitung der Tests: deutsche Kultur wie beim Anwender
''' </summary>
Public Module Testumgebung

    Public Sub Vorbereiten()
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

End Module
