Imports Calendar
Imports System.Data.SqlClient

Public Class Übersicht_Geburtstage
    Private KontaktStatusFlag As Boolean
    Private Memoauswahl As Integer
    Private Kontaktwahl As Boolean

    Private ID_Termine As String = 0
    Private ID_Kontakt As String = 0
    Private Kontakt_ID As String = 0
    Private ID_Doku As String = 0
    Private ID_DMS As String = 0
    Private ID_Email As String = 0
    Private AddKontakt As String

    Private Status As Integer
    Private index As Integer

    Private UserName As String
    Private farbe As Color

    ''' <summary>
    ''' These are typed as Object, so every call on them is resolved at run time.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2 As Object
    Private DatenbankString As String
    Public Datenbank As String
    Private DatenbankStatus As String

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    Function DBconnect()
        Dim DBinterface As New DBinterface()

        conn = DBinterface.Connection_1()
        cmd = DBinterface.Command_1()
        reader = DBinterface.DataReader_1()

        conn2 = DBinterface.Connection_2()
        cmd2 = DBinterface.Command_2()
        reader2 = DBinterface.DataReader_2()

        DatenbankString = DBinterface.Datenbankstring

    End Function
    Private Sub main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Geburtstage()
    End Sub


    ''' <summary>
    ''' Fills DataGridGB with today's birthdays, highlighted, followed by the next five. Any error
    ''' is shown in a message box.
    ''' </summary>
    Function Geburtstage()
        ' Die Übersicht ruft dies auch für eine wiederhergestellte Liste vor ihrem Load auf: erst verbinden
        DBconnect()
        Datenbank = DatenbankString
        Dim gefunden As Boolean
        Dim zähler, i, index As Integer
        Dim d1Month, d1Day, d1Year As String
        Dim d2 As String
        Dim d3 As Date
        Dim MYear, MMonat, Myear2 As Integer

        '### Geburtstage
        DataGridGB.ColumnCount = 3

        With DataGridGB
            ' Clearing first keeps repeated calls from appending rows twice.
            .Rows.Clear()
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders ' Allows the row to resize to fit the contents of the row, but will be at least as large as the row height. 
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum/Uhrzeit"
            .Columns(2).Name = "Betreff"
            .Columns(0).Visible = False
            .Columns(1).Width = 78
            .Columns(2).Width = 220
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

        '####
        zähler = 0
        index = 0

        d1Day = Date.Now.Day.ToString()
        ' Zero-padding keeps the pattern in the stored form and stops "5.03." from also matching
        ' "15.03.".
        If d1Day.Length < 2 Then d1Day = "0" & d1Day & ""

        d1Month = Date.Now.Month.ToString()
        If d1Month.Length < 2 Then d1Month = "0" & d1Month & ""

        d1Year = Date.Now.Year.ToString()
        ' The date pattern is "DD.MM.", for example "05.03." for 5 March. The LIKE filter matches
        ' it anywhere in the Geburtstag text.
        d2 = d1Day & "." & d1Month & "."


        Try
            conn.ConnectionString = Datenbank
            cmd.Connection = conn
            conn.Open()

            'Geburtstag heute
            '-----------------------------------------------------------------
            cmd.CommandText = "SELECT * FROM Kontakt where Geburtstag like '%" & d2 & "%' and (Kategorie >=0 and Status <= 1);"
            reader = cmd.ExecuteReader()
            gefunden = reader.HasRows    'Datensatz vorhanden?

            With DataGridGB.Rows
                If gefunden = True Then

                    'Überschrift
                    .Add("", "Geburtstag", "heute:")
                    DataGridGB.Rows(index).DefaultCellStyle.Font = New Font(DataGridGB.Font, FontStyle.Bold)
                    DataGridGB.Rows(index).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
                    ' The index must follow every Add, so the styling calls reach the row that was
                    ' just added.
                    index = index + 1

                    'Geburtstag füllen
                    Do While reader.Read()

                        d3 = reader("Geburtstag")

                        MYear = d3.Year

                        ' The age turned today is the current year minus the birth year, for
                        ' example 2024 - 1990 = 34.
                        Myear2 = d1Year - MYear

                        .Add(reader("ID_Kontakt"), d2, reader("Namen") & "  (" & Myear2 & ")")
                        DataGridGB.Rows(index).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
                        index = index + 1

                    Loop

                    'Leerzeile hinzufügen
                    .Add()
                    index = index + 1

                End If
            End With

            'Überschrift Geburtstage
            '-----------------------------------------------------------------
            With DataGridGB.Rows
                .Add("", "Geburtstage", "in nächster Zeit")
                'Überschrift Fett setzen
                DataGridGB.Rows(index).DefaultCellStyle.Font = New Font(DataGridGB.Font, FontStyle.Bold)
            End With


            ' The reader has to be closed before cmd runs again on the same connection.
            reader.Close()

            ' Searches day by day from tomorrow up to 365 days ahead, one query per day, and stops
            ' as soon as five entries have been added.
            For i = 1 To 365
                Dim D_neu As Date = Date.Today.AddDays(i)
                d1Day = D_neu.Day.ToString()
                d1Month = D_neu.Month.ToString()

                If d1Day.Length < 2 Then d1Day = "0" & d1Day & ""
                If d1Month.Length < 2 Then d1Month = "0" & d1Month & ""
                d1Year = Date.Now.Year.ToString()
                d2 = d1Day & "." & d1Month & "."

                cmd.CommandText = "SELECT * FROM Kontakt where Geburtstag like '%" & d2 & "%' and (Kategorie >=0 and Status <= 1);"
                reader = cmd.ExecuteReader()
                gefunden = reader.HasRows

                'Geburtstage
                '-----------------------------------------------------------------
                If gefunden = True Then
                    With DataGridGB.Rows
                        'Geburtstag füllen
                        Do While reader.Read()
                            d3 = reader("Geburtstag")
                            MYear = d3.Year
                            MMonat = d3.Month

                            ' The age is the one reached on that coming birthday, in the year of
                            ' D_neu. Example: on 20 March 2024, a birthday on 10 March 1990 comes
                            ' on 10 March 2025 and gives 2025 - 1990 = 35.
                            Myear2 = D_neu.Year - MYear

                            .Add(reader("ID_Kontakt"), d2, reader("Namen") & "  (" & Myear2 & ")")
                            zähler = zähler + 1
                            If zähler = 5 Then
                                ' Exit For skips the closes further down, so the reader and the
                                ' connection are closed here first.
                                reader.Close()
                                conn.Close()
                                Exit For
                            End If
                        Loop
                        reader.Close()
                    End With
                End If

                reader.Close()

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()

            DataGridGB.ClearSelection()

        End Try

    End Function


End Class
