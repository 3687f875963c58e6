''' <summary>
''' Was die Listen im Übersichtsfenster (Übersicht_Termine, Übersicht_Aufgaben, Übersicht_Bestand …)
''' gemeinsam haben: die Liste neu einrichten, eine Zeile anfügen (fällige rot), die ID einer Zeile
''' und die Pferdekarte öffnen; Termine öffnet Kalender.Termin_Öffnen im Fenster ihrer Terminart. Die
''' erste Spalte jeder Liste ist verborgen und hält die ID.
''' </summary>
Public Module Übersicht_Listen

    ''' <summary>
    ''' Leert die Liste und gibt ihr die verborgene ID-Spalte und die sichtbaren Spalten
    ''' </summary>
    Public Sub Einrichten(ByVal Liste As DataGridView, ByVal ParamArray Spalten() As String)
        With Liste
            .Rows.Clear()
            .ColumnCount = Spalten.Length + 1
            .Columns(0).Name = "ID"
            .Columns(0).Visible = False
            For i As Integer = 0 To Spalten.Length - 1
                .Columns(i + 1).Name = Spalten(i)
                .Columns(i + 1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    ''' <summary>
    ''' Fügt eine Zeile an; eine fällige (Datum heute oder früher) wird rot geschrieben
    ''' </summary>
    Public Sub Zeile(ByVal Liste As DataGridView, ByVal Fällig As Boolean, ByVal ParamArray Werte() As Object)
        Dim Index As Integer = Liste.Rows.Add(Werte)
        If Fällig Then
            Liste.Rows(Index).DefaultCellStyle.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' ID der doppelt angeklickten Zeile; 0 für den Spaltenkopf
    ''' </summary>
    Public Function ID(ByVal Liste As DataGridView, ByVal e As DataGridViewCellEventArgs) As Integer
        If e.RowIndex < 0 Then Return 0
        Return CInt(Val(Liste.Rows(e.RowIndex).Cells(0).Value & ""))
    End Function

    ''' <summary>
    ''' Öffnet die Pferdekarte wie die Pferdeliste (mit deren Benutzerrecht 47)
    ''' </summary>
    Public Sub Pferd_öffnen(ByVal ID_Pferd As Integer, ByVal Name As String)
        If ID_Pferd = 0 Then Exit Sub
        If MDI.RechteString(47) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Karte As New Pferde
        Karte.id(ID_Pferd)
        Karte.TabText = Name
        Karte.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

End Module
