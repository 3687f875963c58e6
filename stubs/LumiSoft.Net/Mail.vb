' Stand-in for the message class of the LumiSoft.Net mail library (namespace LumiSoft.Net.Mail),
' which no registry serves: Mail_Message parses, writes and reads out a message through MimeKit.
Imports System.IO
Imports MimeKit

Namespace LumiSoft.Net.Mail

    Public Class Mail_Message
        Private ReadOnly Nachricht As MimeMessage

        Private Sub New(nachricht As MimeMessage)
            Me.Nachricht = nachricht
        End Sub

        Public Shared Function ParseFromByte(data As Byte()) As Mail_Message
            Return ParseFromStream(New MemoryStream(data))
        End Function

        ''' <summary>headerEncoding: Zeichensatz für Kopfzeilen mit 8-Bit-Text ohne Kodierung</summary>
        Public Shared Function ParseFromStream(stream As Stream, Optional headerEncoding As System.Text.Encoding = Nothing) As Mail_Message
            Dim Optionen As ParserOptions = ParserOptions.Default.Clone()
            If headerEncoding IsNot Nothing Then Optionen.CharsetEncoding = headerEncoding
            Return New Mail_Message(MimeMessage.Load(Optionen, stream))
        End Function

        ''' <summary>Schreibt die Nachricht mit CRLF; MimeKit kodiert die Kopfzeilen selbst, daher bleiben die beiden Kodierer ungenutzt.</summary>
        Public Sub ToStream(stream As Stream, headerWordEncoder As Object, headerParmetersCharset As System.Text.Encoding)
            Nachricht.WriteTo(Format.MitCrLf, stream)
        End Sub

        ''' <summary>Nothing, wenn die Kopfzeile fehlt</summary>
        Public ReadOnly Property From As Mail_t_AddressList
            Get
                Return Adressen(HeaderId.From, Nachricht.From)
            End Get
        End Property

        Public ReadOnly Property [To] As Mail_t_AddressList
            Get
                Return Adressen(HeaderId.To, Nachricht.To)
            End Get
        End Property

        Public ReadOnly Property Cc As Mail_t_AddressList
            Get
                Return Adressen(HeaderId.Cc, Nachricht.Cc)
            End Get
        End Property

        Public ReadOnly Property Bcc As Mail_t_AddressList
            Get
                Return Adressen(HeaderId.Bcc, Nachricht.Bcc)
            End Get
        End Property

        Private Function Adressen(Kopf As HeaderId, Liste As InternetAddressList) As Mail_t_AddressList
            If Not Nachricht.Headers.Contains(Kopf) Then Return Nothing
            Return New Mail_t_AddressList(Liste)
        End Function

        ''' <summary>Nothing, wenn die Kopfzeile fehlt</summary>
        Public ReadOnly Property Subject As String
            Get
                Return Nachricht.Subject
            End Get
        End Property

        ''' <summary>Ortszeit; Date.MinValue, wenn die Kopfzeile fehlt oder nicht lesbar ist</summary>
        Public ReadOnly Property [Date] As Date
            Get
                If Nachricht.Date = DateTimeOffset.MinValue Then Return Date.MinValue
                Return Nachricht.Date.LocalDateTime
            End Get
        End Property

        ''' <summary>Wert der Kopfzeile Priority (urgent, normal, non-urgent); Nothing, wenn sie fehlt</summary>
        Public ReadOnly Property Priority As String
            Get
                Return Nachricht.Headers("Priority")
            End Get
        End Property

        ''' <summary>Der erste Text-Teil (text/plain), der kein Anhang ist</summary>
        Public ReadOnly Property BodyText As String
            Get
                Return Nachricht.TextBody
            End Get
        End Property

        Public ReadOnly Property BodyHtmlText As String
            Get
                Return Nachricht.HtmlBody
            End Get
        End Property

        Private Shared ReadOnly DateiTypen As String() = {"application", "image", "audio", "video"}

        ''' <summary>
        ''' Teile mit Content-Disposition attachment, dazu Teile ohne Content-Disposition vom Typ
        ''' application, image, audio oder video
        ''' </summary>
        Public ReadOnly Property Attachments As MIME.MIME_Entity()
            Get
                Dim Liste As New List(Of MIME.MIME_Entity)
                For Each Teil As MimeKit.MimeEntity In Nachricht.BodyParts
                    If Teil.IsAttachment OrElse (Teil.ContentDisposition Is Nothing AndAlso DateiTypen.Contains(Teil.ContentType.MediaType.ToLowerInvariant())) Then
                        Liste.Add(New MIME.MIME_Entity(Teil))
                    End If
                Next
                Return Liste.ToArray()
            End Get
        End Property
    End Class

    ''' <summary>Adressliste einer Kopfzeile; ToString gibt sie lesbar aus: a@b.de, Name &lt;c@d.de&gt;</summary>
    Public Class Mail_t_AddressList
        Private ReadOnly Liste As InternetAddressList

        Friend Sub New(liste As InternetAddressList)
            Me.Liste = liste
        End Sub

        Public Overrides Function ToString() As String
            Return Liste.ToString()
        End Function
    End Class

End Namespace
