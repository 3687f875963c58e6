''' <summary>
''' Liest die Teilnehmer und den Reitlehrer bzw. Bereiter einer Reitstunde oder eines
''' Ausbildungstermins (Terminart 8, 11, 13) für Listen und Ausdrucke.
''' </summary>
Public Class ReitstundenInfo
    ''' <summary>
    ''' These are late-bound Object fields, refilled by DBconnect at the start of each public
    ''' function.
    ''' </summary>
    Dim conn, cmd, reader
    Dim DatenbankString As String

    ''' <summary>
    ''' DBconnect builds a new DBinterface for every call, so each function works on its own fresh
    ''' connection and command.
    ''' </summary>
    Private Function DBconnect()
        Dim DBi As New DBinterface
        conn = DBi.Connection_1
        cmd = DBi.Command_1
        reader = DBi.DataReader_1
        DatenbankString = DBi.Datenbankstring
    End Function

    ''' <summary>
    ''' Die Teilnehmer eines Termins, eine Zeile je Zuweisung: "Pferd (Kontakt)" — bei Ausbildung der
    ''' Besitzer, bei Reitstunden der Reitschüler —, ohne Pferd nur der Kontakt. Ressourcen (Status 3)
    ''' zählen nicht.
    ''' </summary>
    Public Function Get_Teilnehmer_Beritt(ByVal ID_Termine As Integer) As String
        DBconnect()
        Dim Zeilen As New List(Of String)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            ' Kontakt is joined twice, as horse and as participant. The LEFT JOINs keep rows where
            ' either is missing, and those names read as empty strings.
            cmd.CommandText = "SELECT Pferd.Namen AS Pferdename, Teilnehmer.Namen AS Kontaktname, Teilnehmer.Status AS Kontaktstatus " &
                              "FROM Kontakt_Termine LEFT JOIN Kontakt AS Pferd ON Pferd.ID_Kontakt = Kontakt_Termine.ID_Pferd " &
                              "LEFT JOIN Kontakt AS Teilnehmer ON Teilnehmer.ID_Kontakt = Kontakt_Termine.ID_Kontakt " &
                              "WHERE Kontakt_Termine.ID_Termine = @ID_Termine ORDER BY Pferd.Namen, Teilnehmer.Namen"
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Pferdename As String = reader("Pferdename").ToString
                Dim Kontaktname As String = reader("Kontaktname").ToString
                ' Rows with contact status "3" are skipped before any formatting.
                If reader("Kontaktstatus").ToString = "3" Then Continue While
                ' Example: horse P and contact K give "P (K)"; only one of them gives that name
                ' alone; both empty adds nothing.
                If Pferdename <> String.Empty And Kontaktname <> String.Empty Then
                    Zeilen.Add(Pferdename & " (" & Kontaktname & ")")
                ElseIf Pferdename & Kontaktname <> String.Empty Then
                    Zeilen.Add(Pferdename & Kontaktname)
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: ReitstundenInfo - Get_Teilnehmer_Beritt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Entries are joined with line feeds, one per line. With no rows the result is an empty
        ' string.
        Return String.Join(vbLf, Zeilen)
    End Function

    ''' <summary>
    ''' Der Reitlehrer bzw. Bereiter des Termins (Termine.EquusUser) als "Nachname, Vorname";
    ''' EquusUser 0 ist die Führmaschine.
    ''' </summary>
    Public Function Get_Reitlehrer_Bereiter(ByVal ID_Termine As Integer) As String
        DBconnect()
        Dim Name As String = String.Empty
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            cmd.CommandText = "SELECT EquusUser FROM Termine WHERE ID_Termine = @ID_Termine"
            ' When no row matches, ExecuteScalar returns Nothing, and appending "" turns it into
            ' "", so Name stays empty.
            Dim Benutzer As String = cmd.ExecuteScalar() & ""
            ' "0" is tested before any user lookup, so it never reaches the EquusUser table.
            If Benutzer = "0" Then
                Name = "Führmaschine"
            ElseIf Benutzer <> String.Empty Then
                cmd.Parameters.Clear()
                ' Val and CInt turn the stored text into the integer key.
                cmd.Parameters.AddWithValue("@ID_User", CInt(Val(Benutzer)))
                cmd.CommandText = "SELECT Nachname, Vorname FROM EquusUser WHERE ID_User = @ID_User"
                reader = cmd.ExecuteReader
                While reader.Read
                    Name = reader("Nachname").ToString
                    ' The first name is appended only when present, giving "Nachname" or
                    ' "Nachname, Vorname".
                    If reader("Vorname").ToString <> String.Empty Then Name = Name & ", " & reader("Vorname").ToString
                End While
                reader.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: ReitstundenInfo - Get_Reitlehrer_Bereiter", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' An empty result means no appointment, no user or an error that was already shown.
        Return Name
    End Function
End Class
