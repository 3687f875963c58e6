Imports System.Convert
Imports System.Text
Imports System.Data
Imports System.Security.Cryptography
Imports System.IO

Public Class AEScrypt
    ''' <summary>
    ''' Passphrase bytes; each crypt method decodes them back to a UTF-8 string as the password for
    ''' Rfc2898DeriveBytes, so encrypt and decrypt must run with the same Key.
    ''' </summary>
    Private Key() As Byte
    ''' <summary>
    ''' Base salt bytes; each call appends its Salz_String to these, so one instance yields a
    ''' different AES key per salt string.
    ''' </summary>
    Private Salt() As Byte

    ''' <summary>
    ''' The defaults come from Funktionen.Schlüssel and Funktionen.Salz, so two fresh instances
    ''' agree on key and salt until SetKey or SetSalt is called.
    ''' </summary>
    Public Sub New()
        Key = Funktionen.Schlüssel
        Salt = Funktionen.Salz
    End Sub

    ''' <summary>
    ''' Replaces the passphrase with the UTF-8 bytes of Text; data encrypted before the change can
    ''' only be decrypted after restoring the old key.
    ''' </summary>
    Public Function SetKey(ByVal Text As String) As String
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(Text)
        Key = bytes
    End Function

    Public Function SetSalt(ByVal Text As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(Text)
        Salt = bytes
    End Function

    ''' <summary>
    ''' Encrypts a UTF-8 string and returns Base64; DecryptString with the same Key, Salt and
    ''' Salz_String reverses it.
    ''' </summary>
    Public Function CryptString(ByVal StringCryped As String, ByVal Salz_String As String) As String
        'Verschlüsselungs providers initialisieren
        Dim R As New System.Security.Cryptography.RijndaelManaged
        'alles byte[] initialisieren....
        Dim inputbyteArray() As Byte
        Dim Pass_String As String
        Dim Salz As String
        Dim saltbytes() As Byte
        'erstellen eines schlüssels und salz
        Pass_String = System.Text.Encoding.UTF8.GetString(Key)
        ' The salt string is the stored salt followed by Salz_String; for example, stored salt
        ' "ab" and Salz_String "7" give "ab7", whose UTF-8 bytes salt the derivation.
        Salz = System.Text.Encoding.UTF8.GetString(Salt) + Salz_String
        saltbytes = System.Text.Encoding.UTF8.GetBytes(Salz)
        'erstellen des Verschlüsselungs-schlüssels und IVs
        Dim actual As New System.Security.Cryptography.Rfc2898DeriveBytes(Pass_String, saltbytes)

        'nun können wir verschlüsseln
        R.Key = actual.GetBytes(R.Key.Length)
        ' The key and IV come from one derived byte stream, key first and then IV (32 and 16 bytes
        ' with RijndaelManaged's default sizes), so every method must draw them in the same order.
        R.IV = actual.GetBytes(R.IV.Length)
        Dim mStream As New System.IO.MemoryStream
        Dim CStream As New System.Security.Cryptography.CryptoStream(mStream, R.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)
        inputbyteArray = System.Text.Encoding.UTF8.GetBytes(StringCryped)
        CStream.Write(inputbyteArray, 0, inputbyteArray.Length)
        ' Closing flushes the padded final block into mStream; reading mStream before this would
        ' lose it. A 5-byte input gives 16 cipher bytes and 24 Base64 characters.
        CStream.Close()
        'umwandlung in base64 string
        Dim çryptstring As String = System.Convert.ToBase64String(mStream.ToArray)

        Return çryptstring

    End Function

    ''' <summary>
    ''' Returns the plaintext, or shows a message box and returns Nothing when the input is not
    ''' valid Base64 or the key, salt or Salz_String differ.
    ''' </summary>
    Public Function DecryptString(ByVal CrypedString As String, ByVal Salz_String As String) As String
        'Verschlüsselungs providers initialisieren
        Dim R As New System.Security.Cryptography.RijndaelManaged
        'alles byte[] initialisieren....
        Dim inputbyteArray() As Byte
        Dim Pass_String As String
        Dim Salz As String
        Dim saltbytes() As Byte
        'erstellen eines schlüssels und salz
        Pass_String = System.Text.Encoding.UTF8.GetString(Key)
        Salz = System.Text.Encoding.UTF8.GetString(Salt) + Salz_String
        saltbytes = System.Text.Encoding.UTF8.GetBytes(Salz)
        'erstellen des Verschlüsselungs-schlüssels und IVs
        Dim actual As New System.Security.Cryptography.Rfc2898DeriveBytes(Pass_String, saltbytes)

        R.Key = actual.GetBytes(R.Key.Length)
        R.IV = actual.GetBytes(R.IV.Length)
        Dim mStream As New System.IO.MemoryStream
        Dim CStream As New System.Security.Cryptography.CryptoStream(mStream, R.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Write)
        'versuchen zu entschlüsseln
        Try
            'ein base64 string in ein byte array umwandeln
            inputbyteArray = System.Convert.FromBase64String(CrypedString)
            CStream.Write(inputbyteArray, 0, inputbyteArray.Length)
            ' A wrong key usually surfaces here as a padding error while the final block is
            ' flushed; the Catch below handles it.
            CStream.Close()
            'umwandlung in string
            Dim Decrypt_String As String = System.Text.Encoding.UTF8.GetString(mStream.ToArray)

            Return Decrypt_String
        Catch
            MsgBox("String-Entschlüsselung nicht erfolgreich!", MsgBoxStyle.Exclamation, "Fehler!")
        End Try

    End Function

    ''' <summary>
    ''' Encrypts an image and returns the raw cipher bytes without Base64, for callers that store
    ''' binary data.
    ''' </summary>
    Public Function CryptImage(ByVal ImageCryped As Image, ByVal Salz_String As String) As Byte()
        'Verschlüsselungs providers initialisieren
        Dim R As New System.Security.Cryptography.RijndaelManaged
        'alles byte[] initialisieren....
        Dim inputbyteArray() As Byte
        Dim Pass_String As String
        Dim Salz As String
        Dim saltbytes() As Byte
        'erstellen eines schlüssels und salz
        Pass_String = System.Text.Encoding.UTF8.GetString(Key)
        Salz = System.Text.Encoding.UTF8.GetString(Salt) + Salz_String
        saltbytes = System.Text.Encoding.UTF8.GetBytes(Salz)
        'erstellen des Verschlüsselungs-schlüssels und IVs
        Dim actual As New System.Security.Cryptography.Rfc2898DeriveBytes(Pass_String, saltbytes)

        'nun können wir verschlüsseln
        R.Key = actual.GetBytes(R.Key.Length)
        R.IV = actual.GetBytes(R.IV.Length)
        Dim mStream As New System.IO.MemoryStream
        Dim CStream As New System.Security.Cryptography.CryptoStream(mStream, R.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)
        ' The image is always re-encoded as JPEG before encryption, so the decrypted image is a
        ' JPEG whatever the original format was.
        inputbyteArray = Image2ByteArray(ImageCryped, System.Drawing.Imaging.ImageFormat.Jpeg)
        CStream.Write(inputbyteArray, 0, inputbyteArray.Length)
        CStream.Close()
        Dim CrypedImage As Byte() = mStream.ToArray
        Return CrypedImage

    End Function

    ''' <summary>
    ''' Reverses CryptImage with the same Salz_String; it returns Nothing after a message box when
    ''' decryption fails, and Nothing without a message when the bytes are not an image.
    ''' </summary>
    Public Function DecryptImage(ByVal CrypedImage As Byte(), ByVal Salz_String As String) As Image
        'Verschlüsselungs providers initialisieren
        Dim R As New System.Security.Cryptography.RijndaelManaged
        Dim Pass_String As String
        Dim Salz As String
        Dim saltbytes() As Byte
        'erstellen eines schlüssels und salz
        Pass_String = System.Text.Encoding.UTF8.GetString(Key)
        Salz = System.Text.Encoding.UTF8.GetString(Salt) + Salz_String
        saltbytes = System.Text.Encoding.UTF8.GetBytes(Salz)
        'erstellen des Verschlüsselungs-schlüssels und IVs
        Dim actual As New System.Security.Cryptography.Rfc2898DeriveBytes(Pass_String, saltbytes)

        R.Key = actual.GetBytes(R.Key.Length)
        R.IV = actual.GetBytes(R.IV.Length)
        Dim mStream As New System.IO.MemoryStream
        Dim CStream As New System.Security.Cryptography.CryptoStream(mStream, R.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Write)
        'versuchen zu entschlüsseln
        Try
            CStream.Write(CrypedImage, 0, CrypedImage.Length)
            CStream.Close()
            ' ByteArray2Image leaves its MemoryStream open, because GDI+ needs the stream of an
            ' image made by Image.FromStream for as long as the image is used.
            Return ByteArray2Image(mStream.ToArray)
        Catch
            MsgBox("Image-Entschlüsselung nicht erfolgreich!", MsgBoxStyle.Exclamation, "Fehler!")
        End Try
    End Function

    ''' <summary>
    ''' Serialises an image in the given format into a byte array, for encryption.
    ''' </summary>
    Private Function Image2ByteArray(ByVal Bild As Image, ByVal Bildformat As System.Drawing.Imaging.ImageFormat) As Byte()
        Dim m As New System.IO.MemoryStream
        Bild.Save(m, Bildformat)
        m.Flush()
        Return m.ToArray
    End Function

    Private Function ByteArray2Image(ByVal ByAr As Byte()) As Image
        Dim ms As New MemoryStream(ByAr)
        Dim Bild As System.Drawing.Image
        Try
            Bild = Image.FromStream(ms)
        Catch ex As Exception
            ' Bytes that decrypted correctly but are not a readable image give Nothing rather than
            ' an exception.
            Return Nothing
        End Try
        Return Bild
    End Function


    ''' <summary>
    ''' Converts an image to a Base64 string in the given format, with no encryption.
    ''' </summary>
    Private Function ImageToBase64String(ByVal img As Image, ByVal format As System.Drawing.Imaging.ImageFormat) As String
        Using ms As System.IO.MemoryStream = New System.IO.MemoryStream
            img.Save(ms, format)
            Dim arr() As Byte = ms.ToArray
            Return System.Convert.ToBase64String(arr)
        End Using
    End Function

    ''' <summary>
    ''' Turns a Base64 string back into an image, with no decryption; invalid Base64 throws
    ''' FormatException.
    ''' </summary>
    Private Function Base64StringToImage(ByVal imageString As String) As Image
        'base64 string parameter
        Dim arr() As Byte = Convert.FromBase64String(imageString)
        Using ms As System.IO.MemoryStream = New System.IO.MemoryStream(arr)
            Return System.Drawing.Image.FromStream(ms)
        End Using
    End Function

End Class
