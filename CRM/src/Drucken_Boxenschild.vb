' Prints a landscape stall sign for one horse. The caller sets ID_Kontakt, the contact IDs and the
' cb flags; the engine then calls MakeDocument. MakeDocument opens a layered layout, so a
' full-page background picture and every later section share one area, each placed by its own
' MarginTop. On top come the horse name, optional sire and dam lines, an optional master data
' table from GetDataKopfdaten, a separator line and a contact table from GetDataBesitzerZuechter.
' The column names chosen in MakeDocument must match the four columns that GetDataBesitzerZuechter
' creates.
Imports System.Data.SQLite
Imports System.Data.SqlClient
Imports ReportPrinting


Public Class Drucken_Boxenschild : Implements IReportMaker

    'Daten für Verbindung / Tabellen
    Private conn As Object ' SqlConnection
    Private conn2 As Object ' SqlConnection
    Private cmd As Object ' SqlCommand
    Private cmd2 As Object ' SqlCommand
    Private reader As Object ' SqlDataReader
    Private reader2 As Object ' SqlDataReader
    Dim DatenbankString As String

    'gegebene Infos fürs Drucken
    Public ID_Kontakt As Integer
    ''' <summary>
    ''' IDs are kept as strings; an empty string means there is no contact of that kind and skips
    ''' its lookup.
    ''' </summary>
    Public ID_TA As String = String.Empty
    Public ID_Besitzer As String = String.Empty
    Public ID_Schmied As String = String.Empty
    ''' <summary>
    ''' These flags switch the optional parts: cbbesitzer, cbschmied and cbtierarzt choose the
    ''' contact columns, cbbesitzerdaten adds phone details for the owner, cbstammdaten adds the
    ''' master data table and cbstammbaum the pedigree lines.
    ''' </summary>
    Public cbbesitzer As Boolean
    Public cbschmied As Boolean
    Public cbtierarzt As Boolean
    Public cbbesitzerdaten As Boolean
    Public cbstammdaten As Boolean
    Public cbstammbaum As Boolean


#Region "Boxenschild drucken"

    ''' <summary>
    ''' Copies the connection objects and the connection string from a new DBinterface into the
    ''' fields.
    ''' </summary>
    Public Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1
        cmd = db.Command_1
        reader = db.DataReader_1

        conn2 = db.Connection_2
        cmd2 = db.Command_2
        reader2 = db.DataReader_2
        DatenbankString = db.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) _
        Implements IReportMaker.MakeDocument
        DBconnect()

        Dim DruckenObject As New Drucken_Grafiken
        Dim PI As New PferdeInfo
        ' Set common text options
        TextStyle.ResetStyles()
        ' The reset above undoes sizes that another report left on the shared static styles before
        ' these larger sign sizes are applied.
        TextStyle.Normal.Size = 50
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray

        TextStyle.TableHeader.Size = 14


        TextStyle.TableRow.Size = 14

        reportDocument.DefaultPageSettings.Landscape = True
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' Instantiate the report builder
        Dim builder As New ReportBuilder(reportDocument)


        builder.DefaultTablePen = Nothing
        ' Sections added inside the layered layout are drawn over the same area instead of one
        ' after another. The picture added first therefore lies behind the text, and MarginTop
        ' decides where each later section sits.
        builder.StartLinearLayout(Direction.Horizontal)
        builder.StartLayeredLayout()

        ' A centred box covering 100 percent in both directions holds the background picture
        ' returned by LadeBild_Boxenschild.
        Dim SectionBox1 As New SectionBox()
        SectionBox1.WidthPercent = 100
        SectionBox1.HeightPercent = 100

        SectionBox1.HorizontalAlignment = HorizontalAlignment.Center
        SectionBox1.VerticalAlignment = VerticalAlignment.Center

        Dim sectionimage3 As New SectionImage(DruckenObject.LadeBild_Boxenschild)
        SectionBox1.AddSection(sectionimage3)
        builder.AddSection(SectionBox1)

        ' The white, background-free style hides the placeholder headers of the master data table.
        ' headerStyleBlack keeps visible labels such as 'Besitzer: ', and headerStyleStamm is the
        ' larger style for the pedigree lines.
        Dim headerStyle As New TextStyle(TextStyle.TableHeader)
        headerStyle.BackgroundBrush = Nothing
        headerStyle.Brush = Brushes.White

        Dim headerStyleBlack As New TextStyle(TextStyle.TableHeader)
        headerStyleBlack.BackgroundBrush = Nothing
        headerStyleBlack.Brush = Brushes.Black

        Dim headerStyleStamm As New TextStyle(TextStyle.TableHeader)
        headerStyleStamm.BackgroundBrush = Nothing
        headerStyleStamm.Brush = Brushes.Black
        headerStyleStamm.Size = 19

        'PferdeName
        Dim Name As String = PI.Get_Pferd_Namen_String(ID_Kontakt)
        Dim Namestyle As New TextStyle(TextStyle.BoldStyle)
        Namestyle.BackgroundBrush = Nothing
        Namestyle.Brush = Brushes.Black
        ' Font size shrinks as the name gets longer: 12 characters give 50, 22 give 40 and 28 give
        ' 30. Names of 31 or more characters, and an empty name of length 0, fall to Case Else and
        ' get 20.
        Dim num As Integer = Name.Length
        Select Case num
            Case 1 To 18
                Namestyle.Size = 50
            Case 19 To 25
                Namestyle.Size = 40
            Case 26 To 30
                Namestyle.Size = 30
            Case Else
                Namestyle.Size = 20
        End Select
        builder.AddTextSection(Name, Namestyle)
        builder.CurrentSection.MarginTop = 1
        builder.CurrentSection.MarginLeft = 1

        ' Each lookup sits in its own Try with an empty Catch, so a failing sire or dam lookup
        ' just leaves that line out and printing continues.
        If cbstammbaum Then
            'Hengst
            Try
                Dim P_Hengst As String = PI.Get_Pferd_Von_Hengst_String(ID_Kontakt)
                If P_Hengst.Length > 0 Then
                    builder.AddTextSection("Von: " & PI.Get_Pferd_Von_Hengst_String(ID_Kontakt), headerStyleStamm)
                    ' Sire and dam share MarginTop 2.5 but differ in MarginLeft (1 versus 5).
                    builder.CurrentSection.MarginTop = 2.5
                    builder.CurrentSection.MarginLeft = 1
                End If
            Catch ex As Exception
            End Try

            'Stute
            Try
                If PI.Get_Pferd_Aus_der_Stute_String(ID_Kontakt).Length > 0 Then
                    builder.AddTextSection("Aus der: " & PI.Get_Pferd_Aus_der_Stute_String(ID_Kontakt), headerStyleStamm)
                    builder.CurrentSection.MarginTop = 2.5
                    builder.CurrentSection.MarginLeft = 5
                End If
            Catch ex As Exception
            End Try
        End If

        'Kopfdaten
        If cbstammdaten Then
            ' The data view has six columns but only columns 1 to 5 are added, so column 6 is not
            ' printed; column 3 is a narrow spacer between the two label/value pairs.
            builder.AddTable(GetDataKopfdaten, True)
            builder.CurrentSection.HorizontalAlignment = HorizontalAlignment.Center
            builder.CurrentSection.MarginTop = 3
            builder.AddColumn("1", " ", 1.6, False, False)
            builder.CurrentColumn.HeaderTextStyle = headerStyle
            builder.AddColumn("2", " ", 3, False, False)
            builder.CurrentColumn.HeaderTextStyle = headerStyle
            builder.AddColumn("3", " ", 0.5, False, True)
            builder.CurrentColumn.HeaderTextStyle = headerStyle
            builder.AddColumn("4", " ", 1.5, False, False)
            builder.CurrentColumn.HeaderTextStyle = headerStyle
            builder.AddColumn("5", " ", 3, False, False)
            builder.CurrentColumn.HeaderTextStyle = headerStyle
        End If

        ' A horizontal rule of length 9.4 separates the horse data from the contacts; the
        ' alignment and margin that follow apply to this line, because it is now the current
        ' section.
        Dim sectionline As New SectionLine(Direction.Horizontal, 9.4)
        builder.AddSection(sectionline)

        builder.CurrentSection.HorizontalAlignment = HorizontalAlignment.Center
        builder.CurrentSection.MarginTop = 4.6
        ' The contact table offers the columns Besitzer, Schmied, Tierarzt and Blank; the
        ' AddColumn calls below decide which of them print, each with width 2.
        builder.AddTable(GetDataBesitzerZuechter, True, 88)

        ' These settings now apply to the contact table added just above and place it slightly
        ' below the line.
        builder.CurrentSection.HorizontalAlignment = HorizontalAlignment.Center
        builder.CurrentSection.MarginTop = 4.9
        ' The owner slot is always printed, either as a titled column or as the Blank column.
        If cbbesitzer Then
            builder.AddColumn("Besitzer", "Besitzer: ", 2, False, False)
            builder.CurrentColumn.HeaderTextStyle = headerStyleBlack
        Else : builder.AddColumn("Blank", " ", 2, False, False)
            builder.CurrentColumn.HeaderTextStyle = headerStyleBlack
        End If
        If cbschmied Then
            ' AndAlso stops an empty ID before the string is converted to a number for the > 0
            ' test. If the flag is set but there is no usable ID, a Blank column fills the slot.
            If ID_Schmied <> String.Empty AndAlso ID_Schmied > 0 Then
                builder.AddColumn("Schmied", "Schmied: ", 2, False, False)
                builder.CurrentColumn.HeaderTextStyle = headerStyleBlack
            Else : builder.AddColumn("Blank", " ", 2, False, False)
                builder.CurrentColumn.HeaderTextStyle = headerStyleBlack
            End If
        End If
        If cbtierarzt Then
            ' Same rule as for the farrier: an empty or non-positive ID gives an untitled Blank
            ' column.
            If ID_TA <> String.Empty AndAlso ID_TA > 0 Then
                builder.AddColumn("Tierarzt", "Tierarzt: ", 2, False, False)
                builder.CurrentColumn.HeaderTextStyle = headerStyleBlack
            Else : builder.AddColumn("Blank", " ", 2, False, False)
                builder.CurrentColumn.HeaderTextStyle = headerStyleBlack
            End If
        End If
        ' Layouts close in reverse order of opening: the layered layout first, then the linear
        ' one.
        builder.FinishLayeredLayout()
        builder.FinishLinearLayout()
    End Sub


    ''' <summary>
    ''' Builds the master data block: the first and last rows are spacer rows, each data row pairs
    ''' labels with PferdeInfo values in columns 1/2 and 4/5, and columns 3 and 6 hold spaces.
    ''' </summary>
    Private Function GetDataKopfdaten() As DataView
        Dim table As New DataTable("Kopf")
        Dim PI As New PferdeInfo

        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))
        table.Columns.Add("3", GetType(String))
        table.Columns.Add("4", GetType(String))
        table.Columns.Add("5", GetType(String))
        table.Columns.Add("6", GetType(String))

        table.Rows.Add(" ", " ", " ", " ", " ", " ")
        table.Rows.Add("Lebensnummer: ", PI.Get_Pferd_Lebensnummer_String(ID_Kontakt), " ", "Geburtsdatum:", PI.Get_Pferd_Geburtsdatum_String(ID_Kontakt), " ")
        table.Rows.Add("Rasse:", PI.Get_Pferd_Rasse_String(ID_Kontakt), " ", "Zuchtverband:", PI.Get_Pferd_Zuchtverband_String(ID_Kontakt), " ")
        ' The height always gets an 'm' appended, so an empty height prints just 'm'.
        table.Rows.Add("Stockmaß: ", PI.Get_Pferd_Stockmass_String(ID_Kontakt) & "m", " ", "Geschlecht:", PI.Get_Pferd_Geschlecht(ID_Kontakt), " ")
        table.Rows.Add(" ", " ", " ", " ", " ", " ")

        Return table.DefaultView
    End Function

    ''' <summary>
    ''' Produces one data row plus a spacer row. Each contact cell stays empty unless its ID is set,
    ''' and for farrier and vet also unless their flag is set. The owner cell ignores cbbesitzer,
    ''' since MakeDocument alone decides whether that column prints.
    ''' </summary>
    Private Function GetDataBesitzerZuechter() As DataView

        Dim table As New DataTable("Kopf")
        table.Columns.Add("Besitzer", GetType(String))
        table.Columns.Add("Schmied", GetType(String))
        table.Columns.Add("Tierarzt", GetType(String))
        table.Columns.Add("Blank", GetType(String))

        Dim Schmied As String = String.Empty
        Dim Besitzer As String = String.Empty
        Dim Tierarzt As String = String.Empty
        Dim KontaktInfo As New KontaktInfo

        If ID_Besitzer <> String.Empty Then
            If cbbesitzerdaten Then
                ' With cbbesitzerdaten the owner appears with name and phone data, otherwise by
                ' name only; farrier and vet are always looked up with the phone variant.
                Besitzer = KontaktInfo.Get_Kontakt_Namen_All_Telefon(ID_Besitzer)
            Else
                Besitzer = KontaktInfo.Get_Kontakt_Namen(ID_Besitzer)
            End If

        End If
        If cbschmied Then
            If ID_Schmied <> String.Empty Then
                Schmied = KontaktInfo.Get_Kontakt_Namen_All_Telefon(ID_Schmied)
            End If
        End If
        If cbtierarzt Then
            If ID_TA <> String.Empty Then
                Tierarzt = KontaktInfo.Get_Kontakt_Namen_All_Telefon(ID_TA)
            End If
        End If
        table.Rows.Add(Besitzer, Schmied, Tierarzt, " ")
        table.Rows.Add(" ", " ", " ", " ")

        Return table.DefaultView
    End Function
#End Region

End Class
