Imports System.Reflection

''' <summary>
''' Bedient die modalen Fenster (MessageBox, Datei- und Ordnerwahl), die der Code während einer Aktion
''' öffnet: ein Timer reicht jedes neue modale Fenster an Antwort weiter; ohne Antwort wird es
''' geschlossen. Gibt die Titel der Fenster in ihrer Reihenfolge zurück; ein Fehler einer Antwort
''' kommt danach beim Aufrufer an.
''' </summary>
Public Module Dialoge

    Public Function Bedienen(ByVal Aktion As Action, Optional ByVal Antwort As Action(Of Form) = Nothing) As List(Of String)
        Dim Titel As New List(Of String)
        Dim Bedient As New HashSet(Of Form)
        Dim Fehler As Exception = Nothing
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If Fenster.Modal AndAlso Fenster.IsHandleCreated AndAlso Bedient.Add(Fenster) Then
                                         Titel.Add(Fenster.Text)
                                         ' Nach dem Tick: so bedient der Timer auch ein Fenster, das die Antwort öffnet
                                         Fenster.BeginInvoke(New MethodInvoker(Sub()
                                                                                   Try
                                                                                       If Antwort Is Nothing Then Fenster.Close() Else Antwort(Fenster)
                                                                                   Catch ex As Exception
                                                                                       Fehler = ex
                                                                                       Fenster.Close()
                                                                                   End Try
                                                                               End Sub))
                                     End If
                                 Next
                             End Sub
        Uhr.Start()
        Try
            Aktion()
        Finally
            Uhr.Stop()
            Uhr.Dispose()
        End Try
        If Fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Fehler).Throw()
        Return Titel
    End Function

    ''' <summary>Antwort für einen FolderBrowserDialog (Mono): wählt Pfad und bestätigt</summary>
    Public Function Ordner(ByVal Pfad As String) As Action(Of Form)
        Return Sub(Fenster)
                   Dim Baum As Control = Fenster.Controls.Cast(Of Control).FirstOrDefault(Function(c) c.GetType().Name = "FolderBrowserTreeView")
                   If Baum Is Nothing Then
                       Fenster.Close()
                       Return
                   End If
                   Dim Dialog As FolderBrowserDialog = Baum.GetType().GetField("parentDialog", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Baum)
                   Dialog.SelectedPath = Pfad
                   Fenster.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Antwort für einen OpenFileDialog (Mono): trägt die Datei ein und öffnet sie</summary>
    Public Function Datei(ByVal Pfad As String) As Action(Of Form)
        Return Sub(Fenster)
                   Dim Felder = Fenster.Controls.OfType(Of ComboBox).ToList()
                   Dim Öffnen As Button = Fenster.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open")
                   If Felder.Count < 2 OrElse Öffnen Is Nothing Then
                       Fenster.Close()
                       Return
                   End If
                   Felder(1).Text = Pfad
                   Öffnen.PerformClick()
               End Sub
    End Function

    ''' <summary>Antwort für eine MessageBox: klickt den ersten Knopf mit einem der Texte</summary>
    Public Function Knopf(ByVal ParamArray Texte() As String) As Action(Of Form)
        Return Sub(Fenster)
                   Dim Treffer As Button = Fenster.Controls.OfType(Of Button).FirstOrDefault(Function(b) Texte.Contains(b.Text.Replace("&", "")))
                   If Treffer Is Nothing Then Fenster.Close() Else Treffer.PerformClick()
               End Sub
    End Function

End Module
