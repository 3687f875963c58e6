' Builds a printable contact card for the report library. MakeDocument first loads the contact's
' fields from the database into this class's string fields, then styles the page and lays out two
' tables side by side. LadeKopfDaten reads the contact's status. For a status of "0", it fills the
' fields from the record referenced by Kontakt_ID and then overlays the contact's own record.
' GetKopfDaten and GetDataBemerkungen turn those shared fields into DataViews. ID_Kontakt must be
' set before MakeDocument runs.
Imports ReportPrinting
Imports System.Drawing.Printing

Public Class Drucken_Kontaktkarte
    Implements IReportMaker
    Public KontaktForm = Kontakt

    ''' <summary>
    ''' Late-bound database objects obtained from DBinterface; each data method calls DBconnect
    ''' first, so it works on newly obtained objects rather than ones left over from another method.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2 As Object
    Dim DatenbankString As String

    ''' <summary>
    ''' Filled by GetDataKontaktDaten or GetDataPersonenDaten and read by GetKopfDaten,
    ''' GetDataBemerkungen and the page header; they stay Nothing until a matching row has been
    ''' read.
    ''' </summary>
    Dim TextFirma1 As String
    Dim TextFirma2 As String
    Dim TextNachname As String
    Dim TextVorname As String
    Dim TextStrasse As String
    Dim TextPLZ As String
    Dim TextOrt As String
    Dim TextTelefon As String
    Dim TextTelefon2 As String
    Dim TextHandy As String
    Dim TextEmail As String
    Dim TextEmail2 As String
    Dim TextEmail3 As String
    Dim TextHomepage As String
    Dim TextGeburtstag As String
    Dim RichTextKontaktBemerkung As String
    Dim Status, Kontakt_ID As Object
    Dim ID_Kontakt_Space As Object
    ''' <summary>
    ''' Key of the contact to print, set by the caller before MakeDocument; LadeKopfDaten swaps it
    ''' temporarily while loading the referenced record and restores it afterwards.
    ''' </summary>
    Public ID_Kontakt As Integer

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

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        Try
            ' Loading must finish before the page header below is built, because AddPageHeader
            ' reads TextNachname and TextVorname.
            DBconnect()
            ' Kopf- und Fußdaten laden
            LadeKopfDaten()  'Lädt Kopfinformation aus Datenbank

            ' Seitenformat/ Ränder einstellen
            TextStyle.ResetStyles()
            TextStyle.Normal.Size = 12.0F
            TextStyle.PageHeader.Size = 16.0F
            TextStyle.PageHeader.Bold = True
            TextStyle.PageFooter.Size = 8.0F
            TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
            TextStyle.TableHeader.Size = 12.0F
            TextStyle.TableRow.Size = 12.0F

            ' Margins come from the application settings, so they can be changed without editing
            ' this code.
            reportDocument.DefaultPageSettings.Margins = New Drawing.Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)
            Dim ReportBuilder As New ReportBuilder(reportDocument)

            ' Kopf- und Fußzeile einstellen
            ReportBuilder.AddPageHeader(TextNachname + ", " + TextVorname, ReportPrinting.HorizontalAlignment.Left)
            ReportBuilder.AddPageFooter("EquusCRM " + MDI.VersionString, "Seite %p", "Stand: " + DateTime.Today.ToShortDateString())

            ReportBuilder.AddPageHeaderLine()
            ReportBuilder.AddPageFooterLine()

            ReportBuilder.DefaultTablePen = Nothing
            ' Tables added between here and FinishLinearLayout are arranged across the page, so
            ' the header table and the remarks table sit next to each other.
            ReportBuilder.StartLinearLayout(Direction.Across)

            ' Both styles copy the table header style but drop the light-gray background set
            ' above, so the column headers show no shaded bar.
            Dim Style1 As New TextStyle(TextStyle.TableHeader)
            Style1.BackgroundBrush = Nothing
            Style1.Brush = Brushes.White

            Dim Style2 As New TextStyle(TextStyle.TableHeader)
            Style2.BackgroundBrush = Nothing
            Style2.Brush = Brushes.Black


            ' Column names "1" and "2" must match the DataTable columns created in GetKopfDaten;
            ' the first column holds the labels and the second holds the values.
            ReportBuilder.AddTable(GetKopfDaten(), True)
            ReportBuilder.AddColumn("1", " ", 1.5F, False, False)
            ReportBuilder.CurrentColumn.HeaderTextStyle = Style1
            ReportBuilder.AddColumn("2", " ", 5.0F, False, True)
            ReportBuilder.CurrentColumn.HeaderTextStyle = Style1
            ReportBuilder.AddHorizontalLine()

            ' The column name "Bemerkungen" must match the single column created in
            ' GetDataBemerkungen.
            ReportBuilder.AddTable(GetDataBemerkungen, True, 100.0F)
            ReportBuilder.AddColumn("Bemerkungen", " ", 1.5F, False, False)
            ReportBuilder.CurrentColumn.HeaderTextStyle = Style2

            ReportBuilder.FinishLinearLayout()

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Chooses which records fill the fields. For example, with ID_Kontakt 12, Status "0" and
    ''' Kontakt_ID 5, it loads row 5 first and then row 12. Firma, Strasse, PLZ and Ort, which only
    ''' GetDataKontaktDaten sets, keep row 5's values. Names, phones, emails, homepage and remarks
    ''' come from row 12.
    ''' </summary>
    Private Function LadeKopfDaten()
        DBconnect()
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.CommandText = "select ID_Kontakt,Kontakt_ID,Status from Kontakt where ID_Kontakt = " & ID_Kontakt
            reader = cmd.ExecuteReader
            ' The result of Read is not checked; if no row matches, reading Item throws and the
            ' catch below shows the message.
            reader.Read()
            Status = reader.Item("Status")
            Kontakt_ID = reader.Item("Kontakt_ID")
            reader.Close()
            conn.Close()

            'Prüft ob Kontakt nach Person gefiltert wurde
            If Status = "0" Then

                ' The current key is saved because GetDataKontaktDaten reads the key to query only
                ' from ID_Kontakt.
                ID_Kontakt_Space = ID_Kontakt
                ID_Kontakt = Kontakt_ID

                'Daten aus Tabelle Kontakt holen 
                GetDataKontaktDaten()
                ID_Kontakt = ID_Kontakt_Space
                'Daten aus Tabelle Personen holen
                GetDataPersonenDaten()

            Else

                'Daten aus Tabelle Kontakt holen
                GetDataKontaktDaten()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)


        Finally
            conn.Close()

        End Try
    End Function


    ''' <summary>
    ''' Copies every listed column of the matching row into the text fields. With several rows the
    ''' last one wins; with none, the fields keep their previous values.
    ''' </summary>
    Private Function GetDataKontaktDaten() As DataView

        Try
            DBconnect()
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = '" & ID_Kontakt & "';"
            reader = cmd.ExecuteReader

            Dim rowsFounds As Boolean = reader.HasRows
            If rowsFounds = True Then
                While reader.Read()

                    TextFirma1 = reader.Item("Firma1").ToString()
                    TextFirma2 = reader.Item("Firma2").ToString()
                    TextNachname = reader.Item("Nachname").ToString()
                    TextVorname = reader.Item("Vorname").ToString()
                    TextStrasse = reader.Item("Strasse").ToString()
                    TextPLZ = reader.Item("PLZ").ToString()
                    TextOrt = reader.Item("Ort").ToString()
                    TextTelefon = reader.Item("Telefon").ToString()
                    TextTelefon2 = reader.Item("Telefon_2").ToString()
                    TextHandy = reader.Item("Handy").ToString()
                    TextEmail = reader.Item("Email").ToString()
                    TextEmail2 = reader.Item("Email_2").ToString()
                    TextEmail3 = reader.Item("Email_3").ToString()
                    TextHomepage = reader.Item("Homepage").ToString()
                    TextGeburtstag = reader.Item("Geburtstag").ToString()
                    RichTextKontaktBemerkung = reader.Item("Bemerkung").ToString()

                End While
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            conn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Queries the same Kontakt table by ID_Kontakt but overwrites only the person-related fields,
    ''' leaving the company and address fields as loaded before.
    ''' </summary>
    Private Function GetDataPersonenDaten() As DataView

        Try

            DBconnect()
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = '" & ID_Kontakt & "';"
            reader = cmd.ExecuteReader

            Dim rowsFounds As Boolean = reader.HasRows
            If rowsFounds = True Then
                While reader.Read()

                    TextNachname = reader.Item("Nachname").ToString()
                    TextVorname = reader.Item("Vorname").ToString()
                    TextTelefon = reader.Item("Telefon").ToString()
                    TextTelefon2 = reader.Item("Telefon_2").ToString()
                    TextHandy = reader.Item("Handy").ToString()
                    TextEmail = reader.Item("Email").ToString()
                    TextEmail2 = reader.Item("Email_2").ToString()
                    TextEmail3 = reader.Item("Email_3").ToString()
                    TextHomepage = reader.Item("Homepage").ToString()
                    TextGeburtstag = reader.Item("Geburtstag").ToString()
                    RichTextKontaktBemerkung = reader.Item("Bemerkung").ToString()

                End While
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            conn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Adds a label/value row only for non-empty fields, so blank entries leave no gap. If a field
    ''' is still Nothing because no row was loaded, Length throws, a message box appears and the
    ''' function returns Nothing.
    ''' </summary>
    Private Function GetKopfDaten()
        Try
            Dim table As DataTable = New DataTable("Kopf")
            table.Columns.Add("1", GetType(System.String))
            table.Columns.Add("2", GetType(System.String))
            If TextFirma1.Length > 0 Then table.Rows.Add("Firma 1:", TextFirma1)
            If TextFirma2.Length > 0 Then table.Rows.Add("Firma 2: ", TextFirma2)
            If TextNachname.Length > 0 Then table.Rows.Add("Name: ", TextNachname)
            If TextVorname.Length > 0 Then table.Rows.Add("Vornamen: ", TextVorname)
            If TextStrasse.Length > 0 Then table.Rows.Add("Straße: ", TextStrasse)
            ' This row depends only on TextOrt, so a postcode without a town is not printed.
            If TextOrt.Length > 0 Then table.Rows.Add("PLZ/ Ort: ", TextPLZ & " " & TextOrt)
            If TextTelefon.Length > 0 Then table.Rows.Add("Telefon : ", TextTelefon)
            If TextTelefon2.Length > 0 Then table.Rows.Add("Telefon 2: ", TextTelefon2)
            If TextHandy.Length > 0 Then table.Rows.Add("Mobil: ", TextHandy)
            If TextEmail.Length > 0 Then table.Rows.Add("Email: ", TextEmail)
            If TextEmail2.Length > 0 Then table.Rows.Add("Email 2: ", TextEmail2)
            If TextEmail3.Length > 0 Then table.Rows.Add("Email 3: ", TextEmail3)
            If TextHomepage.Length > 0 Then table.Rows.Add("Internet: ", TextHomepage)
            ' A trailing blank row adds space below the last entry.
            table.Rows.Add(" ", " ")

            Return table.DefaultView

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Builds three rows in one column: a label, the remark text, and a blank spacer. The remark
    ''' comes from whichever load ran last.
    ''' </summary>
    Private Function GetDataBemerkungen() As DataView
        Dim table As DataTable = New DataTable("Bemerkungen")
        table.Columns.Add("Bemerkungen", GetType(System.String))

        table.Rows.Add("Bemerkungen: ")
        table.Rows.Add(RichTextKontaktBemerkung)
        table.Rows.Add(" ")
        Return table.DefaultView

    End Function



End Class
