''' <summary>
''' Builds a printable horse card. MakeDocument sets the shared text styles and margins, adds a page
''' header and footer, and then appends one table for each section whose public flag is set, always
''' in the same order. Each table comes from a GetData function that fills a DataTable of string
''' columns and returns its DefaultView. The values come from PferdeInfo helpers, from public
''' fields, or from queries over Kontakt, Kontakt_Termine and Termine. The caller must set
''' ID_Kontakt, the section flags, and fields such as ID_Besitzer, ID_Züchter, PferdGeschlecht and
''' Pferdebemerkung before printing. DBconnect fills two connection, command and reader sets that
''' all GetData functions share, so a lookup can run inside another query's read loop.
''' </summary>
Public Class Drucken_Pferdekarte : Implements ReportPrinting.IReportMaker

    ''' <summary>
    ''' Late-bound database objects filled by DBconnect. This first set runs the outer query of each
    ''' GetData function.
    ''' </summary>
    Dim conn
    ''' <summary>
    ''' The second set runs the lookups nested inside the outer read loops, while the first reader
    ''' is still open on the other connection.
    ''' </summary>
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    ''' <summary>
    ''' Copied from DBInterface and assigned to a connection's ConnectionString before every Open.
    ''' </summary>
    Dim DatenbankString As String

    ''' <summary>
    ''' The Kontakt row of the horse being printed. The header, every PferdeInfo call and every
    ''' outer query are keyed on this value.
    ''' </summary>
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' Compared with "0" in GetDataBesitzerZuechter, where "0" skips the owner lookup. The empty
    ''' default is not "0", so the lookup still runs when the field is left unset.
    ''' </summary>
    Public ID_Besitzer As String = String.Empty
    Public ID_TA As String = String.Empty
    Public ID_Schmied As String = String.Empty
    Public ID_Züchter As String = String.Empty
    ''' <summary>
    ''' Parsed in GetDataNachkommen, where the value 1 selects the mare branch.
    ''' </summary>
    Public PferdGeschlecht As String = String.Empty
    ''' <summary>
    ''' Printed unchanged as the middle row of the remarks table.
    ''' </summary>
    Public Pferdebemerkung As String = String.Empty
    Public Pensionspferd As Boolean
    Public Datum_Anfang As Date
    Public Datum_Ende As Date

    Dim bem As String

    Public cbdeckblatt As Boolean
    ''' <summary>
    ''' Each of these flags, when True, adds its section in MakeDocument. Sections appear in the
    ''' fixed order of that method, whatever order the flags are set in.
    ''' </summary>
    Public cbstammdaten As Boolean
    Public cbstammbaum As Boolean
    Public cbbemerbungen As Boolean
    Public cbimpfungen As Boolean
    Public cbwurmkur As Boolean
    Public cbschmiedtermin As Boolean
    Public cbtierarzt As Boolean
    Public cbprüfungen As Boolean
    Public cbbeitt As Boolean
    Public cbmedikation As Boolean
    Public cbnachkommen As Boolean
    Public cbdeckdaten As Boolean

    ''' <summary>
    ''' Creates a new DBInterface on every call and replaces all six shared objects and the
    ''' connection string. MakeDocument calls it first, and GetDataBesitzerZuechter and
    ''' GetDataStambaum call it again, so the queries after them run on the fresh objects.
    ''' </summary>
    Public Function DBconnect()
        Dim DBconn As New DBInterface

        conn = DBconn.Connection_1
        cmd = DBconn.Command_1
        reader = DBconn.DataReader_1

        ' A separate connection is needed because the nested lookups execute while a reader on the
        ' first connection has not yet been closed.
        conn2 = DBconn.Connection_2
        cmd2 = DBconn.Command_2
        reader2 = DBconn.DataReader_2

        DatenbankString = DBconn.Datenbankstring

    End Function

    ''' <summary>
    ''' Order matters here. Connections are prepared first, then styles, margins, header and footer.
    ''' The sections are added inside a linear layout that must be finished at the end. Each GetData
    ''' function runs only when its section flag is set.
    ''' </summary>
    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument


        ' Must run before any GetData call, since those functions use conn, cmd and their readers
        ' without creating them.
        DBconnect()

        ' Mit .Normal.Size werden z.B. alle Schriftgrößen festgelegt.

        ReportPrinting.TextStyle.ResetStyles()

        ' These styles are shared statics of the report library, so the sizes set here apply to
        ' every section added below. The reset call just above keeps changes from an earlier print
        ' job from carrying over.
        ReportPrinting.TextStyle.Normal.Size = 12
        ReportPrinting.TextStyle.PageHeader.Size = 16
        ReportPrinting.TextStyle.PageHeader.Bold = True
        ReportPrinting.TextStyle.PageFooter.Size = 8
        ' Later sections assign this gray header background again on the same shared style before
        ' each of their tables.
        ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        ReportPrinting.TextStyle.TableHeader.Size = 12
        ReportPrinting.TextStyle.TableRow.Size = 10


        ' Ränder hier :-)

        reportDocument.DefaultPageSettings.Margins = New  _
        Printing.Margins(My.Settings.Druck_Left _
                        , My.Settings.Druck_Right _
                        , My.Settings.Druck_Top _
                        , My.Settings.Druck_Bottom)


        ' ReportBuilder zeichnet in das reportDocument alle Elemente, die ihm
        ' befohlen werden.

        Dim page As New ReportPrinting.ReportBuilder(reportDocument)
        ' The newline variable below is reused. A new SectionLine object is created for each
        ' separator.
        Dim space As ReportPrinting.SectionText
        Dim newline As ReportPrinting.SectionLine


        '-----------------------------------------
        ' Kopfdaten des Dokuments einfügen
        '-----------------------------------------

        Dim helper As PferdeInfo = New PferdeInfo

        ' The header title combines the horse's name and Lebensnummer, each fetched by its own
        ' PferdeInfo lookup on ID_Kontakt.
        page.AddPageHeader("Pferdekarte von " & helper.Get_Pferd_Namen_String(Me.ID_Kontakt) & " - " & helper.Get_Pferd_Lebensnummer_String(Me.ID_Kontakt), ReportPrinting.HorizontalAlignment.Left)

        ' The footer has three parts: the program version on the left, the "%p" page-number
        ' placeholder of the report library in the middle, and today's date in short format on the
        ' right.
        page.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)

        '--------------------------------------------
        ' Kopf- und Fußzeile mit Linien abschließen.
        '--------------------------------------------
        page.AddPageHeaderLine()
        page.AddPageFooterLine()

        ' With no default pen, tables get only the lines set explicitly on page.Table below, such
        ' as the header bottom and gray row lines.
        page.DefaultTablePen = Nothing

        ' All sections below are added inside this layout, which FinishLinearLayout closes at the
        ' end of the method. Each section adds its own separator line and blank text section to
        ' set it apart from the next.
        page.StartLinearLayout(ReportPrinting.Direction.Horizontal)


        '----------------------------------------------------
        ' Jede Tabelle mit Linien und weißem Hintergrund
        '-----------------------------------------------------
        Dim style As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableHeader)
        style.BackgroundBrush = Nothing
        style.Brush = Brushes.White

        Dim styleklein As New ReportPrinting.TextStyle(ReportPrinting.TextStyle.TableHeader)
        styleklein.BackgroundBrush = Nothing
        styleklein.Brush = Brushes.Black


        'Stammdaten
        If cbstammdaten = True Then

            ' GetDataKopfdaten supplies string columns named "1" to "6". The AddColumn calls below
            ' bind to those names, so a column renamed there no longer matches here.
            page.AddTable(GetDataKopfdaten, True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen

            ' Only the first column carries a heading. The other five use a single space, so the
            ' header row reads as one title over the label/value grid.
            page.AddColumn("1", "Allgemeine Daten", 2, False, True)
            page.AddColumn("2", " ", 2, False, True)
            page.AddColumn("3", " ", 2, False, True)
            page.AddColumn("4", " ", 2, False, True)
            page.AddColumn("5", " ", 2, False, True)
            page.AddColumn("6", " ", 2, False, True)

            ' Each section ends with a vertical SectionLine followed by a blank text section,
            ' which opens space before the next table.
            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)
            page.AddTextSection(" ")

            ' Two columns, Besitzer and Züchter. AddAllColumns takes their headings from the
            ' DataTable column names.
            page.AddTable(GetDataBesitzerZuechter, True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen

            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)
            page.AddTextSection(" ")
        End If

        'Stammbaum
        If cbstammbaum = True Then
            ' Four columns, one per generation. The column keys "1" to "4" must match the names
            ' used in GetDataStambaum.
            page.AddTable(GetDataStambaum, True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen

            page.AddColumn("1", "Stammbaum      ", 2, False, True)
            page.AddColumn("2", "               ", 2, False, True)
            page.AddColumn("3", "               ", 2, False, True)
            page.AddColumn("4", "               ", 2, False, True)


            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)
            page.AddTextSection(" ")

        End If

        'Bemerkungen
        If cbbemerbungen = True Then
            ' Binds to the single "Bemerkungen" column but prints the longer heading given here.
            page.AddTable(GetDataBemerkungen, True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen

            page.AddColumn("Bemerkungen", "Bemerkungen zum Pferd", 2, True, True)


            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)
            page.AddTextSection(" ")
        End If

        ' Nachkommen
        If cbnachkommen = True Then
            ' The section title is a plain text section above the table rather than a table
            ' header.
            page.AddTextSection("Nachkommen")

            page.DefaultTablePen = Nothing
            ' The header background is reassigned on the shared static style before each of these
            ' tables, so every section gets the gray header.
            ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

            page.AddTable(GetDataNachkommen, True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            ' Row separators and the bottom border are drawn gray at the width of the document's
            ' thin pen. The header bottom uses the normal pen.
            page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)
        End If

        ' DeckDaten
        If cbdeckdaten = True Then
            ' A sex ID of 0 prints the list of mares this horse covered, from GetDataDeckliste. A
            ' value of 1 prints who covered this horse, from GetDataStutenDeckdaten. Any other
            ' value prints neither table, and the ID is looked up separately for each test.
            If helper.Get_Pferd_Geschlecht_ID(Me.ID_Kontakt) = 0 Then

                page.AddTextSection("Stuten die gedeckt wurden")

                page.DefaultTablePen = Nothing
                ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

                page.AddTable(GetDataDeckliste, True, 100)
                page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
                page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                page.AddAllColumns(1, True, True)

                newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
                page.AddSection(newline)

                page.AddTextSection(" ")
            End If

            ' The 1 branch matches the mare case in GetDataNachkommen, where PferdGeschlecht 1
            ' also selects the mare query.
            If helper.Get_Pferd_Geschlecht_ID(Me.ID_Kontakt) = 1 Then

                page.AddTextSection("Wurde gedeckt von")

                page.DefaultTablePen = Nothing
                ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

                page.AddTable(GetDataStutenDeckdaten, True, 100)
                page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
                page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
                page.AddAllColumns(1, True, True)

                newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
                page.AddSection(newline)

                page.AddTextSection(" ")

            End If
        End If

        'Termine
        If cbtierarzt = True Then
            page.AddTextSection("Tierarzttermine allgemein")

            page.DefaultTablePen = Nothing
            ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

            ' Typ 6 selects general vet appointments of Terminart 12 in GetDataTermine.
            page.AddTable(GetDataTermine(6), True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)

        End If

        'Impfungen
        If cbimpfungen = True Then
            page.AddTextSection("Impfungen")

            page.DefaultTablePen = Nothing
            ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

            ' Typ 1 selects completed vaccination appointments of Terminart 1.
            page.AddTable(GetDataTermine(1), True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)

        End If

        'Wurmkuuren
        If cbwurmkur = True Then
            page.AddTextSection("Wurmkuren")

            page.DefaultTablePen = Nothing
            ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

            ' Typ 3 selects completed worming appointments of Terminart 3.
            page.AddTable(GetDataTermine(3), True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)


        End If


        'Schmied
        If cbschmiedtermin = True Then

            'Termine
            page.AddTextSection("Schmiedtermine")

            page.DefaultTablePen = Nothing
            ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

            ' Typ 2 selects completed farrier appointments of Terminart 2, dated up to today.
            page.AddTable(GetDataTermine(2), True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)


        End If

        'Ausbildung/Training
        If cbbeitt = True Then
            page.AddTextSection("Ausbildung/ Training")

            page.DefaultTablePen = Nothing
            ReportPrinting.TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

            ' Typ 4 selects completed training appointments of Terminart 11, dated up to today.
            ' Their fourth column names a program user instead of linked contacts.
            page.AddTable(GetDataTermine(4), True, 100)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            page.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            page.AddAllColumns(1, True, True)

            newline = New ReportPrinting.SectionLine(ReportPrinting.Direction.Vertical, 8)
            page.AddSection(newline)


        End If

        ' Closes the layout opened before the sections. Every section must be added before this
        ' call.
        page.FinishLinearLayout()

    End Sub

    'Alle Termine eines Pferdes
    Private Function GetDataTermine(ByVal Typ As Integer) As DataView

        ' Typ chooses both the fourth column and the query. For example, Typ 2 adds a "Schmied"
        ' column whose name becomes the printed header, and its query selects Terminart 2. Rows
        ' always carry four values, so every handled case must add the fourth column first.
        Dim tabelle As New DataTable("Termine")

        ' These three columns are common to every kind. The row values below are filled from
        ' Datum, Betreff and Beschreibung, in that order.
        tabelle.Columns.Add("Datum", GetType(String))
        tabelle.Columns.Add("Betreff", GetType(String))
        tabelle.Columns.Add("Bemerkung", GetType(String))

        Dim hasrows As Boolean
        Dim Kontaktinfo As String
        Dim ID_Termine As String

        ' Used only to fill the fourth column for each appointment row.
        Dim termin As TerminInfo = New TerminInfo
        Dim user As BenutzerInfo = New BenutzerInfo

        Dim command As String

        Try
            ' The shared connection is reconfigured on each call, since DBconnect may have
            ' replaced it with a fresh object.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            Select Case Typ
                Case 1
                    'Impfungen
                    tabelle.Columns.Add("Impfungen", GetType(String))
                    ' Joins the horse's contact to its linked appointments and keeps only
                    ' Terminart 1 with Status 2, sorted newest first by UNIXTime. The horse ID is
                    ' inserted as a quoted literal.
                    command = "SELECT Kontakt.ID_Kontakt,Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
                    "FROM Kontakt " & _
                    "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                    "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                    "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and Termine.Terminart='1' and Termine.Status='2') " & _
                    "order by Termine.UNIXTime desc;"
                Case 2
                    'Schmiede
                    tabelle.Columns.Add("Schmied", GetType(String))
                    ' Besides Terminart 2 and Status 2, this keeps only rows whose UNIXTime is at
                    ' or before the value Funktionen.GetTimestamp returns for today's date, so
                    ' later appointments are not listed.
                    command = "SELECT Kontakt.ID_Kontakt,Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
                    "FROM Kontakt " & _
                    "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                    "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                    "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and Termine.Terminart='2' and Termine.Status='2' and Termine.UNIXTime <= '" & Funktionen.GetTimestamp(Date.Today.ToString) & "') " & _
                    "order by Termine.UNIXTime desc;"
                Case 3
                    'Wurmkur
                    tabelle.Columns.Add("Verabreicher", GetType(String))
                    ' Same filter as vaccinations, with Terminart 3 and no date limit.
                    command = "SELECT Kontakt.ID_Kontakt,Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
                    "FROM Kontakt " & _
                    "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                    "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                    "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and Termine.Terminart='3' and Termine.Status='2') " & _
                    "order by Termine.UNIXTime desc;"
                Case 4
                    'Ausbildung
                    tabelle.Columns.Add("Ausbildung", GetType(String))
                    ' Keeps Terminart 11 with Status 2, up to today's timestamp, newest first.
                    command = "SELECT Kontakt.ID_Kontakt,Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
                        "FROM Kontakt " & _
                        "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Pferd " & _
                        "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                        "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and Termine.Terminart='11' and Termine.Status='2' and Termine.UNIXTime <= '" & Funktionen.GetTimestamp(Date.Today.ToString) & "') " & _
                        "order by Termine.UNIXTime desc;"
                Case 5

                Case 6
                    'Tierarzt
                    tabelle.Columns.Add("TA_Allgemein", GetType(String))
                    ' Unlike the other kinds, this accepts any Status of 1 or more and applies no
                    ' date limit, so open appointments of Terminart 12 are listed too.
                    command = "SELECT Kontakt.ID_Kontakt,Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
                    "FROM Kontakt " & _
                    "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                    "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                    "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and Termine.Terminart='12' and Termine.Status >='1') " & _
                    "order by Termine.UNIXTime desc;"
            End Select

            ' The connection is opened only after the case has set the command text, and the
            ' Finally block closes it.
            conn.Open()
            cmd.CommandText = command
            reader = cmd.ExecuteReader()
            ' When the query returns no rows, the loop is skipped and an empty table with its four
            ' headers is returned.
            hasrows = reader.HasRows
            If hasrows = True Then
                Do While reader.Read() = True

                    ' The appointment ID drives the lookup of the fourth column for this row.
                    ID_Termine = reader.Item("ID_Termine")
                    Select Case Typ
                        Case 4
                            ' For training, the appointment yields a user ID, which is then turned
                            ' into that user's display string.
                            Kontaktinfo = termin.Termin_EquusUser_Int(CInt(ID_Termine))
                            Kontaktinfo = user.Get_Benutzer_String(CInt(Kontaktinfo))
                        Case Else
                            ' For every other kind, the fourth column lists the contacts attached
                            ' to the appointment, as formatted by TerminInfo.
                            Kontaktinfo = termin.Termin_Auflistung_Kontakte_zu_einem_Termin(CInt(ID_Termine))
                    End Select

                    ' The value added under "Bemerkung" is the appointment's Beschreibung field.
                    tabelle.Rows.Add(reader.Item("Datum"), reader.Item("Betreff"), reader.Item("Beschreibung"), Kontaktinfo)
                Loop
            End If
            reader.Close()

        Catch ex As Exception
            ' On any error a warning is shown, and the rows read before the failure are still
            ' returned.
            MessageBox.Show(ex.Message, "Fehler: Get_Data_Termine", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try

        Return tabelle.DefaultView
    End Function

    ''' <summary>
    ''' Lays the horse's master data out as label, value, gap, label, value, gap across six columns.
    ''' Each value is a separate PferdeInfo lookup on ID_Kontakt.
    ''' </summary>
    Private Function GetDataKopfdaten() As DataView

        Dim helper As PferdeInfo = New PferdeInfo
        'Grund DataTable erzeugen
        Dim tabelle As New DataTable("Kopf")

        'Spalten mit Namen hinzufügen.
        tabelle.Columns.Add("1", GetType(String))
        tabelle.Columns.Add("2", GetType(String))
        tabelle.Columns.Add("3", GetType(String))
        tabelle.Columns.Add("4", GetType(String))
        tabelle.Columns.Add("5", GetType(String))
        tabelle.Columns.Add("6", GetType(String))


        ' Blank rows at the top and bottom pad the table inside its borders.
        tabelle.Rows.Add(" ", " ", " ", " ", " ", " ")
        tabelle.Rows.Add("Namen des Pferdes:", helper.Get_Pferd_Namen_String(Me.ID_Kontakt), " ", "Geburtsdatum:", helper.Get_Pferd_Geburtsdatum_String(Me.ID_Kontakt), " ")
        tabelle.Rows.Add("Lebensnummer: ", helper.Get_Pferd_Lebensnummer_String(Me.ID_Kontakt), " ", "Zuchtverband:", helper.Get_Pferd_Zuchtverband_String(Me.ID_Kontakt), " ")
        tabelle.Rows.Add("Chip-Nr.: ", helper.Get_Pferd_Chipnummer_String(Me.ID_Kontakt), " ", "Rasse:", helper.Get_Pferd_Rasse_String(Me.ID_Kontakt), " ")
        tabelle.Rows.Add("Stockmaß: ", helper.Get_Pferd_Stockmass_String(Me.ID_Kontakt), " ", "Geschlecht:", helper.Get_Pferd_Geschlecht(Me.ID_Kontakt), " ")
        ' The color row fills only the left label/value pair.
        tabelle.Rows.Add("Farbe: ", helper.Get_Pferd_Farbe_String(Me.ID_Kontakt), " ", " ", " ", " ")
        tabelle.Rows.Add(" ", " ", " ", " ", " ", " ")


        Return tabelle.DefaultView

    End Function

    ''' <summary>
    ''' Calls DBconnect again, which replaces the shared connection objects. The owner and breeder
    ''' each end up as one multi-line cell of name and address, or stay empty.
    ''' </summary>
    Private Function GetDataBesitzerZuechter() As DataView
        DBconnect()

        Dim tabelle As New DataTable("Kopf")

        ' These column names become the printed headings through AddAllColumns.
        tabelle.Columns.Add("Besitzer", GetType(String))
        tabelle.Columns.Add("Züchter", GetType(String))

        Dim Besitzer As String = String.Empty
        Dim Züchter As String = String.Empty


        ' An ID of "0" means no owner, so the cell stays empty.
        If ID_Besitzer <> "0" Then

            Try

                ' Unlike the other queries, the ID is passed as the @ID parameter.
                Dim selectSQL2 As String = "SELECT Vorname,Nachname,Strasse,PLZ,Ort,Status,Kontakt_ID from Kontakt where ID_Kontakt = @ID"

                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2

                conn2.Open()
                cmd2.CommandText = selectSQL2
                ' Clearing the parameters keeps a parameter from an earlier lookup on the shared
                ' cmd2 from being sent again.
                cmd2.Parameters.Clear()
                Dim idParam = cmd2.CreateParameter()
                idParam.ParameterName = "@ID"
                idParam.Value = Me.ID_Besitzer
                cmd2.Parameters.Add(idParam)
                reader2 = cmd2.ExecuteReader()
                Do While (reader2.read())
                    ' A Status of 1 means the address is read from this same row. Otherwise the
                    ' name comes from this row and the address from the contact named in
                    ' Kontakt_ID.
                    If (reader2("Status") = 1) Then
                        ' Chr(10) line feeds put the name, the street, and the PLZ with Ort on
                        ' separate lines inside one table cell.
                        Besitzer = reader2("Vorname") & " " & reader2("Nachname") & (Chr(10)) & reader2("Strasse") & (Chr(10)) & reader2("PLZ") & " " & reader2("Ort")
                    Else
                        Besitzer = reader2("Vorname") & " " & reader2("Nachname") & (Chr(10))
                        Dim idk As Integer = reader2("Kontakt_ID")
                        ' The reader is closed before cmd2 runs the address query on the same
                        ' connection. The loop then continues on the address reader, whose next
                        ' Read ends the loop once its single row has been read.
                        reader2.Close()

                        cmd2.CommandText = "SELECT Strasse,PLZ,Ort from Kontakt where ID_Kontakt ='" & idk & "'"
                        reader2 = cmd2.ExecuteReader()
                        ' Only the first row of the address query is used.
                        reader2.read()
                        Besitzer = Besitzer & reader2("Strasse") & (Chr(10)) & reader2("PLZ") & " " & reader2("Ort")

                    End If

                Loop
                reader2.Close()
            Catch ex As Exception
                ' The message names the failing lookup, and the owner text keeps whatever was set
                ' before the error.
                MessageBox.Show(ex.Message, "Fehler: Drucken Pferdekarte - Ermitteln des Besitzers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                reader2.Close()
                conn2.Close()
            Finally
                conn2.Close()
            End Try

        End If

        ' The breeder lookup repeats the owner steps with ID_Züchter and fills the second column.
        If ID_Züchter <> "0" Then

            Try

                Dim selectSQL2 As String = "SELECT Vorname,Nachname,Strasse,PLZ,Ort,Status,Kontakt_ID from Kontakt where ID_Kontakt = @ID"

                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2

                conn2.Open()
                cmd2.CommandText = selectSQL2
                cmd2.Parameters.Clear()
                Dim idParam = cmd2.CreateParameter()
                idParam.ParameterName = "@ID"
                ' The parameter value is the string field as set by the caller.
                idParam.Value = Me.ID_Züchter
                cmd2.Parameters.Add(idParam)
                reader2 = cmd2.ExecuteReader()
                Do While (reader2.read())
                    If (reader2("Status") = 1) Then
                        Züchter = reader2("Vorname") & " " & reader2("Nachname") & (Chr(10)) & reader2("Strasse") & (Chr(10)) & reader2("PLZ") & " " & reader2("Ort")
                    Else
                        Züchter = reader2("Vorname") & " " & reader2("Nachname") & (Chr(10))
                        Dim idk As Integer = reader2("Kontakt_ID")
                        reader2.Close()

                        cmd2.CommandText = "SELECT Strasse,PLZ,Ort from Kontakt where ID_Kontakt ='" & idk & "'"
                        reader2 = cmd2.ExecuteReader()
                        reader2.read()
                        Züchter = Züchter & reader2("Strasse") & (Chr(10)) & reader2("PLZ") & " " & reader2("Ort")

                    End If

                Loop
                reader2.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Drucken Pferdekarte - Ermitteln des Züchters", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                reader2.Close()
                conn2.Close()
            Finally
                conn2.Close()
            End Try

        End If

        ' Three rows: blank padding, then the owner and breeder cells side by side, then blank
        ' padding.
        tabelle.Rows.Add(" ", " ")
        tabelle.Rows.Add(Besitzer, Züchter)
        tabelle.Rows.Add(" ", " ")
        Return tabelle.DefaultView


    End Function

    ''' <summary>
    ''' One column whose middle row holds Pferdebemerkung, padded by a blank row above and below.
    ''' </summary>
    Private Function GetDataBemerkungen() As DataView

        Dim tabelle As New DataTable("Bemerkungen")

        tabelle.Columns.Add("Bemerkungen", GetType(String))

        tabelle.Rows.Add(" ")
        tabelle.Rows.Add(Me.Pferdebemerkung)
        tabelle.Rows.Add(" ")

        Return tabelle.DefaultView

    End Function

    ''' <summary>
    ''' Builds a pedigree in four columns, one per generation. Column 1 holds the two parents, SB1A
    ''' and SB2A. Column 2 holds SB3 to SB6, column 3 holds SB7 to SB14, and column 4 holds SB15 to
    ''' SB30. Each entry sits on the row midway between its two entries in the next column, so the
    ''' table reads as a tree.
    ''' </summary>
    Private Function GetDataStambaum() As DataView

        Dim tabelle As New DataTable("Stammbaum")

        tabelle.Columns.Add("1", GetType(String))
        tabelle.Columns.Add("2", GetType(String))
        tabelle.Columns.Add("3", GetType(String))
        tabelle.Columns.Add("4", GetType(String))

        Dim hasrows As Boolean
        Dim pferd As PferdeInfo = New PferdeInfo

        Try
            ' Refreshes the shared objects before the query, as GetDataBesitzerZuechter does.
            DBconnect()
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            ' Reads the whole Kontakt row. Fields are taken by name below, so a missing SB or
            ' Bemerkung column raises an error and the warning below.
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = '" & Me.ID_Kontakt & "';"
            reader = cmd.ExecuteReader()
            hasrows = reader.HasRows
            If hasrows = True Then
                ' One matching row produces 34 table rows. If several rows matched, the pedigree
                ' would be repeated for each one.
                Do While reader.Read() = True

                    ' Worked placement: SB15 and SB16 are on rows 2 and 4, so SB7 goes on row 3,
                    ' and SB3 on row 5 sits between SB7 and SB8 on rows 3 and 7.
                    tabelle.Rows.Add("", "", "", " ")
                    tabelle.Rows.Add("", "", "", reader.Item("SB15"))
                    tabelle.Rows.Add("", "", reader.Item("SB7"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB16"))
                    tabelle.Rows.Add("", reader.Item("SB3"), "", "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB17"))
                    tabelle.Rows.Add("", "", reader.Item("SB8"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB18"))
                    ' The "Von: " prefix marks the first parent, centred between SB3 and SB4 in
                    ' the upper half.
                    tabelle.Rows.Add("Von: " & reader.Item("SB1A"), "", "", "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB19"))
                    tabelle.Rows.Add("", "", reader.Item("SB9"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB20"))
                    tabelle.Rows.Add("", reader.Item("SB4"), "", "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB21"))
                    tabelle.Rows.Add("", "", reader.Item("SB10"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB22"))
                    ' Two blank rows separate the upper half, built from SB3, SB4 and SB7 to SB22,
                    ' from the lower half.
                    tabelle.Rows.Add(" ", " ", " ", " ")
                    tabelle.Rows.Add(" ", " ", " ", " ")
                    tabelle.Rows.Add("", "", "", reader.Item("SB23"))
                    tabelle.Rows.Add("", "", reader.Item("SB11"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB24"))
                    tabelle.Rows.Add("", reader.Item("SB5"), "", "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB25"))
                    tabelle.Rows.Add("", "", reader.Item("SB12"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB26"))
                    ' The "Aus: " prefix marks the second parent, centred between SB5 and SB6 in
                    ' the lower half.
                    tabelle.Rows.Add("Aus: " & reader.Item("SB2A"), "", "", "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB27"))
                    tabelle.Rows.Add("", "", reader.Item("SB13"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB28"))
                    tabelle.Rows.Add("", reader.Item("SB6"), "", "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB29"))
                    tabelle.Rows.Add("", "", reader.Item("SB14"), "")
                    tabelle.Rows.Add("", "", "", reader.Item("SB30"))
                    tabelle.Rows.Add("", "", "", " ")
                    bem = reader.Item("Bemerkung")

                Loop
            End If
            reader.Close()

        Catch ex As Exception
            ' On failure a warning is shown, and the rows added so far are returned.
            MessageBox.Show(ex.Message, "Fehler: Stammbaum - Auslesen des Stammbaums", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.close()
            conn.close()
        Finally
            conn.Close()
        End Try

        Return tabelle.DefaultView

    End Function

    ''' <summary>
    ''' Lists the mares this horse covered, one row per mare, with the owner and all cover dates.
    ''' The outer query reads this horse's completed appointments of Terminart 6 or 7, newest first.
    ''' A nested query finds the mare on each appointment, and a further lookup formats her owner.
    ''' No return type is declared, so the DataView is returned as Object.
    ''' </summary>
    Public Function GetDataDeckliste()

        Dim tabelle As New DataTable("Data")

        Dim SpNAME As DataColumn = New DataColumn("Name der Stute")
        SpNAME.DataType = System.Type.GetType("System.String")

        Dim SpBESITZER As DataColumn = New DataColumn("Besitzer")
        SpBESITZER.DataType = System.Type.GetType("System.String")

        Dim SpDECKDATEN As DataColumn = New DataColumn("Deckdaten")
        SpDECKDATEN.DataType = System.Type.GetType("System.String")

        tabelle.Columns.Add(SpNAME)
        tabelle.Columns.Add(SpBESITZER)
        tabelle.Columns.Add(SpDECKDATEN)

        Dim ID As Integer = 1

        Dim hasrows As Boolean

        'Pferdekontakt
        Dim ID_Kontakt As Integer = 0
        ' Starts at 0, so the first appointment always opens a new group unless the found mare ID
        ' is 0.
        Dim ID_LastKontakt As Integer = 0


        'Besitzerkontakt
        Dim ID_Besitzerkontakt As Integer = 0
        Dim Besitzerkontaktinfo As String = Nothing


        Dim ID_Besitzer As Integer = 0

        Dim Namen As String

        ' Receives the appointment's ID_Termine value, not a horse ID.
        Dim ID_Pferd As Integer
        Dim ID_last_Pferd As Integer


        'Bemerkung
        Dim Bemerkungssumme As String = Nothing
        Dim LastBemerkungssumme As String = Nothing

        ' True while a mare's group is held in Namen, vorher and LastBemerkungssumme and has not
        ' yet been written as a row.
        Dim schreiben As Boolean = False

        Dim Deckdatum As String = Nothing
        Dim LogDeckdatum As String = Nothing

        Dim vorher As String = Nothing

        Dim Besitzername As String


        ' Terminart 6 and 7 are the two cover kinds that the nested loop labels below. Only Status
        ' 2 is read.
        Dim selectSQL1 As String = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
        "FROM Kontakt " & _
        "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
        "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
        "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and (Termine.Terminart='6' or Termine.Terminart='7') and Termine.Status='2') " & _
        "order by Termine.UNIXTime desc;"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            cmd.CommandText = selectSQL1
            reader = cmd.ExecuteReader()
            hasrows = reader.HasRows

            ' Inside this block, .Rows refers to the rows of tabelle.
            With tabelle

                If hasrows = True Then
                    Do While reader.Read() = True


                        ID_Pferd = reader.Item("ID_Termine")

                        ' Finds the contacts linked to this appointment whose Strasse column is
                        ' '1', the same column GetDataNachkommen passes to
                        ' GetPferdeGeschlechtString.
                        Dim selectSQL2 As String = "SELECT Kontakt.ID_Kontakt,Kontakt.Namen,Kontakt.Firma1,Kontakt.Strasse,Kontakt.Handy,Termine.ID_Termine,Termine.Terminart,Termine.Datum " & _
                        "FROM Kontakt " & _
                        "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                        "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                        "where (Termine.ID_Termine = '" & ID_Pferd & "' and Kontakt.Strasse = '1') " & _
                        "order by Kontakt.ID_Kontakt;"

                        Try

                            ' conn2 is opened and closed once for each appointment read from the
                            ' outer reader.
                            conn2.ConnectionString = DatenbankString
                            cmd2.Connection = conn2

                            conn2.Open()
                            cmd2.CommandText = selectSQL2
                            reader2 = cmd2.ExecuteReader()
                            Do While (reader2.read())
                                ID_Kontakt = reader2("ID_Kontakt")
                                ' The mare cell shows Namen and Firma1 on two lines.
                                Besitzerkontaktinfo = reader2("Namen") & (Chr(10)) & reader2("Firma1")
                                ' The Handy column is read as the mare's owner contact ID.
                                ID_Besitzerkontakt = reader2("Handy")
                                Dim Typ As Integer = reader2("Terminart")
                                ' Terminart 6 appends " durch FS/TG" to the date and Terminart 7
                                ' appends " mit Natursprung".
                                Select Case Typ
                                    Case 6
                                        Deckdatum = reader2("Datum") & " durch FS/TG"
                                    Case 7
                                        Deckdatum = reader2("Datum") & " mit Natursprung"
                                End Select
                                LogDeckdatum = Deckdatum
                                Bemerkungssumme = LogDeckdatum
                            Loop
                            reader2.Close()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Fehler: Deckliste - Ermitteln des Stutennamens und der Deckdaten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            reader2.Close()
                            conn2.Close()

                        Finally
                            conn2.Close()
                        End Try

                        ' Consecutive appointments for the same mare are merged. For example, with
                        ' mare A on two dates and then mare B, A's second date is appended to
                        ' LastBemerkungssumme after a line feed. When B arrives, A's row is
                        ' written with both dates and B's group starts.
                        If ID_Kontakt = ID_LastKontakt Then
                            LastBemerkungssumme = LastBemerkungssumme & (Chr(10)) & Bemerkungssumme
                        Else

                            ' Writes the finished group of the previous mare before starting the
                            ' new one.
                            If schreiben = True Then
                                .Rows.Add(Namen, vorher, LastBemerkungssumme)
                                schreiben = False
                                LogDeckdatum = Nothing
                            End If

                            ' Reset so an owner from the previous mare does not carry over when
                            ' this mare has no owner ID.
                            Besitzername = Nothing
                            ' The owner is looked up only for a positive ID, using the same Status
                            ' and Kontakt_ID address rule as GetDataBesitzerZuechter.
                            If ID_Besitzerkontakt > 0 Then
                                Dim selectSQL3 As String = "SELECT Vorname,Nachname,Strasse,PLZ,Ort,Status,Kontakt_ID from Kontakt where ID_Kontakt ='" & ID_Besitzerkontakt & "'"
                                Try

                                    conn2.ConnectionString = DatenbankString
                                    cmd2.Connection = conn2

                                    conn2.Open()
                                    cmd2.CommandText = selectSQL3
                                    reader2 = cmd2.ExecuteReader()
                                    Do While (reader2.read())
                                        If (reader2("Status") = 1) Then
                                            Besitzername = reader2("Vorname") & " " & reader2("Nachname") & (Chr(10)) & reader2("Strasse") & (Chr(10)) & reader2("PLZ") & " " & reader2("Ort")
                                        Else
                                            Besitzername = reader2("Vorname") & " " & reader2("Nachname") & (Chr(10))
                                            Dim idk As Integer = reader2("Kontakt_ID")
                                            reader2.Close()

                                            cmd2.CommandText = "SELECT Strasse,PLZ,Ort from Kontakt where ID_Kontakt ='" & idk & "'"
                                            reader2 = cmd2.ExecuteReader()
                                            ' Only the first address row is read, and the outer
                                            ' owner loop then ends on this reader.
                                            reader2.read()
                                            Besitzername = Besitzername & reader2("Strasse") & (Chr(10)) & reader2("PLZ") & " " & reader2("Ort")
                                        End If

                                    Loop
                                    reader2.Close()
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "Fehler: Deckliste - Ermitteln des Besitzers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    reader2.Close()
                                    conn2.Close()
                                Finally
                                    conn2.Close()
                                End Try
                            End If

                            ' The new group starts with this appointment's date text and becomes
                            ' the pending row.
                            LastBemerkungssumme = Bemerkungssumme
                            schreiben = True
                            ID = ID + 1
                            ID_LastKontakt = ID_Kontakt
                            Namen = Besitzerkontaktinfo
                            vorher = Besitzername
                            ID_last_Pferd = ID_Pferd

                        End If
                    Loop
                End If

                ' Writes the last pending group after the loop. If no appointment was found, this
                ' adds a single row with empty values.
                .Rows.Add(Namen, vorher, LastBemerkungssumme)

                reader.Close()

            End With

        Catch ex As Exception
            ' An outer failure shows a warning, and the rows already added are returned.
            MessageBox.Show(ex.Message, "Fehler: Deckliste", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()

        Finally
            conn.Close()
        End Try

        Return tabelle.DefaultView

    End Function


    ''' <summary>
    ''' Lists who covered this horse, one row per completed appointment of Terminart 6 or 7, newest
    ''' first. Each row holds the date, the stallion name, the description and the kind text that
    ''' Funktionen.GetTerminArtString returns.
    ''' </summary>
    Public Function GetDataStutenDeckdaten() As DataView

        Dim tabelle As New DataTable("Data")

        Dim SpDatum As DataColumn = New DataColumn("Datum")
        SpDatum.DataType = System.Type.GetType("System.String")

        Dim SpHengstname As DataColumn = New DataColumn("Hengstname")
        SpHengstname.DataType = System.Type.GetType("System.String")

        Dim SpBESCHREIBUNG As DataColumn = New DataColumn("Beschreibung")
        SpBESCHREIBUNG.DataType = System.Type.GetType("System.String")

        Dim SpDECKART As DataColumn = New DataColumn("Deckart")
        SpDECKART.DataType = System.Type.GetType("System.String")

        tabelle.Columns.Add(SpDatum)
        tabelle.Columns.Add(SpHengstname)
        tabelle.Columns.Add(SpBESCHREIBUNG)
        tabelle.Columns.Add(SpDECKART)

        Dim hasrows As Boolean

        'Termin
        Dim ID_Termin As Integer = 0

        Dim selectSQL As String = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status " & _
        "FROM Kontakt " & _
        "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
        "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
        "where (Kontakt.ID_Kontakt = '" & Me.ID_Kontakt & "' and (Termine.Terminart='6' or Termine.Terminart='7') and Termine.Status='2') " & _
        "order by Termine.UNIXTime desc;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            cmd.CommandText = selectSQL
            reader = cmd.ExecuteReader()
            hasrows = reader.HasRows

            With tabelle.Rows

                If hasrows = True Then
                    Do While reader.Read() = True

                        'Schleife um alle Kontakte/Pferde aus zu lesen
                        ID_Termin = reader.Item("ID_Termine")
                        ' Reset for each appointment, so a missing stallion leaves the cell empty
                        ' instead of repeating the previous name.
                        Dim Hengstname As String = Nothing
                        ' The stallion is the contact on the appointment whose Strasse column is
                        ' '0'. If several match, the last one read is kept.
                        Dim selectSQL2 As String = "SELECT Kontakt.ID_Kontakt,Kontakt.Namen,Kontakt.Firma1,Kontakt.Strasse,Termine.ID_Termine,Termine.Terminart " & _
                        "FROM Kontakt " & _
                        "JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt " & _
                        "JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine " & _
                        "where (Termine.ID_Termine = '" & ID_Termin & "' and Kontakt.Strasse = '0');"

                        Try
                            conn2.ConnectionString = DatenbankString
                            cmd2.Connection = conn2

                            conn2.Open()
                            cmd2.CommandText = selectSQL2
                            reader2 = cmd2.ExecuteReader()
                            Do While (reader2.read())
                                Hengstname = reader2("Namen") & " - " & reader2("Firma1")
                            Loop
                            reader2.Close()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Fehler: Drucken_Pferdekearte - Ermitteln des Hengstnamens", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            reader2.Close()
                            conn2.Close()
                        Finally
                            conn2.Close()
                        End Try

                        ' Datum, Beschreibung and Terminart come from the outer reader, and only
                        ' the stallion name from the nested lookup.
                        .Add(reader.Item("Datum"), Hengstname, reader.Item("Beschreibung"), Funktionen.GetTerminArtString(reader.Item("Terminart")))

                    Loop
                End If
                reader.Close()

            End With

        Catch ex As Exception
            ' On failure a warning is shown, and the rows read so far are returned.
            MessageBox.Show(ex.Message, "Fehler: Load_Pferd_Besamen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try

        Return tabelle.DefaultView
    End Function


    ''' <summary>
    ''' Lists this horse's offspring, newest birthday first, in seven columns. The printed headings
    ''' come from these column names, while the values are read from Geburtstag, Namen, Firma1,
    ''' Strasse, Nachname, the other parent and Bemerkung.
    ''' </summary>
    Public Function GetDataNachkommen() As DataView

        Dim tabelle As New DataTable("Data")

        Dim SpDatum As DataColumn = New DataColumn("Datum")
        SpDatum.DataType = System.Type.GetType("System.String")

        Dim SpPferdenamen As DataColumn = New DataColumn("Pferdenamen")
        SpPferdenamen.DataType = System.Type.GetType("System.String")

        Dim SpLebensNummer As DataColumn = New DataColumn("ID-Nummer")
        SpLebensNummer.DataType = System.Type.GetType("System.String")

        Dim SpPferdart As DataColumn = New DataColumn("Geschlecht")
        SpPferdart.DataType = System.Type.GetType("System.String")

        Dim SpRasse As DataColumn = New DataColumn("Farbe")
        SpRasse.DataType = System.Type.GetType("System.String")

        Dim SpVon As DataColumn = New DataColumn("Von")
        SpVon.DataType = System.Type.GetType("System.String")

        Dim SpBeschreibung As DataColumn = New DataColumn("Beschreibung")
        SpBeschreibung.DataType = System.Type.GetType("System.String")

        tabelle.Columns.Add(SpDatum)
        tabelle.Columns.Add(SpPferdenamen)
        tabelle.Columns.Add(SpLebensNummer)
        tabelle.Columns.Add(SpPferdart)
        tabelle.Columns.Add(SpRasse)
        tabelle.Columns.Add(SpVon)
        tabelle.Columns.Add(SpBeschreibung)

        Dim hasrows As Boolean


        ' PferdGeschlecht is a string; a numeric value is compared with 1, and any other text
        ' counts as 0. The value 1 takes the
        ' mare branch, and every other value, including an empty string, takes the Case Else
        ' branch.
        Select Case If(IsNumeric(Me.PferdGeschlecht), CDbl(Me.PferdGeschlecht), 0)

            ' Mare branch: offspring whose SB2 field holds this horse's ID. The other parent's ID
            ' is taken from SB1.
            Case 1
                'Stute
                Dim Besitzer As Integer = 0
                Dim Vater As Integer = 1
                ' The horse ID is inserted as a quoted literal, and rows are sorted by Geburtstag
                ' descending.
                Dim Sql3 As String = "SELECT * FROM Kontakt WHERE SB2 ='" & Me.ID_Kontakt & "' order by Geburtstag desc;"

                Try

                    Dim ID_Kontakt As Integer
                    Dim Pname As String

                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    cmd.CommandText = Sql3
                    reader = cmd.ExecuteReader()


                    hasrows = reader.HasRows

                    With tabelle.Rows

                        If hasrows = True Then
                            Do While reader.Read() = True
                                ' A DBNull SB1 becomes 0, which still runs the lookup below, with
                                ' ID 0.
                                ID_Kontakt = If(IsDBNull(reader.Item("SB1")), 0, CInt(reader.Item("SB1")))
                                ' Reset so an earlier offspring's parent name is not reused when
                                ' the lookup finds nothing.
                                Pname = Nothing
                                Try

                                    Dim Sql4 As String = "SELECT ID_Kontakt,Namen,Firma1 FROM Kontakt WHERE ID_Kontakt ='" & ID_Kontakt & "';"

                                    conn2.ConnectionString = DatenbankString
                                    cmd2.Connection = conn2

                                    conn2.Open()
                                    cmd2.CommandText = Sql4
                                    reader2 = cmd2.ExecuteReader()
                                    Do While (reader2.read())

                                        ' Shows the other parent as "Namen - Firma1". If several
                                        ' rows matched, the last one read is kept.
                                        Pname = reader2("Namen") & " - " & reader2("Firma1")

                                    Loop
                                    reader2.Close()
                                Catch ex As Exception
                                    ' A failed parent lookup shows a message box, and the
                                    ' offspring row is still added below.
                                    MsgBox(ex.Message)
                                Finally
                                    conn2.Close()
                                End Try

                                ' The values are passed as read. Strasse is turned into text by
                                ' Funktionen.GetPferdeGeschlechtString, and Nachname fills the
                                ' "Farbe" column.
                                .Add(reader.Item("Geburtstag"), reader.Item("Namen"), reader.Item("Firma1"), Funktionen.GetPferdeGeschlechtString(reader.Item("Strasse")), reader.Item("Nachname"), Pname, reader.Item("Bemerkung"))
                            Loop

                        End If

                        reader.Close()

                    End With
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    conn.Close()

                End Try

            ' Every other PferdGeschlecht value, including an empty string, lists offspring whose
            ' SB1 holds this horse's ID. The other parent comes from SB2.
            Case Else

                Dim selectSQL As String = "SELECT * FROM Kontakt WHERE SB1 ='" & Me.ID_Kontakt & "' order by Geburtstag desc;"

                Try


                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn

                    conn.Open()
                    cmd.CommandText = selectSQL
                    reader = cmd.ExecuteReader()
                    hasrows = reader.HasRows

                    With tabelle.Rows

                        If hasrows = True Then
                            Do While reader.Read() = True

                                'Schleife um alle Kontakte/Pferde aus zu lesen
                                Dim ID_Kontakt As Integer


                                ' A DBNull SB2 becomes 0 before the nested lookup.
                                ID_Kontakt = If(IsDBNull(reader.Item("SB2")), 0, CInt(reader.Item("SB2")))

                                Dim selectSQL2 As String = "SELECT * FROM Kontakt WHERE ID_Kontakt ='" & ID_Kontakt & "';"

                                ' Declared for each offspring, so a lookup that finds no row
                                ' leaves this cell Nothing.
                                Dim Vaterkontakt As String = Nothing

                                Try

                                    conn2.ConnectionString = DatenbankString
                                    cmd2.Connection = conn2

                                    conn2.Open()
                                    cmd2.CommandText = selectSQL2
                                    reader2 = cmd2.ExecuteReader()
                                    Do While (reader2.read())

                                        Vaterkontakt = reader2("Namen") & " - " & reader2("Firma1")

                                    Loop
                                    reader2.Close()
                                Catch ex As Exception
                                    MsgBox(ex.Message)

                                Finally
                                    conn2.Close()
                                End Try


                                ' ToString turns DBNull fields into empty strings before the row
                                ' is added.
                                .Add(reader.Item("Geburtstag").ToString, reader.Item("Namen").ToString, reader.Item("Firma1").ToString, Funktionen.GetPferdeGeschlechtString(reader.Item("Strasse")).ToString, reader.Item("Nachname").ToString, Vaterkontakt, reader.Item("Bemerkung").ToString)

                            Loop

                        End If

                        reader.Close()

                    End With
                Catch ex As Exception
                    ' A failure in the outer query shows a message box, and the rows added before
                    ' it are still returned.
                    MsgBox(ex.Message)

                Finally
                    conn.Close()
                End Try

        End Select

        ' If the query fails before any row is read, the view holds only the seven headers.
        Return tabelle.DefaultView

    End Function

End Class
