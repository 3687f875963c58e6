' Stand-in for the licence library SA_Tools (signed licence files), which no registry serves.
' It refuses every licence: a loaded licence never validates, and the members that would read
' the data, key and salt of a validated licence refuse as well. Nothing lets a licence pass.
Namespace Global.SA_Tools

    Public Class License

        Private Sub New()
        End Sub

        Public Shared Function Load(path As String) As License
            Return New License
        End Function
    End Class

    Public Class LicenseAuthorization

        Public Shared Function ValidateLicense(lic As License, publicKey As String) As Boolean
            Return False
        End Function

        Public Shared Function ValidateLizenz(lic As License, publicKey As String) As String()
            Throw New Security.SecurityException("Die Lizenz ist nicht gültig.")
        End Function

        Public Shared Function Validate_AES_Key(lic As License, publicKey As String) As Byte()
            Throw New Security.SecurityException("Die Lizenz ist nicht gültig.")
        End Function

        Public Shared Function Validate_AES_Salt(lic As License, publicKey As String) As Byte()
            Throw New Security.SecurityException("Die Lizenz ist nicht gültig.")
        End Function
    End Class

End Namespace
