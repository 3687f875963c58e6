''' <summary>
''' Builds a printable invoice for one invoice ID through the ReportPrinting IReportMaker contract.
''' MakeDocument first gets database handles from DBconnect and calls GetRechnungsDetails, which
''' reads the invoice row into shared fields: language, status, number, texts, payment terms and
''' delivery text. MakeDocument then lays out the page header and footer from the main form's
''' company values. After that come the address block from GetKopfdaten, the line item table from
''' GetDataZugewiesenePosten_Brutto, and the totals and payment text. ID_Rechnung must be set before
''' printing, and the B2B flag of the invoice's contact decides whether item rows show net or gross
''' amounts.
''' </summary>
Public Class Drucken_Rechnung_Beleg
    Implements ReportPrinting.IReportMaker
    ''' <summary>
    ''' The connection, command and reader are typed Object, so every member call on them is late
    ''' bound and resolved at run time; DBconnect replaces them with fresh objects each time it
    ''' runs.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    ''' <summary>
    ''' Connection string from DBinterface, assigned to conn before each Open so each query starts
    ''' from the same settings.
    ''' </summary>
    Dim DatenbankString As String
    ''' <summary>
    ''' Running totals that GetDataZugewiesenePosten_Brutto resets and then adds to once per item
    ''' row; MakeDocument reads the net total only after that function has built the item table.
    ''' </summary>
    Dim Rechnung_Gesamt_brutto As Double = 0
    Dim Rechnung_Gesamt_netto As Double = 0
    ''' <summary>
    ''' Filled from the invoice row by GetRechnungsDetails. Status is a String but is compared with
    ''' numbers such as 1, 3 and 4, so VB converts it to a number at each comparison.
    ''' </summary>
    Dim ID_Kontakt, Anrede, Einleitung, Bemerkung, Rechnungsnummer, Rechnungsdatum, Lieferart, Zahlungsbedingung, Zahlungsweise, Zahlart, MWST_Text, Bezahldatum, Status, LetzteAenderung, Benutzer, Mahnstufe, Letzte_Änderung, Sprachkode As String
    Dim HeaderImage, FooterImage As Image
    Dim Seitenzahl As String
    ''' <summary>
    ''' Per item flag, set again for every row from that item's discount rate so one discounted item
    ''' does not mark the next.
    ''' </summary>
    Dim Rabatt As Boolean = False
    Dim ID_Mandant As Integer = 0
    ''' <summary>
    ''' Set in MakeDocument from the contact before the item table is built; it chooses net prices
    ''' in the item rows and adds the printed net total.
    ''' </summary>
    Dim B2B_Netto As Boolean = False
    ''' <summary>
    ''' Taken from the invoice's Last_Change value; its day of the year becomes the suffix of the
    ''' cancellation number.
    ''' </summary>
    Dim Stornodatum As Date
    ''' <summary>
    ''' Must be set by the caller before MakeDocument runs; every query and every RechnungInfo
    ''' lookup in this class is keyed by it.
    ''' </summary>
    Public ID_Rechnung As Integer
    ''' <summary>
    ''' GetRechnungsDetails overwrites Sprachcode with the contact's language code whenever the
    ''' invoice row is found, so a value set beforehand only remains when no row is read.
    ''' </summary>
    Public Sprachcode, Währungscode As String 'Ermöglicht das setzen eines gewünschten Sprachcodes vor dem Druckvorgang

    ''' <summary>
    ''' Takes two sets of connection, command and reader objects plus the connection string from a
    ''' new DBinterface; the queries in this class all go through the first set.
    ''' </summary>
    Function DBconnect()
        Dim iFace As New DBinterface()
        conn = iFace.Connection_1()
        cmd = iFace.Command_1()
        reader = iFace.DataReader_1()

        conn2 = iFace.Connection_2()
        cmd2 = iFace.Command_2()
        reader2 = iFace.DataReader_2()

        DatenbankString = iFace.Datenbankstring()
    End Function

    ''' <summary>
    ''' Entry point called by the report library. The order matters: invoice details and the B2B
    ''' flag must be loaded before any text is chosen, and the header, footer, layouts and tables
    ''' are added to the builder in the order they should appear.
    ''' </summary>
    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()

        Dim Info_Rechnung As New RechnungInfo
        Dim Info_Benutzer As New BenutzerInfo
        Dim Info_Kontakt As New KontaktInfo
        Dim Drucken_Grafiken As New Drucken_Grafiken
        Dim Drucken_Grafiken_Footer As New Drucken_Grafiken

        ' Fills Sprachcode, Status, ID_Kontakt, Rechnungsnummer and the text fields; every
        ' language and status decision below reads these fields, so this call has to come first.
        Call GetRechnungsDetails()

        ' The B2B check needs ID_Kontakt from the invoice row and must run before
        ' GetDataZugewiesenePosten_Brutto, which picks net or gross amounts from it.
        B2B_Netto = Info_Kontakt.Is_B2B(ID_Kontakt)

        'Style starting size settings

        ReportPrinting.TextStyle.ResetStyles()

        ' TextStyle.Normal and the other built-in styles are shared static objects, so they are
        ' reset just above and sized here; without the reset, values set by an earlier print job
        ' would carry over.
        ReportPrinting.TextStyle.Normal.Size = 10

        ReportPrinting.TextStyle.PageHeader.Size = 12
        ReportPrinting.TextStyle.PageHeader.Bold = False

        ReportPrinting.TextStyle.PageFooter.Size = 8
        ReportPrinting.TextStyle.TableRow.Size = 10
        ReportPrinting.TextStyle.TableHeader.Size = 10

        'Custom text style smaller 8ter
        Dim TinyTextStyle As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        ' Each custom style is built from the TableRow style and then given its own alignment and
        ' size; Near aligns left, and the Far styles are used for the right-aligned total lines.
        TinyTextStyle.StringAlignment = StringAlignment.Near
        TinyTextStyle.Size = 8

        'Custom text style smaller 10er
        Dim SmallTextStyle As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        SmallTextStyle.StringAlignment = StringAlignment.Far
        SmallTextStyle.Size = 10

        'Custom text style 12er
        Dim BigTextStyle As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        BigTextStyle.StringAlignment = StringAlignment.Far
        BigTextStyle.Size = 12

        'Custom text style Block 16er
        Dim BigBigTextStyle As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        BigBigTextStyle.StringAlignment = StringAlignment.Near
        BigBigTextStyle.Size = 16

        'Custom text style Block 18er
        Dim BigBigBigTextStyle As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        BigBigBigTextStyle.StringAlignment = StringAlignment.Near
        BigBigBigTextStyle.Size = 18

        'Custom text style 12 not bold
        Dim CompanyNameCenter As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableRow)
        CompanyNameCenter.StringAlignment = StringAlignment.Near
        CompanyNameCenter.Size = 12

        'Landscape?
        reportDocument.DefaultPageSettings.Landscape = False
        ' System.Drawing.Printing.Margins takes left, right, top and bottom in hundredths of an
        ' inch; the four values come from the application settings.
        reportDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' All header, footer and body sections are added to this builder, and they appear in the
        ' order in which they are added.
        Dim Report As New ReportPrinting.ReportBuilder(reportDocument)

        ' Box for the header logo; it is only added to the page header when the header is not
        ' blank and the loaded logo passes the height check.
        Dim HeaderBox As New ReportPrinting.SectionBox()
        HeaderBox.Width = 10
        HeaderBox.Height = 1.25
        HeaderBox.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
        HeaderBox.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

        'Setting Logo into the head of the document
        Dim HeaderImage = New ReportPrinting.SectionImage(Drucken_Grafiken.LadeBild_Header)
        ' This local HeaderImage hides the class field of the same name, so the height checks
        ' later in this method read the image held by this SectionImage.
        HeaderBox.AddSection(HeaderImage)

        ' Bottom-aligned box for the footer graphic; it is only added when the footer is not
        ' printed blank.
        Dim FooterBox As New ReportPrinting.SectionBox()
        FooterBox.Width = 10
        FooterBox.Height = 1.25
        FooterBox.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
        FooterBox.VerticalAlignment = ReportPrinting.VerticalAlignment.Bottom

        'Setting Logo into the footer of the document
        Dim FooterImage = New ReportPrinting.SectionImage(Drucken_Grafiken_Footer.LadeBild_Footer)
        FooterBox.AddSection(FooterImage)

        ' Full-width band 1.25 high holding the blank resource image; it is added to the page
        ' header and again to the page footer, after their other sections.
        Dim WatermarkFiller As New ReportPrinting.SectionBox
        WatermarkFiller.WidthPercent = 100
        WatermarkFiller.Height = 1.25
        WatermarkFiller.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
        WatermarkFiller.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

        Dim transparentImage = New ReportPrinting.SectionImage(My.Resources.blank)
        WatermarkFiller.AddSection(transparentImage)

        ' Full-page box with the cross image at Transparency 50; it is only added for Status 1,
        ' inside the layered layout and before the linear body content.
        Dim WatermarkSkeleton As New ReportPrinting.SectionBox
        WatermarkSkeleton.WidthPercent = 100
        WatermarkSkeleton.HeightPercent = 100
        WatermarkSkeleton.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
        WatermarkSkeleton.VerticalAlignment = ReportPrinting.VerticalAlignment.Bottom

        Dim WatermarkImage = New ReportPrinting.SectionImage(My.Resources.cross)
        WatermarkImage.Transparency = 50

        WatermarkSkeleton.AddSection(WatermarkImage)

        ' The two branches differ only in the word before the phone number; any code other than
        ' "EN", including an unset one, falls into the German branch.
        Select Case Sprachcode
            Case "EN"
                ' Company block with Name1, Name2, street, postcode with town, and phone, joined
                ' by line feeds so each value prints on its own line.
                Dim LogoText = New ReportPrinting.SectionText(My.Forms.MDI.Name1 & vbLf & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort & vbLf & " Phone " & My.Forms.MDI.Telefon, CompanyNameCenter)
                LogoText.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
                LogoText.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                Dim FirmenBezeichnung = New ReportPrinting.SectionText(My.Forms.MDI.Firma, BigBigBigTextStyle)
                FirmenBezeichnung.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
                FirmenBezeichnung.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                Dim FooterText = New ReportPrinting.SectionText(My.Forms.MDI.Name1 & vbLf & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort & vbLf & " Phone " & My.Forms.MDI.Telefon, CompanyNameCenter)
                FooterText.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
                FooterText.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                Dim FooterTextA = New ReportPrinting.SectionText(My.Forms.MDI.Name1 & vbLf & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort & vbLf & " Phone " & My.Forms.MDI.Telefon, CompanyNameCenter)
                FooterTextA.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
                FooterTextA.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                ' With any value other than "N", the header gets none of the company text, company
                ' name or logo, but still gets the filler band and the invoice number text added
                ' further down.
                If My.Forms.MDI.Blanko_Print_Header = "N" Then
                    Report.PageHeader.AddSection(LogoText)
                    Report.PageHeader.AddSection(FirmenBezeichnung)
                    ' Image.Height is in pixels. The logo box is added only when the loaded header
                    ' image is taller than 16 pixels, so no image or a very small one produces no logo area.
                    If HeaderImage.Image IsNot Nothing AndAlso HeaderImage.Image.Height > 16 Then
                        Report.PageHeader.AddSection(HeaderBox)
                    End If
                End If
            Case Else
                Dim LogoText = New ReportPrinting.SectionText(My.Forms.MDI.Name1 & vbLf & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort & vbLf & " Telefon " & My.Forms.MDI.Telefon, CompanyNameCenter)
                LogoText.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
                LogoText.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                Dim FirmenBezeichnung = New ReportPrinting.SectionText(My.Forms.MDI.Firma, BigBigBigTextStyle)
                FirmenBezeichnung.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
                FirmenBezeichnung.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                Dim FooterText = New ReportPrinting.SectionText(My.Forms.MDI.Name1 & vbLf & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort & vbLf & " Telefon " & My.Forms.MDI.Telefon, CompanyNameCenter)
                FooterText.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
                FooterText.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                Dim FooterTextA = New ReportPrinting.SectionText(My.Forms.MDI.Name1 & vbLf & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort & vbLf & " Telefon " & My.Forms.MDI.Telefon, CompanyNameCenter)
                FooterTextA.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Left
                FooterTextA.VerticalAlignment = ReportPrinting.VerticalAlignment.Top

                If My.Forms.MDI.Blanko_Print_Header = "N" Then
                    Report.PageHeader.AddSection(LogoText)
                    Report.PageHeader.AddSection(FirmenBezeichnung)
                    If HeaderImage.Image IsNot Nothing AndAlso HeaderImage.Image.Height > 16 Then
                        Report.PageHeader.AddSection(HeaderBox)
                    End If
                End If
        End Select

        ' Added whether or not the header is blank, so the header always contains this band.
        Report.PageHeader.AddSection(WatermarkFiller)

        Select Case Sprachcode
            Case "EN"
                ' The non-blank footer has three text columns: the company address on the left,
                ' page number and contact data in the middle, and bank and tax data on the right.
                ' The blank variant keeps the page text and fills the other columns with single
                ' spaces.
                If My.Forms.MDI.Blanko_Print_Footer = "N" Then
                    Report.PageFooter.AddSection(FooterBox)
                    Dim BLZ_Line As String
                    Dim KONTO_Line As String
                    Dim UsID_Line As String
                    Dim StNr_Line As String
                    Dim FAX_Line As String

                    ' A BLZ longer than five characters gives "Sort Code" plus the BIC when SWIFT
                    ' is also longer than five. Otherwise only "BIC" and SWIFT are printed,
                    ' whatever SWIFT's length; for example, a five-character BLZ such as "12345"
                    ' falls to the BIC line.
                    If My.Forms.MDI.BLZ.Length > 5 Then
                        BLZ_Line = "Sort Code " & My.Forms.MDI.BLZ
                        If My.Forms.MDI.SWIFT.Length > 5 Then
                            BLZ_Line += " BIC: " & My.Forms.MDI.SWIFT
                        End If
                    Else
                        BLZ_Line = "BIC " & My.Forms.MDI.SWIFT
                    End If

                    ' An account number longer than three characters is printed with the IBAN
                    ' appended when the IBAN is longer than five. Otherwise the line holds only
                    ' "IBAN" and the IBAN value.
                    If My.Forms.MDI.KontoNr.Length > 3 Then
                        KONTO_Line = "Bank Account " & My.Forms.MDI.KontoNr
                        If My.Forms.MDI.IBAN.Length > 5 Then
                            KONTO_Line += " IBAN " & My.Forms.MDI.IBAN
                        End If
                    Else
                        KONTO_Line = "IBAN " & My.Forms.MDI.IBAN
                    End If

                    ' VAT ID, tax number and fax values of three characters or fewer become a
                    ' single space, so their lines stay in the footer text and the column keeps
                    ' its number of lines.
                    If My.Forms.MDI.UsID.Length > 3 Then
                        UsID_Line = "VAT.-No. " & My.Forms.MDI.UsID
                    Else
                        UsID_Line = " "
                    End If

                    If My.Forms.MDI.StNr.Length > 3 Then
                        StNr_Line = "TAX No. " & My.Forms.MDI.StNr
                    Else
                        StNr_Line = " "
                    End If

                    If My.Forms.MDI.Fax.Length > 3 Then
                        FAX_Line = "Fax " & My.Forms.MDI.Fax
                    Else
                        FAX_Line = " "
                    End If

                    ' The three strings are the left, middle and right parts of the footer. The
                    ' leading " " lines push the company data down past the top of the footer, and
                    ' the %p token is passed to the report library unchanged.
                    Report.AddPageFooter(" " & vbLf & " " & vbLf & My.Forms.MDI.Firma & vbLf & My.Forms.MDI.Name1 & " " & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort, "- Page %p -" & vbLf & " " & vbLf & "Phone " & My.Forms.MDI.Telefon & vbLf & FAX_Line & vbLf & My.Forms.MDI.Emails & vbLf & My.Forms.MDI.Internet, " " & vbLf & " " & vbLf & My.Forms.MDI.Bank & vbLf & BLZ_Line & vbLf & KONTO_Line & vbLf & UsID_Line & vbLf & StNr_Line)

                Else
                    Report.AddPageFooter(" " & vbLf & " " & vbLf & " " & vbLf & "   " & vbLf & " " & vbLf & "   ", "- Page %p -" & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " ", " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " ")
                End If
            Case Else
                If My.Forms.MDI.Blanko_Print_Footer = "N" Then
                    Report.PageFooter.AddSection(FooterBox)
                    Dim BLZ_Line As String
                    Dim KONTO_Line As String
                    Dim UsID_Line As String
                    Dim StNr_Line As String
                    Dim FAX_Line As String

                    ' Same length rules as the English branch, with German labels; for example, a
                    ' BLZ of six or more characters and a SWIFT of six or more characters give
                    ' "BLZ …" followed by " BIC: …" on one line.
                    If My.Forms.MDI.BLZ.Length > 5 Then
                        BLZ_Line = "BLZ " & My.Forms.MDI.BLZ
                        If My.Forms.MDI.SWIFT.Length > 5 Then
                            BLZ_Line += " BIC: " & My.Forms.MDI.SWIFT
                        End If
                    Else
                        BLZ_Line = "BIC " & My.Forms.MDI.SWIFT
                    End If

                    If My.Forms.MDI.KontoNr.Length > 3 Then
                        KONTO_Line = "Konto " & My.Forms.MDI.KontoNr
                        If My.Forms.MDI.IBAN.Length > 5 Then
                            KONTO_Line += " IBAN " & My.Forms.MDI.IBAN
                        End If
                    Else
                        KONTO_Line = "IBAN " & My.Forms.MDI.IBAN
                    End If

                    If My.Forms.MDI.UsID.Length > 3 Then
                        UsID_Line = "USt.-Nr. " & My.Forms.MDI.UsID
                    Else
                        UsID_Line = " "
                    End If

                    If My.Forms.MDI.StNr.Length > 3 Then
                        StNr_Line = "Steuernr. " & My.Forms.MDI.StNr
                    Else
                        StNr_Line = " "
                    End If

                    If My.Forms.MDI.Fax.Length > 3 Then
                        FAX_Line = "Fax " & My.Forms.MDI.Fax
                    Else
                        FAX_Line = " "
                    End If

                    Report.AddPageFooter(" " & vbLf & " " & vbLf & My.Forms.MDI.Firma & vbLf & My.Forms.MDI.Name1 & " " & My.Forms.MDI.Name2 & vbLf & My.Forms.MDI.Strasse & vbLf & My.Forms.MDI.PLZ & " " & My.Forms.MDI.Ort, "- Seite %p -" & vbLf & " " & vbLf & "Telefon " & My.Forms.MDI.Telefon & vbLf & FAX_Line & vbLf & My.Forms.MDI.Emails & vbLf & My.Forms.MDI.Internet, " " & vbLf & " " & vbLf & My.Forms.MDI.Bank & vbLf & BLZ_Line & vbLf & KONTO_Line & vbLf & UsID_Line & vbLf & StNr_Line)
                Else
                    Report.AddPageFooter(" " & vbLf & " " & vbLf & " " & vbLf & "   " & vbLf & " " & vbLf & "   ", "- Seite %p -" & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " ", " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " " & vbLf & " ")
                End If
        End Select

        ' Appended after the footer text and graphic, whichever footer variant was chosen.
        Report.PageFooter.AddSection(WatermarkFiller)


        ' Status 4 selects the cancellation wording for the header number. Because Status is a
        ' String, VB converts it for this comparison, and a value that is not a number would raise
        ' an InvalidCastException.
        If Status = 4 Then
            Select Case Sprachcode
                Case "EN"
                    ' Only the fourth and sixth of the six header strings carry text; the eight
                    ' line feeds push the number and the page text eight lines down inside the
                    ' header.
                    Report.AddPageHeader("", "", "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Cancellation Invoice No.: " & Rechnungsnummer, "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Page %p")
                Case Else
                    Report.AddPageHeader("", "", "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Storno-Rechnungsnummer: " & Rechnungsnummer, "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Seite %p")
            End Select
        Else
            Select Case Sprachcode
                Case "EN"
                    ' The header shows the stored invoice number, the same as in the body.
                    Report.AddPageHeader("", "", "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Invoice No.: " & Rechnungsnummer, "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Page %p")
                Case Else
                    Report.AddPageHeader("", "", "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Rechnungsnummer: " & Rechnungsnummer, "", vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & "Seite %p")
            End Select
        End If

        ' The watermark is added inside the layered layout, and the whole body goes into the
        ' linear layout opened within it. At the end the two layouts are closed in reverse order:
        ' linear first, then layered.
        Report.StartLayeredLayout()

        ' Only Status 1 gets the cross watermark; all other values add nothing here.
        Select Case Status
            Case 1 'Draft
                Report.AddSection(WatermarkSkeleton)
            Case Else
        End Select


        Report.DefaultTablePen = Nothing

        Report.StartLinearLayout(ReportPrinting.Direction.Vertical)

        ' The sender line and the 3.4-long rule under it are only printed when the header is not
        ' blank, matching the header switch above.
        If My.Forms.MDI.Blanko_Print_Header = "N" Then
            Report.AddTextSection(My.Forms.MDI.Absender, TinyTextStyle)
            Dim Sender_Line As New ReportPrinting.SectionLine(ReportPrinting.Direction.Horizontal, New Pen(Brushes.Black, 0.01), 3.4)
            Report.AddSection(Sender_Line)
        End If

        ' GetKopfdaten returns four columns named "1" to "4". The AddColumn calls that follow
        ' refer to those names and set the widths 2, 0.5, 0.5 and 2, and they act on Report.Table,
        ' the table just added.
        Report.AddTable(GetKopfdaten(), False, 100)

        Report.Table.SuppressHeaderRow = True
        Report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        ' TableHeader is a shared static style; it is set to white for the address block and set
        ' again to light gray before the item table columns are added.
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.White

        Report.AddColumn("1", " ", 2, False, False, ReportPrinting.HorizontalAlignment.Left)
        Report.AddColumn("2", " ", 0.5, False, False)
        Report.AddColumn("3", " ", 0.5, False, False)
        Report.AddColumn("4", " ", 2, False, False, ReportPrinting.HorizontalAlignment.Left)


        ' The cancellation number is the invoice number, a hyphen, and the day of the year of
        ' Stornodatum; for example, number "1050" with Stornodatum on 1 February prints "1050-32".
        If Status = 4 Then
            Select Case Sprachcode
                Case "EN"
                    If Info_Rechnung.Get_Status_R_L(ID_Rechnung) Then
                        Report.AddTextSection("Cancellation Invoice No.: " & Rechnungsnummer & "-" & Stornodatum.DayOfYear & " for Invoice " & Rechnungsnummer, BigBigTextStyle)
                    Else
                        Report.AddTextSection("Cancellation Invoice No.: " & Rechnungsnummer & "-" & Stornodatum.DayOfYear & " for Invoice " & Rechnungsnummer, BigBigTextStyle)
                    End If
                Case Else
                    If Info_Rechnung.Get_Status_R_L(ID_Rechnung) Then
                        Report.AddTextSection("Storno-Rechnung Nr.: " & Rechnungsnummer & "-" & Stornodatum.DayOfYear & " für Rechnung " & Rechnungsnummer, BigBigTextStyle)
                    Else
                        Report.AddTextSection("Storno-Rechnung Nr.: " & Rechnungsnummer & "-" & Stornodatum.DayOfYear & " für Rechnung " & Rechnungsnummer, BigBigTextStyle)
                    End If
            End Select
        Else
            ' When Get_Status_R_L is true for the invoice, the title names the document as a
            ' combined invoice and delivery note; otherwise it is a plain invoice title.
            Select Case Sprachcode
                Case "EN"
                    If Info_Rechnung.Get_Status_R_L(ID_Rechnung) Then
                        Report.AddTextSection("Invoice/Delivery Note No.: " & Rechnungsnummer, BigBigTextStyle)
                    Else
                        Report.AddTextSection("Invoice No.: " & Rechnungsnummer, BigBigTextStyle)
                    End If
                Case Else
                    If Info_Rechnung.Get_Status_R_L(ID_Rechnung) Then
                        Report.AddTextSection("Rechnung/Lieferschein Nr.: " & Rechnungsnummer, BigBigTextStyle)
                    Else
                        Report.AddTextSection("Rechnung Nr.: " & Rechnungsnummer, BigBigTextStyle)
                    End If
            End Select
        End If
        Report.AddTextSection(" ")
        Report.AddTextSection(Anrede)
        Report.AddTextSection(" ")
        Report.AddTextSection(Einleitung)
        Report.AddTextSection(" ")
        ' GetDataZugewiesenePosten_Brutto is evaluated here, and that call refills
        ' Rechnung_Gesamt_netto, so the net total printed below matches these rows.
        Report.AddTable(GetDataZugewiesenePosten_Brutto(), True, 100)

        Report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' Rows are separated by gray lines with the width of the document's thin pen, and the
        ' table's bottom edge uses the same pen.
        Report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        Report.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' The first AddColumn argument is the DataTable column name from
        ' GetDataZugewiesenePosten_Brutto and the second is the printed heading; the columns are
        ' listed here in a different order from the one used when the DataTable was built.
        Select Case Sprachcode
            Case "EN"
                Report.AddColumn("Pos.", "Pos.", 0.3, False, False, ReportPrinting.HorizontalAlignment.Center)
                Report.AddColumn("Bezeichnung", "Description", 2, False, False)
                Report.AddColumn("MwSt", "TAX", 0.4, False, False, ReportPrinting.HorizontalAlignment.Right)
                Report.AddColumn("Menge", "Qty", 0.6, False, False, ReportPrinting.HorizontalAlignment.Right)
                Report.AddColumn("Einzelpreis", "Price", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
                Report.AddColumn("Gesamtpreis", "Total Price", 1, False, False, ReportPrinting.HorizontalAlignment.Center)


                ' The format "#0.#0" always gives at least one integer digit and two decimals,
                ' with the current culture's decimal separator; for example, 1234.5 becomes
                ' 1234.50 and 0.456 becomes 0.46.
                If B2B_Netto Then
                    Report.AddTextSection("Total Net: " & Rechnung_Gesamt_netto.ToString("#0.#0"), SmallTextStyle)
                End If
            Case Else
                Report.AddColumn("Pos.", "Pos.", 0.3, False, False, ReportPrinting.HorizontalAlignment.Center)
                Report.AddColumn("Bezeichnung", "Bezeichnung", 2, False, False)
                Report.AddColumn("MwSt", "MwSt", 0.4, False, False, ReportPrinting.HorizontalAlignment.Right)
                Report.AddColumn("Menge", "Menge/ Einheit", 0.6, False, False, ReportPrinting.HorizontalAlignment.Right)
                Report.AddColumn("Einzelpreis", "Preis", 1, False, False, ReportPrinting.HorizontalAlignment.Center)
                Report.AddColumn("Gesamtpreis", "Gesamt", 1, False, False, ReportPrinting.HorizontalAlignment.Center)

                If B2B_Netto Then
                    Report.AddTextSection("Gesamt Netto: " & Rechnung_Gesamt_netto.ToString("#0.#0"), SmallTextStyle)
                End If
        End Select

        Report.AddTextSection(" ")

        Select Case Sprachcode
            Case "EN"
                ' The VAT text comes from RechnungInfo for the invoice, not from the item rows
                ' built above.
                Report.AddTextSection("TAX: " & Info_Rechnung.Get_MwSt(ID_Rechnung), SmallTextStyle)
            Case Else
                Report.AddTextSection("MwSt.: " & Info_Rechnung.Get_MwSt(ID_Rechnung), SmallTextStyle)
        End Select

        Report.AddHorizontalLine()

        Select Case Sprachcode
            Case "EN"
                ' The invoice amount is the string from RechnungInfo, not a value computed from
                ' the summed item totals in this class.
                Report.AddTextSection("Invoice amount: " & Info_Rechnung.Get_Rechnung_Gesamtbetrag_String(ID_Rechnung), BigTextStyle)
            Case Else
                Report.AddTextSection("Rechnungsbetrag: " & Info_Rechnung.Get_Rechnung_Gesamtbetrag_String(ID_Rechnung), BigTextStyle)
        End Select

        Report.AddHorizontalLine()

        ' The service date note is printed only when Get_Status_R_L is true for the invoice.
        If Info_Rechnung.Get_Status_R_L(ID_Rechnung) Then
            Report.AddTextSection(" ")
            Select Case Sprachcode
                Case "EN"
                    Report.AddTextSection("The service date corresponds to the invoice date.")
                Case Else
                    Report.AddTextSection("Leistungsdatum entspricht dem Rechnungsdatum.")
            End Select
        End If


        ' The payment method text comes from RechnungInfo's lookup of the invoice's payment type
        ' number; that number is queried again for each of the two Select Case blocks below.
        Zahlungsweise = Info_Rechnung.Get_Zahlart_String(Info_Rechnung.Get_Zahlart_Int(ID_Rechnung))

        ' Type 0 or 1 adds only a blank line. Types 2, 4, 5 and 6 print the method in German and
        ' nothing in English. Type 3 prints the method in German and the payment terms in both
        ' languages. Any other value adds nothing here.
        Select Case Info_Rechnung.Get_Zahlart_Int(ID_Rechnung)
            Case 0, 1
                Report.AddTextSection(" ")
            Case 2, 4, 5, 6 'keine Zahlungsbedingung drucken, da Rechnung als bezahlt seit Rechnungserstellung versendet wurde
                Select Case Sprachcode
                    Case "EN"
                    Case Else
                        Report.AddTextSection("Zahlungsweise per " & Zahlungsweise)
                End Select

            Case 3
                Select Case Sprachcode
                    Case "EN"
                        Report.AddTextSection(" ")
                    Case Else
                        Report.AddTextSection(" ")
                        Report.AddTextSection("Zahlungsweise per " & Zahlungsweise)
                End Select
                ' Zahlungsbedingung is the sentence built in GetRechnungsDetails from the net
                ' days, discount rate and discount days; it is printed only for payment type 3.
                Report.AddTextSection(Zahlungsbedingung)

        End Select

        ' By this point Lieferart is either a single space for raw values 0 and 1 or the labelled
        ' delivery text set in GetRechnungsDetails.
        Report.AddTextSection(Lieferart)
        ' Only a remark longer than one character gets a spacer line and its own section, so a
        ' one-character remark is not printed.
        If Bemerkung.Length > 1 Then
            Report.AddTextSection(" ")
            Report.AddTextSection(Bemerkung)
        End If

        ' Payment type 2 adds a receipt block: a thank-you line, three blank lines, a date, a
        ' signature rule of length 5 and a caption under it.
        Select Case Info_Rechnung.Get_Zahlart_Int(ID_Rechnung)
            Case 2
                Report.AddTextSection(" ")
                Select Case Sprachcode
                    Case "EN"
                        Report.AddTextSection("Invoice amount thank you received.. ")
                    Case Else
                        Report.AddTextSection("Rechnungsbetrag dankend erhalten. ")
                End Select

                Report.AddTextSection(" ")
                Report.AddTextSection(" ")
                Report.AddTextSection(" ")
                ' Status 3 prints the stored payment date; any other status prints today's date in
                ' the short date format.
                If Info_Rechnung.Get_Status_Int(ID_Rechnung) = 3 Then
                    Report.AddTextSection(Bezahldatum)
                Else
                    Report.AddTextSection(Date.Now.ToShortDateString)
                End If

                Dim LinieUnterschrift As New ReportPrinting.SectionLine(ReportPrinting.Direction.Horizontal, New Pen(Brushes.Black, 0.01), 5)

                Report.AddSection(LinieUnterschrift)

                Select Case Sprachcode
                    Case "EN"
                        Report.AddTextSection("Date            Signature")
                    Case Else
                        Report.AddTextSection("Datum            Unterschrift")
                End Select


        End Select


        ' Closes the vertical linear layout first and then the layered layout that contains it,
        ' the reverse of the order in which they were started.
        Report.FinishLinearLayout()

        Report.FinishLayeredLayout()

        ' GetRechnungsDetails loaded the invoice's mandant into the main form so the header and
        ' footer use its company data; after the document is built, mandant 1 is loaded again.
        My.Forms.MDI.LadeMandantVariablen(1)

    End Sub

    ''' <summary>
    ''' Builds a DataTable of six string columns with one row per Rechnung_Posten row of the
    ''' invoice. Each row is filled with net or gross amounts from PostenInfo according to
    ''' B2B_Netto, and a discounted item also shows its original price and rate. The running totals
    ''' are reset first, and an invoice without items still returns one row of spaces so the table
    ''' prints.
    ''' </summary>
    Function GetDataZugewiesenePosten_Brutto() 'Gibt eine DataView von Posten zurück, die einer Rechnung zugewiesen wurden
        'Erstellt eine Datatable für Posten und weist Ihr Eigenschaften zu
        Dim dataTable As New DataTable("Data")
        ' Every column is typed String so values with " %" and "€" appended, and the two-line
        ' discount description, fit without conversion.
        Dim Pos As DataColumn = New DataColumn("Pos.")
        Pos.DataType = GetType(String)

        Dim menge As DataColumn = New DataColumn("Menge")
        menge.DataType = GetType(String)

        Dim bez As DataColumn = New DataColumn("Bezeichnung")
        bez.DataType = GetType(String)

        Dim mwst As DataColumn = New DataColumn("MwSt")
        mwst.DataType = GetType(String)

        Dim Preis As DataColumn = New DataColumn("Einzelpreis")
        Preis.DataType = GetType(String)

        Dim Gesamtpreis As DataColumn = New DataColumn("Gesamtpreis")
        Gesamtpreis.DataType = GetType(String)

        dataTable.Columns.Add(Pos)
        dataTable.Columns.Add(menge)
        dataTable.Columns.Add(bez)
        dataTable.Columns.Add(mwst)
        dataTable.Columns.Add(Preis)
        dataTable.Columns.Add(Gesamtpreis)

        ' Position counter that numbers the printed rows 1, 2, 3 and so on in reader order.
        Dim i As Integer = 1
        Dim Daten_vorhanden As Boolean
        Dim Skonto_Anteil As Integer = 0
        Dim strSql As String
        Dim Info_Posten As New PostenInfo

        'Variablen können sowohl String als auch Double haben .. Wegen abfrage der Eingruppierung wird Variant benötigt um zu unterscheiden
        Dim Netto_gesamt As Object
        Dim Brutto_gesamt As Object
        Dim Netto_einzel As Object
        Dim Brutto_einzel As Object
        Dim Brutto_einzel_orginal As Object
        Dim Netto_einzel_orginal As Object
        Dim Textbezeichnung As String
        Dim Rabatt_Satz As Double = 0

        ' The totals are class fields, so they are cleared here; otherwise a second MakeDocument
        ' on the same instance would add to the first run's sums.
        Rechnung_Gesamt_netto = 0
        Rechnung_Gesamt_brutto = 0

        strSql = "SELECT * FROM Rechnung_Posten where ID_Rechnung ='" & ID_Rechnung & "';"

        Try
            ' The shared first connection is opened here, and the Finally block closes it on both
            ' the normal and the error path.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = strSql
            reader = cmd.ExecuteReader
            ' HasRows is read before the loop, so an empty result skips the loop and leaves the
            ' table for the placeholder row below.
            Daten_vorhanden = reader.HasRows

            With dataTable.Rows
                If Daten_vorhanden Then
                    Do While reader.Read()
                        ' Each PostenInfo call below is passed this item ID and does its own
                        ' lookup of the item's values.
                        Dim ID_Posten As Object = reader("ID_Posten")

                        ' A rate above zero marks the item as discounted; zero or a negative rate
                        ' clears the flag for this row.
                        Rabatt_Satz = Info_Posten.Get_Posten_Rabattsatz(ID_Posten)
                        If Rabatt_Satz > 0 Then
                            Rabatt = True
                        Else
                            Rabatt = False
                        End If


                        If B2B_Netto Then
                            Netto_gesamt = Info_Posten.Get_Posten_Betrag_Netto_gesamt(ID_Posten)
                            Netto_einzel = Info_Posten.Get_Posten_Betrag_Netto_einzel(ID_Posten)

                            If Rabatt Then
                                Netto_einzel_orginal = Info_Posten.Get_Posten_Betrag_Netto_einzel_Orginal(ID_Posten)

                                ' The description gets a second line with the original unit price
                                ' and the rate; for example, an original price of 50 and a rate of
                                ' 10 give "(50 / -10%)".
                                Textbezeichnung = Info_Posten.Get_PostenText(ID_Posten) & vbNewLine & "(" & Netto_einzel_orginal & " / -" & Rabatt_Satz & "%)"
                            Else
                                Textbezeichnung = Info_Posten.Get_PostenText(ID_Posten)
                            End If

                            ' The values are passed in the DataTable's column order: position,
                            ' quantity, description, VAT rate with " %", unit price with "€", and
                            ' total with "€".
                            .Add(i, Info_Posten.Get_Postenmenge(ID_Posten, True), Textbezeichnung, Info_Posten.Get_MWST_Satz(ID_Posten) & " %", Netto_einzel & "€", Netto_gesamt & "€")
                        Else
                            Brutto_gesamt = Info_Posten.Get_Posten_Betrag_Brutto_gesamt(ID_Posten)
                            Brutto_einzel = Info_Posten.Get_Posten_Betrag_Brutto_einzel(ID_Posten)

                            If Rabatt Then
                                Brutto_einzel_orginal = Info_Posten.Get_Posten_Betrag_Brutto_einzel_Orginal(ID_Posten)

                                Textbezeichnung = Info_Posten.Get_PostenText(ID_Posten) & vbNewLine & "(" & Brutto_einzel_orginal & " / -" & Rabatt_Satz & "%)"
                            Else
                                Textbezeichnung = Info_Posten.Get_PostenText(ID_Posten)
                            End If

                            ' Gross variant of the row above, with the same column order and
                            ' suffixes but using the gross unit price, gross total and gross
                            ' original price.
                            .Add(i, Info_Posten.Get_Postenmenge(ID_Posten, True), Textbezeichnung, Info_Posten.Get_MWST_Satz(ID_Posten) & " %", Brutto_einzel & "€", Brutto_gesamt & "€")
                        End If

                        ' The counter advances only after a row has been added, so positions stay
                        ' consecutive.
                        i += 1
                        Rechnung_Gesamt_netto += Netto_gesamt
                        Rechnung_Gesamt_brutto += Brutto_gesamt
                    Loop
                End If

                ' The reader is closed inside the Try block, and the Catch block closes it too, so
                ' the connection can be closed in Finally either way.
                reader.Close()
            End With
        Catch ex As Exception
            ' On an error, a message box is shown and any rows added before the error stay in the
            ' returned table.
            MessageBox.Show(ex.Message, "Fehler: Drucken_Rechnung_Beleg: Ermittle zugewiesene Posten", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try
        i -= 1
        ' A row of single spaces keeps the table from being empty when the query found no items or
        ' failed before adding any.
        If dataTable.DefaultView.Count < 1 Then
            dataTable.Rows.Add(" ", " ", " ", " ", " ", " ")
        End If

        Return dataTable.DefaultView
    End Function

    ''' <summary>
    ''' Gets new database handles and loads the invoice's mandant into the main form. It then reads
    ''' the single Rechnung row and copies its values into the class fields, turning the
    ''' payment-term numbers and the delivery type into language-dependent sentences. When no row is
    ''' found, the fields keep whatever values they had before.
    ''' </summary>
    Private Function GetRechnungsDetails()
        DBconnect()
        Dim Datensatz_Vorhanden As Boolean
        Dim Info_Benutzer As New BenutzerInfo
        Dim Info_Rechnung As New RechnungInfo
        Dim Info_Kontakt As New KontaktInfo

        ' This must run before MakeDocument reads the main form's company, bank and address
        ' values, because those come from the mandant loaded here.
        My.Forms.MDI.LadeMandantVariablen(Info_Rechnung.Get_Mandant_Int(ID_Rechnung))

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "select * from Rechnung where ID_Rechnung = '" & ID_Rechnung & "';"
            reader = cmd.ExecuteReader
            Datensatz_Vorhanden = reader.HasRows

            If Datensatz_Vorhanden Then
                reader.Read()
                ID_Kontakt = reader("ID_Kontakt")
                ' The language is taken from the contact, so every text choice after this call
                ' follows the customer's language code.
                Sprachcode = Info_Kontakt.Get_Kontakt_Sprachcode(ID_Kontakt)
                Status = reader("Status")
                Rechnungsnummer = reader("Rechnungsnummer")
                Rechnungsdatum = reader("Rechnungsdatum")
                Anrede = reader("Briefanrede")
                Bemerkung = reader("Bemerkung")
                Einleitung = reader("Einleitung")

                ' The three payment-term values are read into Strings and then compared with 0,
                ' which VB does by converting them to numbers.
                Dim Zahlbar_Tage As String = reader("Nettotage")
                Dim Skonto_Prozent As String = reader("Skontosatz")
                Dim Skonto_Tage As String = reader("Skontotage")

                ' Discount days of 0 give a net-days sentence, and if the net days are also 0 it
                ' becomes "payable immediately". Otherwise, for example 30 net days, 2 % and 10
                ' discount days give "Payable within 30 days, 2% discount, if paid within 10
                ' days."
                Select Case Sprachcode
                    Case "EN"
                        If Skonto_Tage = 0 Then
                            Zahlungsbedingung = "Terms of payment: Payable within " & Zahlbar_Tage & " days net."
                            If Zahlbar_Tage = 0 Then
                                Zahlungsbedingung = "Terms of payment: Payable immediately."
                            End If
                        Else
                            Zahlungsbedingung = "Terms of Payment: Payable within " & Zahlbar_Tage & " days, " & Skonto_Prozent & "% discount, if paid within " & Skonto_Tage & " days."
                        End If
                    Case Else
                        If Skonto_Tage = 0 Then
                            Zahlungsbedingung = "Zahlungsbedingungen: Zahlbar innerhalb von " & Zahlbar_Tage & " Tage netto."
                            If Zahlbar_Tage = 0 Then
                                Zahlungsbedingung = "Zahlungsbedingungen: Zahlbar sofort."
                            End If
                        Else
                            Zahlungsbedingung = "Zahlungsbedingungen: Zahlbar innerhalb von " & Zahlbar_Tage & " Tage, " & Skonto_Prozent & "% Skonto bei Zahlung innerhalb von " & Skonto_Tage & " Tagen."
                        End If
                End Select

                ' Last_Change is kept as a String and also converted to a Date for Stornodatum;
                ' that conversion uses the current culture's date format.
                Letzte_Änderung = reader("Last_Change")
                Stornodatum = Letzte_Änderung
                Benutzer = reader("EquusUser")
                Mahnstufe = reader("Mahnstufe")
                Bezahldatum = reader("Bezahldatum")
                ' The raw delivery value is passed to Get_Lieferart_String before Lieferart is
                ' replaced by the labelled text. Raw values 0 and 1 become a single space, so
                ' nothing visible is printed for them.
                Lieferart = reader("Lieferart")

                Select Case Sprachcode
                    Case "EN"
                        Select Case Lieferart
                            Case 0, 1
                                Lieferart = " "
                            Case Else
                                'Versandart
                                Lieferart = "Delivery: " & Info_Rechnung.Get_Lieferart_String(Lieferart)
                        End Select

                        MWST_Text = "TAX" & vbNewLine & Info_Rechnung.Get_MwSt(ID_Rechnung)
                    Case Else
                        Select Case Lieferart
                            Case 0, 1
                                Lieferart = " "
                            Case Else
                                'Versandart
                                Lieferart = "Versandart: " & Info_Rechnung.Get_Lieferart_String(Lieferart)
                        End Select

                        MWST_Text = "Mwst " & vbNewLine & Info_Rechnung.Get_MwSt(ID_Rechnung)
                End Select

            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Drucken_Rechnung_Beleg: Get_Rechnungsdetails", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the four-column address block as twelve rows of text. The left column holds the
    ''' recipient's company, name, street and postcode with town from RechnungInfo, and the right
    ''' column holds the user's name, email and phone, the place and date, and the customer number.
    ''' Cells with no content get spaces, and the last row starts with "_ ".
    ''' </summary>
    Private Function GetKopfdaten() As DataView
        Dim Info_Kontaktadresse As New KontaktInfo
        Dim Info_Benutzer As New BenutzerInfo
        Dim Info_Rechnung As New RechnungInfo

        'Erstellt eine Datatable für die Kopfdaten und weist Ihr Eigenschaften zu
        Dim dataTable As New DataTable("Kopf")

        dataTable.Columns.Add("1", GetType(String))
        dataTable.Columns.Add("2", GetType(String))
        dataTable.Columns.Add("3", GetType(String))
        dataTable.Columns.Add("4", GetType(String))

        Select Case Sprachcode
            Case "EN"
                dataTable.Rows.Add(" ", " ", " ", " ")
                ' Appending "" turns a lookup result of Nothing into an empty string, so the row
                ' can still be added when a value is missing.
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_Firma(ID_Rechnung) & "", " ", " ", " ")
                dataTable.Rows.Add(" ", " ", " ", " ")
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_Namen(ID_Rechnung) & "", " ", " ", " ")
                ' Benutzer holds the EquusUser value of the invoice row and is the key for the
                ' user name, email and phone in the right column.
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_Strasse(ID_Rechnung) & "", "    ", " ", "Person dealing with: " & Info_Benutzer.Get_Benutzer_String(Benutzer))
                dataTable.Rows.Add("", "    ", " ", "Email: " & Info_Benutzer.Get_Benutzer_Email(Benutzer))
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_PLZ_Ort(ID_Rechnung) & "", "    ", " ", "Phone: " & Info_Benutzer.Get_Benutzer_Telefon(Benutzer))
                dataTable.Rows.Add(" ", " ", " ", " ")
                dataTable.Rows.Add(" ", " ", " ", " ")
                ' The place is the main form's town for the loaded mandant and the date is the
                ' Rechnungsdatum string as read from the invoice row; the German variant adds
                ' "den" between them.
                dataTable.Rows.Add("", "    ", " ", My.Forms.MDI.Ort & ", " & Rechnungsdatum)
                ' The customer number printed here is ID_Kontakt, the contact key from the invoice
                ' row.
                dataTable.Rows.Add("", "    ", " ", "Customer No.: " & ID_Kontakt)
                dataTable.Rows.Add("_ ", " ", " ", " ")
            Case Else
                dataTable.Rows.Add(" ", " ", " ", " ")
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_Firma(ID_Rechnung) & "", " ", " ", " ")
                dataTable.Rows.Add(" ", " ", " ", " ")
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_Namen(ID_Rechnung) & "", " ", " ", " ")
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_Strasse(ID_Rechnung) & "", "    ", " ", "Bearbeiter: " & Info_Benutzer.Get_Benutzer_String(Benutzer))
                dataTable.Rows.Add("", "    ", " ", "Email: " & Info_Benutzer.Get_Benutzer_Email(Benutzer))
                dataTable.Rows.Add(Info_Rechnung.Get_Rech_PLZ_Ort(ID_Rechnung) & "", "    ", " ", "Telefon: " & Info_Benutzer.Get_Benutzer_Telefon(Benutzer))
                dataTable.Rows.Add(" ", " ", " ", " ")
                dataTable.Rows.Add(" ", " ", " ", " ")
                dataTable.Rows.Add("", "    ", " ", My.Forms.MDI.Ort & ", den " & Rechnungsdatum)
                dataTable.Rows.Add("", "    ", " ", "Kunden Nr.: " & ID_Kontakt)
                dataTable.Rows.Add("_ ", " ", " ", " ")
        End Select


        Return dataTable.DefaultView
    End Function
End Class
