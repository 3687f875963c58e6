Imports System.Globalization
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gemeinsame Helfer der Tests: deutsche Kultur wie beim Anwender, SQL über die Datenbankobjekte des
''' Programms (DBinterface), Klicks in Listen, der Dockbereich des Hauptfensters und seine Druckvorschau.
''' </summary>
Public Module Testumgebung

    Public Sub Vorbereiten()
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        If Wächter IsNot Nothing Then Return
        Wächter = New Threading.Timer(AddressOf Wachen, Nothing, 5000, 5000)
        ' Monos Dateidialog öffnet im zuletzt gewählten Ordner (~/.mono/mwf_config); ist das der bin-Ordner
        ' eines entfernten früheren Testlaufs, öffnet er keine Datei mehr
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig")?.GetMethod("SetValue", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic) _
            ?.Invoke(Nothing, {"FileDialog", "LastFolder", AppDomain.CurrentDomain.BaseDirectory})
        ' Ohne Handler beendet Mono außerhalb einer Sitzung bei einem Fehler im Zeichnen (libgdiplus) die
        ' Anwendung und schließt alle Fenster, ein offener modaler Dialog wartet dann für immer
        AddHandler Application.ThreadException, Sub(Sender, e) Console.Error.WriteLine(e.Exception)
    End Sub

    Private Wächter As Threading.Timer
    Private ReadOnly Geöffnet As New Dictionary(Of Form, Date)

    ''' <summary>
    ''' Schließt ein modales Fenster, das kein Test bedient und das länger als eine Minute offen ist
    ''' (etwa eine Meldung ohne Drucker): der Test schlägt fehl, statt den Lauf anzuhalten.
    ''' </summary>
    Private Sub Wachen(ByVal Zustand As Object)
        Try
            For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not Fenster.Modal OrElse Not Fenster.IsHandleCreated Then Continue For
                If Not Geöffnet.ContainsKey(Fenster) Then
                    Geöffnet(Fenster) = Date.Now
                ElseIf Date.Now - Geöffnet(Fenster) > TimeSpan.FromMinutes(1) Then
                    Console.Error.WriteLine("Nicht bedientes Fenster geschlossen: " & Fenster.Text)
                    Fenster.BeginInvoke(New MethodInvoker(AddressOf Fenster.Close))
                End If
            Next
        Catch ex As InvalidOperationException
            ' Die Liste der Fenster hat sich während des Durchlaufs geändert: beim nächsten Mal
        End Try
    End Sub

    ''' <summary>SQL mit den Werten als Parametern @p0, @p1, …; gibt den ersten Wert der ersten Zeile zurück</summary>
    Public Function SQL(ByVal Befehl As String, ByVal ParamArray Werte() As Object) As Object
        Return Ausführen(Befehl, Werte, Function(cmd) cmd.ExecuteScalar())
    End Function

    ''' <summary>Die Zeilen einer Abfrage, Werte als Parameter wie bei SQL</summary>
    Public Function Abfrage(ByVal Befehl As String, ByVal ParamArray Werte() As Object) As DataTable
        Return Ausführen(Befehl, Werte, Function(cmd)
                                            Dim Tabelle As New DataTable
                                            Tabelle.Load(cmd.ExecuteReader())
                                            Return Tabelle
                                        End Function)
    End Function

    Private Function Ausführen(ByVal Befehl As String, ByVal Werte() As Object, ByVal Ergebnis As Func(Of Object, Object)) As Object
        Dim dbif As New CRM.DBinterface
        Dim conn As Object = dbif.Connection_1()
        Dim cmd As Object = dbif.Command_1()
        conn.ConnectionString = dbif.Datenbankstring()
        cmd.Connection = conn
        cmd.CommandText = Befehl
        For i As Integer = 0 To Werte.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, Werte(i))
        Next
        conn.Open()
        Try
            Return Ergebnis(cmd)
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>Ein Klick (oder Doppelklick) auf eine Zeile, wie ihn die Handler der Liste bekommen</summary>
    Public Sub Zeile_klicken(ByVal Liste As DataGridView, ByVal Zeile As Integer, Optional ByVal Doppelt As Boolean = False)
        Liste.CurrentCell = Liste.Rows(Zeile).Cells(Liste.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        GetType(DataGridView).GetMethod(If(Doppelt, "OnCellDoubleClick", "OnCellClick"), BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Liste, {New DataGridViewCellEventArgs(Liste.CurrentCell.ColumnIndex, Zeile)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Zeigt den Dockbereich des Hauptfensters in einem eigenen Fenster: das Hauptfenster bleibt ohne
    ''' Lizenz verborgen, die Fenster im Dockbereich laden wie beim Anwender. Fenster, die ein früherer
    ''' Test im Hauptfenster angedockt ließ, werden vorher geschlossen: sichtbar würde etwa eine alte
    ''' Druckvorschau ihren Bericht aus der neuen Datenbank zeichnen.
    ''' </summary>
    Public Function Dockbereich() As Form
        For Each Inhalt In Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.ToList()
            Inhalt.DockHandler.Form.Dispose()
        Next
        Dim Fenster As New Form With {.Size = New Size(1400, 900)}
        Fenster.Controls.Add(Testdatenbank.Hauptfenster.DockPanel_Standardansicht)
        Fenster.Show()
        Return Fenster
    End Function

    ''' <summary>Schließt die Fenster im Dockbereich und ihn selbst; der nächste Test bekommt ein neues Hauptfenster</summary>
    Public Sub Dockbereich_schliessen(ByVal Fenster As Form)
        For Each Inhalt In Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.ToList()
            Inhalt.DockHandler.Form.Dispose()
        Next
        Fenster.Dispose()
        CRM.My.MyProject.Forms.Kontakt = Nothing
        CRM.My.MyProject.Forms.MDI = Nothing
    End Sub

    ''' <summary>Der Bericht der zuletzt im Hauptfenster angedockten Druckvorschau</summary>
    Public Function Bericht_in_der_Vorschau() As ReportPrinting.ReportDocument
        Return Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.OfType(Of CRM.Drucken_Vorschau)().Last().PrintPreviewControl_Vorschau.Document
    End Function

    ''' <summary>Die Seiten eines Berichts, wie die Vorschau sie erzeugt</summary>
    Public Function Seiten(ByVal Dokument As Printing.PrintDocument) As Integer
        Dim Vorschau As New Printing.PreviewPrintController
        Dokument.PrintController = Vorschau
        Dokument.Print()
        Return Vorschau.GetPreviewPageInfo().Length
    End Function

End Module
