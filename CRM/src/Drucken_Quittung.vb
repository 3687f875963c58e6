' Builds a printable cash receipt for a single posting as a ReportPrinting report. MakeDocument
' first fills the connection fields through DBconnect and resets the shared text styles. It then
' sets up page header and footer parts from the company data held on MDI, and lays out the receipt
' body as a vertical linear layout nested inside a layered layout. Every per-receipt value comes
' from PostenInfo and KontaktInfo getters keyed by the public ID_Posten, so callers set it before
' the report is generated; with its default of 0 the getters receive 0.
Imports MySql.Data.MySqlClient
Imports ReportPrinting
Imports System.Drawing.Printing

Public Class Drucken_Quittung
    Implements IReportMaker


    ''' <summary>
    ''' Declared without As, so these fields are Object and any call on them is late-bound.
    ''' </summary>
    Dim conn, conn2
    Dim cmd, cmd2
    Dim reader, reader2
    Dim DatenbankString As String

    Dim HeaderImage As Image
    Dim FooterImage As Image

    ''' <summary>
    ''' Key passed to every PostenInfo getter in MakeDocument, and through the posting's contact ID
    ''' also to the contact lookup.
    ''' </summary>
    Public ID_Posten As Integer = 0
    Public Sprachcode As String
    Public Währungscode As String

    ''' <summary>
    ''' Copies both connection/command/reader pairs and the database string from a fresh DBinterface
    ''' into the fields; nothing is returned, and the caller ignores the result.
    ''' </summary>
    Function DBconnect()
        Dim db As New DBinterface

        conn = db.Connection_1
        cmd = db.Command_1
        reader = db.DataReader_1
        conn2 = db.Connection_2
        cmd2 = db.Command_2
        reader2 = db.DataReader_2
        DatenbankString = db.Datenbankstring
    End Function


    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument

        ' Runs first, so the connection fields are set before any getter is called.
        DBconnect()
        ' RECHNUNG____________________________________________________________________________
        Dim IRec As New RechnungInfo
        Dim IBen As New BenutzerInfo
        Dim IPos As New PostenInfo
        Dim IKon As New KontaktInfo
        Dim Grafik_Header As New Drucken_Grafiken
        Dim Grafik_Footer As New Drucken_Grafiken

        ' The TextStyle defaults are shared across reports, so they are reset before this report's
        ' sizes are applied.
        TextStyle.ResetStyles()

        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 14
        TextStyle.PageHeader.Bold = False
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 10
        TextStyle.TableHeader.Size = 10

        ' Each custom style starts as a copy of the table-row style and overrides only its
        ' alignment and size; Far alignment right-aligns the amount lines.
        Dim RechtsBündig As New TextStyle(TextStyle.TableRow)
        RechtsBündig.StringAlignment = StringAlignment.Far
        RechtsBündig.Size = 12

        Dim RechtsBündig_Gesamt As New TextStyle(TextStyle.TableRow)
        RechtsBündig_Gesamt.StringAlignment = StringAlignment.Far
        RechtsBündig_Gesamt.Size = 14

        Dim GroßText As New TextStyle(TextStyle.TableRow)
        GroßText.StringAlignment = StringAlignment.Near
        GroßText.Size = 10

        Dim FusszeilenText As New TextStyle(TextStyle.TableRow)
        FusszeilenText.StringAlignment = StringAlignment.Near
        FusszeilenText.Size = 18

        Dim GroßTextKopfdaten As New TextStyle(TextStyle.TableRow)
        GroßTextKopfdaten.StringAlignment = StringAlignment.Near
        GroßTextKopfdaten.Size = 12

        reportDocument.DefaultPageSettings.Landscape = False
        ' Margins come from user settings in the left, right, top, bottom order that the Margins
        ' constructor expects.
        reportDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)
        Dim builder As New ReportBuilder(reportDocument)

        ''Define Header
        Dim Box_Header As New SectionBox()
        Box_Header.Width = 10
        Box_Header.Height = 1.25
        Box_Header.HorizontalAlignment = HorizontalAlignment.Left
        Box_Header.VerticalAlignment = VerticalAlignment.Top
        ' Header and footer use separate Drucken_Grafiken instances, one loading the header
        ' picture and one the footer picture.
        Dim imgHeader As New SectionImage(Grafik_Header.LadeBild_Header)
        Box_Header.AddSection(imgHeader)

        ''Define Footer
        Dim Box_Footer As New SectionBox()
        Box_Footer.Width = 10
        Box_Footer.Height = 0.75
        Box_Footer.HorizontalAlignment = HorizontalAlignment.Left
        Box_Footer.VerticalAlignment = VerticalAlignment.Bottom
        Dim imgFooter As New SectionImage(Grafik_Footer.LadeBild_Footer)
        Box_Footer.AddSection(imgFooter)

        ''Define Blank
        Dim Box_Blank As New SectionBox()
        Box_Blank.WidthPercent = 100
        Box_Blank.Height = 0.75
        Box_Blank.HorizontalAlignment = HorizontalAlignment.Left
        Box_Blank.VerticalAlignment = VerticalAlignment.Top
        ' The blank resource picture serves as a spacer in both the page header and the page
        ' footer.
        Dim img = New SectionImage(My.Resources.blank)
        Box_Blank.AddSection(img)

        ''Define Cross
        Dim Box_Cross As New SectionBox()
        Box_Cross.WidthPercent = 100
        Box_Cross.HeightPercent = 100
        Box_Cross.HorizontalAlignment = HorizontalAlignment.Left
        Box_Cross.VerticalAlignment = VerticalAlignment.Bottom
        Dim img_Cross = New SectionImage(My.Resources.cross)
        img_Cross.Transparency = 50
        Box_Cross.AddSection(img_Cross)


        ''Definriere Kopfdaten
        Dim txt_Kopfdaten As New SectionText((MDI.Name1 + Chr(10) + MDI.Name2 + Chr(10) + MDI.Strasse + Chr(10) + MDI.PLZ + " " + MDI.Ort + Chr(10) + " Telefon " + MDI.Telefon), GroßTextKopfdaten)
        txt_Kopfdaten.HorizontalAlignment = HorizontalAlignment.Center
        txt_Kopfdaten.VerticalAlignment = VerticalAlignment.Top

        ''Definiere Text Firma
        Dim txt_Firma As New SectionText((MDI.Firma), FusszeilenText)
        txt_Firma.HorizontalAlignment = HorizontalAlignment.Left
        txt_Firma.VerticalAlignment = VerticalAlignment.Top

        ''Definiere Text Empfängerdaten
        Dim txt_EmpfängerDaten As New SectionText((MDI.Name1 + Chr(10) + MDI.Name2 + Chr(10) + MDI.Strasse + Chr(10) + MDI.PLZ + " " + MDI.Ort + Chr(10) + " Telefon " + MDI.Telefon), GroßTextKopfdaten)
        txt_EmpfängerDaten.HorizontalAlignment = HorizontalAlignment.Center
        txt_EmpfängerDaten.VerticalAlignment = VerticalAlignment.Top

        ''Definiere Text Mitte unten
        Dim txt_DatenElse As New SectionText((MDI.Name1 + Chr(10) + MDI.Name2 + Chr(10) + MDI.Strasse + Chr(10) + MDI.PLZ + " " + MDI.Ort + Chr(10) + " Telefon " + MDI.Telefon), GroßTextKopfdaten)
        txt_DatenElse.HorizontalAlignment = HorizontalAlignment.Left
        txt_DatenElse.VerticalAlignment = VerticalAlignment.Top


        ''Definiere Beginn Quittung
        builder.AddPageHeader("Quittung", "", "")
        builder.PageHeader.AddSection(txt_Kopfdaten)
        builder.PageHeader.AddSection(txt_Firma)
        builder.PageHeader.AddSection(Box_Header)
        builder.PageHeader.AddSection(Box_Blank)
        builder.PageFooter.AddSection(Box_Footer)
        builder.PageFooter.AddSection(Box_Blank)
        builder.PageFooter.AddSection(Box_Footer)


        ''Zusatz an Pagebeträgern
        Dim Bankverbindung_Line1 As String
        Dim Bankverbindung_Line2 As String
        Dim Bankverbindung_Line3 As String
        Dim Bankverbindung_Line4 As String
        Dim Bankverbindung_Line5 As String

        ' Picks the bank-code line by length: a BLZ longer than 5 characters gives "BLZ …", with "
        ' BIC: …" appended if SWIFT is also longer than 5. Otherwise only "BIC " plus SWIFT is
        ' printed, even if SWIFT is empty.
        If MDI.BLZ.Length > 5 Then
            Bankverbindung_Line2 = "BLZ " + MDI.BLZ
            If MDI.SWIFT.Length > 5 Then
                Bankverbindung_Line2 = Bankverbindung_Line2 + " BIC: " + MDI.SWIFT
            End If
        Else
            Bankverbindung_Line2 = "BIC " + MDI.SWIFT
        End If
        ' Same pattern for the account: KontoNr longer than 3 characters gives "Konto …", plus
        ' IBAN if IBAN is longer than 5. Otherwise only the IBAN line is printed.
        If MDI.KontoNr.Length > 3 Then
            Bankverbindung_Line3 = "Konto " + MDI.KontoNr
            If MDI.IBAN.Length > 5 Then
                Bankverbindung_Line3 = Bankverbindung_Line3 + " IBAN " + MDI.IBAN
            End If
        Else
            Bankverbindung_Line3 = "IBAN " + MDI.IBAN
        End If
        ' Tax IDs of 3 characters or fewer print as a single space, so that footer line stays
        ' empty.
        If MDI.UsID.Length > 3 Then
            Bankverbindung_Line4 = "USt.-Nr. " + MDI.UsID
        Else
            Bankverbindung_Line4 = " "
        End If
        If MDI.StNr.Length > 3 Then
            Bankverbindung_Line5 = "Steuernr. " + MDI.StNr
        Else
            Bankverbindung_Line5 = " "
        End If

        If MDI.Fax.Length > 3 Then
            Bankverbindung_Line1 = "Fax " + MDI.Fax
        Else
            Bankverbindung_Line1 = " "
        End If

        ' The two leading blank lines in the left and right columns move their text down, so it
        ' lines up with the telephone line under the page counter in the centre column.
        Dim FusszeilenLeft As String = " " + Chr(10) + " " + Chr(10) + MDI.Firma + Chr(10) _
                                                    + MDI.Name1 + " " + MDI.Name2 + Chr(10) _
                                                    + MDI.Strasse + Chr(10) + MDI.PLZ + " " + MDI.Ort
        ' %p is the page-number placeholder that the page footer fills in when printing.
        Dim FusszeilenCenter As String = "- Seite %p -" + Chr(10) + " " + Chr(10) _
                                                    + "Telefon " + MDI.Telefon + Chr(10) _
                                                    + Bankverbindung_Line1 + Chr(10) _
                                                    + MDI.Emails + Chr(10) _
                                                    + MDI.Internet
        Dim FusszeilenRight As String = " " + Chr(10) + " " + Chr(10) _
                                                    + MDI.Bank + Chr(10) _
                                                    + Bankverbindung_Line2 + Chr(10) _
                                                    + Bankverbindung_Line3 + Chr(10) _
                                                    + Bankverbindung_Line4 + Chr(10) _
                                                    + Bankverbindung_Line5


        builder.AddPageFooter(FusszeilenLeft, FusszeilenCenter, FusszeilenRight)
        ' Opens a layered layout with a vertical linear layout inside it; both are closed in
        ' reverse order at the end of the method.
        builder.StartLayeredLayout()
        ' Setting the table pen to Nothing draws tables without border lines.
        builder.DefaultTablePen = Nothing

        'Kopfdaten definieren / Quittungsnummer
        builder.StartLinearLayout(Direction.Vertical) 'INTERNE DATEN

        ' The receipt number is a string returned by PostenInfo for this posting.
        builder.AddTextSection("Quittung Nr.: " + IPos.Get_Quittungssnummer(ID_Posten))

        ''Definiere DauerLinieStart
        Dim LinieEnd As New SectionLine(Direction.Horizontal, New Pen(Brushes.Black, 0.01!), 100)
        LinieEnd.HorizontalAlignment = HorizontalAlignment.Center
        Dim LinieClear As New SectionLine(Direction.Horizontal, New Pen(Brushes.White, 0.01!), 100)
        LinieClear.HorizontalAlignment = HorizontalAlignment.Center

        builder.AddSection(LinieEnd)
        builder.AddSection(LinieClear)
        builder.AddSection(LinieEnd)
        builder.AddSection(LinieClear)
        builder.AddSection(LinieEnd)
        builder.AddSection(LinieClear)
        builder.AddSection(LinieEnd)
        builder.AddSection(LinieClear)

        ''Definiere Leerzeile
        builder.AddTextSection(" ")

        ''Definiere Beträge
        builder.AddTextSection("Netto :  " + IPos.Get_Posten_Betrag_Netto_gesamt(ID_Posten) + " €", RechtsBündig)
        builder.AddTextSection("+ MwSt " + IPos.Get_MWST_Satz(ID_Posten) + "%:    " + IPos.Get_Betrag_gesamt_MWST(ID_Posten) + " €", RechtsBündig)

        ' A short black rule underlines the amounts above the total, and the two white lines that
        ' follow add space before it.
        LinieEnd = New SectionLine(Direction.Horizontal, New Pen(Brushes.Black, 0.01!), 3)
        LinieEnd.HorizontalAlignment = HorizontalAlignment.Center
        builder.AddSection(LinieEnd)
        builder.AddSection(LinieClear)
        builder.AddSection(LinieClear)

        ' The gross total uses the larger right-aligned style (size 14) so it stands out from the
        ' net and VAT lines.
        builder.AddTextSection("Gesamtbetrag:  " + IPos.Get_Posten_Betrag_Brutto_gesamt(ID_Posten) + " €", RechtsBündig_Gesamt)

        ''Definiere Worte
        builder.AddTextSection("Betrag in Worte:  " + IPos.Get_Betrag_Brutto_gesamt_in_Worte(ID_Posten))

        ''Definiere Leerzeile
        builder.AddTextSection(" ")

        ''Text für
        builder.AddTextSection("von")

        ''Firmendaten von 
        builder.AddTextSection(IKon.Get_Kontakt_All_String(IPos.Get_Posten_Kontakt_ID(ID_Posten)))

        ''Leerzeile 
        builder.AddTextSection(" ")

        ''Menge und Posten 
        builder.AddTextSection("für " + IPos.Get_Postenmenge(ID_Posten, True) + " " + IPos.Get_PostenText(ID_Posten))

        ''Leerzeile 
        builder.AddTextSection(" ")

        ''Text dankend erhalten 
        builder.AddTextSection("Betrag dankend in bar erhalten. ")

        ''Leerzeile und Linie 
        builder.AddTextSection(" ")
        builder.AddTextSection(" ")
        ' Place and date line: the company town from MDI followed by the posting's payment date.
        builder.AddTextSection(MDI.Ort + " ,den " + IPos.Get_Posten_Bezahldatum(ID_Posten))

        ' A 5.5-long rule forms the signature line; the spaces in the caption below push
        ' "Unterschrift" toward its right end.
        LinieEnd = New SectionLine(Direction.Horizontal, New Pen(Brushes.Black, 0.01!), 5.5)
        builder.AddSection(LinieEnd)
        builder.AddTextSection("Ort/ Datum                                     Unterschrift", GroßText)
        'Layer jetzt Absatzweise 
        builder.FinishLinearLayout()
        builder.FinishLayeredLayout()

    End Sub
End Class
