' Prints a feeding plan for one stable building, or for the entries of Stallgebäude_Alle with each
' on its own page. GetDataBestandsbelegung walks the boxes of a box category, finds the contacts
' occupying each box today on a second connection, and adds one row per contact with five feeding
' entries from PferdeInfo. While doing so it raises the Fütterung flags, which MakeDocument reads
' to choose the page orientation and whether to show the Spät and Medikationen columns. The data
' must therefore be loaded before those columns are added, and the flags are cleared afterwards.
Imports ReportPrinting
Imports System.Drawing.Printing

Public Class Drucken_Stall_Futterplan
    Implements IReportMaker


    ''' <summary>
    ''' Untyped fields filled by DBconnect: conn, cmd and reader serve the box query, and conn2,
    ''' cmd2 and reader2 serve the occupancy query nested inside it.
    ''' </summary>
    Private conn
    Private conn2
    Private cmd
    Private cmd2
    Private reader
    Private reader2
    Private DatenbankString As String

    Dim ID_Medi As Integer

    Public Stallgebäude As String

    Public Stallgebäude_ID As String

    ''' <summary>
    ''' Box category IDs held as strings; each is converted to Integer when passed to
    ''' GetDataBestandsbelegung, so a non-numeric entry throws there and is caught in MakeDocument.
    ''' </summary>
    Public Stallgebäude_Alle() As String
    ''' <summary>
    ''' True takes the Stallgebäude_Alle branch; False prints only Stallgebäude_ID.
    ''' </summary>
    Public Stallgebäude_Alle_Drucken As Boolean = False

    ''' <summary>
    ''' Set to True by GetDataBestandsbelegung when any loaded horse has an entry longer than five
    ''' characters in feeding slot 1 to 5. They are never cleared there, only by MakeDocument after
    ''' each table.
    ''' </summary>
    Dim Fütterung_1 As Boolean = False
    Dim Fütterung_2 As Boolean = False
    Dim Fütterung_3 As Boolean = False
    Dim Fütterung_4 As Boolean = False
    Dim Fütterung_5 As Boolean = False

    Public Function DBconnect()

        ' Verbindung zur Datenbank
        Dim dbase As New DBinterface
        conn = dbase.Connection_1
        cmd = dbase.Command_1
        reader = dbase.DataReader_1
        conn2 = dbase.Connection_2
        cmd2 = dbase.Command_2
        reader2 = dbase.DataReader_2
        DatenbankString = dbase.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument

        ' Verbindung zur Datenbank
        DBconnect()

        Dim PferdClass As New PferdeInfo

        ' TextStyle members are shared, so they are reset before this report's sizes are set.
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 12
        TextStyle.TableHeader.Size = 12

        ' The flags are cleared at the end of each earlier run, so here they are normally False
        ' and the page starts in portrait; the orientation is chosen again once data has been
        ' loaded.
        If Fütterung_4 = True Or Fütterung_5 = True Then
            reportDocument.DefaultPageSettings.Landscape = True
        Else
            reportDocument.DefaultPageSettings.Landscape = False
        End If

        reportDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim builder As New ReportBuilder(reportDocument)
        builder.StartLinearLayout(Direction.Vertical)
        builder.DefaultTablePen = reportDocument.ThinPen

        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' Eigentlicher Report beginnt hier
        Dim sText As SectionText

        If Stallgebäude_Alle_Drucken Then

            'Alle drucken

            builder.AddPageHeader("Futterplan", Drawing.StringAlignment.Near)
            builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + DateTime.Today.ToShortDateString)

            builder.AddPageHeaderLine()
            builder.AddPageFooterLine()

            builder.AddTextSection("Ausdruck aller Fütterpläne auf den folgenden Seiten.")
            builder.AddTextSection(" ")

            Try
                ' The loop stops at Length - 2, so the last entry of Stallgebäude_Alle is not
                ' printed. Any exception ends the loop; the Catch below shows its message and later
                ' stables are left out.
                For I1 = 0 To Stallgebäude_Alle.Length - 2
                    ' This call only raises the Fütterung flags so the page orientation can be
                    ' chosen; the table is filled by the second call below, so each stable is
                    ' queried twice.
                    GetDataBestandsbelegung(Stallgebäude_Alle(I1))

                    If Fütterung_4 = True Or Fütterung_5 = True Then
                        ' Each stable starts on a new page, turned to landscape when the Spät or
                        ' Medikationen column will be printed.
                        builder.AddPageBreak(PageOrientation.Landscape)
                    Else
                        builder.AddPageBreak(PageOrientation.Portrait)
                    End If
                    builder.AddTextSection("Stall: " & PferdClass.Get_Pferd_Boxen_Kategorie_String(Stallgebäude_Alle(I1)))
                    builder.AddTextSection(" ")

                    builder.AddTable(GetDataBestandsbelegung(Stallgebäude_Alle(I1)), True, 100)
                    builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen
                    builder.Table.OuterPens = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                    builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                    builder.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
                    builder.AddColumn("Pferd", "Pferd", 5, False, False, HorizontalAlignment.Left)
                    builder.AddColumn("Futter_1", "Morgens", 5, False, False, HorizontalAlignment.Left)
                    builder.AddColumn("Futter_2", "Mittags", 5, False, False, HorizontalAlignment.Left)
                    builder.AddColumn("Futter_3", "Abends", 5, False, False, HorizontalAlignment.Left)
                    ' The DataTable always has all five feeding columns, but Futter_4 and Futter_5
                    ' are printed only when a horse in this stable used them; a stable with no
                    ' such entries gets Pferd plus three columns.
                    If Fütterung_4 = True Then builder.AddColumn("Futter_4", "Spät", 5, False, False, HorizontalAlignment.Left)
                    If Fütterung_5 = True Then builder.AddColumn("Futter_5", "Medikationen", 5, False, False, HorizontalAlignment.Left)

                    ' Cleared so the next stable's column choice depends only on its own horses,
                    ' because GetDataBestandsbelegung only ever sets these flags.
                    Fütterung_1 = False 'Reset
                    Fütterung_2 = False 'Reset
                    Fütterung_3 = False 'Reset
                    Fütterung_4 = False 'Reset
                    Fütterung_5 = False 'Reset
                Next


            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else

            ' Einzelnen Stall drucken

            builder.AddPageHeader("Futterplan: " & PferdClass.Get_Pferd_Boxen_Kategorie_String(Stallgebäude_ID), Drawing.StringAlignment.Near)
            builder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + DateTime.Today.ToShortDateString)

            builder.AddPageHeaderLine()
            builder.AddPageFooterLine()

            ' As in the loop above, this first call only raises the flags; its result is discarded
            ' and the table below queries again.
            GetDataBestandsbelegung(Stallgebäude_ID)

            ' With a single stable, the orientation is set on the document's default page settings
            ' instead of through a page break.
            If Fütterung_4 = True Or Fütterung_5 = True Then
                reportDocument.DefaultPageSettings.Landscape = True
            Else
                reportDocument.DefaultPageSettings.Landscape = False
            End If


            builder.AddTable(GetDataBestandsbelegung(Stallgebäude_ID), True, 100)
            builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen
            builder.Table.OuterPens = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            builder.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
            builder.AddColumn("Pferd", "Pferd", 5, False, False, HorizontalAlignment.Left)
            builder.AddColumn("Futter_1", "Morgens", 5, False, False, HorizontalAlignment.Left)
            builder.AddColumn("Futter_2", "Mittags", 5, False, False, HorizontalAlignment.Left)
            builder.AddColumn("Futter_3", "Abends", 5, False, False, HorizontalAlignment.Left)
            If Fütterung_4 = True Then builder.AddColumn("Futter_4", "Spät", 5, False, False, HorizontalAlignment.Left)
            If Fütterung_5 = True Then builder.AddColumn("Futter_5", "Medikationen", 5, False, False, HorizontalAlignment.Left)

            Fütterung_1 = False 'Reset
            Fütterung_2 = False 'Reset
            Fütterung_3 = False 'Reset
            Fütterung_4 = False 'Reset
            Fütterung_5 = False 'Reset

        End If


        builder.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Returns a DataView, typed as Object because no return type is declared, with columns Pferd
    ''' and Futter_1 to Futter_5. There is one row per contact occupying a box of category ID today,
    ''' grouped by box in Bezeichnung order. A failure while reading one box's occupants shows a
    ''' message and moves on to the next box; a failure on the box query shows a message and returns
    ''' the rows added so far.
    ''' </summary>
    Public Function GetDataBestandsbelegung(ByVal ID As Integer)
        Dim data As New DataTable("Data")
        Dim PferdID As New DataColumn("Pferd")
        PferdID.DataType = GetType(String)
        Dim FütterungSpalte_1 As New DataColumn("Futter_1")
        FütterungSpalte_1.DataType = GetType(String)
        Dim FütterungSpalte_2 As New DataColumn("Futter_2")
        FütterungSpalte_2.DataType = GetType(String)
        Dim FütterungSpalte_3 As New DataColumn("Futter_3")
        FütterungSpalte_3.DataType = GetType(String)
        Dim FütterungSpalte_4 As New DataColumn("Futter_4")
        FütterungSpalte_4.DataType = GetType(String)
        Dim FütterungSpalte_5 As New DataColumn("Futter_5")
        FütterungSpalte_5.DataType = GetType(String)

        data.Columns.Add(PferdID)
        data.Columns.Add(FütterungSpalte_1)
        data.Columns.Add(FütterungSpalte_2)
        data.Columns.Add(FütterungSpalte_3)
        data.Columns.Add(FütterungSpalte_4)
        data.Columns.Add(FütterungSpalte_5)

        Dim VorhandeneDaten As Boolean
        Dim Zeilen As Integer = 0
        Dim VorhandeneDaten2 As Boolean
        Dim Abfrage As String
        Dim Abfrage2 As String
        Dim Abfrage3 As String

        Dim PferdeInfo As New PferdeInfo
        Dim PferdeName As String
        Dim PferdeID_1 As String
        Dim V1 As String

        Dim FütterungOK As Boolean = False

        Abfrage = "SELECT * FROM Boxen WHERE Box_Kategorie ='" & ID & "' order by Bezeichnung;"
        Abfrage2 = "SELECT * FROM Kontakt WHERE Status ='2' order by Namen;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = Abfrage
            reader = cmd.ExecuteReader()
            VorhandeneDaten = reader.HasRows
            Dim Row1 As DataRowCollection = data.Rows
            If VorhandeneDaten Then
                Do While reader.Read()
                    ' V1 is the box key for the occupancy query below; PferdeName holds the box's
                    ' Bezeichnung, which becomes the first line of each row's Pferd cell.
                    V1 = reader("ID_Boxen")
                    PferdeID_1 = reader("Box_Kategorie")
                    PferdeName = reader("Bezeichnung")

                    Try
                        ' Every comparison uses the timestamp of today's midnight. An occupancy
                        ' matches when its start is at or before that timestamp and its end at or
                        ' after it, or when its start is at or after it and its end at or before
                        ' it. Matches are sorted by contact name, then by start.
                        Abfrage3 = "SELECT *FROM Kontakt " &
                            "JOIN Boxen_Belegung ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt " &
                            "JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen " &
                            "where Boxen.ID_Boxen = '" & V1 & "' and " &
                            "((Boxen_Belegung.AnfangUNIX >='" & Funktionen.GetTimestamp(DateTime.Today) & "' and " &
                            "Boxen_Belegung.EndeUNIX <='" & Funktionen.GetTimestamp(DateTime.Today) & "') or " &
                            "(Boxen_Belegung.AnfangUNIX <='" & Funktionen.GetTimestamp(DateTime.Today) & "' and " &
                            "Boxen_Belegung.EndeUNIX >='" & Funktionen.GetTimestamp(DateTime.Today) & "') or " &
                            "(Boxen_Belegung.AnfangUNIX <='" & Funktionen.GetTimestamp(DateTime.Today) & "' and " &
                            "Boxen_Belegung.EndeUNIX >='" & Funktionen.GetTimestamp(DateTime.Today) & "')) order by Kontakt.Namen,Boxen_Belegung.AnfangUNIX;"

                        ' A second connection is needed because reader still holds conn open while
                        ' the boxes are being read.
                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        conn2.Open()

                        cmd2.CommandText = Abfrage3
                        reader2 = cmd2.ExecuteReader()
                        VorhandeneDaten2 = reader2.HasRows

                        Dim Row2 As DataRowCollection = data.Rows
                        If VorhandeneDaten2 Then
                            Do While reader2.Read()
                                Dim Fütterung(5) As String
                                Dim ID_Kontakt1 As String = reader2("ID_Kontakt")

                                ' The returned array replaces the one declared above, and indexes
                                ' 0 to 4 fill Futter_1 to Futter_5. An entry longer than five
                                ' characters raises its slot's flag, which for slots 4 and 5 makes
                                ' the column appear. A Nothing entry or a shorter array throws,
                                ' and the Catch below ends this box's rows.
                                Fütterung = PferdeInfo.Get_Pferd_Futterplan_Array(ID_Kontakt1)


                                '' Hier müssen die Fütterungszeiten durchgegangen werden.
                                '' in diesem Beispiel sind es immer 4, also 5 durchläufe

                                If Fütterung(0).Length > 5 Then FütterungOK = True : If Fütterung_1 = False Then Fütterung_1 = True
                                If Fütterung(1).Length > 5 Then FütterungOK = True : If Fütterung_2 = False Then Fütterung_2 = True
                                If Fütterung(2).Length > 5 Then FütterungOK = True : If Fütterung_3 = False Then Fütterung_3 = True
                                If Fütterung(3).Length > 5 Then FütterungOK = True : If Fütterung_4 = False Then Fütterung_4 = True
                                If Fütterung(4).Length > 5 Then FütterungOK = True : If Fütterung_5 = False Then Fütterung_5 = True

                                ' The Pferd cell shows the box's Bezeichnung, a line break, then
                                ' "Pferd: " followed by the contact's Namen.
                                Row2.Add(New Object() {PferdeName & vbNewLine & "Pferd: " & reader2("Namen"), Fütterung(0), Fütterung(1), Fütterung(2), Fütterung(3), Fütterung(4)})
                                Zeilen = Zeilen + 1
                            Loop
                        Else
                            ' Keine Box Belegt
                        End If
                        ' reader2 must be closed before cmd2 runs again for the next box; on error
                        ' the Catch closes it, and Finally closes conn2 either way.
                        reader2.Close()
                        Row2 = Nothing

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        reader2.Close()
                    Finally
                        conn2.Close()
                    End Try

                Loop
            End If
            reader.Close()
            Row1 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            conn.Close()
        End Try

        Return data.DefaultView
    End Function

    ''' <summary>
    ''' Builds 250 identical rows with a fixed sample string in column 1; column 2 stays empty.
    ''' </summary>
    Private Function GetTestData() As DataView
        Dim data As New DataTable("Kopf")
        data.Columns.Add("1", GetType(String))
        data.Columns.Add("2", GetType(String))

        For i = 1 To 250
            data.Rows.Add(New Object() {"Teststute - 0815  20.10.2010"})
        Next

        Return data.DefaultView
    End Function
End Class
