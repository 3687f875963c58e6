' Builds a landscape printout of the medication log for horses through the ReportPrinting engine.
' MakeDocument first calls DBconnect, which fills the connection fields. It then stacks two tables
' vertically: an address block built by GetDataKopfdaten from the shared MDI values, and a
' medication table built by GetDataMedikationen. GetDataMedikationen reads the date range from the
' Pferde_Bestandsbuch form, queries the Medikation table and decrypts each printed field row by
' row before handing a DataView to the builder. It depends on DBconnect having run, because it
' opens conn and uses cmd and DatenbankString.
Imports System.Data.SqlClient
Imports ReportPrinting

Public Class Drucken_Bestandsbuch : Implements IReportMaker


    '***************************PROTOTYP/BEISPIEL ZUM DRUCKEN MIT REPORTPRINTING ENGINE************
    '******************************Doku und Beispiele unter http://code.google.com/p/reportprinting/


    'Daten für Verbindung / Tabellen 
    Private conn As Object ' SqlConnection
    Private conn2 As Object ' SqlConnection
    Private cmd As Object ' SqlCommand
    Private cmd2 As Object ' SqlCommand
    Private reader As Object ' SqlDataReader
    Private reader2 As Object ' SqlDataReader
    ''' <summary>
    ''' Filled by DBconnect and assigned to conn.ConnectionString before opening, so DBconnect must
    ''' run before any query.
    ''' </summary>
    Dim DatenbankString As String

    ''' <summary>
    ''' Holds the ID of the row being read; it is passed as the second argument of every
    ''' DecryptString call, so each row's values are decrypted with that row's own ID.
    ''' </summary>
    Dim ID_Medi As Integer


    ''' <summary>
    ''' Copies the two connection, command and reader sets and the connection string from a new
    ''' DBinterface into this instance's fields.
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
        ' Must run before the tables are built, because GetDataMedikationen is called inside
        ' AddTable below and needs the fields filled here.
        DBconnect()

        ' TextStyle holds shared static styles, so they are reset before sizing; otherwise
        ' settings left by another report, such as the larger sizes of the stall sign, would carry
        ' over.
        TextStyle.ResetStyles()
        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 9

        reportDocument.DefaultPageSettings.Landscape = True
        ' Margins come from user settings, so the printable width that both tables share depends
        ' on those values.
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        ' Instantiate the report builder
        Dim builder As New ReportBuilder(reportDocument)

        ' configure the page header and footers
        builder.AddPageHeader("Bestandsbuch über die Anwendung von Arzneimitteln bei Pferden", HorizontalAlignment.Left)
        ' %p is replaced by the engine with the current page number.
        builder.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", "Stand: " & Date.Today.ToShortDateString)
        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()


        builder.DefaultTablePen = Nothing
        ' Sections added until FinishLinearLayout are stacked top to bottom: first the address
        ' table, then the medication table.
        builder.StartLinearLayout(Direction.Vertical)

        'Kopfdaten erstellen
        Dim headerStyle As New TextStyle(TextStyle.TableHeader)
        ' White text with no background makes the header row of the address table, whose column
        ' names are just 1 to 4, practically invisible on white paper while it still takes its
        ' space.
        headerStyle.BackgroundBrush = Nothing
        headerStyle.Brush = Brushes.White

        ' The third argument is the table width in percent; the medication table below uses 100.
        builder.AddTable(GetDataKopfdaten, True, 70)

        ' Each column uses its field name as header text, which headerStyle hides, and all four
        ' columns get the same width value of 0.8.
        builder.AddColumn("1", "1", 0.8, False, True)
        builder.CurrentColumn.HeaderTextStyle = headerStyle
        builder.AddColumn("2", "2", 0.8, False, True)
        builder.CurrentColumn.HeaderTextStyle = headerStyle
        builder.AddColumn("3", "3", 0.8, False, True)
        builder.CurrentColumn.HeaderTextStyle = headerStyle
        builder.AddColumn("4", "4", 0.8, False, True)
        builder.CurrentColumn.HeaderTextStyle = headerStyle

        builder.DefaultTablePen = Nothing

        ' Build a table with data in the table section
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        ' The gray header background set on TableHeader just above reaches only this table,
        ' because headerStyle was copied before the change.
        builder.AddTable(GetDataMedikationen, True, 100)
        builder.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        builder.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        builder.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)

        ' Creates one printed column per DataTable column, in the order they are added in
        ' GetDataMedikationen, so reordering those Columns.Add calls changes the printed column
        ' order.
        builder.AddAllColumns(1.0F, True, True)

        builder.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Returns a DataView, declared without a type, whose ten string columns match the row values
    ''' added below position by position. After a database error, the table comes back holding
    ''' whatever rows were read before the error.
    ''' </summary>
    Public Function GetDataMedikationen()

        Dim table As New DataTable("Data")
        Dim MediDatum As New DataColumn("Datum")
        MediDatum.DataType = GetType(String)

        Dim MediCheck As New DataColumn("Name")
        MediCheck.DataType = GetType(String)

        Dim MediBezeichnung As New DataColumn("Bezeichnung")
        MediBezeichnung.DataType = GetType(String)

        Dim MediMenge As New DataColumn("Menge")
        MediMenge.DataType = GetType(String)

        Dim MediWirkstoff As New DataColumn("Wirkstoff")
        MediWirkstoff.DataType = GetType(String)

        Dim MediStandort As New DataColumn("Standort")
        MediStandort.DataType = GetType(String)

        Dim MediWartezeit As New DataColumn("Wartezeit")
        MediWartezeit.DataType = GetType(String)

        Dim MediBeleg As New DataColumn("Belegnummer")
        MediBeleg.DataType = GetType(String)

        Dim MediVerabreicher As New DataColumn("Verabreicher")
        MediVerabreicher.DataType = GetType(String)

        Dim MediBemerkung As New DataColumn("Bemerkung")
        MediBemerkung.DataType = GetType(String)


        table.Columns.Add(MediDatum)
        table.Columns.Add(MediCheck)
        table.Columns.Add(MediBezeichnung)
        table.Columns.Add(MediMenge)
        table.Columns.Add(MediWirkstoff)
        table.Columns.Add(MediStandort)
        table.Columns.Add(MediWartezeit)
        table.Columns.Add(MediBeleg)
        table.Columns.Add(MediVerabreicher)
        table.Columns.Add(MediBemerkung)


        Dim HasRows As Boolean
        Dim cn_id As Integer = 0
        Dim crypt As New AEScrypt

        Dim SQL1 As String = "SELECT * FROM Medikation where Medi_DatumUNIX >='2' order by Medi_DatumUNIX desc;"
        ' The two pickers on the Pferde_Bestandsbuch form give an inclusive range; GetTimestamp
        ' turns each into the value compared with Medi_DatumUNIX, and rows come back newest first.
        Dim Von As String = CStr(GetTimestamp(Pferde_Bestandsbuch.DateTimePicker_Von.Value))
        Dim Bis As String = CStr(GetTimestamp(Pferde_Bestandsbuch.DateTimePicker_Bis.Value))
        SQL1 = "SELECT * FROM Medikation where (Medi_DatumUNIX >= @Von and Medi_DatumUNIX <= @Bis)order by Medi_DatumUNIX desc;"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL1
            ' Clearing first keeps parameters left on the command from an earlier use from
            ' colliding with @Von and @Bis.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Von", Von)
            cmd.Parameters.AddWithValue("@Bis", Bis)

            reader = cmd.ExecuteReader
            HasRows = reader.HasRows

            ' With no rows the loop is skipped, and the empty table still prints its header.
            If HasRows Then
                Do While reader.Read()
                    ID_Medi = reader.Item("ID_Medi")
                    ' Argument order must follow the column order set above: Datum, then Name
                    ' (filled from Medi_Check), Bezeichnung and so on through Bemerkung.
                    table.Rows.Add(crypt.DecryptString(reader.Item("Medi_Datum"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Check"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Bezeichnung"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Menge"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Wirkstoff"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Standort"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Wartezeit"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Beleg"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Verabreicher"), ID_Medi), crypt.DecryptString(reader.Item("Medi_Bemerkung"), ID_Medi))
                Loop
            End If
            reader.Close()
        Catch exp As Common.DbException
            ' Only database errors are handled here. Any other exception propagates after Finally has
            ' closed the connection.
            MessageBox.Show(exp.Message, "Fehler Drucken Bestandsbuch: FillDataSetTable", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            ' Runs on success, after a handled DbException and when any other exception passes
            ' through, so the connection is closed on every path.
            conn.Close()
        End Try


        Return table.DefaultView
    End Function

    ''' <summary>
    ''' Builds the address block: columns 1 and 3 hold labels and columns 2 and 4 the matching MDI
    ''' values. vbLf splits each cell into lines, so 'Betrieb' lines up with MDI.Firma, 'Straße'
    ''' with MDI.Strasse, and so on.
    ''' </summary>
    Private Function GetDataKopfdaten() As DataView

        Dim Label1 As String = "Betrieb: " & vbLf & "Straße: " & vbLf & "RegisterNr.: "
        Dim Label2 As String = "Anspechpartner: " & vbLf & "PLZ/Ort: "

        Dim Text1 As String = MDI.Firma & vbLf & MDI.Strasse & vbLf & MDI.RegNr
        Dim Text2 As String = MDI.Name1 & vbLf & MDI.PLZ & " " & MDI.Ort


        Dim table As New DataTable("Kopf")
        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))
        table.Columns.Add("3", GetType(String))
        table.Columns.Add("4", GetType(String))

        table.Rows.Add(Label1, Text1, Label2, Text2)
        ' A row of spaces leaves a blank gap below the address block before the medication table.
        table.Rows.Add(" ", " ", " ", " ")

        Return table.DefaultView
    End Function


    ''' <summary>
    ''' Has the same four-column shape as GetDataKopfdaten but is filled with 250 identical rows of
    ''' fixed text instead of company data.
    ''' </summary>
    Private Function GetTestData() As DataView

        Dim Label1 As String = "Betrieb: " & vbLf & "Straße: " & vbLf & "RegisterNr.: "
        Dim Label2 As String = "Anspechpartner: " & vbLf & "PLZ/Ort: "

        Dim Text1 As String = MDI.Firma & vbLf & MDI.Strasse & vbLf & MDI.RegNr
        Dim Text2 As String = MDI.Name1 & vbLf & MDI.PLZ & " " & MDI.Ort


        Dim table As New DataTable("Kopf")
        table.Columns.Add("1", GetType(String))
        table.Columns.Add("2", GetType(String))
        table.Columns.Add("3", GetType(String))
        table.Columns.Add("4", GetType(String))
        For index As Integer = 1 To 250
            table.Rows.Add(" 1", " 2", " 3", " 4")
        Next


        Return table.DefaultView
    End Function

End Class
