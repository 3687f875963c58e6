Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Drucken: die offenen Posten, deren Tabelle über mehrere Seiten läuft, aus der Vorschau
''' auf den Drucker gegeben, den .ci/run einrichtet (CUPS-PDF, Ausgabe in ~/PDF), und Seite für Seite
''' gelesen (pdftotext -bbox aus poppler-utils, das der PDF-Drucker mitbringt).
''' </summary>
Public Class DruckenTests

    ''' <summary>Ein Wort einer gedruckten Seite, Lage in Punkt von oben links</summary>
    Private Class Wort
        ''' <summary>
        ''' Text is HTML-decoded from the pdftotext output.
        ''' </summary>
        Public Text As String
        ''' <summary>
        ''' Links is xMin, Oben is yMin and Unten is yMax, in points from the top left as pdftotext
        ''' -bbox reports them; xMax is not kept.
        ''' </summary>
        Public Links, Oben, Unten As Double
    End Class

    ''' <summary>Die Wörter jeder Seite einer PDF-Datei</summary>
    Private Shared Function Seiten(Datei As String) As List(Of List(Of Wort))
        ' With -bbox and "-" as the output file, pdftotext writes its page/word markup to stdout.
        ' UseShellExecute must be False for the redirect to work, and the quotes protect paths
        ' with spaces.
        Dim Start As New ProcessStartInfo("pdftotext", "-bbox """ & Datei & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim Xml As String
        Using Prozess As Process = Process.Start(Start)
            ' All of stdout is read before WaitForExit. Waiting first could block forever once the
            ' pipe buffer is full.
            Xml = Prozess.StandardOutput.ReadToEnd()
            Prozess.WaitForExit()
        End Using
        ' Uses the invariant culture: under a German culture "." is a group separator, so "12.5"
        ' would parse as 125.
        Dim Zahl = Function(m As Match, i As Integer) Double.Parse(m.Groups(i).Value, CultureInfo.InvariantCulture)
        ' Singleline lets .*? cross line breaks, and the lazy match stops at the first </page>.
        ' This gives one list of words per page, in document order.
        Return Regex.Matches(Xml, "<page .*?</page>", RegexOptions.Singleline).Cast(Of Match).Select(
            Function(Seite) Regex.Matches(Seite.Value, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)"">(.*?)</word>").Cast(Of Match).Select(
                Function(w) New Wort With {.Links = Zahl(w, 1), .Oben = Zahl(w, 2), .Unten = Zahl(w, 3), .Text = Net.WebUtility.HtmlDecode(w.Groups(4).Value)}).ToList()).ToList()
    End Function

    ''' <summary>Die PDF-Dateien im Ordner mit ihrer Schreibzeit</summary>
    Private Shared Function Stand(Ordner As String) As Dictionary(Of String, Date)
        ' A missing folder counts as empty, so every file that appears later counts as new.
        If Not IO.Directory.Exists(Ordner) Then Return New Dictionary(Of String, Date)
        Return IO.Directory.GetFiles(Ordner, "*.pdf").ToDictionary(Function(f) f, Function(f) IO.File.GetLastWriteTimeUtc(f))
    End Function

    ''' <summary>Wartet auf die neue (oder neu geschriebene) Datei des PDF-Druckers, in deren Seiten das Wort steht</summary>
    Private Shared Function Gedruckt(Ordner As String, Vorher As Dictionary(Of String, Date), Wort As String, ByRef Datei As String) As List(Of List(Of Wort))
        ' Polls up to 120 times with 500 ms pauses, about 60 seconds in all.
        For Versuch = 1 To 120
            If IO.Directory.Exists(Ordner) Then
                ' A file counts when it was not in the snapshot or its write time changed, which
                ' also catches output written over an existing name.
                For Each Neu In Stand(Ordner).Where(Function(f) Not Vorher.ContainsKey(f.Key) OrElse Vorher(f.Key) <> f.Value).Select(Function(f) f.Key)
                    Dim Inhalt = Seiten(Neu)
                    ' A file without the word yet, because it is still being written or belongs to
                    ' another job, is skipped and tried again in the next round.
                    If Inhalt.Any(Function(s) s.Any(Function(w) w.Text = Wort)) Then
                        Datei = Neu
                        Return Inhalt
                    End If
                Next
            End If
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException("Keine Seiten mit " & Wort & " in " & Ordner)
    End Function

    <Fact>
    Public Sub Offene_Posten_über_mehrere_Seiten_aus_der_Vorschau_gedruckt()
        Using DB = Testdatenbank.SQLite()
            Dim MDI As CRM.MDI = Testdatenbank.Hauptfenster
            MDI.Benutzer_ID = "1"
            MDI.LadeMandantVariablen(1)
            Dim Bereich As Form = Dockbereich()
            ' The PDF printer writes into the folder PDF in the user's profile.
            Dim Ordner As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            Dim Datei As String = Nothing
            Try
                SQL("insert into Kontakt (Namen,Nachname,Status) values ('Weber','Weber','1')")
                ' The contact's ID is read back with max() rather than assumed.
                Dim Kunde = CInt(SQL("select max(ID_Kontakt) from Kontakt"))
                ' Sixty rows are enough to run over several pages. The two-digit format makes
                ' ordinal order equal numeric order: "Heu09" sorts before "Heu10", whereas "Heu9"
                ' would come after "Heu10".
                For i = 1 To 60
                    SQL("insert into Posten (ID_Kontakt,Postentext,Menge,MWST,Bruttoeinzel,Bruttobetrag,Datum,UNIXDatum,Zahlart,Status,Berechnen,ID_Mandant,Buchungsart) values (@p0,@p1,'1','19','10,00','10,00',@p2,@p3,'3','0','J',1,'0')",
                        Kunde, "Heu" & i.ToString("00"), Date.Today.ToShortDateString, CStr(CRM.GetTimestamp(Date.Today)))
                Next
                MDI.ToolStripMenuItem_Nav_offene_Posten.PerformClick()
                Dim Liste As CRM.Posten = CRM.My.MyProject.Forms.Posten
                Assert.Equal(60, Liste.DataGridView_Posten.Rows.Count)
                Liste.ToolStripButton_Drucken.PerformClick()
                ' The last preview in the dock panel is the one the print button just opened.
                Dim Vorschau = MDI.DockPanel_Standardansicht.Contents.OfType(Of CRM.Drucken_Vorschau).Last()
                Dim Dokument As ReportPrinting.ReportDocument = Vorschau.PrintPreviewControl_Vorschau.Document
                Application.DoEvents() 'die Vorschau zeichnet ihre Seiten

                ' The snapshot taken before printing lets Gedruckt tell the new output from older
                ' files.
                Dim Vorher = Stand(Ordner)
                ' Printing must show exactly one window, which is answered with OK.
                Assert.Single(Dialoge.Bedienen(Sub() Vorschau.ToolStripButton_Drucken.PerformClick(), Dialoge.Knopf("OK")))
                Dim Gedruckt = DruckenTests.Gedruckt(Ordner, Vorher, "Heu01", Datei)

                ' Alle Zeilen, auf mehr als einer Seite; jede Seite mit Kopf, Tabellenkopf und Seitenzahl
                Assert.True(Gedruckt.Count > 1)
                ' The printed page count must match the page count the preview computed.
                Assert.Equal(Dokument.TotalPages, Gedruckt.Count)
                Dim Zeilen = Gedruckt.SelectMany(Function(s) s).Where(Function(w) w.Text.StartsWith("Heu")).Select(Function(w) w.Text).ToList()
                ' The sorted list must equal Heu01..Heu60, so every row is printed exactly once,
                ' with none lost or repeated at a page break.
                Assert.Equal(Enumerable.Range(1, 60).Select(Function(i) "Heu" & i.ToString("00")), Zeilen.OrderBy(Function(z) z))
                ' Text an den Seitenrändern wie in der Vorschau (Punkt = Hundertstelzoll * 0,72); die Seiten sind quer
                Dim Rand = Function(Hundertstel As Integer) Hundertstel * 0.72
                ' The pages are landscape, so the printed height is the smaller paper dimension:
                ' 827 x 1169 hundredths gives 827 × 0.72 ≈ 595 pt.
                Dim Höhe = Rand(Math.Min(Dokument.DefaultPageSettings.PaperSize.Width, Dokument.DefaultPageSettings.PaperSize.Height))
                For n = 1 To Gedruckt.Count
                    Dim Wörter = Gedruckt(n - 1)
                    ' The word nearest the top edge is taken as the page header.
                    Dim Kopf = Wörter.OrderBy(Function(w) w.Oben).First()
                    Dim Tabellenkopf = Wörter.Single(Function(w) w.Text = "Buchungstext")
                    Dim Fuß = Wörter.Single(Function(w) w.Text = "EquusCRM")
                    Dim Seite = Wörter.Single(Function(w) w.Text = "Seite")
                    ' Relies on pdftotext listing words in reading order, so the word after
                    ' "Seite" is the page number n.
                    Assert.Equal(n.ToString, Wörter(Wörter.IndexOf(Seite) + 1).Text)
                    ' Every row must lie between the bottom of the table header and the top of the
                    ' footer.
                    Assert.All(Wörter.Where(Function(w) w.Text.StartsWith("Heu")), Sub(w) Assert.InRange(w.Oben, Tabellenkopf.Unten, Fuß.Oben))
                    Assert.InRange(Kopf.Oben, Rand(CRM.My.Settings.Druck_Top) - 2, Rand(CRM.My.Settings.Druck_Top) + 2)
                    Assert.InRange(Fuß.Links, Rand(CRM.My.Settings.Druck_Left) - 2, Rand(CRM.My.Settings.Druck_Left) + 2)
                    ' The footer's lower edge may sit up to 4 pt above the bottom margin line, but
                    ' never below it.
                    Assert.InRange(Fuß.Unten, Höhe - Rand(CRM.My.Settings.Druck_Bottom) - 4, Höhe - Rand(CRM.My.Settings.Druck_Bottom))
                Next
            Finally
                ' The PDF is removed even when an assertion fails. Datei stays Nothing if no
                ' output was found.
                If Datei IsNot Nothing Then IO.File.Delete(Datei)
                Dockbereich_schliessen(Bereich)
            End Try
        End Using
    End Sub

End Class
