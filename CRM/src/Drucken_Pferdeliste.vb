' Prints a landscape list of horse contacts, filtered by the numeric Kontaktkategorie and showing
' only the columns whose menu items are checked on the Pferdeliste form. MakeDocument calls
' DBconnect, sets the shared TextStyle values and page layout, then binds the DataView from
' GetDataTelefonliste to a table. That function fills all ten string columns, named "1" to "10",
' with one row per Kontakt record, combining reader fields with lookups through PferdeInfo and
' KontaktInfo. AddColumn then picks which of those columns appear. Kontaktkategorie and
' KategorieString have to be set by the caller before printing.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ReportPrinting
Public Class Drucken_Pferdeliste
    Implements IReportMaker

    ''' <summary>
    ''' Two connection, command and reader sets come from DBconnect; GetDataTelefonliste uses conn,
    ''' cmd and reader.
    ''' </summary>
    Private conn
    Private conn2
    Private cmd
    Private cmd2
    Private reader
    Private reader2
    Private DatenbankString As String
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' Chooses the query in GetDataTelefonliste: 0 and the values -1 to -9 pick fixed filters, and
    ''' any other value is matched against the Kategorie column.
    ''' </summary>
    Public Kontaktkategorie As Integer
    ''' <summary>
    ''' Text appended to the page header; it plays no part in filtering.
    ''' </summary>
    Public KategorieString As String
    ''' <summary>
    ''' Fills the connection, command and reader fields and the connection string from one
    ''' DBinterface instance; it has to run before GetDataTelefonliste opens conn.
    ''' </summary>
    Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1()
        cmd = db.Command_1()
        reader = db.DataReader_1()


        conn2 = db.Connection_2()
        cmd2 = db.Command_2()
        reader2 = db.DataReader_2()


        DatenbankString = db.Datenbankstring()

    End Function

    Public Sub MakeDocument(reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()

        ' reset to default styles
        TextStyle.ResetStyles()

        ' setup the default style
        TextStyle.Normal.Size = 10

        ' setup the page header style
        TextStyle.PageHeader.Size = 14
        TextStyle.PageHeader.Bold = True
        ' setup the page footer style
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        TextStyle.TableHeader.Size = 10
        TextStyle.TableRow.Size = 10
        ' setup the margins
        reportDocument.DefaultPageSettings.Landscape = True
        ' Margins come from the user's print settings in My.Settings, passed in the order left,
        ' right, top, bottom.
        reportDocument.DefaultPageSettings.Margins = New Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)


        ' create the top level report builder
        Dim report As New ReportBuilder(reportDocument)

        ' build the report contents

        Dim section As SectionText

        ' add a page header line
        report.AddPageHeader("Pferdeliste - " & KategorieString, HorizontalAlignment.Left)

        ' add a page footer line with date and page number information
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "BBP = Bestandsbuchpflicht")

        ' add a page header and footer line
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        ' remove the default table pen
        report.DefaultTablePen = Nothing

        ' layout the sections horizontally
        report.StartLinearLayout(Direction.Horizontal)

        Dim headerBaseStyle As TextStyle
        Dim headerSelectedStyle As TextStyle
        Dim separator As SectionLine

        headerBaseStyle = New TextStyle(TextStyle.TableHeader)
        headerBaseStyle.BackgroundBrush = Nothing
        headerBaseStyle.Brush = Brushes.White

        headerSelectedStyle = New TextStyle(TextStyle.TableHeader)
        headerSelectedStyle.BackgroundBrush = Nothing
        headerSelectedStyle.Brush = Brushes.Black
        ' remove the default table pen
        report.DefaultTablePen = Nothing

        ' display the table header with a solid background
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        ' create a table with a specific width

        report.AddTable(GetDataTelefonliste, True, 100)

        ' Pens are set on the table AddTable just created: the normal pen under the header, and
        ' thin gray lines between rows and along the outer bottom edge.
        report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        report.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        ' define the columns
        If Pferdeliste.PferdenamenToolStripMenuItem.Checked Then report.AddColumn("1", "Name", 1, False)
        If Pferdeliste.GeschlechtToolStripMenuItem.Checked Then report.AddColumn("2", "Geschlecht", 1, True)
        If Pferdeliste.ChipNummerToolStripMenuItem.Checked Then report.AddColumn("3", "Chip-Nr.", 0.5, True)
        If Pferdeliste.GeburtsdatumToolStripMenuItem.Checked Then report.AddColumn("4", "Geburtsdatum", 1, True)
        If Pferdeliste.VonToolStripMenuItem.Checked Then report.AddColumn("5", "Von", 2, False)
        If Pferdeliste.AusDerToolStripMenuItem.Checked Then report.AddColumn("6", "Aus der", 2, False, False)
        If Pferdeliste.StandortToolStripMenuItem.Checked Then report.AddColumn("7", "Standort", 2, False)
        If Pferdeliste.BesitzerToolStripMenuItem.Checked Then report.AddColumn("8", "Besitzer", 1.5, False)
        If Pferdeliste.BemerkungenToolStripMenuItem.Checked Then report.AddColumn("9", "Bemerkungen", 1, True)
        If Pferdeliste.BBPflichtToolStripMenuItem.Checked Then report.AddColumn("10", "BB Pflicht", 1, True)

        ' finish the linear layout
        report.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Returns the view of a DataTable named Kopf with ten string columns; each row fills all of
    ''' them whatever the menu selection.
    ''' </summary>
    Private Function GetDataTelefonliste() As DataView
        ' create a data table
        Dim dsPrint As DataTable
        dsPrint = New DataTable("Kopf")

        dsPrint.Columns.Add("1", GetType(String))
        dsPrint.Columns.Add("2", GetType(String))
        dsPrint.Columns.Add("3", GetType(String))
        dsPrint.Columns.Add("4", GetType(String))
        dsPrint.Columns.Add("5", GetType(String))
        dsPrint.Columns.Add("6", GetType(String))
        dsPrint.Columns.Add("7", GetType(String))
        dsPrint.Columns.Add("8", GetType(String))
        dsPrint.Columns.Add("9", GetType(String))
        dsPrint.Columns.Add("10", GetType(String))

        Dim sSQL As String
        Dim jbool As Boolean
        Dim jbool2 As Boolean
        Dim jbool3 As Boolean
        Dim jbool4 As Boolean
        Dim Sortierung As Integer = 0
        Dim Sicher As Integer = 1
        Dim PferdInfo As New PferdeInfo
        Dim KontaktInfo As New KontaktInfo
        ' Every branch except -4 keeps only Status 2 and sorts by Namen. -1 to -3 test Strasse for
        ' '0', '1' and '2', -5 tests Kategorie '-1', and -6 to -9 test Telefon, SK, Favorit and
        ' Briefanrede for 'J'.
        Select Case Kontaktkategorie
            Case 0
                sSQL = "SELECT * FROM Kontakt WHERE Status ='2' order by Namen;"
            Case -1
                sSQL = "SELECT * FROM Kontakt WHERE Strasse ='0' and Status ='2' order by Namen;"
            Case -2
                sSQL = "SELECT * FROM Kontakt WHERE Strasse ='1' and Status ='2' order by Namen;"
            Case -3
                sSQL = "SELECT * FROM Kontakt WHERE Strasse ='2' and Status ='2' order by Namen;"
            Case -4
                ' Lists contacts with a Boxen_Belegung entry covering today, where AnfangUNIX is
                ' at or before and EndeUNIX at or after today's timestamp. This branch has no
                ' Status filter, and a contact with several matching entries appears once per
                ' entry.
                sSQL = "SELECT *FROM Kontakt JOIN Boxen_Belegung ON Kontakt.ID_Kontakt = Boxen_Belegung.ID_Kontakt JOIN Boxen ON Boxen_Belegung.ID_Boxen = Boxen.ID_Boxen where Boxen_Belegung.AnfangUNIX <='" & GetTimestamp(Date.Today) & "' and Boxen_Belegung.EndeUNIX >='" & GetTimestamp(Date.Today) & "' order by Kontakt.Namen;"
            Case -5
                sSQL = "SELECT * FROM Kontakt WHERE Kategorie ='-1' and Status ='2' order by Namen;"
            Case -6
                sSQL = "SELECT * FROM Kontakt WHERE Telefon ='J' and Status ='2' order by Namen;"
            Case -7
                sSQL = "SELECT * FROM Kontakt WHERE SK ='J' and Status ='2' order by Namen;"
            Case -8
                sSQL = "SELECT * FROM Kontakt WHERE Favorit ='J' and Status ='2' order by Namen;"
            Case -9
                sSQL = "SELECT * FROM Kontakt WHERE Briefanrede ='J' and Status ='2' order by Namen;"
            Case Else
                ' Any other value, positive or below -9, is compared with Kategorie as text, for
                ' example 3 becomes Kategorie ='3'.
                sSQL = "SELECT * FROM Kontakt WHERE Kategorie ='" & Kontaktkategorie & "' and Status ='2' order by Namen;"
        End Select

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sSQL
            reader = cmd.ExecuteReader
            jbool = reader.HasRows

            If jbool Then

                Do While reader.Read
                    Dim PferdeID As String
                    ' The ID is held as a String and passed to the PferdeInfo lookups for sex, box
                    ' and owner.
                    PferdeID = reader("ID_Kontakt")
                    ' Column 1 puts Firma1 under Namen after a carriage return. Columns 5 and 6
                    ' turn the IDs in SB1 and SB2 into names, and column 8 resolves the owner ID
                    ' to a contact name, so each row triggers several lookups besides the main
                    ' reader.
                    dsPrint.Rows.Add(reader("Namen") & " " & Chr(13) & reader("Firma1"), PferdInfo.Get_Pferd_Geschlecht(PferdeID), reader("Email_2"), reader("Geburtstag"), PferdInfo.Get_Pferd_Namen_String(reader("SB1")), PferdInfo.Get_Pferd_Namen_String(reader("SB2")), PferdInfo.Get_Pferd_Box_String(PferdeID), KontaktInfo.Get_Kontakt_Namen(PferdInfo.Get_Pferd_Besitzer_ID(PferdeID)), reader("Bemerkung"), reader("Telefon"))
                Loop

            End If
            ' Reached on success; after an error the message box shows the text, Finally closes
            ' the connection and the partly filled table is still returned.
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        Return dsPrint.DefaultView

    End Function
End Class
