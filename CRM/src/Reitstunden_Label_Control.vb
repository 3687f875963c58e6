''' <summary>
''' Ein Feld einer Reitstunde auf dem Reitstundenboard: der Kopf der Stunde (Betreff, Ort) oder in
''' der Belegung ein Reitschüler (Status 0, Spalte 0) bzw. sein Pferd (Status 2, Spalte 1), jeweils
''' mit der ID in PferdID; freie Plätze haben PferdID 0. Im Editiermodus bekommt ein Reitschüler ein
''' anderes Pferd (ein Ersatzpferd oder das eines anderen Reitschülers, die beiden tauschen), ein
''' Reitschüler wechselt mit Pferd und Buchung in eine andere Stunde, und Entfernen nimmt das Pferd
''' bzw. die Buchung des Reitschülers heraus.
''' </summary>
Public Class Reitstunden_Label_Control

    Private ID_Pferd As Integer = 0
    Private IDTermin As Integer = 0
    Private Art As Integer = 0
    Private Kontaktstatus As Integer = 0
    Private Ziehen_erlaubt As Boolean = False
    Private Ziehpunkt As Point = Point.Empty

    Private conn, cmd, reader
    Private DatenbankString As String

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

    ''' <summary>
    ''' Das Pferd, beim Reitschüler (Status 0) dessen Kontakt
    ''' </summary>
    Public Property PferdID As Integer
        Get
            Return ID_Pferd
        End Get
        Set(value As Integer)
            ID_Pferd = value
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
    ''' Kontaktstatus des Feldes: 0 Reitschüler, 2 Pferd
    ''' </summary>
    Public Property Status As Integer
        Get
            Return Kontaktstatus
        End Get
        Set(value As Integer)
            Kontaktstatus = value
        End Set
    End Property

    Public Property DragDropEnabled As Boolean
        Get
            Return Ziehen_erlaubt
        End Get
        Set(value As Boolean)
            Ziehen_erlaubt = value
            AllowDrop = value
        End Set
    End Property

    ''' <summary>
    ''' Der Reitschüler in der Zeile dieses Feldes (0, wenn der Platz frei ist).
    ''' </summary>
    Friend Function Reiter_der_Zeile() As Integer
        Dim Tafel As TableLayoutPanel = TryCast(Parent, TableLayoutPanel)
        If Tafel Is Nothing Then Return 0
        Dim Zeile As Integer = Tafel.GetRow(Me)
        For Each Feld As Control In Tafel.Controls
            If TypeOf Feld Is Reitstunden_Label_Control AndAlso Tafel.GetColumn(Feld) = 0 AndAlso Tafel.GetRow(Feld) = Zeile Then
                Return CType(Feld, Reitstunden_Label_Control).PferdID
            End If
        Next
        Return 0
    End Function

#Region "Ziehen und Ablegen"

    Private Sub Maus_gedrückt(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, Label_Pferdename.MouseDown, Label_Bemerkung.MouseDown
        If e.Button = MouseButtons.Left Then
            Ziehpunkt = e.Location
        Else
            Ziehpunkt = Point.Empty
        End If
    End Sub

    Private Sub Maus_bewegt(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, Label_Pferdename.MouseMove, Label_Bemerkung.MouseMove
        If e.Button <> MouseButtons.Left OrElse Ziehpunkt = Point.Empty Then Exit Sub
        Dim Feld As New Rectangle(Ziehpunkt.X - SystemInformation.DragSize.Width \ 2, Ziehpunkt.Y - SystemInformation.DragSize.Height \ 2, SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)
        If Feld.Contains(e.Location) Then Exit Sub
        Ziehpunkt = Point.Empty
        If DragDropEnabled And PferdID > 0 Then DoDragDrop(Me, DragDropEffects.Move)
    End Sub

    Private Sub Reitstunden_Label_Control_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragEnter, Me.DragOver
        Dim Quelle As Control = Training_Board_Control.Gezogene_Karte(e.Data)
        If DragDropEnabled AndAlso Quelle IsNot Nothing AndAlso Quelle IsNot Me Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Reitstunden_Label_Control_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        If Not DragDropEnabled Then Exit Sub
        Dim Quelle As Control = Training_Board_Control.Gezogene_Karte(e.Data)
        If Quelle Is Nothing OrElse Quelle Is Me Then Exit Sub
        Verschieben(Quelle)
    End Sub

    ''' <summary>
    ''' Legt die gezogene Karte auf dieses Feld: ein Pferd (Ersatzpferd oder Pferd eines anderen
    ''' Reitschülers) auf das Pferdefeld eines Reitschülers, oder einen Reitschüler in eine andere
    ''' Reitstunde. Danach wird das Board neu aufgebaut.
    ''' </summary>
    Public Sub Verschieben(ByVal Quelle As Control)
        Dim Fenster As Form = FindForm()
        Dim Geändert As Boolean = False
        Dim Reiter As Integer = Reiter_der_Zeile()

        If TypeOf Quelle Is Training_Board_Control Then
            ' Ein Ersatzpferd bekommt der Reitschüler dieser Zeile.
            Dim Karte As Training_Board_Control = CType(Quelle, Training_Board_Control)
            If Status = 2 And Reiter > 0 And Karte.Termin = 0 And Karte.PferdID > 0 Then
                Geändert = Pferd_setzen(Termin, Reiter, Karte.PferdID)
            End If
        Else
            Dim Feld As Reitstunden_Label_Control = CType(Quelle, Reitstunden_Label_Control)
            If Feld.Status = 2 And Feld.PferdID > 0 And Status = 2 And Reiter > 0 Then
                ' Die beiden Reitschüler tauschen ihre Pferde.
                Dim Anderer As Integer = Feld.Reiter_der_Zeile()
                If Anderer > 0 And Not (Anderer = Reiter And Feld.Termin = Termin) Then
                    Geändert = Pferd_setzen(Termin, Reiter, Feld.PferdID)
                    If Geändert Then Pferd_setzen(Feld.Termin, Anderer, PferdID)
                End If
            ElseIf Feld.Status = 0 And Feld.PferdID > 0 And Feld.Termin > 0 And Termin > 0 And Feld.Termin <> Termin Then
                ' Der Reitschüler wechselt mit Pferd und Buchung in diese Stunde.
                Geändert = SQL_Ausführen("update Kontakt_Termine set ID_Termine = @p0 where ID_Termine = @p1 and ID_Kontakt = @p2", Termin, Feld.Termin, Feld.PferdID) > 0
                If Geändert Then SQL_Ausführen("update Posten set ID = @p0 where ID = @p1 and ID_Kontakt = @p2 and Postentyp = '1'", Termin, Feld.Termin, Feld.PferdID)
            End If
        End If

        If Geändert Then Training_Board_Control.Board_neu_aufbauen(Fenster)
    End Sub

#End Region

#Region "Datenbank"

    ''' <summary>
    ''' Führt eine Anweisung mit den Werten @p0, @p1, ... aus; gibt die Zahl der Zeilen zurück.
    ''' </summary>
    Private Function SQL_Ausführen(ByVal SQL As String, ByVal ParamArray Werte() As Object) As Integer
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
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Label_Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Zeilen = -1
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Return Zeilen
    End Function

    Private Function Pferd_setzen(ByVal ID_Termine As Integer, ByVal Reiter As Integer, ByVal Pferd As Integer) As Boolean
        Return SQL_Ausführen("update Kontakt_Termine set ID_Pferd = @p0 where ID_Termine = @p1 and ID_Kontakt = @p2", Pferd, ID_Termine, Reiter) > 0
    End Function

    ''' <summary>
    ''' Pferdefeld: der Reitschüler reitet ohne dieses Pferd. Reitschüler: seine Buchung wird
    ''' entfernt, solange sie nicht in Rechnung gestellt ist.
    ''' </summary>
    Public Function Entfernen() As Boolean
        If Termin <= 0 Or PferdID <= 0 Then Return False
        If Status = 2 Then
            Dim Reiter As Integer = Reiter_der_Zeile()
            If Reiter <= 0 Then Return False
            Return Pferd_setzen(Termin, Reiter, 0)
        End If

        DBconnect()
        Dim ID_Posten As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", Termin)
            cmd.Parameters.AddWithValue("@ID_Kontakt", PferdID)
            cmd.CommandText = "select ID_Posten from Posten where ID = @ID and ID_Kontakt = @ID_Kontakt and Postentyp = '1'"
            reader = cmd.ExecuteReader
            While reader.Read
                ID_Posten = CInt(reader("ID_Posten"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Reitstunden_Label_Control Entfernen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        If ID_Posten > 0 AndAlso New PostenInfo().Is_In_Rechnung_gebucht(ID_Posten) Then
            MessageBox.Show("Die Reitstunde wurde bereits in Rechnung gestellt." & vbNewLine & "Ein Entfernen des Reitschülers ist nicht möglich.", "Wichtiger Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If SQL_Ausführen("delete from Kontakt_Termine where ID_Termine = @p0 and ID_Kontakt = @p1", Termin, PferdID) <= 0 Then Return False
        SQL_Ausführen("delete from Posten where ID = @p0 and ID_Kontakt = @p1 and Postentyp = '1'", Termin, PferdID)
        Return True
    End Function

#End Region

    Private Sub Button_Entfernen_Click(sender As Object, e As EventArgs) Handles Button_Entfernen.Click
        Dim Fenster As Form = FindForm()
        If Entfernen() Then Training_Board_Control.Board_neu_aufbauen(Fenster)
    End Sub

    ''' <summary>
    ''' Öffnet die Reitstunde in ihrem Terminfenster.
    ''' </summary>
    Private Sub Reitstunden_Label_Control_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick, Label_Pferdename.DoubleClick, Label_Bemerkung.DoubleClick
        If Termin > 0 Then Kalender.Termin_Öffnen(Termin)
    End Sub

End Class
