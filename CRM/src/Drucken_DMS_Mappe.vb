' Prints a folder of stored document images for one DMS record, one image per page. MakeDocument
' first calls DBconnect to take its connection, command and reader objects from DBinterface, then
' sets text styles, margins, header and footer. It reads every Dokument row whose ID_DMS matches
' the public field and places each row's Doku bytes as a bitmap in a full-size centred box. The
' caller must set ID_DMS and DocumentHeaderText before the report is built.
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing
Imports ReportPrinting

Public Class Drucken_DMS_Mappe
    Implements IReportMaker

    ''' <summary>
    ''' These are untyped, so every call on them is late-bound; they stay unset until DBconnect
    ''' runs, so MakeDocument calls it first.
    ''' </summary>
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2

    Dim DatenbankString As String

    Public ID_DMS As Object, dokument As Bitmap
    Public DocumentHeaderText As String

    Function DBconnect()

        '*******************************************************************
        'Verbindung zur Datenbank herstellen.
        '*******************************************************************
        Dim DBdaten As New DBinterface
        conn = DBdaten.Connection_1
        cmd = DBdaten.Command_1
        reader = DBdaten.DataReader_1
        conn2 = DBdaten.Connection_2
        cmd2 = DBdaten.Command_2
        reader2 = DBdaten.DataReader_2
        DatenbankString = DBdaten.Datenbankstring

    End Function

    '*******************************************************************
    'Hier wird das eigentlich Dokument zusammen gesetzt.
    '*******************************************************************
    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        'Verbindung zur Datenbank herstellen.
        DBconnect()

        ' TextStyle settings are shared by all reports, and other reports change them (the cash
        ' book sets TableHeader's background directly), so they are reset before new sizes are
        ' set.
        ReportPrinting.TextStyle.ResetStyles()
        ReportPrinting.TextStyle.Normal.Size = 12
        ReportPrinting.TextStyle.PageHeader.Size = 12
        ReportPrinting.TextStyle.PageFooter.Size = 8

        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)

        Dim rb As ReportPrinting.ReportBuilder
        rb = New ReportBuilder(reportDocument)

        rb.AddPageHeader(DocumentHeaderText, ReportPrinting.HorizontalAlignment.Left)
        rb.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p")

        rb.AddPageHeaderLine()
        rb.AddPageFooterLine()

        rb.StartLinearLayout(ReportPrinting.Direction.TopDown)

		Dim Count As Integer = 0
		Dim Count_Doks As Integer = 0
        Try

            conn.ConnectionString = DatenbankString
			cmd.Connection = conn
			conn.Open()
			cmd.CommandText = "SELECT * FROM Dokument where ID_DMS = @ID_DMS;"
			cmd.Parameters.Clear()
			Dim parID_DMS = cmd.CreateParameter()
			parID_DMS.ParameterName = "@ID_DMS"
			parID_DMS.Value = ID_DMS
			cmd.Parameters.Add(parID_DMS)
			reader = cmd.ExecuteReader
			' This first pass only counts the matching rows, so the render pass can tell which
			' image is the last.
			Do While reader.Read = True
				Count_Doks += 1
			Loop
			reader.Close()

			reader = cmd.ExecuteReader
			Dim Bilder_Vorhanden As Boolean = reader.HasRows
			If Bilder_Vorhanden = True Then
				Do While reader.Read = True

					Dim sboxDoku As New ReportPrinting.SectionBox
					sboxDoku.WidthPercent = 100
					sboxDoku.HeightPercent = 100
					sboxDoku.HorizontalAlignment = ReportPrinting.HorizontalAlignment.Center
					sboxDoku.VerticalAlignment = ReportPrinting.VerticalAlignment.Middle

					Dim myImage() As Byte = reader.Item("Doku")
					' The stream is left open because a bitmap made by Image.FromStream needs its
					' stream for as long as the image is used.
					Dim myStream As New IO.MemoryStream(myImage)
					Dim myBitmap As Bitmap = Image.FromStream(myStream)

					Dim sImgDoku As New ReportPrinting.SectionImage(myBitmap)
					sboxDoku.AddSection(sImgDoku)
					rb.AddSection(sboxDoku)

					Count += 1
					' Breaks go only between images: with 3 rows, a break follows the first and
					' the second image, so no blank page trails the last one.
					If Count < Count_Doks Then
						rb.AddPageBreak()
					End If
				Loop
			End If

			reader.Close()

		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show(ex.Message, "Fehler: Drucken", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			reader.Close()
		Finally
			conn.Close()
		End Try

    ' This call comes after the Try block, so the layout is finished even when reading failed and
    ' only header and footer print.
    rb.FinishLinearLayout()
    End Sub


End Class
