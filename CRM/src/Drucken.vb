' Builds two printable reports with the ReportPrinting library: a phone list of contacts and a
' landscape medication list for one horse. Each class implements IReportMaker. Its MakeDocument
' first calls DBconnect to take connection, command and reader objects plus the connection string
' from DBinterface. It then sets the shared TextStyle defaults, margins, header and footer, and
' adds tables filled by the class's own GetData functions. Those functions run while the layout is
' built: each opens the connection, fills a string-only DataTable from a SELECT and returns its
' DefaultView. The public fields ID_Kontakt and Kontaktkategorie feed the queries and headers, so
' the caller sets them before printing.
Imports System.Drawing.Printing
Imports ReportPrinting

Public Class Drucken_Kontakt_Telefonliste
    Implements IReportMaker

    ''' <summary>
    ''' Declared without a type, so these hold Object and every call on them is late bound;
    ''' DBconnect fills them, and it has to run before any query.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' Chooses the filter in GetDataTelefonliste: -1, -3, -4 and -5 pick special lists, 0 means all
    ''' status 1 contacts outside category -2, and any other value means a single category.
    ''' </summary>
    Public Kontaktkategorie As Integer

    ''' <summary>
    ''' Copies the first and second connection, command and reader from a new DBinterface, plus its
    ''' connection string, into the fields; callers ignore the return value and use it only for this
    ''' effect.
    ''' </summary>
    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        conn2 = DB.Connection_2
        cmd2 = DB.Command_2
        reader2 = DB.DataReader_2
        DatenbankString = DB.Datenbankstring


    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()
        ' TextStyle settings are shared, so they are reset first so that sizes or brushes set by
        ' another report do not carry over into this one.
        TextStyle.ResetStyles()

        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8

        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        TextStyle.TableHeader.Size = 12
        TextStyle.TableRow.Size = 12
        ' Margins come from the user settings, so every report in this document prints with the
        ' same page borders.
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim builder As New ReportBuilder(reportDocument)

        builder.AddPageHeader("Telefonliste", ReportPrinting.HorizontalAlignment.Left)
        ' The footer has left, middle and right parts: the version string, the page number in
        ' place of %p, and today's date in the current culture's short format.
        builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + Date.Today.ToShortDateString())
        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()

        builder.DefaultTablePen = Nothing
        builder.StartLinearLayout(ReportPrinting.Direction.Vertical)

        'schriftstile, die wir nochmal öfters brauchen
        Dim textheaderstyle As New TextStyle(TextStyle.TableHeader)
        textheaderstyle.BackgroundBrush = Nothing
        textheaderstyle.Brush = System.Drawing.Brushes.White

        Dim textheaderstyleothercolor As New TextStyle(TextStyle.TableHeader)
        textheaderstyleothercolor.BackgroundBrush = Nothing
        textheaderstyleothercolor.Brush = System.Drawing.Brushes.Black

        builder.DefaultTablePen = Nothing

        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' GetDataTelefonliste runs here, so the database is queried while the layout is built; its
        ' column names 1 to 4 are what the AddColumn calls below bind to.
        builder.AddTable(GetDataTelefonliste, True, 100)
        ' Only the line under the header uses the normal pen; rows and the table's bottom edge get
        ' thin gray lines.
        builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen

        builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        builder.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' Each call maps a DataTable column name to a printed header, all with the same width
        ' value 1.
        builder.AddColumn("1", "Name", 1, False, True)
        builder.AddColumn("2", "Telefon", 1, False, True)
        builder.AddColumn("3", "Telefon 2", 1, False, True)
        builder.AddColumn("4", "Mobil", 1, False, True)

        builder.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Returns one string row per contact that has at least one usable number, in the order the
    ''' query delivers them.
    ''' </summary>
    Private Function GetDataTelefonliste() As System.Data.DataView
        Dim tbl As Data.DataTable = New Data.DataTable("Kopf")
        tbl.Columns.Add("1", GetType(String))
        tbl.Columns.Add("2", GetType(String))
        tbl.Columns.Add("3", GetType(String))
        tbl.Columns.Add("4", GetType(String))

        Dim sel As String = "SELECT * FROM Kontakt where Status < '2' order by Namen;"
        Select Case Kontaktkategorie
            Case 0
                sel = "SELECT * FROM Kontakt WHERE Status < '2' order by Nachname;"
            Case Else
                sel = "SELECT * FROM Kontakt WHERE Kategorie ='" & Kontaktkategorie & "' and Status < '2' order by Nachname;"
        End Select
        ' Cases: -3, -4 and -5 list contacts whose SB3, SB4 or SB5 flag is 'J'; -1 lists status 3;
        ' 0 lists status 1 outside category -2; any other value lists status 1 in that category,
        ' e.g. 7 gives Kategorie ='7'.
        Select Case Kontaktkategorie
            Case -3
                sel = "SELECT * FROM Kontakt WHERE SB3 ='J' order by Nachname;"
            Case -4
                sel = "SELECT * FROM Kontakt WHERE SB4 ='J' order by Nachname;"
            Case -5
                sel = "SELECT * FROM Kontakt WHERE SB5 ='J' order by Nachname;"
            Case -1
                sel = "SELECT * FROM Kontakt WHERE Status ='3' order by Nachname;"
            Case 0
                sel = "SELECT * FROM Kontakt WHERE (Status ='1' and Kategorie <>'-2') order by Nachname;"
            Case Else
                sel = "SELECT * FROM Kontakt WHERE Kategorie ='" & Kontaktkategorie & "' and Status ='1' order by Nachname;"

        End Select

        Dim hasrows As Boolean
        Dim printable As Boolean

        Try
            ' Relies on DBconnect having filled conn, cmd and DatenbankString beforehand.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sel
            reader = cmd.ExecuteReader()
            hasrows = reader.HasRows


            If hasrows Then
                While reader.Read()
                    printable = False

                    Dim Name As String
                    Dim Telefon As String
                    Dim Telefon2 As String
                    Dim Handy As String

                    ' Assigning a reader value to a String throws on DBNull; that exception ends
                    ' the loop and is shown by MsgBox, and the rows added before it are still
                    ' returned.
                    Name = reader.Item("Namen")
                    Telefon = reader.Item("Telefon")
                    Telefon2 = reader.Item("Telefon_2")
                    Handy = reader.Item("Handy")

                    ' A row is only printed if at least one of the three numbers is longer than 3
                    ' characters without spaces, e.g. "1 23" alone is dropped and "0123" is kept.
                    If Telefon.Replace(" ", "").Length > 3 Then printable = True
                    If Telefon2.Replace(" ", "").Length > 3 Then printable = True
                    If Handy.Replace(" ", "").Length > 3 Then printable = True
                    If printable = True Then
                        tbl.Rows.Add(Name, Telefon, Telefon2, Handy)
                    End If

                End While

            End If


            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs whether the read succeeded or failed, so the connection is closed on both
            ' paths.
            conn.Close()
        End Try

        ' The view has no sort set, so rows keep their insertion order, which is the query's
        ' Nachname order.
        Return tbl.DefaultView
    End Function


End Class


''' <summary>
''' Prints one horse's medication history in landscape: a header block with name, life number and
''' sex, then every medication of that horse, newest first.
''' </summary>
Public Class Drucken_Medikation_Pferd
    Implements IReportMaker

    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String
    ''' <summary>
    ''' Key of the horse's Kontakt row; the page header, GetDataKopfdaten and the medication query
    ''' all read it.
    ''' </summary>
    Public ID_Kontakt As Integer

    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        conn2 = DB.Connection_2
        cmd2 = DB.Command_2
        reader2 = DB.DataReader_2
        DatenbankString = DB.Datenbankstring


    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()
        TextStyle.ResetStyles()

        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 9

        ' Landscape gives the nine columns of the medication table more width.
        reportDocument.DefaultPageSettings.Landscape = True
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim builder As New ReportBuilder(reportDocument)

        Dim PInfo As New PferdeInfo

        builder.AddPageHeader("Medikationen für " + PInfo.Get_Pferd_Namen_String(ID_Kontakt) + " - " + PInfo.Get_Pferd_Lebensnummer_String(ID_Kontakt), ReportPrinting.HorizontalAlignment.Left)
        builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + Date.Today.ToShortDateString())
        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()

        builder.DefaultTablePen = Nothing
        builder.StartLinearLayout(ReportPrinting.Direction.Vertical)

        'schriftstile, die wir nochmal öfters brauchen

        Dim textheaderstyleothercolor As New TextStyle(TextStyle.TableHeader)
        ' White text with no background, used for the placeholder headers 1 to 4 of the header
        ' block.
        textheaderstyleothercolor.BackgroundBrush = Nothing
        textheaderstyleothercolor.Brush = System.Drawing.Brushes.White

        'tabelle 1 - kopfdaten
        builder.AddTable(GetDataKopfdaten, True)
        ' Columns 1 and 2 get widths 1.5 and 4 for labels and values; columns 3 and 4 get 0.1 and
        ' receive the space strings from GetDataKopfdaten.
        builder.AddColumn("1", "1", 1.5)
        builder.CurrentColumn.HeaderTextStyle = textheaderstyleothercolor
        builder.AddColumn("2", "2", 4)
        builder.CurrentColumn.HeaderTextStyle = textheaderstyleothercolor
        builder.AddColumn("3", "3", 0.1, False, True)
        builder.CurrentColumn.HeaderTextStyle = textheaderstyleothercolor
        builder.AddColumn("4", "4", 0.1, False, True)
        builder.CurrentColumn.HeaderTextStyle = textheaderstyleothercolor

        'tabelle 2 - medikationen
        builder.DefaultTablePen = Nothing
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        ' GetDataMedikationen runs here, so its query runs while the layout is built.
        builder.AddTable(GetDataMedikationen, True, 100)

        builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        builder.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' Adds a column for each column of the view, so the order and names set in
        ' GetDataMedikationen decide the printed columns and their headers.
        builder.AddAllColumns(1, True, True)
        builder.FinishLinearLayout()
    End Sub


    ''' <summary>
    ''' Declared without a return type but returns a DataView; every column is a String because each
    ''' value is decrypted text.
    ''' </summary>
    Public Function GetDataMedikationen()

        'Medikation
        Dim tbl As Data.DataTable = New DataTable("Data")
        Dim NeueSpalte_Datum As DataColumn
        NeueSpalte_Datum = New DataColumn("Datum")
        NeueSpalte_Datum.DataType = GetType(String)


        Dim NeueSpalte_Bezeichnung As DataColumn
        NeueSpalte_Bezeichnung = New DataColumn("Bezeichnung")
        NeueSpalte_Bezeichnung.DataType = GetType(String)

        Dim NeueSpalte_Menge As DataColumn
        NeueSpalte_Menge = New DataColumn("Menge")
        NeueSpalte_Menge.DataType = GetType(String)

        Dim NeueSpalte_Wirkstoff As DataColumn
        NeueSpalte_Wirkstoff = New DataColumn("Wirkstoff")
        NeueSpalte_Wirkstoff.DataType = GetType(String)

        Dim NeueSpalte_Standort As DataColumn
        NeueSpalte_Standort = New DataColumn("Standort")
        NeueSpalte_Standort.DataType = GetType(String)

        Dim NeueSpalte_Wartezeit As DataColumn
        NeueSpalte_Wartezeit = New DataColumn("Wartezeit")
        NeueSpalte_Wartezeit.DataType = GetType(String)

        Dim NeueSpalte_Beleg As DataColumn
        NeueSpalte_Beleg = New DataColumn("Belegnummer")
        NeueSpalte_Beleg.DataType = GetType(String)

        Dim NeueSpalte_Verabreicher As DataColumn
        NeueSpalte_Verabreicher = New DataColumn("Verabreicher")
        NeueSpalte_Verabreicher.DataType = GetType(String)

        Dim NeueSpalte_Bemerkung As DataColumn
        NeueSpalte_Bemerkung = New DataColumn("Bemerkung")
        NeueSpalte_Bemerkung.DataType = GetType(String)


        tbl.Columns.Add(NeueSpalte_Datum)
        tbl.Columns.Add(NeueSpalte_Bezeichnung)
        tbl.Columns.Add(NeueSpalte_Menge)
        tbl.Columns.Add(NeueSpalte_Wirkstoff)
        tbl.Columns.Add(NeueSpalte_Standort)
        tbl.Columns.Add(NeueSpalte_Wartezeit)
        tbl.Columns.Add(NeueSpalte_Beleg)
        tbl.Columns.Add(NeueSpalte_Verabreicher)
        tbl.Columns.Add(NeueSpalte_Bemerkung)

        Dim hasrows As Boolean
        Dim customdate As Date

        ' One AEScrypt instance decrypts every field of every row below.
        Dim Crypter8 = New AEScrypt

        ' Joins each medication through Pferd_Medi to the horse's Kontakt row and sorts by
        ' Medi_DatumUNIX descending, so the newest entry prints first.
        Dim sel As String = "SELECT * FROM Medikation JOIN Pferd_Medi ON Medikation.ID_Medi = Pferd_Medi.Medi_ID_Medi JOIN Kontakt ON Kontakt.ID_Kontakt = Pferd_Medi.Medi_ID_Kontakt where Kontakt.ID_Kontakt = '" & ID_Kontakt & "' order by Medikation.Medi_DatumUNIX desc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sel
            reader = cmd.ExecuteReader()
            hasrows = reader.HasRows
            With tbl.Rows
                If hasrows Then
                    Do While reader.Read()
                        Dim ID_Medi As Integer
                        ' ID_Medi is read first because it is passed to each DecryptString call
                        ' for this row, so every field is decrypted with its own record's ID.
                        ID_Medi = reader.Item("ID_Medi")

                        ' The decrypted text is converted implicitly to a Date and then printed in
                        ' the current culture's short date format; text that cannot be converted
                        ' throws and lands in the Catch.
                        customdate = Crypter8.DecryptString(reader.Item("Medi_Datum"), ID_Medi)
                        .Add(customdate.ToShortDateString,
                             Crypter8.DecryptString(reader.Item("Medi_Bezeichnung"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Menge"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Wirkstoff"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Standort"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Wartezeit"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Beleg"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Verabreicher"), ID_Medi),
                             Crypter8.DecryptString(reader.Item("Medi_Bemerkung"), ID_Medi)
                             )

                    Loop
                End If

                reader.Close()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            ' After a failure inside the loop the reader would otherwise stay open; it is closed
            ' here before Finally closes the connection.
            reader.Close()

        Finally

            conn.Close()
        End Try

        Return tbl.DefaultView


    End Function
    ''' <summary>
    ''' Builds the header block as one table with a single data row, where each cell holds three
    ''' lines joined by vbLf.
    ''' </summary>
    Private Function GetDataKopfdaten() As System.Data.DataView
        Dim PInfo As New PferdeInfo
        Dim Spalte_1 As String
        Dim Spalte_2 As String


        ' Labels and values are built in the same order, name, life number and sex, so line n of
        ' column 1 sits beside line n of column 2.
        Spalte_1 = "Name des Pferdes: " + vbLf + "Lebensnummer: " + vbLf + "Geschlecht: "
        Spalte_2 = PInfo.Get_Pferd_Namen_String(ID_Kontakt) + vbLf + PInfo.Get_Pferd_Lebensnummer_String(ID_Kontakt) + vbLf + PInfo.Get_Pferd_Geschlecht(ID_Kontakt)

        Dim tbl As Data.DataTable = New Data.DataTable("Kopf")
        tbl.Columns.Add("1", GetType(String))
        tbl.Columns.Add("2", GetType(String))
        tbl.Columns.Add("3", GetType(String))
        tbl.Columns.Add("4", GetType(String))

        ' The long space strings give columns 3 and 4 content to lay out, although they show
        ' nothing.
        tbl.Rows.Add(Spalte_1, Spalte_2, "                                                    ", "                                                    ")
        ' A row of single spaces adds blank room between the header block and the medication
        ' table.
        tbl.Rows.Add(" ", " ", " ", " ")

        Return tbl.DefaultView
    End Function

End Class
