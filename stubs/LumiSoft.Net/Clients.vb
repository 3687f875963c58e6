' Stand-in for the SMTP, POP3 and SASL client classes of the LumiSoft.Net mail library
' (namespaces LumiSoft.Net.SMTP.Client, .POP3.Client, .AUTH), which no registry serves: they talk to
' the mail server through MailKit's SmtpClient and Pop3Client.
Imports System.IO
Imports MailKit.Net.Pop3
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit

Namespace LumiSoft.Net.AUTH

    Public MustInherit Class AUTH_SASL_Client
        Friend Mechanismus As SaslMechanism
    End Class

    Public Class AUTH_SASL_Client_Login
        Inherits AUTH_SASL_Client

        Public Sub New(userName As String, password As String)
            Mechanismus = New SaslMechanismLogin(userName, password)
        End Sub
    End Class

    Public Class AUTH_SASL_Client_Plain
        Inherits AUTH_SASL_Client

        Public Sub New(userName As String, password As String)
            Mechanismus = New SaslMechanismPlain(userName, password)
        End Sub
    End Class

End Namespace

Namespace LumiSoft.Net.SMTP.Client

    ''' <summary>
    ''' MailFrom und RcptTo merken Absender und Empfänger; SendMessage übergibt sie mit der Nachricht
    ''' an MailKit, das MAIL FROM, RCPT TO und DATA sendet. Ein abgewiesener Empfänger wirft dort.
    ''' </summary>
    Public Class SMTP_Client
        Implements IDisposable

        Private ReadOnly Verbindung As New SmtpClient
        Private Absender As String
        Private ReadOnly Empfänger As New List(Of MailboxAddress)

        ''' <summary>ssl: SSL von Beginn an; sonst unverschlüsselt</summary>
        Public Sub Connect(host As String, port As Integer, ssl As Boolean)
            Verbindung.Connect(host, port, If(ssl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
        End Sub

        ''' <summary>MailKit hat den Server schon beim Verbinden mit EHLO (bei Ablehnung HELO) begrüßt.</summary>
        Public Sub EhloHelo(hostName As String)
        End Sub

        ''' <summary>Die SIZE-Angabe des Servers; 0, wenn er keine macht</summary>
        Public ReadOnly Property MaxAllowedMessageSize As Long
            Get
                Return Verbindung.MaxSize
            End Get
        End Property

        Public ReadOnly Property SaslAuthMethods As String()
            Get
                Return Verbindung.AuthenticationMechanisms.ToArray()
            End Get
        End Property

        Public Sub Auth(sasl As AUTH.AUTH_SASL_Client)
            Verbindung.Authenticate(sasl.Mechanismus)
        End Sub

        Public ReadOnly Property IsAuthenticated As Boolean
            Get
                Return Verbindung.IsAuthenticated
            End Get
        End Property

        ''' <summary>Die Größe nennt MailKit dem Server selbst.</summary>
        Public Sub MailFrom(from As String, messageSize As Long)
            Absender = from
            Empfänger.Clear()
        End Sub

        Public Sub RcptTo([to] As String)
            Empfänger.Add(New MailboxAddress("", [to]))
        End Sub

        Public Sub SendMessage(message As Stream)
            Verbindung.Send(MimeMessage.Load(message), New MailboxAddress("", Absender), Empfänger)
        End Sub

        Public Sub Disconnect()
            If Verbindung.IsConnected Then Verbindung.Disconnect(True)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Verbindung.Dispose()
        End Sub
    End Class

End Namespace

Namespace LumiSoft.Net.POP3.Client

    Public Class POP3_Client
        Implements IDisposable

        Private ReadOnly Verbindung As New Pop3Client

        ''' <summary>Die Nachrichten im Postfach, gelesen bei der Anmeldung</summary>
        Public ReadOnly Property Messages As New List(Of POP3_ClientMessage)

        ''' <summary>ssl: SSL von Beginn an; sonst unverschlüsselt</summary>
        Public Sub Connect(host As String, port As Integer, ssl As Boolean)
            Verbindung.Connect(host, port, If(ssl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
        End Sub

        ''' <summary>tryApop: APOP nehmen, wenn der Server es anbietet; sonst USER/PASS</summary>
        Public Sub Authenticate(userName As String, password As String, tryApop As Boolean)
            If Not tryApop Then Verbindung.Capabilities = Verbindung.Capabilities And Not Pop3Capabilities.Apop
            Verbindung.Authenticate(userName, password)
            Messages.Clear()
            For Nummer As Integer = 0 To Verbindung.Count - 1
                Messages.Add(New POP3_ClientMessage(Verbindung, Nummer))
            Next
        End Sub

        ''' <summary>Beendet die Sitzung mit QUIT; erst dann löscht der Server die markierten Nachrichten.</summary>
        Public Sub Disconnect()
            If Verbindung.IsConnected Then Verbindung.Disconnect(True)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Verbindung.Dispose()
        End Sub
    End Class

    Public Class POP3_ClientMessage
        Private ReadOnly Verbindung As Pop3Client
        Private ReadOnly Nummer As Integer

        Friend Sub New(verbindung As Pop3Client, nummer As Integer)
            Me.Verbindung = verbindung
            Me.Nummer = nummer
        End Sub

        ''' <summary>Holt die Nachricht (RETR) so, wie sie auf dem Server liegt.</summary>
        Public Function MessageToByte() As Byte()
            Dim Puffer As New MemoryStream
            MessageToStream(Puffer)
            Return Puffer.ToArray()
        End Function

        Public Sub MessageToStream(stream As Stream)
            Using Inhalt As Stream = Verbindung.GetStream(Nummer)
                Inhalt.CopyTo(stream)
            End Using
        End Sub

        ''' <summary>DELE; gelöscht wird beim Disconnect.</summary>
        Public Sub MarkForDeletion()
            Verbindung.DeleteMessage(Nummer)
        End Sub
    End Class

End Namespace
