''' <summary>
''' Lists the contacts whose birthday falls on a given day, with the age each one reaches that year.
''' The list is read from the Kontakt table through the connection and command objects taken from
''' DBinterface. Get_Geburtstage_Personen calls DBconnect itself, so callers need not call it first.
''' The result is one "Name  (age)" line per contact, separated by line feeds, or an empty string if
''' no contact matches.
''' </summary>
Public Class Geburtstage
    Dim conn
    Dim conn2
    Dim cmd
    Dim cmd2
    Dim reader
    Dim reader2
    Dim DatenbankString As String

    Public Function DBconnect()
        Dim Db As New DBinterface
        Me.conn = Db.Connection_1
        Me.cmd = Db.Command_1
        Me.reader = Db.DataReader_1
        Me.conn2 = Db.Connection_2
        Me.cmd2 = Db.Command_2
        Me.reader2 = Db.DataReader_2

        Me.DatenbankString = Db.Datenbankstring()
    End Function
    Public Function Get_Geburtstage_Personen(ByVal Datumheute As Date) As String
        Me.DBconnect()

        Get_Geburtstage_Personen = String.Empty

        Dim hasrows As Boolean
        Dim tagstring As String = Datumheute.Day.ToString
        ' Day and month are padded to two digits, so day 5 of month 3 becomes "05.03.". The LIKE
        ' pattern then matches stored birthday text that contains that fragment.
        If tagstring.Length < 2 Then tagstring = "0" & tagstring & ""
        Dim monatstring As String = Datumheute.Month.ToString
        If monatstring.Length < 2 Then monatstring = "0" & monatstring & ""
        Dim datumstring As String = tagstring & "." & monatstring & "."
        Dim jahrstring As String = Datumheute.Year.ToString
        Try
            Me.conn.ConnectionString = Me.DatenbankString
            Me.cmd.Connection = conn
            Me.conn.Open()
            Me.cmd.CommandText = "SELECT * FROM Kontakt where Geburtstag like '%" & datumstring & "%' and Status <= 1;"
            Me.reader = Me.cmd.ExecuteReader()
            hasrows = Me.reader.HasRows
            If hasrows = True Then
                Dim Datum As Date
                Dim Jahr As Integer
                Dim AnzahlJahre As Integer
                While Me.reader.Read()
                    Datum = CDate(Me.reader("Geburtstag"))
                    Jahr = Datum.Year
                    ' The age counts only calendar years. For example, birth year 1980 and query
                    ' year 2025 give 45.
                    AnzahlJahre = CInt(CDbl(jahrstring) - Jahr)

                    ' The result starts empty. The first name is assigned without a leading line
                    ' feed, and every later name is appended after vbLf.
                    If Get_Geburtstage_Personen.Length > 2 Then
                        Get_Geburtstage_Personen = Get_Geburtstage_Personen & vbLf & Me.reader("Namen") & "  (" & AnzahlJahre & ")"
                    Else
                        Get_Geburtstage_Personen = Me.reader("Namen") & "  (" & AnzahlJahre & ")"
                    End If
                End While
            End If
            Me.reader.Close()
        Catch ex As Exception
            ' On any error the message is shown and the function returns whatever it had built so
            ' far. Finally closes the connection in both cases.
            MsgBox(ex.Message)
        Finally
            Me.conn.Close()
        End Try
    End Function
End Class
