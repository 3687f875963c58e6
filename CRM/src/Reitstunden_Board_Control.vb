''' <summary>
''' Builds a board of controls in TableLayoutPanel_Reitstunde from database rows.
''' Raster_erstellen_neu first calls DBconnect to take two connection/command/reader pairs and the
''' connection string from DBinterface. It then reads the Termine row(s) for the id set through
''' Termin and adds a label control and an occupancy control for each row, stacked downward with
''' Y_index. tenp_hold shares the same fields and Y_index. It keeps an outer reader over EquusUser
''' rows with RL = 'J' open while a second connection reads inner rows, so the two pairs must stay
''' separate.
''' </summary>
Public Class Reitstunden_Board_Control

    Private X_index As Integer = 0
    ''' <summary>
    ''' Next free panel row. Each placed control advances it by one. Raster_erstellen_neu resets it
    ''' to 0, while tenp_hold continues from its current value.
    ''' </summary>
    Private Y_index As Integer = 0

    ''' <summary>
    ''' Backing value for Termin, 0 by default. It filters the Termine query and is handed on to
    ''' every child control.
    ''' </summary>
    Private IDTermin As Integer = 0

    ''' <summary>
    ''' Copied into each child control as it is created, so it must be set before
    ''' Raster_erstellen_neu runs.
    ''' </summary>
    Public DragDropEnabled As Boolean

    ''' <summary>
    ''' Late-bound objects filled by DBconnect. The second pair lets a nested query run while the
    ''' first reader is still open.
    ''' </summary>
    Private conn
    Private conn2
    Private cmd
    Private cmd2
    Private reader
    Private reader2
    Private DatenbankString As String

    ''' <summary>
    ''' Each call creates a new DBinterface and overwrites all six objects and the connection
    ''' string. The function never assigns a return value.
    ''' </summary>
    Public Function DBconnect()
        Dim DBConn As New DBinterface
        conn = DBConn.Connection_1
        cmd = DBConn.Command_1
        reader = DBConn.DataReader_1
        conn2 = DBConn.Connection_2
        cmd2 = DBConn.Command_2
        reader2 = DBConn.DataReader_2
        DatenbankString = DBConn.Datenbankstring
    End Function

    Public Property Termin As Integer
        Get
            Return IDTermin
        End Get
        Set(value As Integer)
            IDTermin = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the panel and refills it for the current Termin. It returns 0 on both the normal and
    ''' the error path.
    ''' </summary>
    Public Function Raster_erstellen_neu()
        Dim row As Integer = 0

        Dim Benutzerdata As New BenutzerInfo()
        Dim Reitstundendata As New ReitstundenInfo()
        Dim Termindata As New TerminInfo()
        Dim Pferdedata As New PferdeInfo()

        Call DBconnect()

        ' Walks from the last index down, because disposing a WinForms control removes it from its
        ' parent's Controls collection. Counting upward would skip every other control.
        For n As Integer = TableLayoutPanel_Reitstunde.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_Reitstunde.Controls(n).Dispose()
        Next
        TableLayoutPanel_Reitstunde.Controls.Clear()
        System.GC.Collect()

        TableLayoutPanel_Reitstunde.ColumnCount = 1

        Dim MaxColumn As Integer = 0
        Dim i As Integer = 0
        Try
            Y_index = 0

            ' Training und Reitstunden Labels und Belegung eintragen
            Dim SQL As String = "SELECT * FROM Termine where ID_Termine ='" & IDTermin & "';"

            ' The connection string must be set before Open, and the command must be bound to
            ' conn2 before ExecuteReader.
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2

            conn2.Open()
            cmd2.CommandText = SQL
            reader2 = cmd2.ExecuteReader

            If reader2.HasRows Then
                Dim r As String
                Dim g As String
                Dim b As String

                Do While reader2.Read
                    ' Colour parts are read as strings and converted implicitly when passed to
                    ' Color.FromArgb. For example, "255","0","0" gives red. A non-numeric value or
                    ' one outside 0–255 throws, which lands in the Catch block.
                    r = reader2.Item("R")
                    g = reader2.Item("G")
                    b = reader2.Item("B")

                    Dim Reitstunden_Label As New Reitstunden_Label_Control()
                    Reitstunden_Label.Pferdename = reader2.Item("Betreff")
                    Reitstunden_Label.Bemerkung = reader2.Item("Ort")
                    Reitstunden_Label.Termin = IDTermin
                    Reitstunden_Label.DragDropEnabled = DragDropEnabled
                    Reitstunden_Label.Termin_Art = 8
                    Reitstunden_Label.PferdID = 0
                    Reitstunden_Label.Enabled = True
                    Reitstunden_Label.BackColor = Color.FromArgb(r, g, b)
                    Reitstunden_Label.Dock = DockStyle.Fill
                    ' Each Termine row takes two panel rows: the label at Y_index and the
                    ' occupancy control at Y_index+1. With two matching rows, Y_index ends at 4.
                    TableLayoutPanel_Reitstunde.Controls.Add(Reitstunden_Label, 1, Y_index)
                    Y_index += 1

                    Dim Reitstunden_Belegung As New Reitstunden_Belegung_Control()
                    Reitstunden_Belegung.DragDropEnabled = DragDropEnabled
                    Reitstunden_Belegung.Termin = IDTermin
                    Reitstunden_Belegung.Anzahl = reader2.Item("AZ")
                    Reitstunden_Belegung.BackColor = Color.FromArgb(r, g, b)
                    TableLayoutPanel_Reitstunde.Controls.Add(Reitstunden_Belegung, 1, Y_index)
                    Y_index += 1

                Loop

            End If

            ' The reader is closed before its connection, in that order.
            reader2.Close()
            conn2.Close()

            System.GC.Collect()
        Catch ex As Exception
            ' The error path closes the reader only if it exists, shows the message, then empties
            ' the panel again.
            If reader2 IsNot Nothing Then reader2.Close()
            conn2.Close()
            MessageBox.Show(ex.Message, "Reitstunden Board Control - Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            '
            ' ===> Falls des Doch zu Speicher schnappen kommt dann hier alle Controle leeren <===
            '
            For Each ctl As Control In TableLayoutPanel_Reitstunde.Controls
                If TypeOf ctl Is Stallplan_Control_Box Then
                    DirectCast(ctl, Stallplan_Control_Box).Dispose()
                End If
            Next
            ' Same reverse disposal as at the start, so the panel is left empty after a failure.
            For m As Integer = TableLayoutPanel_Reitstunde.Controls.Count - 1 To 0 Step -1
                TableLayoutPanel_Reitstunde.Controls(m).Dispose()
            Next
            TableLayoutPanel_Reitstunde.Controls.Clear()
            System.GC.Collect()
            MessageBox.Show("Reitstunden Board: Die max. Anzahl(" & row & ") zum anzeigen der Labels ist erreicht.", "Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Fills rows per user: controls from the inner query go into the column given by Lot, and a
    ''' disabled spacer goes into column 0 of the same row.
    ''' </summary>
    Private Function tenp_hold()
        ' Alle Pferde mit RL "J" aufsuchen und Labels eintragen
        Dim SQL As String = "Select * from EquusUser where RL ='J';"
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            cmd.CommandText = SQL
            reader = cmd.ExecuteReader

            Do While reader.Read()

                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2

                conn2.Open()

                ' cmd2 runs with whatever command text it currently holds, once for every outer
                ' row.
                reader2 = cmd2.ExecuteReader

                Dim Termin As Integer
                Dim r As String
                Dim g As String
                Dim b As String
                Dim Lot As String
                Dim LotNummer As Integer
                Dim Nummer As Integer
                Dim Nachname As String

                If reader2.HasRows Then

                    Do While reader2.Read

                        ' The name comes from the outer EquusUser row, so every inner control in
                        ' this row shows the same name.
                        Nachname = reader.Item("Name")

                        Termin = reader2.Item("ID_Termine")
                        Lot = reader2.Item("Lot")
                        r = reader2.Item("R")
                        g = reader2.Item("G")
                        b = reader2.Item("B")

                        ' Implicit conversion from string. Lot "3" places the control at column 3,
                        ' row Y_index; a non-numeric Lot throws to the Catch.
                        LotNummer = Lot

                        Dim Training_Label0 As New Training_Board_Control
                        Training_Label0.Pferdename = Nachname
                        Training_Label0.Termin = Termin
                        Training_Label0.LotNummer = LotNummer
                        Training_Label0.BackColor = Color.FromArgb(r, g, b)

                        TableLayoutPanel_Reitstunde.Controls.Add(Training_Label0, LotNummer, Y_index)

                    Loop
                    reader2.Close()
                    conn2.Close()

                End If
                ' Bildeabstand
                Dim Training_Label2 As New Training_Board_Control()
                Training_Label2.Enabled = False
                Training_Label2.BackColor = SystemColors.ControlDark

                TableLayoutPanel_Reitstunde.Controls.Add(Training_Label2, 0, Y_index)

                ' Y_index advances once per user, so all of that user's controls share one row.
                Y_index += 1
            Loop

            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler 1: ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
            conn.Close()
        Finally
            ' Runs on both paths, so conn is always closed before the trailing control is added.
            conn.Close()
        End Try

        ' Ende Bildeabstand
        Y_index += 1

        X_index = 0
        ' A fixed, disabled 120-pixel-high control placed in column 0 below all user rows.
        Dim Training_Label3 As New Training_Board_Control
        Training_Label3.Pferdename = "Führmaschine"
        Training_Label3.Height = 120
        Training_Label3.Enabled = False

        TableLayoutPanel_Reitstunde.Controls.Add(Training_Label3, 0, Y_index)

        Return 0
    End Function


End Class
