''' <summary>
''' Bedient modale Dialoge in Tests: sobald die Nachrichtenschleife untätig ist, bekommt der nächste
''' sichtbare Dialog des Typs T die Aktion (mit seiner laufenden Nummer ab 1); jeder Dialog nur einmal.
''' Der Handler wird mit AddHandler Application.Idle eingehängt und danach wieder ausgehängt.
''' </summary>
Public Module Dialoge

    Public Function Bedienen(Of T As Form)(ByVal Aktion As Action(Of T, Integer)) As EventHandler
        Dim Bedient As New List(Of Form)
        Return Sub(s, e)
                   For Each f As Form In Application.OpenForms
                       Dim d As T = TryCast(f, T)
                       If d IsNot Nothing AndAlso d.Visible AndAlso Not Bedient.Contains(d) Then
                           Bedient.Add(d)
                           Aktion(d, Bedient.Count)
                           Exit For
                       End If
                   Next
               End Sub
    End Function

    ''' <summary>
    ''' Gibt den Seriennummer-Dialog auf, den die ablehnende Lizenzprüfung beim Laden des Hauptfensters öffnet
    ''' </summary>
    Public Function Lizenz_aufgeben() As EventHandler
        Return Bedienen(Of CRM.Lizenz_Seriennummer)(Sub(d, n) d.Button_Beenden.PerformClick())
    End Function

End Module
