' Stand-in for the MIME classes of the LumiSoft.Net mail library (namespace LumiSoft.Net.MIME, which
' VB also finds as LumiSoft.Net.Mime), which no registry serves: MIME_Entity and its parts read a
' parsed MimeKit entity; Mime, MimeEntity and AddressList (the library's older API) build a message
' and write it through MimeKit.
Imports System.IO
Imports MimeKit

Namespace LumiSoft.Net

    Friend Module Format
        ''' <summary>Nachrichten werden mit CRLF geschrieben (RFC 5322); MimeKit nähme unter Linux LF.</summary>
        Friend ReadOnly MitCrLf As FormatOptions = MitCrLfErzeugen()

        Private Function MitCrLfErzeugen() As FormatOptions
            Dim Optionen As FormatOptions = FormatOptions.Default.Clone()
            Optionen.NewLineFormat = NewLineFormat.Dos
            Return Optionen
        End Function
    End Module

End Namespace

Namespace LumiSoft.Net.MIME

    ''' <summary>Ein Teil einer gelesenen Nachricht (Mail_Message.Attachments)</summary>
    Public Class MIME_Entity
        Private ReadOnly Teil As MimeKit.MimeEntity

        Friend Sub New(teil As MimeKit.MimeEntity)
            Me.Teil = teil
        End Sub

        ''' <summary>Nothing, wenn der Teil keine Content-Disposition hat</summary>
        Public ReadOnly Property ContentDisposition As MIME_h_ContentDisposition
            Get
                If Teil.ContentDisposition Is Nothing Then Return Nothing
                Return New MIME_h_ContentDisposition(Teil.ContentDisposition.FileName)
            End Get
        End Property

        ''' <summary>Der dekodierte Inhalt; eine angehängte Nachricht als Ganzes</summary>
        Public ReadOnly Property Body As MIME_b_SinglepartBase
            Get
                Dim Puffer As New MemoryStream
                If TypeOf Teil Is MimePart Then
                    DirectCast(Teil, MimePart).Content?.DecodeTo(Puffer)
                ElseIf TypeOf Teil Is MessagePart Then
                    DirectCast(Teil, MessagePart).Message.WriteTo(Format.MitCrLf, Puffer)
                End If
                Return New MIME_b_SinglepartBase(Puffer.ToArray())
            End Get
        End Property
    End Class

    Public Class MIME_h_ContentDisposition
        Public ReadOnly Property Param_FileName As String

        Friend Sub New(dateiname As String)
            Param_FileName = dateiname
        End Sub
    End Class

    Public Class MIME_b_SinglepartBase
        Public ReadOnly Property Data As Byte()

        Friend Sub New(daten As Byte())
            Data = daten
        End Sub
    End Class

    ' ---- ältere API: eine Nachricht zusammensetzen ----

    Public Enum MediaType_enum
        Text_plain = 1
        Multipart_mixed
        Multipart_alternative
        Application_octet_stream
    End Enum

    Public Enum ContentTransferEncoding_enum
        QuotedPrintable = 1
        Base64
    End Enum

    Public Enum ContentDisposition_enum
        Attachment = 1
    End Enum

    Public Class MailboxAddress
        Friend ReadOnly Adresse As MimeKit.MailboxAddress

        Public Sub New(emailAddress As String)
            Adresse = New MimeKit.MailboxAddress("", emailAddress)
        End Sub
    End Class

    Public Class AddressList
        Friend ReadOnly Liste As New InternetAddressList

        Public Sub Add(address As MailboxAddress)
            Liste.Add(address.Adresse)
        End Sub

        ''' <summary>
        ''' Liest Adressen wie "a@b.de, Name &lt;c@d.de&gt;"; auch ";" trennt, wie es Anwender gewohnt
        ''' sind. Ein leerer Text gibt eine leere Liste.
        ''' </summary>
        Public Sub Parse(addressList As String)
            If String.IsNullOrWhiteSpace(addressList) Then Return
            Liste.AddRange(InternetAddressList.Parse(addressList.Replace(";", ",")))
        End Sub
    End Class

    Public Class MimeEntityCollection
        Inherits List(Of MimeEntity)

        Public Overloads Function Add() As MimeEntity
            Dim Teil As New MimeEntity
            MyBase.Add(Teil)
            Return Teil
        End Function
    End Class

    Public Class MimeEntity
        Public Property ContentType As MediaType_enum
        Public Property ContentType_CharSet As String
        Public Property ContentTransferEncoding As ContentTransferEncoding_enum
        Public Property ContentDisposition As ContentDisposition_enum
        Public Property ContentDisposition_FileName As String
        Public Property Data As Byte()
        Public Property From As AddressList
        Public Property [To] As AddressList
        Public Property Cc As AddressList
        Public Property Subject As String
        Public Property [Date] As Date
        Public ReadOnly Property ChildEntities As New MimeEntityCollection

        ''' <summary>Setzt Data als Text im Zeichensatz ContentType_CharSet (ohne ihn UTF-8)</summary>
        Public WriteOnly Property DataText As String
            Set(value As String)
                If ContentType_CharSet Is Nothing Then ContentType_CharSet = "utf-8"
                Data = System.Text.Encoding.GetEncoding(ContentType_CharSet).GetBytes(value)
            End Set
        End Property

        Friend Iterator Function MitAllenTeilen() As IEnumerable(Of MimeEntity)
            Yield Me
            For Each Kind As MimeEntity In ChildEntities
                For Each Teil As MimeEntity In Kind.MitAllenTeilen()
                    Yield Teil
                Next
            Next
        End Function

        ''' <summary>Baut den Teil mit seinen Kindern als MimeKit-Teil.</summary>
        Friend Function AlsMimeKit() As MimeKit.MimeEntity
            Select Case ContentType
                Case MediaType_enum.Multipart_mixed, MediaType_enum.Multipart_alternative
                    Dim Mehrteilig As New Multipart(If(ContentType = MediaType_enum.Multipart_mixed, "mixed", "alternative"))
                    For Each Kind As MimeEntity In ChildEntities
                        Mehrteilig.Add(Kind.AlsMimeKit())
                    Next
                    Return Mehrteilig
            End Select
            Dim Blatt As MimePart
            If ContentType = MediaType_enum.Application_octet_stream Then
                Blatt = New MimePart("application", "octet-stream")
            Else
                Blatt = New MimePart("text", "plain")
            End If
            Blatt.Content = New MimeContent(New MemoryStream(If(Data, New Byte() {})))
            If ContentType_CharSet IsNot Nothing Then Blatt.ContentType.Charset = ContentType_CharSet
            Select Case ContentTransferEncoding
                Case ContentTransferEncoding_enum.QuotedPrintable : Blatt.ContentTransferEncoding = ContentEncoding.QuotedPrintable
                Case ContentTransferEncoding_enum.Base64 : Blatt.ContentTransferEncoding = ContentEncoding.Base64
            End Select
            If ContentDisposition = ContentDisposition_enum.Attachment Then
                Blatt.ContentDisposition = New MimeKit.ContentDisposition(MimeKit.ContentDisposition.Attachment) With {.FileName = ContentDisposition_FileName}
            End If
            Return Blatt
        End Function
    End Class

    ''' <summary>Eine neue Nachricht; ihr Hauptteil trägt die Kopfzeilen, Date ist der Zeitpunkt der Erstellung.</summary>
    Public Class Mime
        Public ReadOnly Property MainEntity As New MimeEntity With {.[Date] = Date.Now}

        ''' <summary>Alle Teile mit Content-Disposition attachment</summary>
        Public ReadOnly Property Attachments As MimeEntity()
            Get
                Return MainEntity.MitAllenTeilen().Where(Function(Teil) Teil.ContentDisposition = ContentDisposition_enum.Attachment).ToArray()
            End Get
        End Property

        ''' <summary>
        ''' Schreibt die Nachricht. Eine gesetzte, aber leere Adressliste wird als leere Kopfzeile
        ''' geschrieben, so dass Mail_Message sie beim Lesen als vorhanden (leer) findet.
        ''' </summary>
        Public Sub ToStream(stream As Stream)
            Dim Nachricht As New MimeMessage()
            Adressen(Nachricht, HeaderId.From, Nachricht.From, MainEntity.From)
            Adressen(Nachricht, HeaderId.To, Nachricht.To, MainEntity.To)
            Adressen(Nachricht, HeaderId.Cc, Nachricht.Cc, MainEntity.Cc)
            If MainEntity.Subject IsNot Nothing Then Nachricht.Subject = MainEntity.Subject
            Nachricht.Date = MainEntity.Date
            Nachricht.Body = MainEntity.AlsMimeKit()
            Nachricht.WriteTo(Format.MitCrLf, stream)
        End Sub

        Private Shared Sub Adressen(Nachricht As MimeMessage, Kopf As HeaderId, Ziel As InternetAddressList, Quelle As AddressList)
            If Quelle Is Nothing Then Return
            If Quelle.Liste.Count = 0 Then
                Nachricht.Headers(Kopf) = ""
            Else
                Ziel.AddRange(Quelle.Liste)
            End If
        End Sub
    End Class

End Namespace
