' Builds the appointment views of a calendar from the Termine table. It shows either seven
' side-by-side day grids for one week or one chronological list filtered by status.
' LadeWochentageListe first calls DBconnect for new connection, command and reader objects, then
' rebuilds the layout of all seven day grids. It then branches on auswahl: value 1 fills the week
' grids with one query per day and returns early, while values 2 to 4 only choose a SQL statement
' that the shared list code at the end runs against DataGridTermine. Each path makes its own
' container visible and hides the other, so only the view just filled is shown. Both paths share
' the conn, cmd and reader fields, so each reader is closed before the next query runs, and the
' connection is closed in a Finally block.
Imports System.Data.OleDb
Imports CRM.Funktionen

''' <summary>
''' Holds the database objects that the loading code shares between its week and list paths,
''' together with the grids and panels it fills.
''' </summary>
Public Class MyCalender

    ''' <summary>
    ''' These identifier fields are typed String but initialised with the number 0, which VB
    ''' converts to the text "0".
    ''' </summary>
    Dim ID_Termine As String = 0
    Dim ID_Kontakt As String = 0
    Dim ID_Task As String = 0
    Dim Kontakt_ID As String = 0
    Dim Status As Integer
    Dim index As Integer

    ''' <summary>
    ''' The database objects are typed Object, so members such as Open, ExecuteReader, HasRows and
    ''' Read are resolved only at run time, and a misspelled member fails only when that line runs.
    ''' </summary>
    Public conn As Object
    Public conn2 As Object

    Public cmd As Object
    Public cmd2 As Object

    ''' <summary>
    ''' The reader field is replaced by each cmd.ExecuteReader call, and every path closes it before
    ''' the next query or in its error handling.
    ''' </summary>
    Public reader As Object
    Public reader2 As Object

    ''' <summary>
    ''' DBconnect gives DatenbankString and Datenbank the same text. The week view opens its
    ''' connection with the first and the list view with the second.
    ''' </summary>
    Public DatenbankString As String
    Public Datenbank As String
    ''' <summary>
    ''' Replaces all six shared database fields and both connection-string fields with the values
    ''' returned by a new DBinterface. LadeWochentageListe calls it first, so conn, cmd and reader
    ''' are assigned before any query touches them.
    ''' </summary>
    Private Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1()
        cmd = db.Command_1()
        reader = db.DataReader_1()

        ' The second connection, command and reader are filled in the same way as the first set.
        conn2 = db.Connection_2()
        cmd2 = db.Command_2()
        reader2 = db.DataReader_2()

        DatenbankString = db.Datenbankstring
        Datenbank = DatenbankString
    End Function


    ''' <summary>
    ''' auswahl picks the view. 1 shows the Monday-to-Sunday week containing Selectdatum. 2 lists
    ''' Status 0 rows oldest first. 3 lists Status 2 rows newest first. 4 lists Status 0 rows dated
    ''' before today, newest first. Benutzer affects only the week view, where it limits Terminart 0
    ''' rows to that user. Database errors are shown in a message box and are not passed to the
    ''' caller.
    ''' </summary>
    Function LadeWochentageListe(auswahl As Integer, Selectdatum As Date, Benutzer As String)
        DBconnect()

        ' Each index_ counter holds the row index of the last row added to its day grid. It starts
        ' at -1, so the header row makes it 0, and every appointment row raises it before the icon
        ' cells are set through it. Example: the header plus two Monday appointments leaves
        ' index_Mo at 2, the third row.
        Dim index_Mo As Integer = -1
        Dim index_Di As Integer = -1
        Dim index_Mi As Integer = -1
        Dim index_Do As Integer = -1
        Dim index_Fr As Integer = -1
        Dim index_Sa As Integer = -1
        Dim index_So As Integer = -1

        ' d remembers the Datum of the previous list row. As an unassigned Date it starts at the
        ' minimum date value, so unless a row carries that minimum, the first row read opens a new
        ' date group.
        Dim d As Date

        Dim sqlFilter As String

        ' The fourteen image columns, two per day grid, are created on every call because a
        ' DataGridView column object can belong to only one grid at a time.
        Dim ImageColumn1 As New DataGridViewImageColumn
        Dim ImageColumn2 As New DataGridViewImageColumn
        Dim ImageColumn3 As New DataGridViewImageColumn
        Dim ImageColumn4 As New DataGridViewImageColumn
        Dim ImageColumn5 As New DataGridViewImageColumn
        Dim ImageColumn6 As New DataGridViewImageColumn

        Dim ImageColumn7 As New DataGridViewImageColumn
        Dim ImageColumn8 As New DataGridViewImageColumn
        Dim ImageColumn9 As New DataGridViewImageColumn
        Dim ImageColumn10 As New DataGridViewImageColumn
        Dim ImageColumn11 As New DataGridViewImageColumn
        Dim ImageColumn12 As New DataGridViewImageColumn
        Dim ImageColumn13 As New DataGridViewImageColumn
        Dim ImageColumn14 As New DataGridViewImageColumn

        ' Clearing the rows and then setting ColumnCount to 4 trims the grid back to its text
        ' columns. A lower ColumnCount removes columns from the end, so on a repeat call the two
        ' image columns from the last run (indexes 4 and 5 of six) are dropped. Example: 6 columns
        ' before, 4 after this step, 6 again after the two inserts below.
        DataGridViewMo.Rows.Clear()
        DataGridViewMo.ColumnCount = 4
        With DataGridViewMo
            ' Borders are switched off here on every call. That undoes any FixedSingle frame an
            ' earlier call gave to the selected day's grid.
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            ' Columns 0 and 1 are hidden and carry each appointment row's ID_Termine and Datum.
            ' Column 2 holds the time label and column 3 the subject and location text.
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Montag"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            ' Sorting is disabled so the header row stays first and appointments keep the order of
            ' the query.
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Whole-row selection with MultiSelect off allows at most one selected row per grid.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            ' The first image column is inserted at index 4 but displayed at position 2. The
            ' visible order is therefore: left icon (4), time label (2), text (3), then the right
            ' icon (5), which DisplayIndex 5 puts last.
            .Columns.Insert(4, ImageColumn1)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2

            .Columns.Insert(5, ImageColumn2)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With

        ' The Tuesday grid gets the same layout as Monday, with its own new pair of image columns,
        ' so a later column change must be made in all seven blocks.
        DataGridViewDi.Rows.Clear()
        DataGridViewDi.ColumnCount = 4
        With DataGridViewDi
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Dienstag"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            .Columns.Insert(4, ImageColumn3)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2


            .Columns.Insert(5, ImageColumn4)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5

        End With

        'Mittwoch################################################################################


        DataGridViewMi.Rows.Clear()
        ' The Wednesday grid repeats the layout: four text columns with the first two hidden, and
        ' two 20-pixel icon columns placed on each side of the text.
        DataGridViewMi.ColumnCount = 4
        With DataGridViewMi
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Mitwoch"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            .Columns.Insert(4, ImageColumn5)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2


            .Columns.Insert(5, ImageColumn6)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With

        DataGridViewDo.Rows.Clear()
        ' The Thursday grid is rebuilt the same way. Its two image columns again end up as column
        ' indexes 4 and 5, which the row code below relies on.
        DataGridViewDo.ColumnCount = 4
        With DataGridViewDo
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Donnerstag"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            .Columns.Insert(4, ImageColumn7)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2


            .Columns.Insert(5, ImageColumn8)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With

        'Freitag################################################################################

        DataGridViewFr.Rows.Clear()
        ' The Friday grid receives the same trimming to four columns and re-insertion of the two
        ' icon columns.
        DataGridViewFr.ColumnCount = 4
        With DataGridViewFr
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Freitag"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            .Columns.Insert(4, ImageColumn9)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2


            .Columns.Insert(5, ImageColumn10)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With

        'Samstag################################################################################
        DataGridViewSa.Rows.Clear()
        ' The Saturday grid follows the same layout. Its column 2 name differs, but nothing below
        ' reads column names.
        DataGridViewSa.ColumnCount = 4
        With DataGridViewSa
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Samstag"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            .Columns.Insert(4, ImageColumn11)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2


            .Columns.Insert(5, ImageColumn12)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With


        'Sonntag################################################################################


        DataGridViewSo.Rows.Clear()
        ' The Sunday grid completes the set of seven grids, each with six columns after these
        ' inserts.
        DataGridViewSo.ColumnCount = 4
        With DataGridViewSo
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Sonntag"
            .Columns(3).Name = "Datum"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            .Columns.Insert(4, ImageColumn13)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2


            .Columns.Insert(5, ImageColumn14)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With

        ' Icons for the image cells. file2 blanks a cell, file is the default left icon of an
        ' appointment row, and file3, file4, file5 and file6 replace the defaults depending on
        ' Status in the branches below.
        Dim file As Image = My.Resources._date
        Dim file2 As Image = My.Resources.blank
        Dim file3 As Image = My.Resources.bullet_go
        Dim file4 As Image = My.Resources.bullet_tick
        Dim file5 As Image = My.Resources.information
        Dim file6 As Image = My.Resources.bullet_cross

        ' Zählervalue counts the days after Monday in the week loop. Rowindex is the row that the
        ' next list row goes into. The week view uses it only as 0 for its header rows, while the
        ' list view advances it with every row it adds.
        Dim Zählervalue As Integer = 1
        Dim Rowindex As Integer = 0
        Select Case auswahl
            Case 1
                Dim startdatum As Date = Selectdatum

                ' The week is located from the weekday of Selectdatum. The day-grid Select Case
                ' further down assumes that Wochentagindex maps Monday to 1 through Sunday to 7.
                Dim index As Integer = startdatum.DayOfWeek
                Dim tagindex As Integer = Funktionen.Wochentagindex(index)

                ' Moves back to the Monday of that week. Example: if Wochentagindex returns 3 for
                ' a Wednesday, AddDays(1 - 3) goes back two days; a Sunday (7) goes back six days.
                startdatum = startdatum.AddDays(1 - tagindex)
                ' Sunday, six days after that Monday, becomes enddatum, the last day the loop
                ' below queries.
                Dim sonntag As Date = startdatum.AddDays(6)

                Dim montag As Date = startdatum
                Dim enddatum As Date = sonntag
                Dim wochenbeginn As Date = startdatum

                Dim wochentag As Date

                ' Each grid gets one bold light-blue header row holding its date in column 2 and
                ' its weekday name in column 3. The ID and Datum cells stay empty, and both icon
                ' cells get the blank image.
                DataGridViewMo.Rows.Add("", "", wochenbeginn.ToShortDateString(), "Montag")
                DataGridViewMo.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewMo.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewMo.Font, FontStyle.Bold)
                DataGridViewMo.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewMo.Rows(Rowindex).Cells(5).Value = file2
                ' After the header row, index_Mo is 0.
                index_Mo = index_Mo + 1

                ' Each following grid gets wochenbeginn plus its offset, 1 for Tuesday up to 6 for
                ' Sunday, so all seven headers lie in the same Monday-to-Sunday week.
                DataGridViewDi.Rows.Add("", "", wochenbeginn.AddDays(1).ToShortDateString(), "Dienstag")
                DataGridViewDi.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewDi.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewDi.Font, FontStyle.Bold)
                DataGridViewDi.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewDi.Rows(Rowindex).Cells(5).Value = file2
                index_Di = index_Di + 1

                DataGridViewMi.Rows.Add("", "", wochenbeginn.AddDays(2).ToShortDateString(), "Mittwoch")
                DataGridViewMi.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewMi.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewMi.Font, FontStyle.Bold)
                DataGridViewMi.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewMi.Rows(Rowindex).Cells(5).Value = file2
                index_Mi = index_Mi + 1

                DataGridViewDo.Rows.Add("", "", wochenbeginn.AddDays(3).ToShortDateString(), "Donnerstag")
                DataGridViewDo.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewDo.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewDo.Font, FontStyle.Bold)
                DataGridViewDo.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewDo.Rows(Rowindex).Cells(5).Value = file2
                index_Do = index_Do + 1

                DataGridViewFr.Rows.Add("", "", wochenbeginn.AddDays(4).ToShortDateString(), "Freitag")
                DataGridViewFr.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewFr.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewFr.Font, FontStyle.Bold)
                DataGridViewFr.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewFr.Rows(Rowindex).Cells(5).Value = file2
                index_Fr = index_Fr + 1

                DataGridViewSa.Rows.Add("", "", wochenbeginn.AddDays(5).ToShortDateString(), "Samstag")
                DataGridViewSa.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewSa.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewSa.Font, FontStyle.Bold)
                DataGridViewSa.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewSa.Rows(Rowindex).Cells(5).Value = file2
                index_Sa = index_Sa + 1

                DataGridViewSo.Rows.Add("", "", wochenbeginn.AddDays(6).ToShortDateString(), "Sonntag")
                DataGridViewSo.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(150, 180, 255)
                DataGridViewSo.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridViewSo.Font, FontStyle.Bold)
                DataGridViewSo.Rows(Rowindex).Cells(4).Value = file2
                DataGridViewSo.Rows(Rowindex).Cells(5).Value = file2
                index_So = index_So + 1

                ' The grid framed here is the one for Selectdatum's weekday, which need not be
                ' today. Because every grid was reset to no border above, only one grid is framed
                ' after each call.
                Dim datum_heute As Date = Selectdatum

                Dim index_heute As Integer = datum_heute.DayOfWeek

                ' Wochentagindex maps the weekday to 1 to 7, and each case frames the matching
                ' grid. A value outside that range frames none.
                Select Case CInt(Funktionen.Wochentagindex(index_heute))
                    Case 1
                        DataGridViewMo.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewMo.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With
                    Case 2
                        DataGridViewDi.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewDi.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With
                    Case 3
                        DataGridViewMi.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewMi.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With
                    Case 4
                        DataGridViewDo.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewDo.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With
                    Case 5
                        DataGridViewFr.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewFr.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With
                    Case 6
                        DataGridViewSa.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewSa.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With

                    Case 7
                        DataGridViewSo.BorderStyle = BorderStyle.FixedSingle
                        With DataGridViewSo.ColumnHeadersDefaultCellStyle
                            .Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                        End With
                End Select

                ' Shows the week grids and hides the list panel. The list branches below do the
                ' reverse.
                Panel1.Visible = False
                TableLayout_Wochentage.Visible = True

                Try
                    ' One connection is opened for all seven day queries. The Finally block closes
                    ' it, even when a query throws partway through the week.
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()

                    ' The loop runs seven times, Monday to Sunday. After each day startdatum is
                    ' set to Monday plus Zählervalue, which goes 1, 2 … 7. After Sunday,
                    ' startdatum is the next Monday, which is later than enddatum, so the loop
                    ' ends.
                    Do Until startdatum > enddatum
                        wochentag = startdatum
                        sqlFilter = "SELECT * FROM Termine where  (UNIXTimeEnde >= '" & Funktionen.GetTimestamp(startdatum) & "' and UNIXTime <= '" & Funktionen.GetTimestamp(startdatum) & "' or UNIXTime between '" & Funktionen.GetTimestamp(startdatum) & "' and '" & Funktionen.GetTimestamp(startdatum) & "') order by UNIXTime,Zeit asc;"
                        ' Selects appointments that touch this day: those starting at or before
                        ' the day's timestamp and ending at or after it, plus those whose UNIXTime
                        ' equals it. Of these, a row is kept if Terminart is '0' and EquusUser
                        ' matches @Benutzer, or if Terminart is above '0', whatever the user. Rows
                        ' come ordered by UNIXTime, then Zeit.
                        Dim sqlfilter_Benutzer As String = "SELECT * FROM Termine where ((UNIXTimeEnde >= '" & Funktionen.GetTimestamp(startdatum) & "' and UNIXTime <= '" & Funktionen.GetTimestamp(startdatum) & "' or UNIXTime between '" & Funktionen.GetTimestamp(startdatum) & "' and '" & Funktionen.GetTimestamp(startdatum) & "') and (EquusUser=@Benutzer and Terminart='0')) or ((UNIXTimeEnde >= '" & Funktionen.GetTimestamp(startdatum) & "' and UNIXTime <= '" & Funktionen.GetTimestamp(startdatum) & "' or UNIXTime between '" & Funktionen.GetTimestamp(startdatum) & "' and '" & Funktionen.GetTimestamp(startdatum) & "') and (Terminart >'0')) order by UNIXTime,Zeit asc;"

                        cmd.CommandText = sqlfilter_Benutzer
                        ' The same command object serves all seven days, so its parameter list is
                        ' cleared before @Benutzer is added again. Otherwise each pass would add
                        ' one more parameter.
                        cmd.Parameters.Clear()
                        Dim parBenutzer As Object = cmd.CreateParameter()
                        parBenutzer.ParameterName = "@Benutzer"
                        ' A Nothing user becomes an empty string. The query then keeps only those
                        ' Terminart '0' rows whose EquusUser is empty, plus all Terminart rows
                        ' above '0'.
                        parBenutzer.Value = If(Benutzer, "")
                        cmd.Parameters.Add(parBenutzer)
                        Dim hasrow As Boolean
                        reader = cmd.ExecuteReader

                        ' An empty day skips the read loop. The reader is still closed after this
                        ' block in both cases.
                        hasrow = reader.HasRows
                        If hasrow = True Then
                            Do While reader.Read
                                ' Rows go to the grid of startdatum's weekday. startdatum does not
                                ' change while reading, so every row of one query lands in the
                                ' same grid.
                                Dim wochentag1 As Date = startdatum
                                Select Case CInt(Funktionen.Wochentagindex(wochentag1.DayOfWeek))
                                    Case 1
                                        ' Different start and end timestamps mark a multi-day
                                        ' entry. Equal timestamps with Zeit "00:00" mark an
                                        ' all-day entry; otherwise the Zeit to ZeitEnde span is
                                        ' shown. The fifth value, Status, lands in image column 4
                                        ' and is replaced by the icon assignment that follows.
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewMo.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_Mo = index_Mo + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewMo.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_Mo = index_Mo + 1
                                            Else
                                                DataGridViewMo.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_Mo = index_Mo + 1
                                            End If
                                        End If
                                        ' Default icons come first: file on the left and a blank
                                        ' on the right. The Status branch then replaces one or
                                        ' both, and a Status outside 0 to 4 keeps these defaults.
                                        DataGridViewMo.Rows(index_Mo).Cells(4).Value = file
                                        DataGridViewMo.Rows(index_Mo).Cells(5).Value = file2
                                        ' Status 1 is the only value that changes the left icon.
                                        ' The other listed values change only the right icon.
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewMo.Rows(index_Mo).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt'
                                                DataGridViewMo.Rows(index_Mo).Cells(4).Value = file5
                                                DataGridViewMo.Rows(index_Mo).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewMo.Rows(index_Mo).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewMo.Rows(index_Mo).Cells(5).Value = file6
                                        End Select

                                    ' Tuesday rows use the same labels and icons as Monday, with
                                    ' index_Di pointing at the row just added.
                                    Case 2
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewDi.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_Di = index_Di + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewDi.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_Di = index_Di + 1
                                            Else
                                                DataGridViewDi.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_Di = index_Di + 1
                                            End If
                                        End If
                                        DataGridViewDi.Rows(index_Di).Cells(4).Value = file
                                        DataGridViewDi.Rows(index_Di).Cells(5).Value = file2
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewDi.Rows(index_Di).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt'
                                                DataGridViewDi.Rows(index_Di).Cells(4).Value = file5
                                                DataGridViewDi.Rows(index_Di).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewDi.Rows(index_Di).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewDi.Rows(index_Di).Cells(5).Value = file6
                                        End Select

                                    ' Wednesday rows go into DataGridViewMi. index_Mi is raised in
                                    ' each of the three label branches before the icon cells are
                                    ' set through it.
                                    Case 3
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewMi.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_Mi = index_Mi + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewMi.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_Mi = index_Mi + 1
                                            Else
                                                DataGridViewMi.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_Mi = index_Mi + 1
                                            End If
                                        End If
                                        DataGridViewMi.Rows(index_Mi).Cells(4).Value = file
                                        DataGridViewMi.Rows(index_Mi).Cells(5).Value = file2
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewMi.Rows(index_Mi).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt' 
                                                DataGridViewMi.Rows(index_Mi).Cells(4).Value = file5
                                                DataGridViewMi.Rows(index_Mi).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewMi.Rows(index_Mi).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewMi.Rows(index_Mi).Cells(5).Value = file6
                                        End Select

                                    ' Thursday rows follow the same three-way label choice,
                                    ' multi-day, all-day or time span, and are tracked by
                                    ' index_Do.
                                    Case 4
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewDo.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_Do = index_Do + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewDo.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_Do = index_Do + 1
                                            Else
                                                DataGridViewDo.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_Do = index_Do + 1
                                            End If
                                        End If
                                        DataGridViewDo.Rows(index_Do).Cells(4).Value = file
                                        DataGridViewDo.Rows(index_Do).Cells(5).Value = file2
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewDo.Rows(index_Do).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt'
                                                DataGridViewDo.Rows(index_Do).Cells(4).Value = file5
                                                DataGridViewDo.Rows(index_Do).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewDo.Rows(index_Do).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewDo.Rows(index_Do).Cells(5).Value = file6
                                        End Select

                                    ' Friday rows use index_Fr, which started at 0 after the
                                    ' Friday header row.
                                    Case 5
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewFr.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_Fr = index_Fr + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewFr.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_Fr = index_Fr + 1
                                            Else
                                                DataGridViewFr.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_Fr = index_Fr + 1
                                            End If
                                        End If
                                        DataGridViewFr.Rows(index_Fr).Cells(4).Value = file
                                        DataGridViewFr.Rows(index_Fr).Cells(5).Value = file2
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewFr.Rows(index_Fr).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt'
                                                DataGridViewFr.Rows(index_Fr).Cells(4).Value = file5
                                                DataGridViewFr.Rows(index_Fr).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewFr.Rows(index_Fr).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewFr.Rows(index_Fr).Cells(5).Value = file6
                                        End Select

                                    ' Saturday rows fill DataGridViewSa in query order, the first
                                    ' one at row 1 below the header.
                                    Case 6
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewSa.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_Sa = index_Sa + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewSa.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_Sa = index_Sa + 1
                                            Else
                                                DataGridViewSa.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_Sa = index_Sa + 1
                                            End If
                                        End If
                                        DataGridViewSa.Rows(index_Sa).Cells(4).Value = file
                                        DataGridViewSa.Rows(index_Sa).Cells(5).Value = file2
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewSa.Rows(index_Sa).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt'
                                                DataGridViewSa.Rows(index_Sa).Cells(4).Value = file5
                                                DataGridViewSa.Rows(index_Sa).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewSa.Rows(index_Sa).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewSa.Rows(index_Sa).Cells(5).Value = file6
                                        End Select

                                    ' Sunday rows are the last branch, reached on the seventh pass
                                    ' of the day loop.
                                    Case 7
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewSo.Rows.Add(reader("ID_Termine"), reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                            index_So = index_So + 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then
                                                DataGridViewSo.Rows.Add(reader("ID_Termine"), reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ")", reader("Status"))
                                                index_So = index_So + 1
                                            Else
                                                DataGridViewSo.Rows.Add(reader("ID_Termine"), reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", reader("Status"))
                                                index_So = index_So + 1
                                            End If
                                        End If
                                        DataGridViewSo.Rows(index_So).Cells(4).Value = file
                                        DataGridViewSo.Rows(index_So).Cells(5).Value = file2
                                        Select Case CStr(reader("Status"))
                                            Case 0 'Falls Status 'Nicht gestartet'
                                                DataGridViewSo.Rows(index_So).Cells(5).Value = file3
                                            Case 1 'Falls Status 'Wird erledigt'
                                                DataGridViewSo.Rows(index_So).Cells(4).Value = file5
                                                DataGridViewSo.Rows(index_So).Cells(5).Value = file2
                                            Case 2 'Falls Status 'Abgeschlossen '
                                                DataGridViewSo.Rows(index_So).Cells(5).Value = file4
                                            Case 3, 4 'Falls Status 'Warten auf andere' oder 'verschoben '
                                                DataGridViewSo.Rows(index_So).Cells(5).Value = file6
                                        End Select
                                End Select
                            Loop
                        End If
                        ' The reader is closed before the next day's ExecuteReader, because a
                        ' connection can have only one open data reader at a time.
                        reader.Close()
                        startdatum = montag.AddDays(Zählervalue)
                        sonntag = montag.AddDays(Zählervalue)
                        ' Zählervalue counts up here, so the next pass queries the following
                        ' weekday.
                        Zählervalue += 1

                    Loop

                Catch ex As Exception
                    ' An error ends the whole week loop. Days already read keep their rows, and
                    ' later days show only their header rows.
                    MsgBox(ex.Message)
                    reader.Close()
                Finally
                    conn.Close()
                    reader.Close()
                End Try
                ' Clears the selection so no header or appointment row of the seven grids appears
                ' selected after loading.
                DataGridViewMo.ClearSelection()
                DataGridViewDi.ClearSelection()
                DataGridViewMi.ClearSelection()
                DataGridViewDo.ClearSelection()
                DataGridViewFr.ClearSelection()
                DataGridViewSa.ClearSelection()
                DataGridViewSo.ClearSelection()
                ' Returns before the list code below, which would otherwise hide the week grids
                ' and reload DataGridTermine.
                Exit Function

            ' Values 2 to 4 only choose the query. The shared list code after End Select runs it.
            ' Only values 1 to 4 assign sqlFilter; for any other value it is still unassigned when
            ' the list code runs.
            Case 2 'Chronologisch sortiert - Nicht gestartet
                sqlFilter = "SELECT * FROM Termine where Status ='0'order by UNIXTime asc;"

            Case 3 'Chronologisch sortiert  - Abgeschlossen
                sqlFilter = "SELECT * FROM Termine where Status ='2'order by UNIXTime desc;"

            ' Keeps Status '0' rows whose UNIXTime is before the timestamp of today's midnight,
            ' newest first.
            Case 4 'Chronologisch sortiert  - Überfällige Termine
                sqlFilter = "SELECT * FROM Termine where Status ='0' and UNIXTime < '" & Funktionen.GetTimestamp(DateTime.Today) & "' order by UNIXTime desc;"

        End Select
        ' Shows the list panel and hides the week grids.
        TableLayout_Wochentage.Visible = False
        Panel1.Visible = True

        ' Clearing the rows and setting ColumnCount to 5 rebuilds the list layout. Unlike the day
        ' grids it has no image columns; Status appears as text from GetTerminStatusString.
        DataGridTermine.Rows.Clear()

        DataGridTermine.ColumnCount = 5
        With DataGridTermine.ColumnHeadersDefaultCellStyle
            ' The dark red header with white text applies to the visible Datum/Uhrzeit, Betreff
            ' and Status column headers.
            .BackColor = Color.DarkRed
            .ForeColor = Color.White
        End With

        With DataGridTermine
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Datum/Uhrzeit"
            .Columns(3).Name = "Betreff"
            .Columns(4).Name = "Status"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 70
            .Columns(3).Width = 300
            .Columns(4).Width = 80

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        Try
            ' Datenbank holds the same connection text that the week view reads from
            ' DatenbankString.
            conn.ConnectionString = Datenbank
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlFilter
            Dim hasrow As Boolean
            reader = cmd.ExecuteReader
            hasrow = reader.HasRows
            With DataGridTermine.Rows
                If hasrow = True Then
                    Do While (reader.Read)
                        ' A change of Datum from the previous row opens a new group: a 3-pixel
                        ' dark grey separator, then a bold row with the date in column 2. The
                        ' grouping relies on ORDER BY UNIXTime placing rows with equal Datum next
                        ' to each other. Example: dates A, A, B give separator, A header, row,
                        ' row, separator, B header, row.
                        If d <> reader("Datum") Then
                            ' Add with no values adds an empty row. Rowindex equals the number of
                            ' rows added so far, so it points at this new row.
                            .Add()
                            DataGridTermine.Rows(Rowindex).Height = 3
                            DataGridTermine.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(100, 100, 100)
                            Rowindex += 1
                            .Add("", "", reader("Datum"))
                            DataGridTermine.Rows(Rowindex).DefaultCellStyle.Font = New Font(DataGridTermine.Font, FontStyle.Bold)
                            DataGridTermine.AutoResizeRow(Rowindex)
                            Rowindex += 1
                        End If
                        ' Only two labels exist here. Equal timestamps always show Zeit -
                        ' ZeitEnde, including 00:00 entries that the week view would label
                        ' all-day.
                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                            .Add(reader("ID_Termine"), "", "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")", GetTerminStatusString(reader("Status")))
                            DataGridTermine.AutoResizeRow(Rowindex)
                        Else
                            .Add(reader("ID_Termine"), "", reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", GetTerminStatusString(reader("Status")))
                            DataGridTermine.AutoResizeRow(Rowindex)
                        End If
                        ' Status 0 rows are tinted light yellow, all others white. With the
                        ' filters above, lists 2 and 4 come out all yellow and list 3 all white.
                        Select Case CStr(reader("Status"))
                            Case 0 '"Nicht gestartet"
                                DataGridTermine.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
                            Case Else
                                DataGridTermine.Rows(Rowindex).DefaultCellStyle.BackColor = Color.White
                        End Select
                        ' Rowindex moves past the appointment row, so it again equals the row
                        ' count.
                        Rowindex += 1

                        ' d takes this row's Datum, so the next row opens a group only when its
                        ' date differs.
                        d = reader("Datum")
                    Loop
                    ' A closing separator follows the last group. It is added only when rows were
                    ' returned, so an empty result leaves the list with no rows at all.
                    .Add()
                    DataGridTermine.Rows(Rowindex).Height = 3
                    DataGridTermine.Rows(Rowindex).DefaultCellStyle.BackColor = Color.FromArgb(100, 100, 100)
                End If
                reader.Close()

            End With

        Catch ex As Exception
            ' A failing query shows its message. Rows added before the error stay in the list, and
            ' the connection is still closed in Finally.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            conn.Close()
        End Try
        ' Clears the selection that the grid may place on a row after rows are added, so no row
        ' appears selected after loading.
        DataGridTermine.ClearSelection()
    End Function
End Class
