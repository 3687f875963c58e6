''' <summary>
''' Converts objects of any type T to and from XML with XmlSerializer, building a new serializer on
''' each call. Every Save overload ends in the stream Save, with the file, byte-array and string
''' versions wrapping it. Likewise every Load overload ends in the stream Load, which parses with
''' DTDs prohibited and no resolver. The Load overloads swallow any exception and then return the
''' default value of T instead of throwing.
''' </summary>
Friend NotInheritable Class Serializer
    Private Sub New()
    End Sub

    Private Shared Function getSerializer(Of T)() As System.Xml.Serialization.XmlSerializer
        Return New System.Xml.Serialization.XmlSerializer(GetType(T))
    End Function

    Public Shared Sub Save(Of T)(ByVal o As T, ByVal fileName As String)
        ' FileMode.Create truncates an existing file or creates a new one.
        Using stream As System.IO.FileStream = System.IO.File.Open(fileName, System.IO.FileMode.Create)
            Serializer.Save(Of T)(o, stream)
        End Using
    End Sub

    Public Shared Sub Save(Of T)(ByVal o As T, ByVal stream As System.IO.Stream)
        getSerializer(Of T).Serialize(stream, o)
    End Sub

    Public Shared Function Save(Of T)(ByVal o As T) As Byte()
        Using ms As New System.IO.MemoryStream()
            Serializer.Save(Of T)(o, ms)
            Return ms.ToArray()
        End Using
    End Function

    Public Shared Function Save(Of T)(ByVal o As T, ByVal encoding As System.Text.Encoding) As String
        ' The encoding only decodes the serialized bytes into text; it does not control how the
        ' XML was written.
        Return encoding.GetString(Serializer.Save(Of T)(o))
    End Function

    Public Shared Function Load(Of T)(ByVal stream As System.IO.Stream) As T
        Try
            Dim settings As New System.Xml.XmlReaderSettings()
            ' Prohibit makes any document containing a DTD raise an error, so Load returns the
            ' default of T for it.
            settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(stream, settings)
                Return CType(getSerializer(Of T).Deserialize(reader), T)
            End Using
        Catch e As Exception
        End Try
    End Function

    Public Shared Function Load(Of T)(ByVal file As System.IO.FileInfo) As T
        Try
            ' FileMode.Open requires the file to exist; a missing file also ends in the default of
            ' T.
            Using stream As System.IO.FileStream = file.Open(System.IO.FileMode.Open)
                Return Serializer.Load(Of T)(stream)
            End Using
        Catch e As Exception
        End Try
    End Function

    Public Shared Function Load(Of T)(ByVal data As Byte()) As T
        Try
            Using ms As New System.IO.MemoryStream(data)
                Return Serializer.Load(Of T)(ms)
            End Using
        Catch e As Exception
        End Try
    End Function

    Public Shared Function Load(Of T)(ByVal data As String) As T
        Try
            ' The text, without any leading byte-order mark, is turned into UTF-8 bytes before parsing.
            Return Serializer.Load(Of T)(System.Text.Encoding.UTF8.GetBytes(data.TrimStart(ChrW(&HFEFF))))
        Catch e As Exception
        End Try
    End Function
End Class
