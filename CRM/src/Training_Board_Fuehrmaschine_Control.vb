''' <summary>
''' Rebuilds a one-column TableLayoutPanel board for the appointment in the Termin property.
''' Raster_erstellen_neu disposes the old child controls and reads the matching Termine row. For
''' each row read it adds a grey header control, then one coloured Training_Board_Control per
''' positive horse ID returned by TerminInfo.Termin_ID_Pferde. DBconnect must fill the shared
''' connection, command and reader fields before any query runs, and Raster_erstellen_neu calls it
''' first. Y_index is the shared row cursor: it is reset before each build and advanced once per
''' control added.
''' </summary>
Public Class Training_Board_Fuehrmaschine_Control
    ''' <summary>
    ''' Row and column cursors into the panel, kept as fields so tenp_hold and Raster_erstellen_neu
    ''' share one position.
    ''' </summary>
    Private X_index As Integer = 0
    Private Y_index As Integer = 0
    Private IDTermin As Integer = 0
    Private Lot As Integer
    ''' <summary>
    ''' Copied to every child control; on horse controls it also sets whether Button_Entfernen is
    ''' visible.
    ''' </summary>
    Public DragDropEnabled As Boolean

    ''' <summary>
    ''' These fields are late bound and stay Nothing until DBconnect runs; Raster_erstellen_neu uses
    ''' only the second set.
    ''' </summary>
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String

    ''' <summary>
    ''' Creates a new DBinterface on each call and copies both connection, command and reader sets
    ''' plus the connection string into the fields; it returns no value.
    ''' </summary>
    Public Function DBconnect()
        Dim DBinterface As DBinterface
        DBinterface = New DBinterface
        conn = DBinterface.Connection_1
        cmd = DBinterface.Command_1
        reader = DBinterface.DataReader_1

        conn2 = DBinterface.Connection_2
        cmd2 = DBinterface.Command_2
        reader2 = DBinterface.DataReader_2
        DatenbankString = DBinterface.Datenbankstring

    End Function

    Public Property LotNummer As Integer
        Get
            Return Lot
        End Get
        Set(value As Integer)
            Lot = value
        End Set
    End Property

    Public Property Termin As Integer
        Get
            Return IDTermin
        End Get
        Set(value As Integer)
            IDTermin = value
        End Set
    End Property

    Public Function Raster_erstellen_neu()
        Dim Maxcount As Integer
        Dim Lot_Array() As String
        Dim _Pferde_Bemerkung As String
        Dim BG_Color_Ctrl As Training_Board_Control
        Dim Pferde_Name As String
        Dim _Reiter_ID As Integer = 0
        Dim Benutzer_Info As BenutzerInfo
        Dim _Reitstunden_Info As ReitstundenInfo
        Dim _Termin_Info As TerminInfo
        Dim Pferde_Info As PferdeInfo

        Benutzer_Info = New BenutzerInfo
        _Reitstunden_Info = New ReitstundenInfo
        _Termin_Info = New TerminInfo
        Pferde_Info = New PferdeInfo

        DBconnect()
        Dim c As Control

        ' The controls are copied to an array before disposal because disposing a control removes
        ' it from its parent, which would change the collection mid-loop. An empty panel gives a
        ' size of -1, so the array is empty and nothing is disposed.
        Dim alte_Controls(Me.TableLayoutPanel_Fuehrmaschine.Controls.Count - 1) As Control
        Me.TableLayoutPanel_Fuehrmaschine.Controls.CopyTo(alte_Controls, 0)
        For Each c In alte_Controls
            c.Dispose()
        Next
        TableLayoutPanel_Fuehrmaschine.Controls.Clear()
        GC.Collect()

        TableLayoutPanel_Fuehrmaschine.ColumnCount = 1
        Maxcount = 0
        Try
            Y_index = 0

            ' The query is keyed only by IDTermin, so if Termin was never set it looks for
            ' ID_Termine '0'.
            Dim sql As String = "SELECT * FROM Termine where ID_Termine ='" & IDTermin & "';"
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            cmd2.CommandText = sql
            reader2 = cmd2.ExecuteReader
            Dim DR04 As Boolean
            DR04 = reader2.HasRows
            If DR04 = True Then
                Do While reader2.Read()
                    Dim _Lot_Nummer As String
                    Dim R As String
                    Dim G As String
                    Dim B As String
                    ' R, G and B are read as strings and are converted to Integer implicitly by
                    ' FromArgb below. Each value must be between 0 and 255, or FromArgb throws and
                    ' the Catch block runs.
                    _Lot_Nummer = reader2("Lot")
                    R = reader2("R")
                    G = reader2("G")
                    B = reader2("B")
                    BG_Color_Ctrl = New Training_Board_Control
                    ' The header control shows the Ort column as its name and carries PferdID 0.
                    BG_Color_Ctrl.Pferdename = reader2("Ort")
                    BG_Color_Ctrl.Termin = IDTermin
                    BG_Color_Ctrl.DragDropEnabled = DragDropEnabled
                    BG_Color_Ctrl.Termin_Art = 11
                    BG_Color_Ctrl.PferdID = 0

                    BG_Color_Ctrl.Enabled = True
                    BG_Color_Ctrl.BackColor = System.Drawing.SystemColors.ControlLight
                    TableLayoutPanel_Fuehrmaschine.Controls.Add(BG_Color_Ctrl, 1, Y_index)
                    Y_index += 1
                    ' The horse list depends only on IDTermin, so each Termine row read adds the
                    ' same horses again, labelled with that row's Lot and colour.
                    Lot_Array = _Termin_Info.Termin_ID_Pferde(IDTermin)
                    For Each P In Lot_Array

                        Pferde_Name = Pferde_Info.Get_Pferd_Namen_String(P)
                        _Pferde_Bemerkung = Pferde_Info.Get_Pferd_Lotboard_Info_String(P)

                        ' P is compared numerically here, but the name and remark lookups above
                        ' have already run for it. For example, {"12","0"} adds one horse control,
                        ' at row 1, below the header at row 0.
                        If P > 0 Then
                            Dim Training_Board_Control As Training_Board_Control
                            Training_Board_Control = New Training_Board_Control
                            Training_Board_Control.Pferdename = Pferde_Name
                            Training_Board_Control.DragDropEnabled = DragDropEnabled
                            Training_Board_Control.Button_Entfernen.Visible = DragDropEnabled
                            Training_Board_Control.Bemerkung = _Pferde_Bemerkung
                            Training_Board_Control.Termin = IDTermin
                            Training_Board_Control.LotNummer = _Lot_Nummer
                            Training_Board_Control.Termin_Art = 11
                            Training_Board_Control.BackColor = System.Drawing.Color.FromArgb(R, G, B)
                            Training_Board_Control.ReiterID = _Reiter_ID
                            Training_Board_Control.PferdID = P
                            TableLayoutPanel_Fuehrmaschine.Controls.Add(Training_Board_Control, 0, Y_index)
                            Y_index += 1
                        End If

                    Next

                Loop
            End If


            reader2.Close()
            conn2.Close()
            GC.Collect()
        Catch ex As Exception
            If reader2 IsNot Nothing Then reader2.Close()
            If conn2 IsNot Nothing Then conn2.Close()
            MessageBox.Show(ex.Message, "Control FM - Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            For Each c In Me.TableLayoutPanel_Fuehrmaschine.Controls
                If (TypeOf c Is Stallplan_Control_Box) Then
                    c.Dispose()
                End If
            Next
            TableLayoutPanel_Fuehrmaschine.Controls.Clear()
            GC.Collect()

            MessageBox.Show("Die max. Anzahl(" & Maxcount & ") zum anzeigen der Labels ist erreicht.", "Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Walks the EquusUser rows with RL 'J'. For each user it opens conn2 and executes cmd2 with
    ''' whatever CommandText cmd2 currently holds. Each result row becomes a coloured control in
    ''' column Lot, followed by one disabled dark control in column 0. Y_index advances once per
    ''' user.
    ''' </summary>
    Private Function tenp_hold()

        Dim sql As String
        sql = "Select * from EquusUser where RL ='J';"
        Dim Pferd_ID As String
        Dim Pferde_Name As String
        Dim Lot As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            Do While reader.Read()
                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2
                conn2.Open()

                reader2 = cmd2.ExecuteReader
                Dim DR04 As Boolean

                DR04 = reader2.HasRows
                If DR04 = True Then
                    Do While reader2.Read()
                        Dim R As String
                        Dim G As String
                        Dim B As String
                        Pferd_ID = reader2("ID_Termine")
                        R = reader2("R")
                        G = reader2("G")
                        B = reader2("B")

                        Lot = reader2("Lot")
                        Dim BG_Color_Ctrl As Training_Board_Control
                        BG_Color_Ctrl = New Training_Board_Control
                        BG_Color_Ctrl.Pferdename = Pferde_Name
                        BG_Color_Ctrl.Termin = Pferd_ID
                        BG_Color_Ctrl.LotNummer = Lot
                        BG_Color_Ctrl.BackColor = System.Drawing.Color.FromArgb(R, G, B)

                        ' Lot is a string converted implicitly to the column index, so a
                        ' non-numeric Lot throws and the Catch block runs.
                        TableLayoutPanel_Fuehrmaschine.Controls.Add(BG_Color_Ctrl, Lot, Y_index)

                    Loop
                    Dim BG_Color_Ctrl_L As Training_Board_Control
                    BG_Color_Ctrl_L = New Training_Board_Control
                    BG_Color_Ctrl_L.Enabled = False
                    BG_Color_Ctrl_L.BackColor = System.Drawing.SystemColors.ControlDark
                    TableLayoutPanel_Fuehrmaschine.Controls.Add(BG_Color_Ctrl_L, 0, Y_index)
                End If

                reader2.Close()
                conn2.Close()
                Y_index += 1

            Loop
            reader.Close()
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Fehler 1: ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try

        ' This extra step leaves one empty row above the final 120-pixel "Führmaschine" control.
        Y_index += 1
        X_index = 0
        Dim _Reiter_ID_FM As Training_Board_Control
        _Reiter_ID_FM = New Training_Board_Control
        _Reiter_ID_FM.Pferdename = "Führmaschine"
        _Reiter_ID_FM.Height = 120
        _Reiter_ID_FM.Enabled = False
        TableLayoutPanel_Fuehrmaschine.Controls.Add(_Reiter_ID_FM, 0, Y_index)

    End Function

End Class
