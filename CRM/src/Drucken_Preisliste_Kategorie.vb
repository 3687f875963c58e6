' Builds a printable price list with the ReportPrinting library: MakeDocument sets the shared text
' styles, margins, header and footer, then adds one table whose rows GetDataTelefonliste reads
' from the Artikel table. DBconnect must run first, because it fills the connection, command and
' database string that the query uses. Each row turns the stored gross price and VAT rate into a
' net price, and Kontaktkategorie chooses between all articles and a single Warengruppe.
Imports ReportPrinting
Imports System.Drawing.Printing

Public Class Drucken_Preisliste_Kategorie
    Implements IReportMaker

    ''' <summary>
    ''' Declared without a type, so these hold whatever DBinterface returns and every member call on
    ''' them is late-bound.
    ''' </summary>
    Private conn
    Private conn2
    Private cmd
    Private cmd2
    Private reader
    Private reader2
    Private DatenbankString As String

    Public ID_Kontakt As Integer

    Public Kontaktkategorie As Integer

    ''' <summary>
    ''' Copies both connection, command and reader sets plus the connection string from a new
    ''' DBinterface; this class only uses the first set.
    ''' </summary>
    Public Function DBconnect()
        Dim dbase As New DBinterface
        conn = dbase.Connection_1
        cmd = dbase.Command_1
        reader = dbase.DataReader_1
        conn2 = dbase.Connection_2
        cmd2 = dbase.Command_2
        reader2 = dbase.DataReader_2
        DatenbankString = dbase.Datenbankstring
    End Function


    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument


        DBconnect()

        ' TextStyle.Normal and the other styles are shared members, so they are reset before this
        ' report's sizes and colours are applied.
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        TextStyle.TableHeader.Size = 12
        TextStyle.TableRow.Size = 12

        reportDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim builder As New ReportBuilder(reportDocument)

        builder.AddPageHeader("Preisliste", Drawing.StringAlignment.Near)
        builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + DateTime.Today.ToShortDateString)

        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()

        builder.DefaultTablePen = Nothing
        builder.StartLinearLayout(Direction.Vertical)

        Dim sText As SectionText
        Dim sLine As SectionLine

        Dim FooterTextStyle As New TextStyle(TextStyle.TableHeader)
        FooterTextStyle.BackgroundBrush = Nothing
        FooterTextStyle.Brush = Brushes.White

        Dim AddressTextStyle As New TextStyle(TextStyle.TableHeader)
        AddressTextStyle.BackgroundBrush = Nothing
        AddressTextStyle.Brush = Brushes.Black

        builder.DefaultTablePen = Nothing
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        ' The query runs at this point; the pen settings below act on builder.Table, the table
        ' just added, so they must follow AddTable.
        builder.AddTable(Me.GetDataTelefonliste, True, 100)
        builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        builder.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' The first argument names the DataTable column, so the printed order is number, name,
        ' unit, VAT, net, gross, while data columns 1 to 6 hold ID, name, VAT, gross, unit, net;
        ' the numbers are relative widths.
        builder.AddColumn("1", "Artikel Nr.:", 0.6, False, False, HorizontalAlignment.Right)
        builder.AddColumn("2", "Bezeichnung", 2.5, False, False, HorizontalAlignment.Left)
        builder.AddColumn("5", "ME", 1, False, False, HorizontalAlignment.Center)
        builder.AddColumn("3", "MwSt", 0.5, False, False, HorizontalAlignment.Right)
        builder.AddColumn("6", "Nettopreis", 1, False, False, HorizontalAlignment.Center)
        builder.AddColumn("4", "Bruttopreis", 1, False, False, HorizontalAlignment.Center)


        builder.FinishLinearLayout()
    End Sub


    ''' <summary>
    ''' Returns a view over six string columns, one row per article, sorted by Bezeichnung_kurz.
    ''' Zero in Kontaktkategorie lists every article; any other value keeps only rows whose
    ''' Warengruppe equals it. A failed open, query or conversion shows the message in a box and
    ''' returns the rows added so far, and Finally closes the connection.
    ''' </summary>
    Private Function GetDataTelefonliste() As DataView
        Dim data As New DataTable("Kopf")
        data.Columns.Add("1", GetType(String))
        data.Columns.Add("2", GetType(String))
        data.Columns.Add("3", GetType(String))
        data.Columns.Add("4", GetType(String))
        data.Columns.Add("5", GetType(String))
        data.Columns.Add("6", GetType(String))

        Dim VorhandeneDaten As Boolean
        Dim Abfrage As String = "SELECT * FROM Artikel order by Bezeichnung_kurz;"
        Dim VorhandeneDaten1 As Boolean
        Select Case Kontaktkategorie
            Case 0
                Abfrage = "SELECT * FROM Artikel order by Bezeichnung_kurz;"
            Case Else
                Abfrage = "SELECT * FROM Artikel WHERE Warengruppe ='" & Kontaktkategorie & "' order by Bezeichnung_kurz;"
        End Select

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = Abfrage
            reader = cmd.ExecuteReader()
            VorhandeneDaten = reader.HasRows
            If VorhandeneDaten Then
                Do While reader.Read()

                    Dim DC As New PostenInfo
                    Dim netto As Double
                    Dim doublebrutto As Double
                    Dim doublemwst As Double
                    Dim snetto As String = ""

                    ' A DBNull in the ID, name or rate field throws when converted to String, which
                    ' ends the list at that row. An empty unit or price is printed as empty.
                    Dim ID_Artikel As String = reader("ID_Artikel")
                    Dim Bezeichnung As String = reader("Bezeichnung_kurz")
                    Dim MwSt As String = reader("MwstSatz")
                    Dim bruttopreis As String = reader("VK_Brutto").ToString()
                    Dim [ME] As String = reader("ME").ToString()

                    If bruttopreis <> "" Then
                        ' Both strings are converted to Double using the current culture's number
                        ' format.
                        doublebrutto = bruttopreis
                        doublemwst = MwSt


                        ' Net is gross divided by 1 plus rate/100: a gross of 119 at a rate of 19
                        ' gives 119 / 1.19 = 100, which RoundCorrect receives with 3 as its second
                        ' argument.
                        netto = DC.RoundCorrect((doublebrutto / ((doublemwst + 100) / 100)), 3)



                        ' The format always prints two decimals, so 100 becomes 100.00 and 8.4
                        ' becomes 8.40, with the culture's decimal separator.
                        snetto = netto.ToString("#0.#0")
                    End If

                    ' Without a gross price, snetto stays empty and both price cells hold only the
                    ' euro sign.
                    data.Rows.Add(ID_Artikel, Bezeichnung, MwSt, bruttopreis & " €", [ME], snetto & " €")


                Loop
            End If
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try

        Return data.DefaultView
    End Function
End Class
