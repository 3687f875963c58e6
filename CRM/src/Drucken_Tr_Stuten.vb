Imports System.Drawing.Printing
Imports ReportPrinting

''' <summary>
''' Druck: alle tragenden Stuten (Status 2, Stute, Trächtig = J in Email_3) mit der letzten Besamung,
''' dem möglichen Abfohltermin (340 Tage danach, wie in der Pferdekarte) und den Tagen bis dahin.
''' </summary>
Public Class Drucken_Tr_Stuten
    Implements IReportMaker

    ''' <summary>
    ''' Set by DBconnect, which must run before Tragende_Stuten, since that function opens conn and
    ''' runs cmd without creating them.
    ''' </summary>
    Private conn, cmd, reader As Object
    Private DatenbankString As String

    Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1()
        cmd = db.Command_1()
        reader = db.DataReader_1()
        DatenbankString = db.Datenbankstring()
    End Function

    ''' <summary>
    ''' DBconnect comes first because the table data is read while AddTable runs. TextStyle values
    ''' are shared through the type, so ResetStyles clears sizes and brushes left by another report.
    ''' </summary>
    Public Sub MakeDocument(reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 14
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        TextStyle.TableHeader.Size = 10
        TextStyle.TableRow.Size = 10
        reportDocument.DefaultPageSettings.Landscape = False
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim report As New ReportBuilder(reportDocument)
        report.AddPageHeader("Tragende Stuten - Tage bis zum Abfohltermin", HorizontalAlignment.Left)
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", Date.Today.ToShortDateString)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()
        report.DefaultTablePen = Nothing
        report.StartLinearLayout(Direction.Horizontal)
        ' The table takes the full layout width. The first argument of each AddColumn must match a
        ' column name in Tragende_Stuten's DataTable.
        report.AddTable(Tragende_Stuten, True, 100)
        report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        ' Widths are relative and add up to 6.1, so "Stute" gets 2 / 6.1, about 33 %.
        report.AddColumn("Stute", "Stute", 2, False)
        report.AddColumn("Lebensnummer", "Lebensnummer", 1.5, False)
        report.AddColumn("Besamung", "Letzte Besamung", 1, False)
        report.AddColumn("Abfohltermin", "Abfohltermin", 1, False)
        report.AddColumn("Tage", "Tage", 0.6, False)
        report.FinishLinearLayout()
    End Sub

    Public Function Tragende_Stuten() As DataView
        Dim Tabelle As New DataTable("Stuten")
        ' All columns are strings, so the "k.A." text and the empty Tage value fit any row.
        For Each Spalte In {"Stute", "Lebensnummer", "Besamung", "Abfohltermin", "Tage"}
            Tabelle.Columns.Add(Spalte, GetType(String))
        Next
        Dim Stuten As New DataTable
        Dim Besamungen As New DataTable
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT ID_Kontakt, Namen, Firma1 FROM Kontakt WHERE Status = '2' and Strasse = '1' and Email_3 = 'J' order by Namen;"
            reader = cmd.ExecuteReader()
            Stuten.Load(reader)
            reader.Close()
            ' Rows arrive newest first, and the loop below takes the first match for each mare as
            ' her last insemination.
            cmd.CommandText = "SELECT Kontakt_Termine.ID_Kontakt, Termine.Datum, Termine.UNIXTime FROM Kontakt_Termine JOIN Termine ON Termine.ID_Termine = Kontakt_Termine.ID_Termine WHERE Termine.Terminart = '6' or Termine.Terminart = '7' order by Termine.UNIXTime desc;"
            reader = cmd.ExecuteReader()
            Besamungen.Load(reader)
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Drucken tragende Stuten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        For Each s As DataRow In Stuten.Rows
            ' The ID is inserted as an integer into the DataTable filter expression.
            Dim Letzte() As DataRow = Besamungen.Select("ID_Kontakt = " & CInt(s("ID_Kontakt")))
            Dim Datum As Date
            ' A mare with no matching appointment, or a Datum that does not parse, gets a "k.A."
            ' row with an empty Tage value.
            If Letzte.Length > 0 AndAlso Date.TryParse(Letzte(0)("Datum").ToString, Datum) Then
                Dim Abfohlen As Date = Datum.AddDays(340)
                ' Tage counts whole days from today to the foaling date. An insemination 300 days
                ' ago gives 340 - 300 = 40, and a past foaling date gives a negative number.
                Tabelle.Rows.Add(s("Namen").ToString, s("Firma1").ToString, Datum.ToShortDateString, Abfohlen.ToShortDateString, CStr((Abfohlen - Date.Today).Days))
            Else
                Tabelle.Rows.Add(s("Namen").ToString, s("Firma1").ToString, "k.A.", "k.A.", "")
            End If
        Next
        Return Tabelle.DefaultView
    End Function

End Class
