''' <summary>
''' Eine Karte der Boards: ein Pferd in einem Ausbildungstermin (Terminart 11) mit Reiter und Lot, eine
''' Kopfzeile (Lot, Reiter, Wochentag; abgeschaltet), ein Ersatzpferd (Termin 0) oder ein
''' Schmiedtermin (Terminart 2). Im Editiermodus (DragDropEnabled) lässt sich das Pferd auf die Karte
''' eines anderen Termins ziehen (es wechselt Lot und Reiter), ein Ersatzpferd in einen Termin und ein
''' Pferd zurück auf ein Ersatzpferd (es wird aus dem Termin entfernt).
''' </summary>
Public Class Training_Board_Control

    ''' <summary>
    ''' The horse shown on the card; 0 means the card has no horse, so the card cannot be dragged
    ''' (Maus_bewegt) and cannot be dropped as a source (Verschieben).
    ''' </summary>
    Private ID_Pferd As Integer = 0
    Private ID_Reiter As Integer = 0
    Private Lot As Integer = 0
    ''' <summary>
    ''' The appointment id; 0 marks a substitute-horse card. Verschieben treats a drop onto such a
    ''' card as removing the horse from its appointment.
    ''' </summary>
    Private IDTermin As Integer = 0
    ''' <summary>
    ''' The kind of appointment: 11 is a training appointment and 2 a farrier appointment.
    ''' Verschieben only assigns horses into kind 11, and a farrier card never accepts a removal
    ''' drop.
    ''' </summary>
    Private Art As Integer = 0
    Private Ziehen_erlaubt As Boolean = False
    ''' <summary>
    ''' The point where the left button went down. Point.Empty means no drag is pending.
    ''' </summary>
    Private Ziehpunkt As Point = Point.Empty

    ''' <summary>
    ''' Untyped, so every call on them is late-bound. DBconnect replaces all three before each
    ''' database method, so no connection or command is reused between calls.
    ''' </summary>
    Private conn, cmd, reader
    Private DatenbankString As String

    ''' <summary>
    ''' Returns Nothing. It creates a new DBinterface on each call and copies its objects and
    ''' connection string into the fields above.
    ''' </summary>
    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Public Property Pferdename As String
        Get
            Return Label_Pferdename.Text
        End Get
        Set(value As String)
            Label_Pferdename.Text = value
        End Set
    End Property

    Public Property Bemerkung As String
        Get
            Return Label_Bemerkung.Text
        End Get
        Set(value As String)
            Label_Bemerkung.Text = value
        End Set
    End Property

    Public Property PferdID As Integer
        Get
            Return ID_Pferd
        End Get
        Set(value As Integer)
            ID_Pferd = value
        End Set
    End Property

    Public Property ReiterID As Integer
        Get
            Return ID_Reiter
        End Get
        Set(value As Integer)
            ID_Reiter = value
        End Set
    End Property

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

    Public Property Termin_Art As Integer
        Get
            Return Art
        End Get
        Set(value As Integer)
            Art = value
        End Set
    End Property

    ''' <summary>
    ''' Editiermodus: die Karte lässt sich ziehen und nimmt gezogene Pferde an.
    ''' </summary>
    Public Property DragDropEnabled As Boolean
        Get
            Return Ziehen_erlaubt
        End Get
        Set(value As Boolean)
            Ziehen_erlaubt = value
            ' AllowDrop follows the edit mode, so the card only receives DragEnter, DragOver and
            ' DragDrop while editing is on.
            AllowDrop = value
        End Set
    End Property

#Region "Ziehen und Ablegen"

    ''' <summary>
    ''' Wired to the card and both labels, so a press anywhere on the card starts tracking.
    ''' e.Location is in the coordinates of the control that was pressed.
    ''' </summary>
    Private Sub Maus_gedrückt(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, Label_Pferdename.MouseDown, Label_Bemerkung.MouseDown
        If e.Button = MouseButtons.Left Then
            Ziehpunkt = e.Location
        Else
            Ziehpunkt = Point.Empty
        End If
    End Sub

    Private Sub Maus_bewegt(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, Label_Pferdename.MouseMove, Label_Bemerkung.MouseMove
        If e.Button <> MouseButtons.Left OrElse Ziehpunkt = Point.Empty Then Exit Sub
        ' A box of the system drag size centred on the press point. With a 4x4 drag size and a
        ' press at (10,10), the box spans x 8 to 11, so the drag starts once the mouse reaches x
        ' 12.
        Dim Feld As New Rectangle(Ziehpunkt.X - SystemInformation.DragSize.Width \ 2, Ziehpunkt.Y - SystemInformation.DragSize.Height \ 2, SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)
        If Feld.Contains(e.Location) Then Exit Sub
        ' Cleared before starting the drag, so one press starts at most one drag, even when
        ' editing is off.
        Ziehpunkt = Point.Empty
        ' The card itself is the drag data, which Gezogene_Karte reads back on the target.
        If DragDropEnabled And PferdID > 0 Then DoDragDrop(Me, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Die gezogene Karte: eine Karte dieses Boards oder ein Pferd einer Reitstunde.
    ''' </summary>
    Friend Shared Function Gezogene_Karte(ByVal Daten As IDataObject) As Control
        ' A card from this board is tried first, then a horse label from a riding-lesson board.
        ' Any other data returns Nothing, and drop targets then reject it.
        If Daten.GetDataPresent(GetType(Training_Board_Control)) Then Return CType(Daten.GetData(GetType(Training_Board_Control)), Control)
        If Daten.GetDataPresent(GetType(Reitstunden_Label_Control)) Then Return CType(Daten.GetData(GetType(Reitstunden_Label_Control)), Control)
        Return Nothing
    End Function

    Private Sub Training_Board_Control_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragEnter, Me.DragOver
        ' Refusing Me stops a card from being dropped onto itself.
        If DragDropEnabled AndAlso Gezogene_Karte(e.Data) IsNot Nothing AndAlso Gezogene_Karte(e.Data) IsNot Me Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Training_Board_Control_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        If Not DragDropEnabled Then Exit Sub
        Dim Quelle As Control = Gezogene_Karte(e.Data)
        If Quelle Is Nothing OrElse Quelle Is Me Then Exit Sub
        Verschieben(Quelle)
    End Sub

    ''' <summary>
    ''' Legt die gezogene Karte auf diese: auf einen Ausbildungstermin wechselt das Pferd in diesen
    ''' Termin (ein Ersatzpferd wird mit seinem Besitzer zugewiesen), auf ein Ersatzpferd wird es aus
    ''' seinem Termin entfernt. Danach werden die Boards neu aufgebaut.
    ''' </summary>
    Public Sub Verschieben(ByVal Quelle As Control)
        ' Both forms are read first. The source card may sit on another board window, and that
        ' window needs its own rebuild.
        Dim Fenster As Form = FindForm()
        Dim Quellfenster As Form = Quelle.FindForm()
        Dim Geändert As Boolean = False

        If TypeOf Quelle Is Reitstunden_Label_Control Then
            ' Ein Pferd einer Reitstunde zurück zu den Ersatzpferden
            Dim Pferd As Reitstunden_Label_Control = CType(Quelle, Reitstunden_Label_Control)
            ' A riding-lesson horse is only removed when it is dropped on a substitute card and
            ' has status 2 and a horse id.
            If Termin = 0 And Pferd.Status = 2 And Pferd.PferdID > 0 Then Geändert = Pferd.Entfernen()
        Else
            Dim Karte As Training_Board_Control = CType(Quelle, Training_Board_Control)
            If Karte.PferdID <= 0 Then Exit Sub
            ' The target must be a saved training appointment other than the source's. A
            ' substitute horse (Termin 0) is newly assigned with its owner. A horse from another
            ' training appointment is moved. Sources of any other kind change nothing.
            If Termin_Art = 11 And Termin > 0 And Karte.Termin <> Termin Then
                If Karte.Termin = 0 Then
                    Geändert = Pferd_zuweisen(Karte.PferdID)
                ElseIf Karte.Termin_Art = 11 Then
                    Geändert = Pferd_verschieben(Karte.Termin, Karte.PferdID)
                End If
            ElseIf Termin = 0 And Termin_Art <> 2 And Karte.Termin > 0 And Karte.Termin_Art = 11 Then
                Geändert = Karte.Entfernen()
            End If
        End If

        ' Rebuilds happen only when the database changed. The source window is rebuilt only when
        ' it is a different form.
        If Geändert Then
            Board_neu_aufbauen(Fenster)
            If Quellfenster IsNot Fenster Then Board_neu_aufbauen(Quellfenster)
        End If
    End Sub

    ''' <summary>
    ''' Baut das Board neu auf, auf dem eine Karte liegt.
    ''' </summary>
    Friend Shared Sub Board_neu_aufbauen(ByVal Fenster As Form)
        ' Any other form type is left unchanged.
        If TypeOf Fenster Is Pferde_Training_Lot_Board Then CType(Fenster, Pferde_Training_Lot_Board).Raster_erstellen_neu()
        If TypeOf Fenster Is Reitstunden_Board Then CType(Fenster, Reitstunden_Board).Raster_erstellen_neu()
    End Sub

#End Region

#Region "Datenbank"

    ''' <summary>
    ''' Führt eine Anweisung mit den Werten @p0, @p1, ... aus; gibt die Zahl der Zeilen zurück.
    ''' </summary>
    Private Function SQL_Ausführen(ByVal SQL As String, ByVal ParamArray Werte() As Object) As Integer
        ' Values bind by position. For example, SQL_Ausführen("... @p0 ... @p1", Termin,
        ' ID_Quelle) sets @p0 to Termin and @p1 to ID_Quelle.
        DBconnect()
        Dim Zeilen As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            For i As Integer = 0 To Werte.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Werte(i))
            Next
            Zeilen = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Training_Board_Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' -1 on any error, so a caller's "<= 0" check treats a failure the same as no row
            ' changed.
            Zeilen = -1
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return Zeilen
    End Function

    ''' <summary>
    ''' Das Pferd wechselt aus dem Termin ID_Quelle in diesen Termin, mit seiner Buchung.
    ''' </summary>
    Private Function Pferd_verschieben(ByVal ID_Quelle As Integer, ByVal Pferd As Integer) As Boolean
        ' The booking of type '1' is moved only if the horse's link row moved. The second result
        ' is ignored, so the method returns True even when there was no booking.
        If SQL_Ausführen("update Kontakt_Termine set ID_Termine = @p0 where ID_Termine = @p1 and ID_Pferd = @p2", Termin, ID_Quelle, Pferd) <= 0 Then Return False
        SQL_Ausführen("update Posten set ID = @p0 where ID = @p1 and ID_Pferd = @p2 and Postentyp = '1'", Termin, ID_Quelle, Pferd)
        Return True
    End Function

    ''' <summary>
    ''' Ein Ersatzpferd kommt mit seinem Besitzer in diesen Termin, wie bei der Zuweisung im Termin.
    ''' </summary>
    Private Function Pferd_zuweisen(ByVal Pferd As Integer) As Boolean
        ' Without an owner nothing is inserted, because the link row needs a contact.
        Dim Besitzer As Integer = New PferdeInfo().Get_Pferd_Besitzer_ID(Pferd)
        If Besitzer <= 0 Then
            MessageBox.Show("Für das Pferd ist kein Besitzer eingetragen.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        ' ID_RK is always 0 and the remark a single space. The insert counts as success when at
        ' least one row was written.
        Return SQL_Ausführen("insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK,Bemerkung) values (@p0,@p1,@p2,0,' ')", Termin, Besitzer, Pferd) > 0
    End Function

    ''' <summary>
    ''' Nimmt das Pferd aus seinem Termin, samt Buchung, solange diese nicht in Rechnung gestellt ist.
    ''' </summary>
    Public Function Entfernen() As Boolean
        ' Or evaluates both sides, which is harmless here since both are plain fields.
        If Termin <= 0 Or PferdID <= 0 Then Return False
        DBconnect()
        Dim ID_Posten As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", Termin)
            cmd.Parameters.AddWithValue("@ID_Pferd", PferdID)
            cmd.CommandText = "select ID_Posten from Posten where ID = @ID and ID_Pferd = @ID_Pferd and Postentyp = '1'"
            reader = cmd.ExecuteReader
            While reader.Read
                ' If several bookings match, the last row read is the one checked.
                ID_Posten = CInt(reader("ID_Posten"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Training_Board_Control Entfernen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failed lookup returns before anything is deleted.
            Return False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' An invoiced booking blocks the whole removal, so neither the link row nor the booking is
        ' deleted.
        If ID_Posten > 0 AndAlso New PostenInfo().Is_In_Rechnung_gebucht(ID_Posten) Then
            MessageBox.Show("Der Beritt wurde bereits in Rechnung gestellt." & vbNewLine & "Ein Entfernen des Pferdes ist nicht möglich.", "Wichtiger Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' The booking is deleted only when the link row was. The result of deleting the booking
        ' does not change the return value.
        If SQL_Ausführen("delete from Kontakt_Termine where ID_Termine = @p0 and ID_Pferd = @p1", Termin, PferdID) <= 0 Then Return False
        SQL_Ausführen("delete from Posten where ID = @p0 and ID_Pferd = @p1 and Postentyp = '1'", Termin, PferdID)
        Return True
    End Function

    ''' <summary>
    ''' Der Besitzer, mit dem das Pferd im Termin steht.
    ''' </summary>
    Private Function Zugewiesener_Kontakt() As Integer
        ' Returns 0 when there is no row or on error, after the message.
        DBconnect()
        Dim ID_Kontakt As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", Termin)
            cmd.Parameters.AddWithValue("@ID_Pferd", PferdID)
            cmd.CommandText = "select ID_Kontakt from Kontakt_Termine where ID_Termine = @ID_Termine and ID_Pferd = @ID_Pferd"
            reader = cmd.ExecuteReader
            While reader.Read
                ' Appending "" turns a DBNull into an empty string, which Val reads as 0.
                ID_Kontakt = CInt(Val(reader("ID_Kontakt") & ""))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Training_Board_Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return ID_Kontakt
    End Function

#End Region

    Private Sub Button_Entfernen_Click(sender As Object, e As EventArgs) Handles Button_Entfernen.Click
        Dim Fenster As Form = FindForm()
        ' The form is read before Entfernen, and the board is rebuilt only when a row was actually
        ' removed.
        If Entfernen() Then Board_neu_aufbauen(Fenster)
    End Sub

    ''' <summary>
    ''' Öffnet den Termin der Karte in seinem Terminfenster.
    ''' </summary>
    Private Sub Training_Board_Control_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick, Label_Pferdename.DoubleClick, Label_Bemerkung.DoubleClick
        ' Substitute cards (Termin 0) have no appointment to open.
        If Termin > 0 Then Kalender.Termin_Öffnen(Termin)
    End Sub

#Region "Serie"

    Private Sub ContextMenuStrip_Zuweisung_Serie_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Zuweisung_Serie.Opening
        ' Nur ein Pferd in einem Serientermin lässt sich in die folgenden Termine übernehmen.
        Dim Serie As Boolean = Termin > 0 AndAlso PferdID > 0 AndAlso New TerminInfo().Termin_Serie(Termin)
        ' The series actions also need edit mode, just like dragging.
        ToolStripMenuItem_Serie_Zuweisen.Enabled = Serie And DragDropEnabled
        ToolStripMenuItem_Serie_Entfernen.Enabled = Serie And DragDropEnabled
    End Sub

    Private Function Termindatum() As Date
        Dim Anfang As String = New TerminInfo().Termin_Anfang(Termin)
        ' Keeps the text before the first space of the start value, which drops the time part. The
        ' appended space guarantees Split returns at least one element. An empty start gives an
        ' empty string, which CDate cannot convert.
        Return CDate(Split(Anfang & " ", " ")(0))
    End Function

    Private Sub ToolStripMenuItem_Serie_Zuweisen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Serie_Zuweisen.Click
        Dim t As New TerminInfo
        ' Passes the date of this appointment and the owner linked here. The horse's assignment is
        ' copied into the following appointments of the series.
        t.Erstelle_Zuweisung_kommende_Termin(Termin, Termindatum(), Zugewiesener_Kontakt(), PferdID)
    End Sub

    Private Sub ToolStripMenuItem_Serie_Entfernen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Serie_Entfernen.Click
        Dim t As New TerminInfo
        ' Unlike the assignment, removal passes the day after this appointment's date, together
        ' with the owner linked in this appointment.
        t.Lösche_Zuweisung_kommende_Termin(Termin, Termindatum().AddDays(1), Zugewiesener_Kontakt())
    End Sub

#End Region

End Class
