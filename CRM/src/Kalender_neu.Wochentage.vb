' Fills the calendar's appointment display from the Termine table in one of two layouts, chosen by
' the auswahl argument. For mode 1 it rebuilds seven weekday grids for the week that contains the
' MonthCalendar1 selection. Each of those grids gets a header row with the date, weekday and
' holiday name, an optional birthday row, and then one row per appointment from a separate query
' for that day. For modes 2 to 4 it runs one status filter query and lists the results in
' DataGridTermine, grouped under bold date rows between thin gray separator rows. The two layouts
' sit in TableLayout_Wochentage and Panel1, and only one of them is made visible. Both paths use
' the shared conn, cmd and reader objects, and the week path relies on the counters moindex to
' soindex always pointing at the last row added to their grid.
Partial Public Class Kalender_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Bold version of the DataGridTermine font, used for the date header rows in the list view. It
    ''' is created on first use and kept in this field, so later headers and later calls reuse the
    ''' same Font instead of building a new one per header row.
    ''' </summary>
    Dim FettFont As Font

    ''' <summary>
    ''' Rebuilds the display for the mode in auswahl. Mode 1 fills the seven weekday grids and
    ''' leaves through Exit Function. Modes 2, 3 and 4 only pick an SQL filter and then fall through
    ''' to the shared list code that fills DataGridTermine. No return type is declared and no value
    ''' is returned, so callers use it only for its effect on the form's grids and panels.
    ''' </summary>
    Public Function LadeWochentageListe(ByVal auswahl As Integer)
        ' DBconnect runs before any grid is touched. Both query blocks below still assign
        ' conn.ConnectionString from Datenbank themselves before opening.
        DBconnect()
        ' Icons are loaded once per call and shared by all grids. imageTermin marks an appointment
        ' row, imageGeb a birthday row, and imageBlank fills icon cells that should show nothing.
        ' imageGo, imageInfo, imageTick and imageError stand for status values 0, 1, 2 and 3 or 4,
        ' as the status switches below assign them.
        Dim imageTermin As Image = My.Resources._date
        Dim imageBlank As Image = My.Resources.blank
        Dim imageGo As Image = My.Resources.bullet_go
        Dim imageTick As Image = My.Resources.bullet_tick
        Dim imageInfo As Image = My.Resources.information
        Dim imageError As Image = My.Resources.bullet_cross
        Dim imageGeb As Image = My.Resources.cake
        ' The list modes 2 to 4 put their single query here for the list code after the mode
        ' switch.
        Dim sql As String
        ' Left at the Date default, so in the list view the first row read never matches it and
        ' always opens a new date group. After that it holds the Datum of the previous row.
        Dim datum As Date
        ' Each of these seven counters is the index of the last row added to its weekday grid.
        ' Starting at -1 means the first Rows.Add brings it to 0, and every later Add in week mode
        ' is paired with exactly one increment. That keeps the counter on the row just added when
        ' its icon cells are set. Adding a row without the matching increment would put icons on
        ' the wrong row.
        moindex = -1
        diindex = -1
        miindex = -1
        doindex = -1
        frindex = -1
        saindex = -1
        soindex = -1
        ' New image columns are built on every call because a DataGridViewColumn can belong to
        ' only one grid at a time. Each weekday grid gets its own pair: a left icon column for the
        ' row type and a right one for the status.
        Dim columnGoMo As New DataGridViewImageColumn()
        Dim columnGoDi As New DataGridViewImageColumn()
        Dim columnGoMi As New DataGridViewImageColumn()
        Dim columnGoDo As New DataGridViewImageColumn()
        Dim columnGoFr As New DataGridViewImageColumn()
        Dim columnGoSa As New DataGridViewImageColumn()
        Dim columnGoSo As New DataGridViewImageColumn()
        Dim columnStatusMo As New DataGridViewImageColumn()
        Dim columnStatusDi As New DataGridViewImageColumn()
        Dim columnStatusMi As New DataGridViewImageColumn()
        Dim columnStatusDo As New DataGridViewImageColumn()
        Dim columnStatusFr As New DataGridViewImageColumn()
        Dim columnStatusSa As New DataGridViewImageColumn()
        Dim columnStatusSo As New DataGridViewImageColumn()
        ' Clearing the rows and then setting ColumnCount to 4 drops the two image columns inserted
        ' by the previous call, since lowering ColumnCount removes columns from the end. The pair
        ' is inserted again below, so repeated calls do not stack extra columns. Each weekday grid
        ' repeats this sequence.
        DataGridViewMo.Rows.Clear()
        DataGridViewMo.ColumnCount = 4
        With DataGridViewMo
            .BorderStyle = BorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            ' Layout shared by all seven grids. Columns 0 and 1 hold the appointment ID and its
            ' Datum and are hidden. Column 2 shows the date or time text. Column 3 shows the
            ' weekday and holiday, the birthday names, or the Betreff with Ort.
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Montag"
            .Columns(3).Name = "Datum"
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Width = 90
            ' Sorting is off for every column. The header row must stay at index 0 and each
            ' counter must keep pointing at the last row added, so rows have to stay in insertion
            ' order.
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Rows are selected whole and one at a time, so a selection always names a single
            ' header, birthday or appointment row.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False 'keine Mehrfachauswahl
            ' The row-type icon column is inserted at index 4 with DisplayIndex 2, which moves the
            ' date/time column to display position 3 and the text column to 4. The status column
            ' is shown last at position 5. Since columns 0 and 1 are hidden, a row reads icon,
            ' time, text, status icon from left to right.
            .Columns.Insert(4, columnGoMo)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusMo)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With
        ' The Dienstag grid gets the same layout as the Montag grid, with its own pair of image
        ' columns. Mittwoch to Sonntag below repeat it again.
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
            .MultiSelect = False 'keine Mehrfachauswahl
            .Columns.Insert(4, columnGoDi)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusDi)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With
        DataGridViewMi.Rows.Clear()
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
            .MultiSelect = False 'keine Mehrfachauswahl
            .Columns.Insert(4, columnGoMi)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusMi)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With
        DataGridViewDo.Rows.Clear()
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
            .MultiSelect = False 'keine Mehrfachauswahl
            .Columns.Insert(4, columnGoDo)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusDo)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With
        DataGridViewFr.Rows.Clear()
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
            .MultiSelect = False 'keine Mehrfachauswahl
            .Columns.Insert(4, columnGoFr)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusFr)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With
        DataGridViewSa.Rows.Clear()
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
            .MultiSelect = False 'keine Mehrfachauswahl
            .Columns.Insert(4, columnGoSa)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusSa)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With
        DataGridViewSo.Rows.Clear()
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
            .MultiSelect = False 'keine Mehrfachauswahl
            .Columns.Insert(4, columnGoSo)
            .Columns(4).Width = 20
            .Columns(4).DisplayIndex = 2
            .Columns.Insert(5, columnStatusSo)
            .Columns(5).Width = 20
            .Columns(5).DisplayIndex = 5
        End With

        ' Holds reader.HasRows. Both the week loop and the list view skip their read loop when a
        ' query returns nothing.
        Dim x As Boolean
        ' Day offset from the week's Monday for the next loop pass. It starts at 1 because the
        ' first pass already uses Monday itself.
        Dim zaehler As Integer = 1
        ' In week mode this stays 0, so it always addresses each grid's header row, the first row
        ' added after the clear. In the list view it counts rows in DataGridTermine and always
        ' equals the index the next added row will get.
        Dim farbenzaehler As Integer = 0

        ' Holiday names come from FeierTage for the Bundesland stored on MDI, and birthday names
        ' come from Geburtstage. The code treats an empty string from either one as nothing to
        ' show for that day.
        Dim myFeiertage As New FeierTage
        Dim myGeburtstage As New Geburtstage
        Dim Geburtstage As String

        Select Case auswahl
            Case 1 'Kalenderwoche
                ' The week is taken from the start of the calendar selection, so if a range is
                ' selected, only its first day decides the week. The value passes through ToString
                ' and CDate, which both use the current culture.
                Dim tag As Date = CDate(MonthCalendar1.SelectionRange.Start.ToString)
                tag = CDate(MonthCalendar1.SelectionRange.Start.ToString)
                Dim wochentag As Integer = tag.DayOfWeek 'Start ist immer Sonntag, deshalb wird ein Tag abgezogen, um auf Montag als Starttag zu kommen
                ' The grid mapping below treats this index as 1 for Monday through 7 for Sunday,
                ' so stepping back (index - 1) days lands on the Monday of the same week. With a
                ' Wednesday selected the index is 3, and AddDays(1 - 3) goes back two days. With a
                ' Sunday it is 7, and the step goes back six days to the preceding Monday.
                Dim wochentagnummer As Integer = Wochentagindex(wochentag)
                tag = tag.AddDays(1 - wochentagnummer)
                ' Sunday of the same week, six days after the Monday. It becomes ende, the loop's
                ' upper bound.
                Dim datumend As Date = tag.AddDays(6)
                ' start keeps the Monday fixed so later days are computed as start plus an offset,
                ' while tag moves through the week in the query loop.
                Dim start = tag
                Dim ende = datumend
                ' tagcrawler stays on Monday. Each header block reaches its weekday with AddDays(0
                ' to 6) instead of advancing the variable.
                Dim tagcrawler As Date = tag
                Dim feiertag As String

                '================== Montag
                feiertag = myFeiertage.GetFeiertag(tagcrawler, MDI.Bundesland)
                ' Header row for Monday. The hidden ID and Datum columns get empty strings, column
                ' 2 gets the short date, and column 3 gets the weekday followed by the holiday
                ' name, which is empty on ordinary days. The grid was just cleared, so this row is
                ' index 0, which is why farbenzaehler (still 0) addresses it.
                DataGridViewMo.Rows.Add("", "", tagcrawler.ToShortDateString, "Montag " + feiertag)
                ' Ordinary days get a light blue header and holidays a red one. The choice rests
                ' only on whether GetFeiertag returned text.
                If feiertag = String.Empty Then
                    DataGridViewMo.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(150, 180, 255)
                Else
                    DataGridViewMo.Rows(farbenzaehler).DefaultCellStyle.BackColor = Color.FromArgb(220, 50, 50)
                End If
                ' Each header gets a new bold Font built from its grid's font. It is set on the
                ' row style, so only the header row is bold.
                DataGridViewMo.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewMo.Font, FontStyle.Bold)
                ' Both image cells of the header are set to the blank image, so the header row
                ' carries no icon.
                DataGridViewMo.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewMo.Rows(farbenzaehler).Cells(5).Value = imageBlank
                ' moindex goes from -1 to 0, matching the header row just added.
                moindex += 1
                ' Birthday names for the day arrive as a single string. Only when it is not empty
                ' do they get their own row under the header.
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler)
                If Geburtstage = String.Empty Then
                Else
                    ' Five values are passed, so the last one lands in the icon column at index 4.
                    ' Once moindex moves to this row (index 1), that cell is overwritten with the
                    ' birthday icon.
                    DataGridViewMo.Rows.Add("", "", "", Geburtstage, "")
                    moindex += 1
                    DataGridViewMo.Rows(moindex).Cells(4).Value = imageGeb
                    DataGridViewMo.Rows(moindex).Cells(5).Value = imageBlank
                End If

                '================== Dienstag
                feiertag = myFeiertage.GetFeiertag(tagcrawler.AddDays(1), MDI.Bundesland)
                ' Tuesday repeats the Monday steps, using tagcrawler.AddDays(1) and its own
                ' counter diindex. Its header is again row 0 of its own grid, so farbenzaehler
                ' still fits.
                DataGridViewDi.Rows.Add("", "", tagcrawler.AddDays(1).ToShortDateString, "Dienstag " + feiertag)
                If feiertag = String.Empty Then
                    DataGridViewDi.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(150, 180, 255)
                Else
                    DataGridViewDi.Rows(farbenzaehler).DefaultCellStyle.BackColor = Color.FromArgb(220, 50, 50)
                End If
                DataGridViewDi.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewDi.Font, FontStyle.Bold)
                DataGridViewDi.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewDi.Rows(farbenzaehler).Cells(5).Value = imageBlank
                diindex += 1
                ' Birthdays are looked up for the same shifted date as the header. The same
                ' pattern applies up to Sunday with offsets 2 to 6.
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler.AddDays(1))
                If Geburtstage = String.Empty Then
                Else
                    DataGridViewDi.Rows.Add("", "", "", Geburtstage, "")
                    diindex += 1
                    DataGridViewDi.Rows(diindex).Cells(4).Value = imageGeb
                    DataGridViewDi.Rows(diindex).Cells(5).Value = imageBlank
                End If

                '================== Mittwoch
                feiertag = myFeiertage.GetFeiertag(tagcrawler.AddDays(2), MDI.Bundesland)
                DataGridViewMi.Rows.Add("", "", tagcrawler.AddDays(2).ToShortDateString, "Mittwoch " + feiertag)
                If feiertag = String.Empty Then
                    DataGridViewMi.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(150, 180, 255)
                Else
                    DataGridViewMi.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(220, 50, 50)
                End If
                DataGridViewMi.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewMi.Font, FontStyle.Bold)
                DataGridViewMi.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewMi.Rows(farbenzaehler).Cells(5).Value = imageBlank
                miindex += 1
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler.AddDays(2))
                If Geburtstage = String.Empty Then
                Else
                    DataGridViewMi.Rows.Add("", "", "", Geburtstage, "")
                    miindex += 1
                    DataGridViewMi.Rows(miindex).Cells(4).Value = imageGeb
                    DataGridViewMi.Rows(miindex).Cells(5).Value = imageBlank
                End If

                '================== Donnerstag
                feiertag = myFeiertage.GetFeiertag(tagcrawler.AddDays(3), MDI.Bundesland)
                DataGridViewDo.Rows.Add("", "", tagcrawler.AddDays(3).ToShortDateString, "Donnerstag " + feiertag)
                If feiertag = String.Empty Then
                    DataGridViewDo.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(150, 180, 255)
                Else
                    DataGridViewDo.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(220, 50, 50)
                End If
                DataGridViewDo.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewDo.Font, FontStyle.Bold)
                DataGridViewDo.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewDo.Rows(farbenzaehler).Cells(5).Value = imageBlank
                doindex += 1
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler.AddDays(3))
                If Geburtstage = String.Empty Then
                Else
                    DataGridViewDo.Rows.Add("", "", "", Geburtstage, "")
                    doindex += 1
                    DataGridViewDo.Rows(doindex).Cells(4).Value = imageGeb
                    DataGridViewDo.Rows(doindex).Cells(5).Value = imageBlank
                End If

                '================== Freitag
                feiertag = myFeiertage.GetFeiertag(tagcrawler.AddDays(4), MDI.Bundesland)
                DataGridViewFr.Rows.Add("", "", tagcrawler.AddDays(4).ToShortDateString, "Freitag " + feiertag)
                If feiertag = String.Empty Then
                    DataGridViewFr.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(150, 180, 255)
                Else
                    DataGridViewFr.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(220, 50, 50)
                End If
                DataGridViewFr.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewFr.Font, FontStyle.Bold)
                DataGridViewFr.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewFr.Rows(farbenzaehler).Cells(5).Value = imageBlank
                frindex += 1
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler.AddDays(4))
                If Geburtstage = String.Empty Then
                Else
                    DataGridViewFr.Rows.Add("", "", "", Geburtstage, "")
                    frindex += 1
                    DataGridViewFr.Rows(frindex).Cells(4).Value = imageGeb
                    DataGridViewFr.Rows(frindex).Cells(5).Value = imageBlank
                End If

                '================== Samstag
                feiertag = myFeiertage.GetFeiertag(tagcrawler.AddDays(5), MDI.Bundesland)
                DataGridViewSa.Rows.Add("", "", tagcrawler.AddDays(5).ToShortDateString,
                                        "Samstag " + feiertag)
                If feiertag = String.Empty Then
                    DataGridViewSa.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                        Color.FromArgb(150, 180, 255)
                Else
                    DataGridViewSa.Rows(farbenzaehler).DefaultCellStyle.BackColor = Color.FromArgb(220, 50,
                                                                                                       50)
                End If
                DataGridViewSa.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewSa.Font, FontStyle.Bold)
                DataGridViewSa.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewSa.Rows(farbenzaehler).Cells(5).Value = imageBlank
                saindex += 1
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler.AddDays(5))
                If Geburtstage = String.Empty Then
                Else
                    DataGridViewSa.Rows.Add("", "", "", Geburtstage, "")
                    saindex += 1
                    DataGridViewSa.Rows(saindex).Cells(4).Value = imageGeb
                    DataGridViewSa.Rows(saindex).Cells(5).Value = imageBlank
                End If

                '================== Sonntag
                feiertag = myFeiertage.GetFeiertag(tagcrawler.AddDays(6), MDI.Bundesland)
                DataGridViewSo.Rows.Add("", "", tagcrawler.AddDays(6).ToShortDateString,
                                        "Sonntag " + feiertag)
                ' Unlike the other six days, the Sunday header is always red, whether or not
                ' GetFeiertag returned a holiday name. The name, if any, still appears in the
                ' header text.
                DataGridViewSo.Rows(farbenzaehler).DefaultCellStyle.BackColor = Color.FromArgb(220, 50,
                                                                                                   50)
                DataGridViewSo.Rows(farbenzaehler).DefaultCellStyle.Font = New Font(DataGridViewSo.Font, FontStyle.Bold)
                DataGridViewSo.Rows(farbenzaehler).Cells(4).Value = imageBlank
                DataGridViewSo.Rows(farbenzaehler).Cells(5).Value = imageBlank
                soindex += 1
                Geburtstage = myGeburtstage.Get_Geburtstage_Personen(tagcrawler.AddDays(6))
                If Geburtstage = String.Empty Then
                Else
                    DataGridViewSo.Rows.Add("", "", "", Geburtstage, "")
                    soindex += 1
                    DataGridViewSo.Rows(soindex).Cells(4).Value = imageGeb
                    DataGridViewSo.Rows(soindex).Cells(5).Value = imageBlank
                End If


                '=====================
                Dim timems As Date = CDate(MonthCalendar1.SelectionRange.Start.ToString)
                timems = CDate(MonthCalendar1.SelectionRange.Start.ToString)
                Dim wochentagsdatum As Integer = timems.DayOfWeek 'Start ist immer Sonntag, deshalb wird ein Tag abgezogen, um auf Montag als Starttag zu kommen
                ' The grid of the selected day gets a single border. All seven grids had their
                ' BorderStyle set to None at the top of this call, so afterwards exactly one grid
                ' carries a border. Its header style font is also made bold, based on
                ' DataGridTermine's font.
                Select Case Wochentagindex(wochentagsdatum)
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

                ' Week mode shows the weekday table and hides Panel1, which holds the list grid.
                ' The list branch below does the opposite.
                Panel1.Visible = False
                TableLayout_Wochentage.Visible = True

                ' conn, cmd and reader are not declared in this method, and the list branch below
                ' uses the same three objects. The connection string is assigned each time before
                ' opening.
                Try
                    conn.ConnectionString = Datenbank
                    cmd.Connection = conn
                    conn.Open()
                    ' @benutzer is added once before the loop and stays on cmd for all seven day
                    ' queries, since only CommandText changes between passes.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@benutzer", Benutzer)

                    ' One pass per day from Monday to Sunday. tag starts at start and is reset to
                    ' start plus zaehler at the end of each pass. With zaehler running from 1 to
                    ' 7, the passes cover offsets 0 to 6, and the eighth value, the next Monday,
                    ' is past ende and stops the loop.
                    While tag <= ende
                        Dim anzeigedatum = tag

                        sql =
                            "SELECT * FROM Termine where  (UNIXTimeEnde >= '" & GetTimestamp(tag) & "' and UNIXTime <= '" & GetTimestamp(tag) & "' or UNIXTime between '" & GetTimestamp(tag) & "' and '" & GetTimestamp(tag) & "') order by UNIXTime,Zeit asc;"

                        ' This is the query actually run for each day. It matches appointments
                        ' that cover the day (start at or before it and end at or after it) or
                        ' that start at the day's timestamp. Those with Terminart '0' are matched
                        ' only when EquusUser equals the logged-in Benutzer. Those with
                        ' Terminart above '0' are matched for every user.
                        Dim sql2 As String =
                                "SELECT * FROM Termine where ((UNIXTimeEnde >= '" &
                                GetTimestamp(tag) &
                                "' and UNIXTime <= '" &
                                GetTimestamp(tag) &
                                "' or UNIXTime between '" &
                                GetTimestamp(tag) &
                                "' and '" &
                                GetTimestamp(tag) &
                                "') and (EquusUser=@benutzer and Terminart='0')) or ((UNIXTimeEnde >= '" & GetTimestamp(tag) & "' and UNIXTime <= '" & GetTimestamp(tag) & "' or UNIXTime between '" & GetTimestamp(tag) & "' and '" & GetTimestamp(tag) & "') and (Terminart >'0')) order by UNIXTime,Zeit asc;"

                        Dim sql3 As String =
                                "SELECT * FROM Termine where ((UNIXTime >='" &
                                GetTimestamp(tag) &
                                "' and UNIXTimeEnde <='" &
                                GetTimestamp(datumend) &
                                "') or (UNIXTime <='" &
                                GetTimestamp(tag) &
                                "' and UNIXTimeEnde >='" &
                                GetTimestamp(datumend) &
                                "') or (UNIXTime <='" &
                                GetTimestamp(tag) &
                                "' and UNIXTimeEnde >='" &
                                GetTimestamp(datumend) &
                                "'))  order by UNIXTime,Zeit desc;"

                        'Anzeigen der Termine als Kalenderwoche
                        cmd.CommandText = sql2
                        ' Each day opens its own reader on the shared command, and that reader has
                        ' to be closed before the next pass runs the command again.
                        reader = cmd.ExecuteReader
                        ' When a day has no matching appointments, only its header row and any
                        ' birthday row remain in that grid.
                        x = reader.HasRows
                        If x = True Then
                            While reader.Read()
                                ' The target grid is chosen by the day being queried, not by the
                                ' appointment's own Datum. An appointment spanning several days
                                ' matches the query of each day it covers, so it is added once to
                                ' every weekday grid in that span.
                                Dim anzeigedatum2 = tag
                                Select Case Wochentagindex(anzeigedatum2.DayOfWeek)
                                    Case 1
                                        ' Three row types are told apart here. Different start and
                                        ' end timestamps give a Mehrtägig row. Equal ones with
                                        ' Zeit '00:00' give a Ganztägig row. Otherwise column 2
                                        ' shows the time span, for example '09:00 - 10:30' from
                                        ' Zeit 09:00 and ZeitEnde 10:30. Each Add passes Status as
                                        ' the fifth value into the icon column, where it is
                                        ' replaced by an image right after.
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewMo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            ' The counter moves with the Add in every branch, so
                                            ' moindex points at the new appointment row when its
                                            ' icons are set below.
                                            moindex += 1
                                        Else
                                            ' Reached only when the two timestamps are equal, so
                                            ' the Zeit test alone decides between Ganztägig and a
                                            ' timed row.
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewMo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                moindex += 1
                                            Else
                                                DataGridViewMo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                moindex += 1
                                            End If
                                        End If


                                        ' Every appointment first gets the appointment icon and a
                                        ' blank status cell. The status switch then overrides
                                        ' whatever applies.
                                        DataGridViewMo.Rows(moindex).Cells(4).Value = imageTermin
                                        DataGridViewMo.Rows(moindex).Cells(5).Value = imageBlank

                                        ' Status is read as text and compared with numeric cases,
                                        ' so VB converts it to a number for each comparison. 0
                                        ' shows the go bullet, 1 replaces the appointment icon
                                        ' with the info icon, 2 shows a tick, and 3 and 4 show a
                                        ' cross. Any other value keeps the defaults set just
                                        ' before.
                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewMo.Rows(moindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewMo.Rows(moindex).Cells(4).Value = imageInfo
                                                DataGridViewMo.Rows(moindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewMo.Rows(moindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewMo.Rows(moindex).Cells(5).Value = imageError
                                        End Select
                                    ' Tuesday through Sunday repeat the Monday handling exactly;
                                    ' only the grid and its counter change.
                                    Case 2
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewDi.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            diindex += 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewDi.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                diindex += 1
                                            Else
                                                DataGridViewDi.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                diindex += 1
                                            End If
                                        End If

                                        DataGridViewDi.Rows(diindex).Cells(4).Value = imageTermin
                                        DataGridViewDi.Rows(diindex).Cells(5).Value = imageBlank

                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewDi.Rows(diindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewDi.Rows(diindex).Cells(4).Value = imageInfo
                                                DataGridViewDi.Rows(diindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewDi.Rows(diindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewDi.Rows(diindex).Cells(5).Value = imageError
                                        End Select
                                    Case 3
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewMi.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            miindex += 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewMi.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                miindex += 1
                                            Else
                                                DataGridViewMi.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                miindex += 1
                                            End If
                                        End If

                                        DataGridViewMi.Rows(miindex).Cells(4).Value = imageTermin
                                        DataGridViewMi.Rows(miindex).Cells(5).Value = imageBlank

                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewMi.Rows(miindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewMi.Rows(miindex).Cells(4).Value = imageInfo
                                                DataGridViewMi.Rows(miindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewMi.Rows(miindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewMi.Rows(miindex).Cells(5).Value = imageError
                                        End Select
                                    Case 4
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewDo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            doindex += 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewDo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                doindex += 1
                                            Else
                                                DataGridViewDo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                doindex += 1
                                            End If
                                        End If

                                        DataGridViewDo.Rows(doindex).Cells(4).Value = imageTermin
                                        DataGridViewDo.Rows(doindex).Cells(5).Value = imageBlank

                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewDo.Rows(doindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewDo.Rows(doindex).Cells(4).Value = imageInfo
                                                DataGridViewDo.Rows(doindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewDo.Rows(doindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewDo.Rows(doindex).Cells(5).Value = imageError
                                        End Select
                                    Case 5
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewFr.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            frindex += 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewFr.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                frindex += 1
                                            Else
                                                DataGridViewFr.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                frindex += 1
                                            End If
                                        End If

                                        DataGridViewFr.Rows(frindex).Cells(4).Value = imageTermin
                                        DataGridViewFr.Rows(frindex).Cells(5).Value = imageBlank

                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewFr.Rows(frindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewFr.Rows(frindex).Cells(4).Value = imageInfo
                                                DataGridViewFr.Rows(frindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewFr.Rows(frindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewFr.Rows(frindex).Cells(5).Value = imageError
                                        End Select
                                    Case 6
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewSa.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            saindex += 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewSa.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                saindex += 1
                                            Else
                                                DataGridViewSa.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                saindex += 1
                                            End If
                                        End If

                                        DataGridViewSa.Rows(saindex).Cells(4).Value = imageTermin
                                        DataGridViewSa.Rows(saindex).Cells(5).Value = imageBlank

                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewSa.Rows(saindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewSa.Rows(saindex).Cells(4).Value = imageInfo
                                                DataGridViewSa.Rows(saindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewSa.Rows(saindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewSa.Rows(saindex).Cells(5).Value = imageError
                                        End Select
                                    ' Index 7 is Sunday, the last day of the Monday-based week.
                                    Case 7
                                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then
                                            DataGridViewSo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") &
                           ")",
                           reader("Status"))
                                            soindex += 1
                                        Else
                                            If reader("UNIXTime") = reader("UNIXTimeEnde") And
                                               reader("Zeit") = "00:00" Then
                                                DataGridViewSo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               "Ganztägig",
                               reader("Betreff") & "  (" &
                               reader("Ort") &
                               ")",
                               reader("Status"))
                                                soindex += 1
                                            Else
                                                DataGridViewSo.Rows.Add(reader("ID_Termine"), reader("Datum"),
                               reader("Zeit") & " - " &
                               reader("ZeitEnde"),
                               reader("Betreff") & "  (" &
                               reader("Ort") & ") ",
                               reader("Status"))
                                                soindex += 1
                                            End If
                                        End If

                                        DataGridViewSo.Rows(soindex).Cells(4).Value = imageTermin
                                        DataGridViewSo.Rows(soindex).Cells(5).Value = imageBlank

                                        Dim status As String = reader("Status")
                                        Select Case status
                                            Case 0
                                                DataGridViewSo.Rows(soindex).Cells(5).Value = imageGo
                                            Case 1
                                                DataGridViewSo.Rows(soindex).Cells(4).Value = imageInfo
                                                DataGridViewSo.Rows(soindex).Cells(5).Value = imageBlank
                                            Case 2
                                                DataGridViewSo.Rows(soindex).Cells(5).Value = imageTick
                                            Case 3, 4
                                                DataGridViewSo.Rows(soindex).Cells(5).Value = imageError
                                        End Select
                                End Select
                            End While
                        End If
                        ' Closed after each day so the shared command can execute again on the
                        ' next pass.
                        reader.Close()

                        ' Both bounds move to the next day, computed as start plus zaehler days.
                        ' On the first pass zaehler is 1, so tag becomes Tuesday and zaehler then
                        ' becomes 2.
                        tag = start.AddDays(zaehler)
                        datumend = start.AddDays(zaehler)
                        zaehler += 1
                    End While
                    ' @benutzer is removed again so the shared command carries no leftover
                    ' parameter into later queries, such as the list queries, which do not use it.
                    cmd.Parameters.Clear()

                Catch ex As Exception
                    ' Any failure while opening or reading ends the whole week loop. The message
                    ' is shown, and the days already filled stay in their grids.
                    MsgBox(ex.Message)
                    reader.Close()
                Finally
                    ' The connection is closed on both the normal and the error path.
                    conn.Close()
                    reader.Close()
                End Try
                ' Clearing the selection leaves every weekday grid with no row highlighted after
                ' loading.
                DataGridViewMo.ClearSelection()
                DataGridViewDi.ClearSelection()
                DataGridViewMi.ClearSelection()
                DataGridViewDo.ClearSelection()
                DataGridViewFr.ClearSelection()
                DataGridViewSa.ClearSelection()
                DataGridViewSo.ClearSelection()
                ' Week mode ends here, so the list grid setup below runs only for the other modes.
                Exit Function
            ' The list modes only choose the SQL, and the code after this Select builds the rows.
            ' Open appointments (Status '0') are listed oldest first, and completed ones (Status
            ' '2') newest first.
            Case 2 'offene Termine
                sql = "SELECT * FROM Termine where Status ='0'order by UNIXTime asc;"
            Case 3 'erledigte Termine
                sql = "SELECT * FROM Termine where Status ='2'order by UNIXTime desc;"
            ' Overdue means still open with a start before today's midnight, since DateTime.Today
            ' has no time part. These are listed newest first.
            Case 4 ' überfällige Termine
                sql =
                    "SELECT * FROM Termine where Status ='0' and UNIXTime < '" &
                    GetTimestamp(DateTime.Today) &
                    "' order by UNIXTime desc;"
        End Select

        ' List mode hides the week table and shows Panel1 with DataGridTermine.
        TableLayout_Wochentage.Visible = False
        Panel1.Visible = True

        ' Clearing the rows and setting ColumnCount to 5 gives the list grid the same layout on
        ' every call: hidden ID and Datum, then the date or time text, Betreff with Ort, and the
        ' status text.
        DataGridTermine.Rows.Clear()
        DataGridTermine.ColumnCount = 5

        ' Unlike the weekday grids, the list grid shows its column headers, in white on dark red.
        With DataGridTermine.ColumnHeadersDefaultCellStyle
            .BackColor = Color.DarkRed
            .ForeColor = Color.White
        End With

        With DataGridTermine
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns.Item(0).Name = "ID"
            .Columns.Item(1).Name = "Datum"
            .Columns.Item(2).Name = "Datum/Uhrzeit"
            .Columns.Item(3).Name = "Betreff"
            .Columns.Item(4).Name = "Status"
            .Columns.Item(0).Visible = False
            .Columns.Item(1).Visible = False
            ' The visible columns are 90, 300 and 80 pixels wide. Sorting is off everywhere, so
            ' the date grouping built below cannot be reordered by a header click.
            .Columns.Item(2).Width = 90
            .Columns.Item(3).Width = 300
            .Columns.Item(4).Width = 80
            .Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False 'keine Mehrfachauswahl
        End With

        ' Uses the same shared connection and command as the week view; here CommandText is the
        ' single list query.
        Try
            conn.ConnectionString = Datenbank
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            x = reader.HasRows
            With DataGridTermine.Rows

                ' Rows are grouped by Datum. Whenever the date differs from the previous row, a
                ' gray separator row and a bold date row are added before the appointment.
                ' Grouping relies on rows with the same Datum arriving together, and a date that
                ' reappears later in the result gets a second header.
                If x = True Then
                    While reader.Read()
                        If datum <> reader("Datum") Then
                            ' Add() with no values appends an empty row at index farbenzaehler. It
                            ' is squeezed to 3 pixels high and painted gray to act as a separator.
                            .Add()
                            DataGridTermine.Rows(farbenzaehler).Height = 3
                            DataGridTermine.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                                Color.FromArgb(100, 100, 100)
                            farbenzaehler += 1
                            ' The date header puts Datum in column 2 and uses the shared bold
                            ' FettFont. AutoResizeRow then fits the row height to the bold text.
                            .Add("", "", reader("Datum"))
                            If FettFont Is Nothing Then FettFont = New Font(DataGridTermine.Font, FontStyle.Bold)
                            DataGridTermine.Rows(farbenzaehler).DefaultCellStyle.Font = FettFont
                            DataGridTermine.AutoResizeRow(farbenzaehler)
                            ' Example: two appointments on one date and one on the next give rows
                            ' 0 separator, 1 date, 2 and 3 appointments, 4 separator, 5 date, 6
                            ' appointment. After the loop, row 7 is the closing separator, and
                            ' farbenzaehler ends at 7.
                            farbenzaehler += 1
                        End If

                        ' The list view has only two row types: Mehrtägig when start and end
                        ' timestamps differ, otherwise the Zeit - ZeitEnde span. The Datum cell is
                        ' left empty, column 4 holds the text from GetTerminStatusString instead
                        ' of an icon, and each row is resized to its content.
                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then

                            .Add(reader("ID_Termine"), "",
                           "Mehrtägig",
                           reader("Betreff") & "  (" & reader("Ort") & ")",
                           GetTerminStatusString(reader("Status")))
                            DataGridTermine.AutoResizeRow(farbenzaehler)
                        Else
                            .Add(reader("ID_Termine"), "",
                           reader("Zeit") & " - " & reader("ZeitEnde"),
                           reader("Betreff") & "  (" &
                           reader("Ort") & ") ",
                           GetTerminStatusString(reader("Status")))
                            DataGridTermine.AutoResizeRow(farbenzaehler)

                        End If
                        ' Open appointments (Status 0) get a pale yellow background and all others
                        ' white. The comparison converts the status text to a number, as in the
                        ' week view.
                        Dim status As String = reader("Status")
                        If status = 0 Then
                            DataGridTermine.Rows(farbenzaehler).DefaultCellStyle.BackColor =
                                Color.FromArgb(255, 255, 128)
                        Else
                            DataGridTermine.Rows(farbenzaehler).DefaultCellStyle.BackColor = Color.White
                        End If
                        ' Moves the counter past the appointment row, so it again equals the index
                        ' of the next row.
                        farbenzaehler += 1
                        ' Stored as a Date so the next row's Datum can be compared to decide
                        ' whether a new group starts.
                        datum = CDate(reader("Datum"))
                    End While
                    ' A closing separator follows the last appointment. It is added only when the
                    ' query returned rows, so an empty result leaves the grid without rows.
                    .Add()
                    DataGridTermine.Rows(farbenzaehler).Height = 3
                    DataGridTermine.Rows(farbenzaehler).DefaultCellStyle.BackColor = Color.FromArgb(100, 100, 100)
                End If
                ' On the normal path the reader is closed inside the Try; the Catch closes it when
                ' reading fails.
                reader.Close()
            End With

        Catch ex As Exception
            ' A failing query shows its message and leaves DataGridTermine with whatever rows were
            ' added before the failure.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            ' The connection is closed on both paths.
            conn.Close()

        End Try
        ' No row starts selected after loading, matching the weekday grids.
        DataGridTermine.ClearSelection()
    End Function

End Class
