' Prints a stallion's breeding list. MakeDocument sets styles and margins and adds a header naming
' the horse. It then adds two tables: a frameless header table from GetDataKopfdaten and the list
' of covered mares from GetDataDeckliste. A place, date, signature line and user name follow.
' GetDataDeckliste keeps the appointment query open on the first connection set while it runs the
' mare and owner lookups on the second set. Consecutive appointments of the same mare are merged
' into one row.
Imports System.Drawing.Printing
Imports ReportPrinting

''' <summary>
''' Builds the breeding list of the stallion ID_Kontakt for covers between Datum_Anfang and
''' Datum_Ende (both days included; Termine.UNIXTime is compared with their timestamps). The layout is set up in MakeDocument, and the rows come from GetDataKopfdaten and
''' GetDataDeckliste.
''' </summary>
Public Class Drucken_Deckliste
    Implements IReportMaker

    ''' <summary>
    ''' The first connection set is used only for the outer appointment query. The second set is
    ''' reopened for each nested lookup while the first reader is still being read.
    ''' </summary>
    Private conn As Object
    Private conn2 As Object

    Private cmd As Object
    Private cmd2 As Object

    Private reader As Object
    Private reader2 As Object


    Private DatenbankString As String

    ''' <summary>
    ''' These three fields must be set before MakeDocument runs. The header and both data methods
    ''' read them.
    ''' </summary>
    Public ID_Kontakt As Integer
    Public Datum_Anfang As Date
    Public Datum_Ende As Date

    Public Function DBconnect()
        Dim DBI As New DBinterface
        conn = DBI.Connection_1
        cmd = DBI.Command_1
        reader = DBI.DataReader_1
        conn2 = DBI.Connection_2
        cmd2 = DBI.Command_2
        reader2 = DBI.DataReader_2
        DatenbankString = DBI.Datenbankstring
    End Function

    Public Sub MakeDocument(ByVal reportDocument As ReportPrinting.ReportDocument) Implements ReportPrinting.IReportMaker.MakeDocument
        DBconnect()
        '-Einstellungen-
        TextStyle.ResetStyles()
        ' ResetStyles comes first because the TextStyle values are static; later assignments such
        ' as the TableHeader brush would otherwise carry over between reports.
        TextStyle.Normal.Size = 10
        TextStyle.PageHeader.Size = 16
        TextStyle.PageHeader.Bold = True
        TextStyle.PageFooter.Size = 8
        TextStyle.TableRow.Size = 10
        'page settings
        reportDocument.DefaultPageSettings.Landscape = False
        'Rand einstellen
        reportDocument.DefaultPageSettings.Margins = New Printing.Margins(My.Settings.Druck_Left, My.Settings.Druck_Right, My.Settings.Druck_Top, My.Settings.Druck_Bottom)
        'Create report builder
        Dim report As New ReportBuilder(reportDocument)

        '___________________Header___________________
        Dim PI As New PferdeInfo
        report.AddPageHeader("Deckliste von " & PI.Get_Pferd_Namen_String(ID_Kontakt) & " - " & PI.Get_Pferd_Lebensnummer_String(ID_Kontakt), ReportPrinting.HorizontalAlignment.Left)
        report.AddPageFooter("EquusCRM " & MDI.VersionString, "Seite %p", String.Empty)
        report.AddPageHeaderLine()
        report.AddPageFooterLine()

        ' Removing the default pen means the following header table is drawn without a frame.
        report.DefaultTablePen = Nothing

        '__________________Content______________________
        'Informationen zum Hengst
        'Erölffnen der Tabellenlayouts 
        'mit Überschrift
        report.StartLinearLayout(Direction.Horizontal)
        ' A copy of the header style with no background and white text, so the placeholder headers
        ' "1" to "4" do not show on white paper.
        Dim myheaderstylecellwe As New TextStyle(TextStyle.TableHeader)
        myheaderstylecellwe.BackgroundBrush = Nothing
        myheaderstylecellwe.Brush = Brushes.White
        report.AddText("Hengstdaten")
        report.AddTable(GetDataKopfdaten(), True, 100.0F)
        ' Relative widths 1, 9, 1 and 9 split the row into two label-and-value pairs.
        report.AddColumn("1", "1", 1.0F, False, True)
        report.CurrentColumn.HeaderTextStyle = myheaderstylecellwe
        report.AddColumn("2", "2", 9.0F, False, True)
        report.CurrentColumn.HeaderTextStyle = myheaderstylecellwe
        report.AddColumn("3", "3", 1.0F, False, True)
        report.CurrentColumn.HeaderTextStyle = myheaderstylecellwe
        report.AddColumn("4", "4", 9.0F, False, True)
        report.CurrentColumn.HeaderTextStyle = myheaderstylecellwe

        report.AddText("Auflistung der gedeckten Stuten" & vbLf & " ")
        report.DefaultTablePen = Nothing
        ' This changes the shared TableHeader style only after the header table has been added.
        ' Its columns already carry their own header style, so only the mare list gets the gray
        ' header.
        TextStyle.TableHeader.BackgroundBrush = Brushes.LightGray
        report.AddTable(GetDataDeckliste, True, 100.0F)
        report.Table.InnerPenHeaderBottom = reportDocument.NormalPen
        report.Table.InnerPenRow = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        report.Table.OuterPenBottom = New Pen(Color.Gray, reportDocument.ThinPen.Width)
        'Spalten
        report.AddAllColumns(1.0F, True, True)


        '______________________Footer___________________
        report.AddText(vbLf & vbLf & vbLf & vbLf & MDI.Ort & ", den " & Date.Now.ToShortDateString)
        ' The leading line feeds leave room above the underlined line, where the signature goes.
        report.AddTextSection(vbLf & vbLf & vbLf & "____________________________________", TextStyle.UnderlineStyle)
        report.AddText("Erstellt von: " & MDI.Benutzername)

        'tables written in linear layout will be directed to columns
        report.FinishLinearLayout()
        '______________________________________


    End Sub

    ''' <summary>
    ''' Returns a DataView with one row per run of consecutive appointments of the same mare. Rows
    ''' are flushed to the table only when the mare changes, and once more after the loop.
    ''' </summary>
    Function GetDataDeckliste()
        Dim datenTable As DataTable
        datenTable = New DataTable("Data")
        Dim Column1 As New DataColumn("Name der Stute")
        Column1.DataType = GetType(String)
        Dim Column2 As New DataColumn("Besitzer")
        Column2.DataType = GetType(String)
        Dim Column3 As New DataColumn("Deckdaten")
        Column3.DataType = GetType(String)
        datenTable.Columns.Add(Column1)
        datenTable.Columns.Add(Column2)
        datenTable.Columns.Add(Column3)


        'Eigentümer
        Dim ZeilenNr As Integer = 1

        Dim test_a As Boolean

        Dim ID_Kontakt_a As Integer = 0
        Dim ID_Kontakt_b As Integer = 0
        Dim ID_Besitzer As Integer = 0

        Dim Besitzer_string As String
        Dim Besitzer_String_b As String
        Dim ID_Pferde_a As Integer
        Dim ID_Pferd_b As Integer
        Dim Deckdaten_String_Eintrag As String = Nothing
        Dim Deckdaten_String As String = Nothing
        Dim ID_Pferd_Terminart As Integer = 0

        Dim Deckdaten_String_Eintrag_b As String
        Dim Deckdaten_String_b As String
        Dim test_deckdaten As Boolean
        Dim ID_Kontakt_name_a As String
        Dim ID_Kontakt_Name_b As String


        'Uberprüfen der Kupplung mit Stute und Besitzer sowie deren Daten
        Dim sql_string_a As String = "SELECT Termine.Beschreibung,Termine.Terminart,Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = '" & ID_Kontakt & "' and (Termine.Terminart='6' or Termine.Terminart='7') and Termine.Status='2' and (Termine.UNIXTime >= '" & GetTimestamp(Datum_Anfang) & "' and Termine.UNIXTimeEnde <= '" & GetTimestamp(Datum_Ende.AddDays(1)) & "')) order by Termine.UNIXTime desc;"

        Try
            'Verbindung zur Datenbank herstellen
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            'Verbindung öffnen
            conn.Open()

            'Laden aller Daten
            cmd.CommandText = sql_string_a
            reader = cmd.ExecuteReader()
            'Auswerten der Such-Ergebnisse
            test_a = reader.HasRows
            Dim DT = datenTable
            If test_a Then
                Do While reader.Read

                    'Ermitteln des Termins
                    ID_Pferde_a = reader.Item("ID_Termine")

                    ' --- Ermitteln des Stutennamens --- '
                    Dim Stute_gefunden As Boolean = False
                    'Verbindung zur Datenbank herstellen
                    Try
                        ' Finds contacts linked to this appointment with Strasse = '1'. If more
                        ' than one matches, the values of the last one read are kept.
                        Dim sql_string_Stuten As String = "SELECT Kontakt.ID_Kontakt,Kontakt.Namen,Kontakt.Firma1,Kontakt.Strasse,Kontakt.Handy,Termine.ID_Termine,Termine.Terminart,Termine.Datum FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Termine.ID_Termine = '" & ID_Pferde_a & "' and Kontakt.Strasse = '1') order by Kontakt.ID_Kontakt;"
                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        conn2.Open()
                        'Laden aller Daten
                        cmd2.CommandText = sql_string_Stuten
                        reader2 = cmd2.ExecuteReader()
                        Do While reader2.read
                            ID_Kontakt_a = reader2.Item("ID_Kontakt")
                            ID_Kontakt_name_a = reader2.Item("Namen") & " - " & reader2.Item("Firma1")
                            ' The Handy column is read as the owner's contact ID and is used for
                            ' the owner query further down.
                            ID_Besitzer = reader2.Item("Handy")

                            ID_Pferd_Terminart = reader2.Item("Terminart")
                            ' Only types 6 and 7 reach this point because of the outer query, so
                            ' one of the two labels is always built from the appointment date.
                            Select Case ID_Pferd_Terminart
                                Case 6
                                    Deckdaten_String_Eintrag = reader2.Item("Datum") & " - FS/TG"
                                Case 7
                                    Deckdaten_String_Eintrag = reader2.Item("Datum") & " - Natursprung"
                            End Select

                            Deckdaten_String = Deckdaten_String_Eintrag
                            Deckdaten_String_Eintrag_b = Deckdaten_String
                            Stute_gefunden = True


                        Loop
                        reader2.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Fehler: Drucken: Deckliste - Ermitteln des Stutennamens und der Deckdaten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        reader2.Close()
                        conn2.Close()
                    Finally
                        'Alle verwendeten Ressourcen wieder freigeben und Verbindung zur Datenbank schliesen
                        conn2.Close()
                    End Try
                    ' Appointments without a matching mare add nothing and do not affect the
                    ' grouping.
                    If Not Stute_gefunden Then Continue Do
                    'Prüfen ob Kontakte gleich sind
                    If ID_Kontakt_a = ID_Kontakt_b Then
                        Deckdaten_String_b = Deckdaten_String_b & vbLf & Deckdaten_String_Eintrag_b
                    Else
                        ' test_deckdaten marks a pending row for the previous mare, which is
                        ' written before the new mare's data replaces it.
                        If test_deckdaten Then
                            'Add to table (if ID changed)
                            DT.Rows.Add(ID_Kontakt_Name_b, Besitzer_String_b, Deckdaten_String_b)
                            test_deckdaten = False
                            Deckdaten_String = Nothing
                        End If

                        'Ermitteln des Besitzers der Stute

                        Besitzer_string = Nothing
                        ' An owner ID of zero or less leaves Besitzer_string as Nothing, so the
                        ' owner cell stays empty.
                        If ID_Besitzer > 0 Then
                            Try
                                Dim SQL_string_Besitzer As String = "SELECT Vorname,Nachname,Strasse,PLZ,Ort,Status,Kontakt_ID from Kontakt where ID_Kontakt ='" & ID_Besitzer & "'"

                                conn2.ConnectionString = DatenbankString
                                cmd2.Connection = conn2
                                conn2.Open()

                                'Laden aller Daten
                                cmd2.CommandText = SQL_string_Besitzer
                                reader2 = cmd2.ExecuteReader()
                                'Auswerten der Such-Ergebnisse
                                Do While reader2.read
                                    'Prüfen ob in der Kontakt Tabelle ein Status eingetragen wurde, 1 = Besitzer
                                    If reader2.Item("Status") = 1 Then
                                        Besitzer_string = reader2.Item("Vorname") & " " & reader2.Item("Nachname") & vbLf & reader2.Item("Strasse") & vbLf & reader2.Item("PLZ") & " " & reader2.Item("Ort")
                                    Else
                                        Besitzer_string = reader2.Item("Vorname") & " " & reader2.Item("Nachname") & vbLf
                                        Dim Abfragedaten As Integer = reader2.Item("Kontakt_ID")

                                        ' Closed here because the same connection and command are
                                        ' reused at once for the address query.
                                        reader2.Close()

                                        cmd2.CommandText = "SELECT Strasse,PLZ,Ort from Kontakt where ID_Kontakt ='" & Abfragedaten & "'"
                                        reader2 = cmd2.ExecuteReader()

                                        If reader2.Read() Then
                                            Besitzer_string = Besitzer_string & reader2.Item("Strasse") & vbLf & reader2.Item("PLZ") & " " & reader2.Item("Ort")
                                        End If

                                    End If

                                Loop

                                reader2.Close()

                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "Fehler: Drucken: Deckliste - Ermitteln des Besitzers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                reader2.Close()
                                conn2.Close()
                            Finally
                                'Alle verwendeten Ressourcen wieder freigeben und Verbindung zur Datenbank schliesen
                                conn2.Close()
                            End Try
                        End If

                        ' Starts the new mare's date list with this appointment's entry. Further
                        ' entries for the same mare are appended with line feeds.
                        Deckdaten_String_b = Deckdaten_String_Eintrag_b

                        test_deckdaten = True

                        ZeilenNr = ZeilenNr + 1

                        ' These values become the comparison base for the next appointment and the
                        ' content of the row written when the mare changes.
                        ID_Kontakt_b = ID_Kontakt_a
                        ID_Kontakt_Name_b = ID_Kontakt_name_a

                        Besitzer_String_b = Besitzer_string

                        ID_Pferd_b = ID_Pferde_a
                    End If


                Loop

            End If
            'Add last "row"
            If test_deckdaten Then
                DT.Rows.Add(ID_Kontakt_Name_b, Besitzer_String_b, Deckdaten_String_b)
            End If

            'Alle verwendeten Ressourcen wieder freigeben und Verbindung zur Datenbank schliesen
            reader.Close()
            ' Clears only the local alias. datenTable keeps its rows and is returned below.
            DT = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Drucken: Deckliste", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            'Alle verwendeten Ressourcen wieder freigeben und Verbindung zur Datenbank schliesen
            conn.Close()
        End Try

        ' If an error is caught, the rows added before the error are still returned.
        Return datenTable.DefaultView
    End Function


    ''' <summary>
    ''' Builds one data row with labels in columns 1 and 3 and values in columns 2 and 4, each
    ''' holding two lines. Two blank rows follow as spacing before the mare list.
    ''' </summary>
    Private Function GetDataKopfdaten() As DataView
        Dim PI As New PferdeInfo

        ' Diese Tabelle wird auf die erste Seite als Kopfdaten zum Pferd eingetragen
        Dim datenTable As DataTable
        Dim row2 As String = "Hengstname: " & vbLf & "Lebensnummer: "
        Dim row3 As String = "Deckstation: " & vbLf & "Verband: "
        Dim row1 As String = PI.Get_Pferd_Namen_String(ID_Kontakt) & vbLf & PI.Get_Pferd_Lebensnummer_String(ID_Kontakt)
        ' The company from MDI is shown as the breeding station, next to the stallion's breeding
        ' association.
        Dim row4 As String = MDI.Firma & vbLf & PI.Get_Pferd_Zuchtverband_String(ID_Kontakt)


        datenTable = New DataTable("Kopf")
        datenTable.Columns.Add("1", GetType(String))
        datenTable.Columns.Add("2", GetType(String))
        datenTable.Columns.Add("3", GetType(String))
        datenTable.Columns.Add("4", GetType(String))
        datenTable.Rows.Add(row2, row1, row3, row4)
        datenTable.Rows.Add(" ", " ", " ", " ")
        datenTable.Rows.Add(" ", " ", " ", " ")



        Return datenTable.DefaultView
    End Function


End Class
