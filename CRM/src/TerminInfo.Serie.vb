''' <summary>
''' Serientermine: eine Serie ist eine Wurzel (Root = eigene ID_Termine) mit den Angaben S_Rythmus
''' (0 Tage, 1 Wochen, 2 Monate, 3 Jahre), S_Anzahl (alle n), S_Anzahl_Termine (Anzahl der Termine
''' einschließlich der Wurzel; 1000000 = bis S_Enddatum, 100000000 = ohne Enddatum) und den
''' Folgeterminen, deren Root auf die Wurzel zeigt und deren ID größer ist.
''' </summary>
Partial Public Class TerminInfo

    ''' <summary>
    ''' Ohne Enddatum werden die Folgetermine eines Jahres angelegt.
    ''' </summary>
    Private Const SerieOhneEndeJahre As Integer = 1

    ''' <summary>
    ''' Für das Kästchen "Serie" der Terminfenster: angehakt wird der Termin zur Wurzel einer Serie
    ''' ohne Enddatum im Rhythmus (0 Tage bis 3 Jahre), abgehakt wird die noch nicht angelegte Serie
    ''' aufgehoben; eine angelegte Serie bleibt. Gibt zurück, ob der Termin zu einer Serie gehört.
    ''' </summary>
    Public Function Serie_Festlegen(ByVal ID As Integer, ByVal Serie As Boolean, ByVal Rythmus As Integer) As Boolean
        Dim Root As Integer = Termin_Serie_Get_Root(ID)
        If Root <> 0 AndAlso Termin_Serie_erstellt(Root) Then
            MessageBox.Show("Der Termin gehört zu einer angelegten Serie.", "Serie", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "Update Termine set Root = @Root, S_Rythmus = @S_Rythmus, S_Anzahl = '1', S_Anzahl_Termine = '100000000', S_Enddatum = '' WHERE ID_Termine = @ID_Termine ;"
            cmd.Parameters.Clear()
            AddParameter(cmd, "@Root", If(Serie, ID, 0))
            AddParameter(cmd, "@S_Rythmus", Rythmus)
            AddParameter(cmd, "@ID_Termine", ID)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Serie_Festlegen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.close()
        End Try
        Return Serie
    End Function

    ''' <summary>
    ''' Datum des n-ten Serientermins nach dem Datum der Wurzel.
    ''' </summary>
    Public Function Serie_Datum(ByVal Datum As Date, ByVal Rythmus As Integer, ByVal Anzahl As Integer, ByVal n As Integer) As Date
        If Anzahl < 1 Then Anzahl = 1
        Select Case Rythmus
            Case 0
                Return Datum.AddDays(Anzahl * n)
            Case 1
                Return Datum.AddDays(7 * Anzahl * n)
            Case 2
                Return Datum.AddMonths(Anzahl * n)
            Case Else
                Return Datum.AddYears(Anzahl * n)
        End Select
    End Function

    ''' <summary>
    ''' Legt die Folgetermine der Wurzel ID an: Kopien der Wurzel mit verschobenem Datum, Status
    ''' offen und Root = ID. Gibt die Anzahl der angelegten Termine zurück.
    ''' </summary>
    Public Function Erstelle_Serie(ByVal ID As Integer) As Integer
        DBconnect()
        Dim Datum, DatumEnde As Date
        Dim Rythmus, Anzahl, Anzahl_Termine As Integer
        Dim Enddatum As Date
        Dim angelegt As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "SELECT Datum, DatumEnde, S_Rythmus, S_Anzahl, S_Anzahl_Termine, S_Enddatum FROM Termine WHERE ID_Termine = @ID_Termine"
            cmd.Parameters.Clear()
            AddParameter(cmd, "@ID_Termine", ID)
            reader = cmd.ExecuteReader()
            If Not reader.Read() Then
                reader.close()
                Return 0
            End If
            Datum = CDate(reader.item("Datum"))
            DatumEnde = CDate(reader.item("DatumEnde"))
            Rythmus = CInt(reader.item("S_Rythmus"))
            Anzahl = CInt(reader.item("S_Anzahl"))
            Anzahl_Termine = CInt(reader.item("S_Anzahl_Termine"))
            If Anzahl_Termine = 1000000 Then
                Enddatum = CDate(reader.item("S_Enddatum"))
            Else
                Enddatum = Datum.AddYears(SerieOhneEndeJahre)
            End If
            reader.close()

            Dim Dauer As Integer = (DatumEnde - Datum).Days
            Dim n As Integer = 1
            Do
                If Anzahl_Termine < 1000000 AndAlso n >= Anzahl_Termine Then Exit Do
                Dim Tag As Date = Serie_Datum(Datum, Rythmus, Anzahl, n)
                If Anzahl_Termine >= 1000000 AndAlso Tag > Enddatum Then Exit Do
                cmd.CommandText = "INSERT INTO Termine (Terminart,Status,Datum,Zeit,DatumEnde,ZeitEnde,UNIXTime,UNIXTimeEnde,Betreff,Beschreibung,Ort,R,G,B,Privat,Reminder,RV,ID_Ressource,ID_Trainer,AZ,EH,Lot,Root,S_Rythmus,S_Anzahl,S_Anzahl_Termine,S_Enddatum,InfoString,EquusUser,Last_Change) " &
                                  "SELECT Terminart,'0',@Datum,Zeit,@DatumEnde,ZeitEnde,@UNIXTime,@UNIXTimeEnde,Betreff,Beschreibung,Ort,R,G,B,Privat,Reminder,RV,ID_Ressource,ID_Trainer,AZ,EH,Lot,Root,S_Rythmus,S_Anzahl,S_Anzahl_Termine,S_Enddatum,InfoString,EquusUser,@Last_Change FROM Termine WHERE ID_Termine = @ID_Termine"
                cmd.Parameters.Clear()
                AddParameter(cmd, "@Datum", Tag.ToShortDateString)
                AddParameter(cmd, "@DatumEnde", Tag.AddDays(Dauer).ToShortDateString)
                AddParameter(cmd, "@UNIXTime", CStr(GetTimestamp(Tag)))
                AddParameter(cmd, "@UNIXTimeEnde", CStr(GetTimestamp(Tag.AddDays(Dauer))))
                AddParameter(cmd, "@Last_Change", Date.Now.ToString)
                AddParameter(cmd, "@ID_Termine", ID)
                angelegt += cmd.ExecuteNonQuery()
                n += 1
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Erstelle_Serie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.close()
        End Try
        Return angelegt
    End Function

    ''' <summary>
    ''' IDs der Termine der Serie Root, die nach dem Termin ID angelegt wurden.
    ''' </summary>
    Public Function Serie_Folgetermine(ByVal Root As Integer, ByVal ID As Integer) As List(Of Integer)
        DBconnect()
        Dim Liste As New List(Of Integer)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "SELECT ID_Termine FROM Termine WHERE Root = @Root AND ID_Termine > @ID_Termine ORDER BY ID_Termine"
            cmd.Parameters.Clear()
            AddParameter(cmd, "@Root", Root)
            AddParameter(cmd, "@ID_Termine", ID)
            reader = cmd.ExecuteReader()
            While reader.Read()
                Liste.Add(CInt(reader.item("ID_Termine")))
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Serie_Folgetermine", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.close()
        End Try
        Return Liste
    End Function

    ''' <summary>
    ''' Überträgt die Angaben des Termins ID (ohne Datum und Status) auf die folgenden Termine der
    ''' Serie Root.
    ''' </summary>
    Public Function Aktualisiere_Serie(ByVal Root As Integer, ByVal ID As Integer) As Integer
        Dim Spalten As String() = {"Terminart", "Zeit", "ZeitEnde", "Betreff", "Beschreibung", "Ort", "R", "G", "B", "Privat", "Reminder", "RV", "ID_Ressource", "ID_Trainer", "AZ", "EH", "Lot", "InfoString", "EquusUser"}
        Dim Werte As New Dictionary(Of String, Object)
        Dim geändert As Integer = 0
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "SELECT * FROM Termine WHERE ID_Termine = @ID_Termine"
            cmd.Parameters.Clear()
            AddParameter(cmd, "@ID_Termine", ID)
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                For Each Spalte As String In Spalten
                    Werte(Spalte) = reader.item(Spalte)
                Next
            End If
            reader.close()
            If Werte.Count = 0 Then Return 0

            Dim Zuweisungen As New List(Of String)
            For Each Spalte As String In Spalten
                Zuweisungen.Add(Spalte & " = @" & Spalte)
            Next
            cmd.CommandText = "UPDATE Termine SET " & String.Join(", ", Zuweisungen) & ", Last_Change = @Last_Change WHERE Root = @Root AND ID_Termine > @ID_Termine"
            cmd.Parameters.Clear()
            For Each Spalte As String In Spalten
                AddParameter(cmd, "@" & Spalte, Werte(Spalte))
            Next
            AddParameter(cmd, "@Last_Change", Date.Now.ToString)
            AddParameter(cmd, "@Root", Root)
            AddParameter(cmd, "@ID_Termine", ID)
            geändert = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Aktualisiere_Serie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.close()
        End Try
        Return geändert
    End Function

    ''' <summary>
    ''' Setzt die Ressource auf allen folgenden Terminen der Serie des Termins ID.
    ''' </summary>
    Public Function Ressource_Serie(ByVal ID As Integer, ByVal Ressource As Integer)
        If Ressource <= 0 Then Exit Function
        For Each Folgetermin As Integer In Serie_Folgetermine(Termin_Serie_Get_Root(ID), ID)
            Erstelle_Ressource(CStr(Folgetermin), CStr(Ressource))
        Next
    End Function

End Class
