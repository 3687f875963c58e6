' Builds a printable detail sheet for one task with the ReportPrinting library. A caller fills the
' public fields and ID_Task, then the library calls MakeDocument. MakeDocument gets connection
' objects through DBconnect, resets and adjusts the shared text styles, and stacks three parts
' vertically: a label/value table from GetDataKopfdaten, a list of assigned contacts read from the
' database by task ID, and the remark text. The text fields must be set first, because
' GetDataKopfdaten reads their Length, which fails on Nothing.
Option Strict Off
Imports System.Data.SqlClient
Imports ReportPrinting
Public Class Drucken_Aufgaben_Details
    Implements IReportMaker

    ''' <summary>
    ''' Late-bound objects copied from DBinterface; with Option Strict Off their members are
    ''' resolved only at run time.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    Dim DatenbankString As String
    ''' <summary>
    ''' Concatenated into the contact query as a quoted literal, so its string form must match
    ''' Task.ID_Task.
    ''' </summary>
    Public ID_Task As Object
    Public betreff As String
    Public beginn As String
    Public beginnzeit As String
    Public fällig As String
    Public fälligzeit As String
    Public fortschritt As String
    Public priorität As String
    Public status As String
    Public bemerkung As String
    Public projekt As String

    ''' <summary>
    ''' Copies both connection/command/reader sets and the connection string from a new DBinterface.
    ''' It returns Nothing and must run before GetDataZuweisungStandard, which uses conn, cmd and
    ''' DatenbankString.
    ''' </summary>
    Public Function DBconnect() As Object
        Dim Datenbank As New DBinterface
        conn = Datenbank.Connection_1
        cmd = Datenbank.Command_1
        reader = Datenbank.DataReader_1
        conn2 = Datenbank.Connection_2
        cmd2 = Datenbank.Command_2
        reader2 = Datenbank.DataReader_2
        DatenbankString = Datenbank.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument

        DBconnect()

        'Setup Report
        TextStyle.ResetStyles()
        ' After the reset above, these changes act on the library's shared TextStyle objects, so
        ' they also apply to later reports until the next reset.
        TextStyle.Normal.Size = 12
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        TextStyle.TableHeader.Size = 12

        TextStyle.TableRow.Size = 12
        ' Margins come from user settings, so every printout follows the configured values.
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)


        Dim builder As New ReportBuilder(reportDocument)

        'Page-Header and Footer
        builder.AddPageHeader(MDI.Benutzername, HorizontalAlignment.Left)
        builder.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", String.Empty)

        builder.AddPageHeaderLine()
        builder.AddPageFooterLine()

        builder.DefaultTablePen = Nothing 'No borders on section tables, autoamtically uses inner and outer pen from text style

        builder.StartLinearLayout(Direction.Vertical)


        ' A copy of the header style with white text and no background, so the blank " " column
        ' captions of the first table print invisibly.
        Dim _normal As New ReportPrinting.TextStyle(TextStyle.TableHeader)
        _normal.BackgroundBrush = Nothing
        _normal.Brush = Brushes.White

        ' A second copy with black text, so the "Zuweisungen:" caption shows without the gray
        ' header fill.
        Dim _kopf As New ReportPrinting.TextStyle(TextStyle.TableHeader)
        _kopf.BackgroundBrush = Nothing
        _kopf.Brush = Brushes.Black

        ' Label column 1.5 wide and value column 5.0 wide; only the value column's last flag is
        ' True.
        builder.AddTable(GetDataKopfdaten, True)
        builder.AddColumn("1", " ", 1.5F, False, False)
        builder.CurrentColumn.HeaderTextStyle = _normal
        builder.AddColumn("2", " ", 5.0F, False, True)
        builder.CurrentColumn.HeaderTextStyle = _normal


        builder.AddTable(GetDataZuweisungStandard, True, 100.0F)
        builder.AddColumn("Zuweisung", "Zuweisungen:", 1.5F, False, False)
        builder.CurrentColumn.HeaderTextStyle = _kopf


        builder.AddHorizontalLine()
        builder.AddTextSection("Bemerkung:")
        builder.AddTextSection(bemerkung)
        builder.FinishLinearLayout()

    End Sub

    ''' <summary>
    ''' Builds one row per filled field. Betreff, Projekt, Fortschritt, Status and Prioritaet are
    ''' skipped when empty, while Beginn and Ende always appear.
    ''' </summary>
    Private Function GetDataKopfdaten() As System.Data.DataView
        Dim Kopfdaten As New System.Data.DataTable("Kopf")
        Kopfdaten.Columns.Add("1", GetType(String))
        Kopfdaten.Columns.Add("2", GetType(String))
        If betreff.Length > 0 Then Kopfdaten.Rows.Add("Betreff:", betreff)
        If projekt.Length > 0 Then Kopfdaten.Rows.Add("Projekt:", projekt)
        ' With beginn "D" and beginnzeit "T" the value is "D  T", with two spaces; an empty date
        ' drops the time and leaves the value empty.
        If beginn.Length > 0 Then Kopfdaten.Rows.Add("Beginn:", beginn & "  " & beginnzeit) Else Kopfdaten.Rows.Add("Beginn:", beginn)
        If fällig.Length > 0 Then Kopfdaten.Rows.Add("Ende:", fällig & "  " & fälligzeit) Else Kopfdaten.Rows.Add("Ende:", fällig)
        If fortschritt.Length > 0 Then Kopfdaten.Rows.Add("Fortschritt:", fortschritt)
        If status.Length > 0 Then Kopfdaten.Rows.Add("Status:", status)
        If priorität.Length > 0 Then Kopfdaten.Rows.Add("Prioritaet:", priorität)

        ' A trailing blank row adds space before the assignment table.
        Kopfdaten.Rows.Add(" ", " ")


        Return Kopfdaten.DefaultView
    End Function

    ''' <summary>
    ''' A single-column variant holding the remark plus a blank spacer row.
    ''' </summary>
    Private Function GetDataBemerkungen() As System.Data.DataView
        Dim Bemerkungen As New System.Data.DataTable("Bemerkungen")
        Bemerkungen.Columns.Add("Bemerkungen", GetType(String))
        Bemerkungen.Rows.Add(bemerkung)

        Bemerkungen.Rows.Add(" ")
        Return Bemerkungen.DefaultView
    End Function

    ''' <summary>
    ''' Returns a DataView as Object. Contacts are reached through the Task_Kontakt link table and
    ''' sorted by name, and the aliased Name column fills the single "Zuweisung" column.
    ''' </summary>
    Private Function GetDataZuweisungStandard()
        Dim data As New System.Data.DataTable("Zuweisung")
        data.Columns.Add("Zuweisung", GetType(String))
        Dim result As Boolean
        Dim anzahl As Integer = 0
        Dim spaltenanzahl As Integer = 1
        Dim SQLCommmand As String
        SQLCommmand = "SELECT Task.ID_Task, Kontakt.ID_Kontakt, Kontakt.Namen AS Name FROM Kontakt JOIN Task_Kontakt ON Kontakt.ID_Kontakt = Task_Kontakt.ID_Kontakt JOIN Task ON Task_Kontakt.ID_Task = Task.ID_Task where Task.ID_Task = '" & ID_Task & "' order by Kontakt.Namen;"

        Try
            ' The connection string must be set before Open on each call.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQLCommmand
            reader = cmd.ExecuteReader
            result = reader.HasRows
            If result Then
                Do While reader.Read = True
                    data.Rows.Add(reader("Name"))
                Loop

            End If
            ' The reader is closed here and the connection is closed in Finally, so a later call
            ' can reopen both.
            reader.Close()

        Catch ex As System.Exception
            ' On error the message is shown and any rows read so far are still returned.
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        Return data.DefaultView
    End Function

End Class
