' Loads and checks a signed license file from the common application data folder, encrypts strings
' and images with a password-derived AES key, and hands out database objects and connection
' strings for SQLite, SQL Server or MySQL. Lizenz reads the license through SA_Tools and, on
' success, stores the license's AES key and salt in AlvoRa.AES_Key and AlvoRa.AES_Salt. Every
' Lizenz accessor revalidates first and then reads one element of the decoded license array.
' AEScrypt joins its instance salt with a salt string passed on each call, so encryption and
' decryption must get the same salt string. DBinterface picks the backend from AlvoRa.DatenbankID
' on each call, and Datenbankstring builds the matching connection string from EquusCRMconfig.ini
' or the AlvoRa MySQL settings.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports SA_Tools

''' <summary>
''' Each public accessor below calls Lizenzprüfung first, so every call reloads and revalidates the
''' license file and rewrites AlvoRa.AES_Key and AlvoRa.AES_Salt before reading LizenzDaten.
''' </summary>
Public Class Lizenz
    Dim StartDate As DateTime
    Dim Username As String
    Dim ProductName As String
    Dim EndDate As DateTime
    Dim LicenceType As Integer
    Dim Ordernumber As String
    Dim CustomerID As String
    Dim Serialnumber As String
    ''' <summary>
    ''' Filled by ValidateLizenz and left Nothing until a validation succeeds. Element 0 is read as
    ''' a number, element 1 by DemoDatum, element 2 by the emptiness checks, and element 3 by
    ''' Lizenznehmer.
    ''' </summary>
    Dim LizenzDaten() As String
    ''' <summary>
    ''' Set to True only after a successful validation. Nothing in this class sets it back to False.
    ''' </summary>
    Public Programmschliessen As Boolean = False
    ''' <summary>
    ''' Returns True only when the file exists and its signature checks out against the public key
    ''' from the resources. A missing file returns False directly. A failed signature or a caught
    ''' SecurityException falls off the end of the function, which returns the Boolean default
    ''' False.
    ''' </summary>
    Public Function Lizenzprüfung() As Boolean
        Try
            Dim MeineLicence As License = Nothing
            Dim publicKey As String = My.Resources.publicKey
            Dim PathCommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            ' The file name is fixed. When it is absent, MeineLicence stays Nothing and the Else
            ' branch returns False.
            Dim LicFile As String = PathCommonAppData & "\" & "Equus_user.lic"

            If System.IO.File.Exists(LicFile) Then
                MeineLicence = SA_Tools.License.Load(LicFile)
            Else
            End If

            If (MeineLicence IsNot Nothing) Then
                ' When this check fails, no Return runs. The result is False, and LizenzDaten and
                ' the AlvoRa AES values keep whatever an earlier call left in them.
                If LicenseAuthorization.ValidateLicense(MeineLicence, publicKey) Then
                    LizenzDaten = LicenseAuthorization.ValidateLizenz(MeineLicence, publicKey)

                    ' The key and salt taken from the license are stored on AlvoRa for use
                    ' elsewhere. Both must be read after the signature check, inside this branch.
                    AlvoRa.AES_Key = LicenseAuthorization.Validate_AES_Key(MeineLicence, publicKey)
                    AlvoRa.AES_Salt = LicenseAuthorization.Validate_AES_Salt(MeineLicence, publicKey)
                    Programmschliessen = True
                    Return True
                Else
                End If
            Else
                Return False
            End If
        Catch ex As System.Security.SecurityException
            ' Only SecurityException is caught here and shown on the default desktop. Any other
            ' exception reaches the caller.
            MessageBox.Show(ex.Message, "EquusCRM Lizenzprüfung", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
        End Try
    End Function
    ''' <summary>
    ''' Returns element 0 as the license type, or -1 when element 2 is too short. The String is
    ''' converted to Integer on return.
    ''' </summary>
    Public Function LizenzTyp() As Integer
        Lizenzprüfung()
        Dim PathCommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim Programmordner As String = PathCommonAppData & "\EquusCRMconfig.ini"
        Dim ini As New INIDatei(Programmordner)
        Dim path As String = ini.WertLesen("Licencepath", "Path", "", 1024)

        Dim iniL As New INIDatei(path)
        Dim AES As New AEScrypt

        ' Requires at least two characters in element 2. For example, "A" gives -1, while "AB12"
        ' with element 0 equal to "3" returns 3. A non-numeric element 0 would fail the implicit
        ' conversion.
        If LizenzDaten(2).Length > 1 Then
            Dim TypeString As String = LizenzDaten(0)
            Return TypeString
        Else
            'Keine Licence oder Demolicence
            Return -1
        End If

    End Function
    ''' <summary>
    ''' Stays False, the Boolean default, when element 2 is empty, because neither assignment runs.
    ''' </summary>
    Public Function Demo() As Boolean
        Lizenzprüfung()
        ' The CType to Char() makes an array as long as the string, so this only tests that
        ' element 2 is not empty.
        If CType(LizenzDaten(2), Char()).Length > 0 Then
            ' Element 0 is converted implicitly for the numeric comparison. For example, "16" or
            ' "20" gives True and "15" gives False.
            If LizenzDaten(0) >= 16 Then
                Demo = True
            Else
                Demo = False
            End If
        Else
            'Keine Licence oder Demolicence
        End If
    End Function
    ''' <summary>
    ''' Has no declared type, so it returns Object. That is element 1 unchanged, or Nothing when
    ''' element 2 is empty.
    ''' </summary>
    Public Function DemoDatum()
        Lizenzprüfung()
        If CType(LizenzDaten(2), Char()).Length > 0 Then
            DemoDatum = LizenzDaten(1)
        Else
            'Keine Licence oder Demolicence
        End If
    End Function
    ''' <summary>
    ''' Unlike the other accessors, this one tests element 3 itself before returning it. An empty
    ''' element 3 yields Nothing.
    ''' </summary>
    Public Function Lizenznehmer() As String
        Lizenzprüfung()
        If CType(LizenzDaten(3), Char()).Length > 0 Then
            Lizenznehmer = LizenzDaten(3)
        Else
            'Keine Licence oder Demolicence
        End If
    End Function
    Public Function Demo_Lizenznummer() As String
        Lizenzprüfung()
        If CType(LizenzDaten(2), Char()).Length > 0 Then
            Demo_Lizenznummer = LizenzDaten(2)
        Else
            'Keine Licence oder Demolicence
        End If
    End Function
End Class
' AlvoRa baut die AEScrypt des CRM (CRM/src/AEScrypt.vb, gleiches Verfahren, Schlüssel und Salz über
' Funktionen); diese Fassung bleibt unverändert stehen, aber außerhalb des Builds.
#If Not ALVORA Then
''' <summary>
''' Every method derives a fresh key and IV from Key, Salt and the caller's salt string, so an
''' instance keeps no cipher state between calls. The same input with the same Salz_String always
''' gives the same output.
''' </summary>
Public Class AEScrypt

    Private Key() As Byte = Funktionen.Schlüssel()
    Private Salt() As Byte = Funktionen.Salz()

    'Mit den Funktionen SetKey und SetSalt können eigene Schlüssel und Salze Programmiert werden
    Public Function SetKey(ByVal Text As String) As String
        ' Replaces the key bytes with the UTF-8 bytes of Text for all later calls on this
        ' instance. The function returns Nothing.
        Dim Key2() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(Text)
        Key = Key2
    End Function
    Public Function SetSalt(ByVal Text As String)
        ' Same as SetKey, but for the salt. Data encrypted before the change can only be decrypted
        ' with the old salt.
        Dim Key2() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(Text)
        Salt = Key2
    End Function

    ''' <summary>
    ''' Returns Base64 text. With the RijndaelManaged defaults (CBC, PKCS7, 16-byte blocks), 3 input
    ''' bytes pad to 16 bytes and encode to 24 characters, and 16 input bytes pad to 32 bytes and
    ''' encode to 44 characters.
    ''' </summary>
    Public Function CryptString(ByVal StringCryped As String, ByVal Salz_String As String) As String
        Dim DerivationKey As String = Text.Encoding.UTF8.GetString(Key)
        ' The per-call Salz_String is appended to the instance salt. Rfc2898DeriveBytes rejects
        ' salts under 8 bytes, so the UTF-8 length of both together must be at least 8.
        Dim salz As String = Text.Encoding.UTF8.GetString(Salt) & Salz_String
        Dim Salz_Key() As Byte = Text.Encoding.UTF8.GetBytes(salz)
        Dim strTmp As String
        ' AESManaged initialisieren
        Dim rm As New RijndaelManaged
        Dim bytData As Byte()
        ' Key initialisieren
        Dim DK As New Rfc2898DeriveBytes(DerivationKey, Salz_Key)
        ' Key bytes come first, then the IV from the same derivation stream. With the default
        ' 256-bit key, that is 32 bytes and then 16. Decryption must read them in the same order
        ' and sizes to get the same key and IV.
        rm.Key = DK.GetBytes(rm.Key.Length)

        ' Initialvektor initialisieren
        rm.IV = DK.GetBytes(rm.IV.Length)

        ' Streams erzeugen
        Dim ms As New IO.MemoryStream
        ' Closing the CryptoStream writes the final padded block into ms. Reading ms before the
        ' close would miss up to 16 bytes.
        Dim cs As New CryptoStream _
            (ms, rm.CreateEncryptor(), CryptoStreamMode.Write)

        ' String in Byte-Array umwandeln
        bytData = Text.Encoding.UTF8.GetBytes(StringCryped)

        ' Daten verschlüsseln und in Stream schreiben
        cs.Write(bytData, 0, bytData.Length)

        ' Stream schließen (wichtig!)
        cs.Close()

        ' In Base64-String umwandeln
        strTmp = Convert.ToBase64String(ms.ToArray())

        ' Rückgabe
        Return strTmp
    End Function
    ''' <summary>
    ''' Needs the same Key, Salt and Salz_String that were used by CryptString. Anything else fails
    ''' the padding check or returns garbled text.
    ''' </summary>
    Public Function DecryptString(ByVal CrypedString As String, ByVal Salz_String As String) As String
        Dim DerivationKey As String = Text.Encoding.UTF8.GetString(Key)
        Dim salz As String = Text.Encoding.UTF8.GetString(Salt) & Salz_String
        Dim Salz_Key() As Byte = Text.Encoding.UTF8.GetBytes(salz)

        ' AESManaged initialisieren
        Dim rm As New RijndaelManaged
        Dim bytData As Byte(), strTmp As String

        ' Key initialisieren
        Dim DK As New Rfc2898DeriveBytes(DerivationKey, Salz_Key)
        rm.Key = DK.GetBytes(rm.Key.Length)

        ' Initialvektor initialisieren
        rm.IV = DK.GetBytes(rm.IV.Length)

        ' Streams erzeugen
        Dim ms As New IO.MemoryStream
        Dim cs As New CryptoStream(ms, rm.CreateDecryptor(), CryptoStreamMode.Write)

        ' Invalid Base64 or a wrong key or salt throws here. The catch shows a message box, and
        ' the function returns Nothing.
        Try
            ' Base64-String in Byte-Array umwandeln
            bytData = Convert.FromBase64String(CrypedString)

            ' Daten entschlüsseln und in Stream schreiben
            cs.Write(bytData, 0, bytData.Length)

            ' Stream schließen (wichtig!)
            cs.Close()

            ' Byte-Array in String umwandeln
            strTmp = Text.Encoding.UTF8.GetString(ms.ToArray())

            ' Rückgabe
            Return strTmp
        Catch
            MsgBox("String-Entschlüsselung nicht erfolgreich!", MsgBoxStyle.OkOnly + vbExclamation, "Fehler!")
        End Try
    End Function
    ''' <summary>
    ''' The image is re-encoded as JPEG before encryption, so DecryptImage returns a JPEG-decoded
    ''' image whatever the source format was. The result is raw encrypted bytes, not Base64.
    ''' </summary>
    Public Function CryptImage(ByVal ImageCryped As Image, ByVal Salz_String As String) As Byte()
        Dim DerivationKey As String = Text.Encoding.UTF8.GetString(Key)
        Dim salz As String = Text.Encoding.UTF8.GetString(Salt) & Salz_String
        Dim Salz_Key() As Byte = Text.Encoding.UTF8.GetBytes(salz)
        ' AESManaged initialisieren
        Dim rm As New RijndaelManaged
        Dim bytData As Byte()
        ' Key initialisieren
        Dim DK As New Rfc2898DeriveBytes(DerivationKey, Salz_Key)
        rm.Key = DK.GetBytes(rm.Key.Length)

        ' Initialvektor initialisieren
        rm.IV = DK.GetBytes(rm.IV.Length)

        ' Streams erzeugen
        Dim ms As New IO.MemoryStream
        Dim cs As New CryptoStream _
            (ms, rm.CreateEncryptor(), CryptoStreamMode.Write)

        ' Bild in Byte-Array umwandeln
        bytData = Image2ByteArray(ImageCryped, Imaging.ImageFormat.Jpeg)

        ' Daten verschlüsseln und in Stream schreiben
        cs.Write(bytData, 0, bytData.Length)

        ' Stream schließen (wichtig!)
        cs.Close()

        ' The bytes include the PKCS7 padding, so the length is the JPEG size rounded up to the
        ' next multiple of 16.
        Dim bytIn As Byte() = ms.ToArray()
        ' Rückgabe
        Return bytIn
    End Function
    ''' <summary>
    ''' Returns Nothing in two cases: decryption fails (after a message box), or the decrypted bytes
    ''' are not a readable image.
    ''' </summary>
    Public Function DecryptImage(ByVal CrypedImage As Byte(), ByVal Salz_String As String) As Image
        Dim DerivationKey As String = Text.Encoding.UTF8.GetString(Key)
        Dim salz As String = Text.Encoding.UTF8.GetString(Salt) & Salz_String
        Dim Salz_Key() As Byte = Text.Encoding.UTF8.GetBytes(salz)
        ' AESManaged initialisieren
        Dim rm As New RijndaelManaged
        ' Key initialisieren
        Dim DK As New Rfc2898DeriveBytes(DerivationKey, Salz_Key)
        rm.Key = DK.GetBytes(rm.Key.Length)

        ' Initialvektor initialisieren
        rm.IV = DK.GetBytes(rm.IV.Length)

        ' Streams erzeugen
        Dim ms As New IO.MemoryStream
        Dim cs As New CryptoStream(ms, rm.CreateDecryptor(), CryptoStreamMode.Write)

        Try

            ' Daten entschlüsseln und in Stream schreiben
            cs.Write(CrypedImage, 0, CrypedImage.Length)

            ' Stream schließen (wichtig!)
            cs.Close()

            ' Rückgabe
            Dim bytIn As Byte() = ms.ToArray()
            ' ByteArray2Image catches its own decoding errors and returns Nothing. It does not
            ' reach the catch below.
            Return ByteArray2Image(bytIn)
        Catch
            MsgBox("Image-Entschlüsselung nicht erfolgreich!", MsgBoxStyle.OkOnly + vbExclamation, "Fehler!")
        End Try
    End Function
    ''' <summary>
    ''' Encodes Bild in the given format into memory and returns the bytes.
    ''' </summary>
    Private Function Image2ByteArray(ByVal Bild As System.Drawing.Image, ByVal Bildformat As System.Drawing.Imaging.ImageFormat) As Byte()
        Dim tmp As New System.IO.MemoryStream
        Bild.Save(tmp, Bildformat)
        tmp.Flush()
        Return tmp.ToArray
    End Function
    Private Function ByteArray2Image(ByVal ByAr() As Byte) As System.Drawing.Image
        Dim tmp As New System.IO.MemoryStream(ByAr)
        Dim bmp As Image
        Try
            ' The MemoryStream is not disposed, because GDI+ needs the source stream to stay open
            ' while the returned image is in use.
            bmp = Bitmap.FromStream(tmp)
        Catch ex As Exception
            Return Nothing
        End Try
        Return bmp
    End Function
    ''' <summary>
    ''' Encodes the image in the given format and returns it as Base64 text.
    ''' </summary>
    Private Function ImageToBase64String(ByVal img As Image, ByVal format As ImageFormat) As String
        Using m As New MemoryStream()
            img.Save(m, format)
            Return Convert.ToBase64String(m.ToArray())
        End Using
    End Function
    Private Function Base64StringToImage(ByVal imageString As String) As Image
        Dim imageBytes() As Byte = Convert.FromBase64String(imageString)
        Using m As New MemoryStream(imageBytes)
            Return Image.FromStream(m)
        End Using
    End Function
End Class
#End If
''' <summary>
''' Hands out backend-specific objects typed as Object, chosen by AlvoRa.DatenbankID. Slots
''' 1 to 3 are separate instances, so three can be in use at once.
''' </summary>
Public Class DBinterface
    ''' <summary>
    ''' These Object fields only record the last object handed out for each slot. Each accessor call
    ''' overwrites them.
    ''' </summary>
    Private conn As Object
    Private conn2 As Object
    Private conn3 As Object
    Private cmd As Object
    Private cmd2 As Object
    Private cmd3 As Object
    Private reader As Object
    Private reader2 As Object
    Private reader3 As Object
    Private prm As Object
    Private prm2 As Object
    Private prm3 As Object
    Private prm4 As Object
    Private Datenbank As String = String.Empty
    ''' <summary>
    ''' DatabaseID reads AlvoRa.DatenbankID, not this field.
    ''' </summary>
    Public ID_Datenbank As Integer

    'SQLite----------------------
    Private connSQLite As New SQLite.SQLiteConnection
    ''' <summary>
    ''' Each backend's objects are created once, with the DBinterface instance. Repeated calls for
    ''' the same slot return the same object, so its open state, CommandText and parameter values
    ''' carry over between uses.
    ''' </summary>
    Private conn2SQLite As New SQLite.SQLiteConnection
    Private conn3SQLite As New SQLite.SQLiteConnection
    Private cmdSQLite As New SQLite.SQLiteCommand
    Private cmd2SQLite As New SQLite.SQLiteCommand
    Private cmd3SQLite As New SQLite.SQLiteCommand
    Private readerSQLite() As SQLite.SQLiteDataReader
    Private reader2SQLite() As SQLite.SQLiteDataReader
    Private reader3SQLite() As SQLite.SQLiteDataReader
    Private prmSQLite As New SQLite.SQLiteParameter
    Private prm2SQLite As New SQLite.SQLiteParameter
    Private prm3SQLite As New SQLite.SQLiteParameter
    Private prm4SQLite As New SQLite.SQLiteParameter
    'MSSQL------------------------------
    Private connSQL As New SqlConnection
    Private conn2SQL As New SqlConnection
    Private conn3SQL As New SqlConnection
    Private cmdSQL As New SqlCommand
    Private cmd2SQL As New SqlCommand
    Private cmd3SQL As New SqlCommand
    Private readerSQL() As SqlDataReader
    Private reader2SQL() As SqlDataReader
    Private reader3SQL() As SqlDataReader
    Private prmSQL As New SqlParameter
    Private prm2SQL As New SqlParameter
    Private prm3SQL As New SqlParameter
    Private prm4SQL As New SqlParameter
    'MySQL ------------------------------------
    Private connmysql As New MySqlConnection
    Private conn2mysql As New MySqlConnection
    Private conn3mysql As New MySqlConnection
    Private cmdmysql As New MySqlCommand
    Private cmd2mysql As New MySqlCommand
    Private cmd3mysql As New MySqlCommand
    Private readermysql As MySqlDataReader
    Private reader2mysql As MySqlDataReader
    Private reader3mysql As MySqlDataReader
    Private prmMySQL As New MySqlParameter
    Private prm2MySQL As New MySqlParameter
    Private prm3MySQL As New MySqlParameter
    Private prm4MySQL As New MySqlParameter
    ''' <summary>
    ''' Datenbankstring does not read this field. It builds the MySQL string from the AlvoRa
    ''' settings instead.
    ''' </summary>
    Public MySQLDatenbank As String = "Data Source=127.0.0.1;Database=EquusCRM;UID=root;"

    Public Function DatabaseID() As Integer
        Return AlvoRa.DatenbankID
    End Function
    ''' <summary>
    ''' IDs 0 and 16 map to SQLite, 1, 2, 17 and 18 to SQL Server, and 3, 4, 19 and 20 to MySQL. Any
    ''' other ID, such as 5, matches no case, and the untyped function returns Nothing.
    ''' </summary>
    Public Function Connection_1()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                conn = connSQLite
                Return conn
            Case 1, 2, 17, 18 'MSSQL
                conn = connSQL
                Return conn
            Case 3, 4, 19, 20 'MySQL
                conn = connmysql
                Return conn
        End Select
    End Function
    Public Function Connection_2()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                conn2 = conn2SQLite
                Return conn2
            Case 1, 2, 17, 18 'MSSQL
                conn2 = conn2SQL
                Return conn2
            Case 3, 4, 19, 20 'MySQL
                conn2 = conn2mysql
                Return conn2
        End Select
    End Function
    Public Function Connection_3()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                conn3 = conn3SQLite
                Return conn3
            Case 1, 2, 17, 18 'MSSQL
                conn3 = conn3SQL
                Return conn3
            Case 3, 4, 19, 20 'MySQL
                conn3 = conn3mysql
                Return conn3
        End Select
    End Function
    ''' <summary>
    ''' The command objects are never linked to a connection here. The caller must assign the
    ''' connection from the matching slot before executing.
    ''' </summary>
    Public Function Command_1()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                cmd = cmdSQLite
                Return cmd
            Case 1, 2, 17, 18 'MSSQL
                cmd = cmdSQL
                Return cmd
            Case 3, 4, 19, 20 'MySQL
                cmd = cmdmysql
                Return cmd
        End Select
    End Function
    Public Function Command_2()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                cmd2 = cmd2SQLite
                Return cmd2
            Case 1, 2, 17, 18 'MSSQL
                cmd2 = cmd2SQL
                Return cmd2
            Case 3, 4, 19, 20 'MySQL
                cmd2 = cmd2mysql
                Return cmd2
        End Select
    End Function
    Public Function Command_3()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                cmd3 = cmd3SQLite
                Return cmd3
            Case 1, 2, 17, 18 'MSSQL
                cmd3 = cmd3SQL
                Return cmd3
            Case 3, 4, 19, 20 'MySQL
                cmd3 = cmd3mysql
                Return cmd3
        End Select
    End Function
    ''' <summary>
    ''' Returns the slot-1 reader field of the active backend, typed as Object. The SQLite and SQL
    ''' Server reader fields are declared as arrays.
    ''' </summary>
    Public Function DataReader_1()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                reader = readerSQLite
                Return reader
            Case 1, 2, 17, 18 'MSSQL
                reader = readerSQL
                Return reader
            Case 3, 4, 19, 20 'MySQL
                reader = readermysql
                Return reader
        End Select
    End Function
    Public Function DataReader_2()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                reader2 = reader2SQLite
                Return reader2
            Case 1, 2, 17, 18 'MSSQL
                reader2 = reader2SQL
                Return reader2
            Case 3, 4, 19, 20 'MySQL
                reader2 = reader2mysql
                Return reader2
        End Select
    End Function
    Public Function DataReader_3()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                reader3 = reader3SQLite
                Return reader3
            Case 1, 2, 17, 18 'MSSQL
                reader3 = reader3SQL
                Return reader3
            Case 3, 4, 19, 20 'MySQL
                reader3 = reader3mysql
                Return reader3
        End Select
    End Function
    ''' <summary>
    ''' The same parameter instance comes back on every call. The caller has to set its name and
    ''' value again before each use.
    ''' </summary>
    Public Function param1()
        Dim ID As Integer = DatabaseID()
        Select Case ID
            Case 0, 16 'SQLite
                prm = prmSQLite
                Return prm
            Case 1, 2, 17, 18 'MSSQL
                prm = prmSQL
                Return prm
            Case 3, 4, 19, 20 'MySQL
                prm = prmMySQL
                Return prm
        End Select
    End Function
    Public Function param2()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                prm2 = prm2SQLite
                Return prm2
            Case 1, 2, 17, 18 'MSSQL
                prm2 = prm2SQL
                Return prm2
            Case 3, 4, 19, 20 'MySQL
                prm2 = prm2MySQL
                Return prm2
        End Select
    End Function
    Public Function param3()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                prm3 = prm3SQLite
                Return prm3
            Case 1, 2, 17, 18 'MSSQL
                prm3 = prm3SQL
                Return prm3
            Case 3, 4, 19, 20 'MySQL
                prm3 = prm3MySQL
                Return prm3
        End Select
    End Function
    Public Function param4()
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                prm4 = prm4SQLite
                Return prm4
            Case 1, 2, 17, 18 'MSSQL
                prm4 = prm4SQL
                Return prm4
            Case 3, 4, 19, 20 'MySQL
                prm4 = prm4MySQL
                Return prm4
        End Select
    End Function
    ''' <summary>
    ''' Returns the connection string for the active backend, or Nothing for an unknown ID or when
    ''' reading the SQLite configuration throws.
    ''' </summary>
    Public Function Datenbankstring()
        Dim AES As New AEScrypt
        Select Case DatabaseID()
            Case 0, 16 'SQLite
                Try
                    Dim PathCommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                    Dim Programmordner As String = PathCommonAppData & "\EquusCRMconfig.ini"
                    Dim ini As New INIDatei(Programmordner)
                    ' With Path set to D:\db.sqlite, this gives "Data
                    ' Source=D:\db.sqlite;FailIfMissing=true;Cache Size=200000000;". FailIfMissing
                    ' makes opening fail instead of creating a new empty database file.
                    Datenbank = "Data Source=" & ini.WertLesen("DatabasepathSQLITE", "Path", " ", 1024) & ";FailIfMissing=true;Cache Size=200000000;"
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler beim Laden der Datenbankkonfiguration!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Exit Select skips the Return below, so the untyped function ends with
                    ' Nothing.
                    Exit Select
                Finally

                End Try
                Return Datenbank
            Case 1, 2, 17, 18 'MSSQL
                Dim PathCommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Dim Programmordner As String = PathCommonAppData & "\EquusCRMconfig.ini"
                Dim ini As New INIDatei(Programmordner)
                Datenbank = "Server=.\SQLEXPRESS;Database=CRM;Trusted_Connection=Yes;"
                ' This replaces the line above. The same text is also the fallback passed to
                ' WertLesen when the ini has no DatabasepathMSSQL entry.
                Datenbank = ini.WertLesen("DatabasepathMSSQL", "Path", "Server=.\SQLEXPRESS;Database=CRM;Trusted_Connection=Yes;", 1024)
                Return Datenbank
            Case 3, 4, 19, 20 'MySQL
                Dim PathCommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Dim Programmordner As String = PathCommonAppData & "\EquusCRMconfig.ini"
                Dim ini As New INIDatei(Programmordner)
                Dim server As String = AlvoRa.mysqlServer
                Dim DBName As String = AlvoRa.mysqlDatenbank
                Dim Username As String = AlvoRa.mysqlUsername
                Dim Password As String = AlvoRa.mysqlPasswort
                ' The four AlvoRa values are concatenated as they are. For example, server
                ' "localhost", database "crm", user "u" and password "p" give "Data
                ' Source=localhost;Database=crm;UID=u;Password=p;". The Datenbank field is not
                ' updated in this case.
                DBName = "Data Source=" & server & ";Database=" & DBName & ";UID=" & Username & ";Password=" & Password & ";"
                Return DBName
            ' Reached for any ID outside the three backend groups.
            Case Else
                Return Nothing
        End Select
    End Function
End Class
