' Kleiner SMTP- und POP3-Server auf 127.0.0.1 für Tests: nimmt Nachrichten per SMTP an (Eingang)
' und liefert die Nachrichten in Postfach per POP3 aus. Ein Konto (Benutzer/Passwort).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class Testmailserver
    Implements IDisposable

    ''' <summary>
    ''' One SMTP transaction. Absender comes from MAIL and each RCPT adds one Empfänger. Daten holds
    ''' the body after dot-unstuffing, with CRLF line ends, encoded as ISO-8859-1 (code page 28591)
    ''' so every byte maps to one character.
    ''' </summary>
    Public Class Eingegangen
        Public Absender As String
        Public Empfänger As New List(Of String)
        Public Daten As Byte()
    End Class

    ''' <summary>
    ''' SMTP sessions append to Eingang under a SyncLock. Nothing in this class adds to Postfach:
    ''' POP3 sessions only read it and remove entries on QUIT.
    ''' </summary>
    Public ReadOnly Eingang As New List(Of Eingegangen)
    Public ReadOnly Postfach As New List(Of Byte())
    Private ReadOnly Benutzer As String
    Private ReadOnly Passwort As String
    ''' <summary>
    ''' Port 0 lets the operating system pick a free loopback port, which SmtpPort and Pop3Port read
    ''' back after Start.
    ''' </summary>
    Private ReadOnly SmtpListener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly Pop3Listener As New TcpListener(IPAddress.Loopback, 0)

    ''' <summary>
    ''' Both listeners are started before their accept threads run, so the ports can be read and
    ''' AcceptTcpClient does not meet an unstarted listener.
    ''' </summary>
    Public Sub New(benutzer As String, passwort As String)
        Me.Benutzer = benutzer
        Me.Passwort = passwort
        SmtpListener.Start()
        Pop3Listener.Start()
        Starte(SmtpListener, AddressOf SmtpSitzung)
        Starte(Pop3Listener, AddressOf Pop3Sitzung)
    End Sub

    Public ReadOnly Property SmtpPort As Integer
        Get
            Return CType(SmtpListener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public ReadOnly Property Pop3Port As Integer
        Get
            Return CType(Pop3Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' One background thread per listener serves its clients one after another. An IOException ends
    ''' only that session. The SocketException or ObjectDisposedException raised when Dispose stops
    ''' the listener ends the thread. IsBackground keeps the thread from holding the process open.
    ''' </summary>
    Private Shared Sub Starte(listener As TcpListener, sitzung As Action(Of Stream))
        Dim t As New Thread(Sub()
                                Try
                                    Do
                                        Dim client As TcpClient = listener.AcceptTcpClient()
                                        Using client
                                            Try
                                                sitzung(client.GetStream())
                                            Catch ex As IOException
                                            End Try
                                        End Using
                                    Loop
                                Catch ex As SocketException
                                Catch ex As ObjectDisposedException
                                End Try
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>
    ''' Reads bytes up to LF and strips trailing CRs. It returns Nothing only when the stream ends
    ''' before any byte, and a last line without LF is still returned.
    ''' </summary>
    Private Shared Function Zeile(s As Stream) As String
        Dim puffer As New MemoryStream
        Do
            Dim b As Integer = s.ReadByte()
            If b < 0 Then If puffer.Length = 0 Then Return Nothing Else Exit Do
            If b = 10 Then Exit Do
            puffer.WriteByte(CByte(b))
        Loop
        Return Encoding.GetEncoding(28591).GetString(puffer.ToArray()).TrimEnd(ChrW(13))
    End Function

    Private Shared Sub Schreibe(s As Stream, text As String)
        Dim b As Byte() = Encoding.GetEncoding(28591).GetBytes(text & vbCrLf)
        s.Write(b, 0, b.Length)
    End Sub

    Private Function Anmeldung(user As String, pass As String) As Boolean
        Return user = Benutzer AndAlso pass = Passwort
    End Function

    Private Shared Function B64(text As String) As String
        Return Encoding.UTF8.GetString(Convert.FromBase64String(text))
    End Function

    Private Sub SmtpSitzung(s As Stream)
        Dim angemeldet As Boolean = False
        Dim neu As Eingegangen = Nothing
        ' A session must authenticate via AUTH before MAIL is accepted, then RCPT, then DATA.
        ' Login state lasts for the whole connection.
        Schreibe(s, "220 127.0.0.1 ESMTP Testmailserver")
        Do
            Dim z As String = Zeile(s)
            If z Is Nothing Then Return
            Dim teile As String() = z.Split(" "c)
            Select Case teile(0).ToUpperInvariant()
                Case "EHLO"
                    Schreibe(s, "250-127.0.0.1")
                    Schreibe(s, "250 AUTH LOGIN")
                Case "AUTH"
                    ' AUTH LOGIN sends two base64 prompts, and after each it expects one base64
                    ' line from the client: user name, then password.
                    Schreibe(s, "334 VXNlcm5hbWU6")
                    Dim user As String = B64(Zeile(s))
                    Schreibe(s, "334 UGFzc3dvcmQ6")
                    angemeldet = Anmeldung(user, B64(Zeile(s)))
                    Schreibe(s, If(angemeldet, "235 Authentication successful", "535 Authentication failed"))
                Case "MAIL"
                    If Not angemeldet Then Schreibe(s, "530 Authentication required") : Continue Do
                    neu = New Eingegangen With {.Absender = z.Substring(z.IndexOf("<") + 1, z.IndexOf(">") - z.IndexOf("<") - 1)}
                    Schreibe(s, "250 OK")
                Case "RCPT"
                    If neu Is Nothing Then Schreibe(s, "503 MAIL first") : Continue Do
                    neu.Empfänger.Add(z.Substring(z.IndexOf("<") + 1, z.IndexOf(">") - z.IndexOf("<") - 1))
                    Schreibe(s, "250 OK")
                Case "DATA"
                    If neu Is Nothing OrElse neu.Empfänger.Count = 0 Then Schreibe(s, "503 RCPT first") : Continue Do
                    Schreibe(s, "354 End data with <CR><LF>.<CR><LF>")
                    Dim daten As New StringBuilder
                    Do
                        Dim d As String = Zeile(s)
                        ' A lone "." ends the body. A line that starts with a dot loses one dot,
                        ' so "..x" is stored as ".x".
                        If d = "." Then Exit Do
                        daten.Append(If(d.StartsWith("."), d.Substring(1), d)).Append(vbCrLf)
                    Loop
                    neu.Daten = Encoding.GetEncoding(28591).GetBytes(daten.ToString())
                    SyncLock Eingang
                        Eingang.Add(neu)
                    End SyncLock
                    ' Clearing neu means the next message needs a new MAIL, while the login still
                    ' holds.
                    neu = Nothing
                    Schreibe(s, "250 OK queued")
                Case "QUIT" : Schreibe(s, "221 Bye") : Return
                Case Else : Schreibe(s, "502 Command not implemented")
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' DELE only marks a message in this session's set. Removal from Postfach happens on QUIT, so a
    ''' dropped connection deletes nothing.
    ''' </summary>
    Private Sub Pop3Sitzung(s As Stream)
        Dim user As String = Nothing
        Dim angemeldet As Boolean = False
        Dim gelöscht As New HashSet(Of Integer)
        Schreibe(s, "+OK Testmailserver POP3 ready")
        Do
            Dim z As String = Zeile(s)
            If z Is Nothing Then Return
            Dim teile As String() = z.Split(" "c)
            Dim befehl As String = teile(0).ToUpperInvariant()
            If Not angemeldet AndAlso Not {"CAPA", "USER", "PASS", "QUIT"}.Contains(befehl) Then Schreibe(s, "-ERR not authenticated") : Continue Do
            ' Message numbers are 1-based. nr is 0 when the argument is missing or not numeric,
            ' and then the range check below is skipped.
            Dim nr As Integer = If(teile.Length > 1 AndAlso IsNumeric(teile(1)), CInt(teile(1)), 0)
            ' With two messages in Postfach, "RETR 3" or a message already marked by DELE gets
            ' "-ERR no such message".
            If nr > 0 AndAlso (nr > Postfach.Count OrElse gelöscht.Contains(nr)) Then Schreibe(s, "-ERR no such message") : Continue Do
            Select Case befehl
                Case "CAPA"
                    Schreibe(s, "+OK") : Schreibe(s, "USER") : Schreibe(s, ".")
                Case "USER" : user = teile(1) : Schreibe(s, "+OK")
                Case "PASS"
                    ' Taking everything after "PASS " keeps spaces inside the password.
                    angemeldet = Anmeldung(user, z.Substring(5))
                    Schreibe(s, If(angemeldet, "+OK logged in", "-ERR invalid login"))
                Case "STAT"
                    ' With three messages of which one is marked, STAT answers "+OK 2" followed by
                    ' the byte total of the other two.
                    Dim n = Enumerable.Range(1, Postfach.Count).Where(Function(i) Not gelöscht.Contains(i))
                    Schreibe(s, "+OK " & n.Count() & " " & n.Sum(Function(i) Postfach(i - 1).Length))
                Case "RETR"
                    Schreibe(s, "+OK")
                    ' CRLF is reduced to LF and the text is split into lines. Each line is sent
                    ' with CRLF and a leading dot doubled, and the message ends with a lone ".".
                    Dim text As String = Encoding.GetEncoding(28591).GetString(Postfach(nr - 1)).Replace(vbCrLf, vbLf)
                    For Each d As String In text.TrimEnd(ChrW(10)).Split(ChrW(10))
                        Schreibe(s, If(d.StartsWith("."), "." & d, d))
                    Next
                    Schreibe(s, ".")
                Case "DELE" : gelöscht.Add(nr) : Schreibe(s, "+OK deleted")
                Case "QUIT"
                    SyncLock Postfach
                        ' Removing in descending order keeps the lower indices valid: for the set
                        ' {1, 3}, index 2 is removed before index 0.
                        For Each i As Integer In gelöscht.OrderByDescending(Function(x) x)
                            Postfach.RemoveAt(i - 1)
                        Next
                    End SyncLock
                    Schreibe(s, "+OK Bye") : Return
                Case Else : Schreibe(s, "-ERR unknown command")
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Stopping the listeners makes the blocked AcceptTcpClient calls throw, which ends both accept
    ''' threads. A session already in progress runs until its client disconnects.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SmtpListener.Stop()
        Pop3Listener.Stop()
    End Sub
End Class
