' Sets up the calendar window when the form loads. It takes the database connections from
' DBinterface and the current user from MDI. It shows the user-switch controls only when the
' user's rights allow it, then fills the month calendar, the weekday view and the task list. The
' view mode from ChooseDisplay and the date picked in MonthCalendar1 drive both the local weekday
' list and MyCalender1, which reload together whenever either changes.
Imports MySql.Data.MySqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System

Partial Public Class Kalender_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        Panel1.Dock = DockStyle.Fill
        TableLayout_Wochentage.Dock = DockStyle.Fill


        Benutzer = MDI.Benutzer_ID
        Call BindComboBenutzerwechsel()


        ' Entry 85 of the rights string must be "J" for the user-switch label and combo box to
        ' appear.
        If MDI.RechteString(85) = "J" Then
            Me.Label_Benutzer.Visible = True
            Me.ComboBox_Benutzerwechsel.Visible = True
        Else
            Me.Label_Benutzer.Visible = False
            Me.ComboBox_Benutzerwechsel.Visible = False

        End If
        Call BoldedDates(MonthCalendar1)
        Call LadeWochentageListe(ChooseDisplay)
        Call LadeAufgabenliste()


    End Sub

    Public Function DBconnect()
        Dim DB As New DBinterface
        ' Copies both connection, command and reader sets into the form's fields so later queries
        ' reuse them.
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1

        conn2 = DB.Connection_2
        cmd2 = DB.Command_2
        reader2 = DB.DataReader_2

        DatenbankString = DB.Datenbankstring
        Datenbank = DatenbankString
    End Function
    Public Function ID(ByVal id_Term As Integer)
        ID_Termine = id_Term

    End Function
    ''' <summary>
    ''' Returns 1 to 4 for the checked radio button; if none is checked nothing is assigned and the
    ''' result is Nothing.
    ''' </summary>
    Public Function ChooseDisplay()
        If RadioButton6.Checked = True Then
            ChooseDisplay = 1
        End If
        If RadioButton4.Checked = True Then
            ChooseDisplay = 2
        End If
        If RadioButton5.Checked = True Then
            ChooseDisplay = 3
        End If
        If RadioButton3.Checked = True Then
            ChooseDisplay = 4
        End If
    End Function

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' Picking a date switches to mode 1 and clears the selected appointment before both views
        ' reload for that date.
        RadioButton6.Checked = True
        Call LadeWochentageListe(ChooseDisplay)
        ID_Termine = 0
        MyCalender1.LadeWochentageListe(Me.ChooseDisplay, Me.MonthCalendar1.SelectionRange.Start, Benutzer)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged
        Call LadeWochentageListe(ChooseDisplay)
        MyCalender1.LadeWochentageListe(Me.ChooseDisplay, Me.MonthCalendar1.SelectionRange.Start, Benutzer)
    End Sub

End Class
