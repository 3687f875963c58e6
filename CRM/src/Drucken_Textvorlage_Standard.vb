''' <summary>
''' Turns the free-form template in the public text field into a printed report with the
''' ReportPrinting library. MakeDocument first calls DBconnect, then resets the library's shared
''' text styles and sets margins from the user settings. It builds a page header and footer from the
''' MDI company fields, or blank placeholders when the Blanko_Print settings are not "N". It then
''' adds a one-row blank table from GetKopfdaten. Finally it walks the template character by
''' character, turning bracket tags into styled text sections, page breaks and horizontal lines. The
''' text field must hold a string before MakeDocument runs, because its Length is read without a
''' check.
''' </summary>
Public Class Drucken_Textvorlage_Standard
    Implements ReportPrinting.IReportMaker

    '  =========================================================================================================================================
    '   Variablen
    '  =========================================================================================================================================
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String
    Public ID_Task
    ''' <summary>
    ''' Template that MakeDocument parses; plain text mixed with tags such as [H1]Title# or
    ''' [new_page].
    ''' </summary>
    Public text As String
    Public ID_Rechnung As Integer

    Dim ID_Kontakt As String
    Dim Anrede As String
    Dim Einleitung As String
    Dim Bemerkung As String
    Dim Rechnungsnummer As String
    Dim Rechnungsdatum As String
    Dim Lieferart As String
    Dim Zahlungsbedingung As String
    Dim Zahlungsweise As String
    Dim Zahlart As String
    Dim MWST_Text As String
    Dim Bezahldatum As String
    Dim Status As String
    Dim LetzteAenderung As String
    Dim Benutzer As String
    Dim Mahnstufe As String
    Dim Letzte_Änderung As String
    Dim HeaderImage As Image
    Dim FooterImage As Image
    Dim Seitenzahl As String
    '  =========================================================================================================================================
    '   Datenbankverbindung
    '  =========================================================================================================================================
    Public Function DBconnect()
        ' A new DBinterface is created on each call, so every MakeDocument run replaces both
        ' connection sets and the database string held in the fields.
        Dim DBinterface As New DBinterface
        conn = DBinterface.Connection_1
        cmd = DBinterface.Command_1
        reader = DBinterface.DataReader_1
        conn2 = DBinterface.Connection_2
        cmd2 = DBinterface.Command_2
        reader2 = DBinterface.DataReader_2
        DatenbankString = DBinterface.Datenbankstring()
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        ' Runs before any layout, so the connection fields are set again for each printed
        ' document.
        DBconnect()

        Benutzer = 0


        Dim B As New BenutzerInfo
        ' Two separate Drucken_Grafiken instances: one supplies the header image through
        ' LadeBild_Header, the other the footer image through LadeBild_Footer.
        Dim Header As New Drucken_Grafiken
        Dim Footer As New Drucken_Grafiken

        ' The TextStyle defaults are shared static objects, so they are reset first; the sizes set
        ' below, and the white TableHeader brush set later, then apply to this document and stay
        ' in place until the next reset.
        ReportPrinting.TextStyle.ResetStyles()

        ReportPrinting.TextStyle.Normal.Size = 10

        ReportPrinting.TextStyle.PageHeader.Size = 16
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8

        Dim THeader As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        THeader.StringAlignment = StringAlignment.Near
        THeader.Size = 16

        ' Company-name style at 18 points; Theader3 below, at 12 points, is used for the address
        ' block.
        Dim Theader2 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        Theader2.StringAlignment = StringAlignment.Near
        Theader2.Size = 18

        Dim Theader3 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        Theader3.StringAlignment = StringAlignment.Near
        Theader3.Size = 12


        With reportDocument.DefaultPageSettings
            ' The four margins come from the user settings in the order left, right, top, bottom,
            ' as the Margins constructor takes them.
            .Margins = New System.Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)
        End With

        Dim b1 As New ReportPrinting.ReportBuilder(reportDocument)
        Dim Clearance As ReportPrinting.SectionText
        ' Box anchored top-left that holds the header image; it is added to the page header only
        ' when the image passes the height check further down.
        Dim Deckblatt As New ReportPrinting.SectionBox
        With Deckblatt
            .Width = 10
            .Height = 1.25
            .HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
            .VerticalAlignment = ReportPrinting.VerticalAlignment.Top
        End With
        Dim Image0 As New ReportPrinting.SectionImage(Header.LadeBild_Header())
        Deckblatt.AddSection(Image0)

        ' Bottom-aligned box that holds the footer image, used only when the footer is printed.
        Dim Deckblatt2 As New ReportPrinting.SectionBox
        With Deckblatt2
            .Width = 10
            .Height = 1.25
            .HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
            .VerticalAlignment = ReportPrinting.VerticalAlignment.Bottom
            Dim Image02 As New ReportPrinting.SectionImage(Footer.LadeBild_Footer())
            .AddSection(Image02)
        End With

        ' Full-width box with the blank resource image; it fills the header in blanko mode, and it
        ' is added to the footer in both modes.
        Dim Deckblatt0 As New ReportPrinting.SectionBox
        With Deckblatt0
            .WidthPercent = 100
            .Height = 1.25
            .HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
            .VerticalAlignment = ReportPrinting.VerticalAlignment.Top

            Dim Image02 As New ReportPrinting.SectionImage(My.Resources.blank)
            .AddSection(Image02)
        End With

        Dim Deckblatt3 As New ReportPrinting.SectionBox
        With Deckblatt3
            .WidthPercent = 100
            .HeightPercent = 100
            .HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
            .VerticalAlignment = ReportPrinting.VerticalAlignment.Bottom
            Dim Image02 As New ReportPrinting.SectionImage(My.Resources.cross)
            Image02.Transparency = 50
            .AddSection(Image02)
        End With

        ' Address block of five lines joined by vbLf: Name1, Name2, street, "PLZ Ort" and "
        ' Telefon " followed by the number, centered at the top of the header.
        Dim ReportDrucken1 As New ReportPrinting.SectionText(MDI.Name1 & vbLf & MDI.Name2 & vbLf & MDI.Strasse & vbLf & MDI.PLZ & " " & MDI.Ort & vbLf & " Telefon " & MDI.Telefon, Theader3)
        ReportDrucken1.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
        ReportDrucken1.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

        Dim ReportDrucken2 As New ReportPrinting.SectionText(MDI.Firma, Theader2)
        ReportDrucken2.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
        ReportDrucken2.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

        Dim ReportDrucken3 As New ReportPrinting.SectionText(MDI.Name1 & vbLf & MDI.Name2 & vbLf & MDI.Strasse & vbLf & MDI.PLZ & " " & MDI.Ort & vbLf & " Telefon " & MDI.Telefon, Theader3)
        ReportDrucken3.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
        ReportDrucken3.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

        Dim ReportDrucken4 As New ReportPrinting.SectionText(MDI.Name1 & vbLf & MDI.Name2 & vbLf & MDI.Strasse & vbLf & MDI.PLZ & " " & MDI.Ort & vbLf & " Telefon " & MDI.Telefon, Theader3)
        ReportDrucken4.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
        ReportDrucken4.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

        ' The company header is printed only when Blanko_Print_Header equals "N"; any other value,
        ' including an empty one, takes the blank-placeholder branch.
        If MDI.Blanko_Print_Header = "N" Then
            b1.PageHeader.AddSection(ReportDrucken1)
            b1.PageHeader.AddSection(ReportDrucken2)
            ' A missing header image (a company without Bild_Header, as the template's) or one 16
            ' pixels tall or less is left out, and the address text stands alone.
            If Image0.Image IsNot Nothing AndAlso Image0.Image.Height > 16 Then
                b1.PageHeader.AddSection(Deckblatt)
            End If


        Else
            b1.PageHeader.AddSection(Deckblatt0)
        End If

        If MDI.Blanko_Print_Footer = "N" Then
            b1.PageFooter.AddSection(Deckblatt2)
            ' Three footer text blocks. The "%p" in the middle block marks the page number, for
            ' example "- Seite 3 -". The left and right blocks start with two space-only lines, so
            ' the company name and the bank name line up with the Telefon line, the third line of
            ' the middle block.
            b1.AddPageFooter(" " & vbLf & " " & vbLf & MDI.Firma & vbLf & MDI.Name1 & " " & MDI.Name2 & vbLf & MDI.Strasse & vbLf & MDI.PLZ & " " & MDI.Ort, "- Seite %p -" & vbLf & " " & vbLf & "Telefon " & MDI.Telefon & vbLf & "Fax " & MDI.Fax & vbLf & MDI.Emails & vbLf & MDI.Internet, " " & vbLf & " " & vbLf & MDI.Bank & vbLf & "BIC " & MDI.SWIFT & vbLf & "IBAN " & MDI.IBAN & vbLf & "USt.-IdNr: " & MDI.UsID & vbLf & "Steuernummer: " & " " & MDI.StNr)
        Else
            ' Blanko footer: only the page number is printed. The left and middle blocks keep six
            ' lines each, the same as in the printed footer, so the footer height stays close to
            ' the printed one.
            b1.AddPageFooter(" " & vbLf & " " & vbLf & " " & vbLf & "  " & " " & vbLf & " " & vbLf & "   ", "- Seite %p -" & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " ", " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " ")

        End If
        ' Added after the text footer in both branches, so the blank image always ends the page
        ' footer.
        b1.PageFooter.AddSection(Deckblatt0)

        b1.AddPageHeader("", "", "", "", "", "")
        b1.StartLayeredLayout()

        ' With no default pen, the head table that follows is drawn without grid lines.
        b1.DefaultTablePen = Nothing
        b1.StartLinearLayout(ReportPrinting.Direction.Vertical)
        ' GetKopfdaten yields one row of four spaces, so this table prints as an empty spacer row
        ' below the header. The header row is suppressed.
        b1.AddTable(GetKopfdaten(), False, 100)
        b1.Table.SuppressHeaderRow = True
        b1.Table.InnerPenHeaderBottom = reportDocument.NormalPen

        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.White

        ' Column names "1" to "4" must match the DataTable columns created in GetKopfdaten, or the
        ' cells cannot be bound.
        b1.AddColumn("1", " ", 2, False, False, ReportPrinting.HorizontalAlignment.Left)
        b1.AddColumn("2", " ", 0.5, False, False)
        b1.AddColumn("3", " ", 0.5, False, False)
        b1.AddColumn("4", " ", 2, False, False, ReportPrinting.HorizontalAlignment.Left)

        b1.StartLinearLayout(ReportPrinting.Direction.Vertical)

        'Alle Formate für den Text
        Dim Standard As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        ' Style mapping used by the parser: Normal (10) for untagged text, Normal2 (10, centered)
        ' for [C], Standard (12) for [H1], H1 (14) for [H2], H2 (16) for [H3], Ausgabe1/2/3
        ' (12/14/16, centered) for [H1C]/[H2C]/[H3C]. Each one copies TextStyle.Normal, clears the
        ' background and uses a black brush.
        Standard.BackgroundBrush = Nothing
        Standard.Brush = Brushes.Black
        Standard.Size = 12

        Dim H1 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        H1.BackgroundBrush = Nothing
        H1.Brush = Brushes.Black
        H1.Size = 14

        Dim H2 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        H2.BackgroundBrush = Nothing
        H2.Brush = Brushes.Black
        H2.Size = 16

        Dim Ausgabe1 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        Ausgabe1.BackgroundBrush = Nothing
        Ausgabe1.Brush = Brushes.Black
        Ausgabe1.Size = 12
        Ausgabe1.StringAlignment = Drawing.StringAlignment.Center

        Dim Ausgabe2 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        Ausgabe2.BackgroundBrush = Nothing
        Ausgabe2.Brush = Brushes.Black
        Ausgabe2.Size = 14
        Ausgabe2.StringAlignment = StringAlignment.Center


        Dim Ausgabe3 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        Ausgabe3.BackgroundBrush = Nothing
        Ausgabe3.Brush = Brushes.Black
        Ausgabe3.Size = 16
        Ausgabe3.StringAlignment = StringAlignment.Center

        Dim Normal As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        Normal.BackgroundBrush = Nothing
        Normal.Brush = Brushes.Black
        Normal.Size = 10

        Dim Normal2 As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.Normal)
        Normal2.BackgroundBrush = Nothing
        Normal2.Brush = Brushes.Black
        Normal2.Size = 10
        Normal2.StringAlignment = StringAlignment.Center

        Dim anzahl As Integer = text.Length
        ' The text is scanned by index over this char array. anzahl bounds every inner loop, so no
        ' read runs past the end.
        Dim array() As Char = CType(text, Char())

        Dim index As Integer = 0
        ' newStart collects untagged text until a tag flushes it. tagtext collects the bracket
        ' currently being read and is cleared after each Select.
        Dim newStart As String = String.Empty
        Dim tagtext As String = String.Empty
        ' The tags that take content ([C], [H1] to [H3], [H1C] to [H3C]) end it with a "#". The
        ' inner loops read up to "]" or "#", or to the end of the text: a "[" without "]" is
        ' printed as text, and content without "#" runs to the end.
        Do While index < anzahl
            ' Example: "Hi [H2]Title#Rest" gives "Hi " in Normal, "Title" in the 14-point H1
            ' style, the "#" dropped, and "Rest" in Normal through the final flush.
            If array(index) = "[" Then
                tagtext = tagtext + array(index)
                index = index + 1
                Do While index < anzahl AndAlso array(index) <> "]"
                    tagtext = tagtext + array(index)
                    index = index + 1
                Loop
                ' The "]" is added only if one was found. index is still advanced, so at the end
                ' of the text it steps past anzahl and the outer loop stops.
                If index < anzahl Then tagtext = tagtext + array(index)
                index = index + 1
                ' Whole-bracket match: any extra character, for example "[ H1]" or "[H4]", falls
                ' to Case Else and is printed as literal text.
                Select Case (tagtext)
                    Case "[C]"
                        ' Pending untagged text is flushed in Normal first, so it prints before
                        ' the tagged content.
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        ' Added even when the content is empty, for example "[C]#", which gives an
                        ' empty centered section.
                        b1.AddTextSection(newStart, Normal2)
                        newStart = String.Empty
                        tagtext = String.Empty
                        ' Steps over the closing "#" so it is not printed. At the end of the text
                        ' this only moves index past anzahl.
                        index = index + 1

                    Case "[H1]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        ' [H1] uses the 12-point Standard style, not the one named H1; the tag
                        ' names and style names are offset by one level.
                        b1.AddTextSection(newStart, Standard)
                        newStart = String.Empty
                        tagtext = String.Empty
                        index = index + 1

                    Case "[H2]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        b1.AddTextSection(newStart, H1)
                        newStart = String.Empty
                        tagtext = String.Empty
                        index = index + 1
                    Case "[H3]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        b1.AddTextSection(newStart, H2)
                        newStart = String.Empty
                        tagtext = String.Empty
                        index = index + 1
                    Case "[H1C]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        b1.AddTextSection(newStart, Ausgabe1)
                        newStart = String.Empty
                        tagtext = String.Empty
                        index = index + 1

                    Case "[H2C]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        b1.AddTextSection(newStart, Ausgabe2)
                        newStart = String.Empty
                        tagtext = String.Empty
                        index = index + 1
                    Case "[H3C]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                            newStart = String.Empty
                        End If
                        Do While index < anzahl AndAlso array(index) <> "#"
                            newStart = newStart + array(index)
                            index = index + 1
                        Loop
                        b1.AddTextSection(newStart, Ausgabe3)
                        newStart = String.Empty
                        tagtext = String.Empty
                        index = index + 1
                    ' Takes no "#" content. The pending text is flushed, the page breaks, and
                    ' parsing continues right after "]".
                    Case "[new_page]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                        End If
                        b1.AddPageBreak()

                        newStart = String.Empty
                        tagtext = String.Empty

                    ' Like [new_page], this takes no content and inserts a horizontal rule between
                    ' the flushed text and what follows.
                    Case "[LINE]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                        End If
                        b1.AddHorizontalLine()

                        newStart = String.Empty
                        tagtext = String.Empty
                    ' [END] only flushes pending text. Scanning goes on, so text after [END] is
                    ' still printed.
                    Case "[END]"
                        If newStart.Length > 0 Then
                            b1.AddTextSection(newStart, Normal)
                        End If
                        newStart = String.Empty
                        tagtext = String.Empty

                    Case Else
                        ' An unknown tag is kept as literal text in the running paragraph. Because
                        ' the inner loop reads up to the first "]", "[a[b]" becomes one literal
                        ' piece.
                        newStart = newStart + tagtext
                        tagtext = String.Empty
                End Select
            Else
                ' Ordinary characters, including "#" and "]" outside a tag, are added to the
                ' pending paragraph.
                newStart = newStart + array(index)
                index = index + 1
            End If
        Loop
        ' Text after the last tag is printed as well, also without an [END] tag.
        If newStart.Length > 0 Then
            b1.AddTextSection(newStart, Normal)
        End If
        ' Closes the vertical linear layout that holds the template sections.
        b1.FinishLinearLayout()

    End Sub


    ''' <summary>
    ''' Builds the data for the head table: a DataTable named "Kopf" with four string columns named
    ''' "1" to "4" and a single row, returned as its DefaultView for AddTable.
    ''' </summary>
    Private Function GetKopfdaten() As DataView

        Dim kontakt As KontaktInfo
        kontakt = New KontaktInfo

        Dim bz As BenutzerInfo
        bz = New BenutzerInfo

        Dim R As RechnungInfo
        R = New RechnungInfo

        Dim retVal As New DataTable("Kopf")

        ' These column names are the keys AddColumn uses in MakeDocument; renaming one here means
        ' renaming it there too.
        retVal.Columns.Add("1", GetType(String))
        retVal.Columns.Add("2", GetType(String))
        retVal.Columns.Add("3", GetType(String))
        retVal.Columns.Add("4", GetType(String))

        ' One row of single spaces, so the table takes up one line of height but shows no visible
        ' text.
        retVal.Rows.Add(" ", " ", " ", " ")

        Return retVal.DefaultView
    End Function

End Class
