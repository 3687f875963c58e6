' Checks the product licence and tracks its network use in a database table. Lizenzprüfung loads
' and verifies the licence file, fills LizenzDaten and hands the decryption key and salt to MDI;
' the accessor methods each rerun that check before reading one slot of LizenzDaten. The network
' methods count and match rows in the Lizenz table, using the connection objects that DBconnect
' refreshes from DBinterface before each query. Network_License_my_Check builds a second Lizenz
' instance, so it runs a full licence check of its own.
Imports SA_Tools

Public Class Lizenz
    Dim StartDate As Date
    Dim Username As String
    Dim ProductName As String
    Dim EndDate As Date
    Dim LicenceType As Integer
    Dim Ordernumber As String
    Dim CustomerID As String
    Dim Serialnumber As String
    ''' <summary>
    ''' Slots by use: 0 is parsed as the licence type, 1 is returned by DemoDatum, 2 by
    ''' Demo_Lizenznummer and 3 by Lizenznehmer. It is only filled after a licence file validates.
    ''' </summary>
    Dim LizenzDaten As String()

    ''' <summary>
    ''' Set to True only on a successful validation and never reset here.
    ''' </summary>
    Public Programmschliessen As Boolean = False
    ''' <summary>
    ''' Declared without a type, so these are Object and every member call on them is late-bound.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2
    Dim DatenbankString As String
    ''' <summary>
    ''' Must run before each database method touches conn or cmd, because it replaces all six
    ''' objects and the connection string with fresh ones from DBinterface.
    ''' </summary>
    Private Function DBconnect()
        Dim db As New DBinterface
        conn = db.Connection_1
        cmd = db.Command_1
        reader = db.DataReader_1
        conn2 = db.Connection_2
        cmd2 = db.Command_2
        reader2 = db.DataReader_2
        DatenbankString = db.Datenbankstring
        Return DBconnect
    End Function

    Public Function Lizenzprüfung() As Boolean
        Try
            ' lizenzdatei aus Datei laden
            Dim lic As License = Nothing
            Dim publicKey As String = My.Resources.publicKey
            Dim folder As String : folder = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Dim path As String : path = folder + "\" + "Equus_user.lic"
            ' A missing file opens the serial number dialog, but lic stays Nothing, so this call
            ' still returns False after the dialog closes.
            If System.IO.File.Exists(path) Then
                lic = SA_Tools.License.Load(path)
            Else
                Dim frmSeriennummer As New Lizenz_Seriennummer
                frmSeriennummer.ShowDialog()
            End If
            If Not lic Is Nothing Then
                ' check the license
                If (SA_Tools.LicenseAuthorization.ValidateLicense(lic, publicKey)) Then
                    LizenzDaten = SA_Tools.LicenseAuthorization.ValidateLizenz(lic, publicKey)
                    MDI.AES_Key = SA_Tools.LicenseAuthorization.Validate_AES_Key(lic, publicKey)
                    MDI.AES_Salt = SA_Tools.LicenseAuthorization.Validate_AES_Salt(lic, publicKey)
                    Programmschliessen = True
                    Return True
                Else
                    ' An invalid licence shows the dialog and then falls through to the final
                    ' Return False.
                    Dim frmSeriennummer As New Lizenz_Seriennummer
                    frmSeriennummer.ShowDialog()
                End If
            Else
                Return False
            End If
        Catch ex As System.Security.SecurityException
            ' Security errors thrown while loading or validating are shown as information,
            ' followed by the serial number dialog.
            MessageBox.Show(ex.Message, "BrimeroCRM Lizenzprüfung", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Dim frmSeriennummer As New Lizenz_Seriennummer
            frmSeriennummer.ShowDialog()
        End Try
        Return False
    End Function

    Public Function LizenzTyp() As Integer
        ' The result is ignored, so the type lookup reads whatever LizenzDaten holds from the
        ' latest successful check.
        Lizenzprüfung()

        Dim folder As String : folder = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim path As String : path = folder + "\" + "EquusCRMconfig.ini"
        Dim ini As INIDatei = New INIDatei(path)
        Dim Lizenzpath As String = ini.WertLesen("Licencepath", "Path", "", 1024)
        Dim inilizenz As INIDatei = New INIDatei(Lizenzpath)

        Dim AESdec As AEScrypt = New AEScrypt()

        ' Slot 2 needs at least two characters; for example slot 0 "3" with a longer slot 2 gives
        ' 3, while a one-character slot 2 gives -1.
        If LizenzDaten(2).Length > 1 Then

            Dim _lizenztype As String

            _lizenztype = LizenzDaten(0)

            Return CInt(_lizenztype)
        Else
            Return -1
        End If

    End Function


    Public Function Demo() As Boolean
        Lizenzprüfung()
        Dim _Demo As Boolean

        ' The string in slot 2 is converted to a character array only to test its length.
        Dim daten() As Char = LizenzDaten(2)

        If daten.Length > 0 Then
            ' The string in slot 0 is compared with a number through late-bound conversion, so
            ' types 16 and above count as demo licences.
            If LizenzDaten(0) >= 16 Then
                _Demo = True
            Else
                _Demo = False
            End If
        Else
            ' An empty slot 2 returns the default value False.
            Return _Demo
        End If

        Return _Demo
    End Function
    Public Function DemoDatum()
        Lizenzprüfung()
        Dim _Datum As String

        Dim daten() As Char = LizenzDaten(2)

        If daten.Length > 0 Then


            _Datum = LizenzDaten(1)

        Else
            ' An empty slot 2 returns Nothing because _Datum was never assigned.
            Return _Datum
        End If

        Return _Datum
    End Function
    Public Function Lizenznehmer() As String
        Lizenzprüfung()
        Dim _lizenznehmer As String

        Dim daten() As Char
        ' Unlike the other accessors, this one tests slot 3 itself.
        daten = LizenzDaten(3)

        If daten.Length > 0 Then


            _lizenznehmer = LizenzDaten(3)

        Else
            Return _lizenznehmer
        End If

        Return _lizenznehmer
    End Function
    Public Function Demo_Lizenznummer() As String
        Lizenzprüfung()
        Dim _Lizenznummer As String

        Dim daten() As Char = LizenzDaten(2)

        If daten.Length > 0 Then


            _Lizenznummer = LizenzDaten(2)

        Else
            Return _Lizenznummer
        End If

        Return _Lizenznummer
    End Function


    ''' <summary>
    ''' Zero matching rows mean the licence is free and give True; exactly one row defers to
    ''' Network_License_my_Check; two or more rows report the licence as in use and give False.
    ''' </summary>
    Public Function Network_License_Check(ByVal lizenzcode) As Boolean
        DBconnect()
        Dim Lic_anzahl As Boolean
        Dim Lic_cnt As Integer = 0
        Dim execstr As String = "Select * from Lizenz where Lizenz = @Lizenz;"


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            cmd.CommandText = execstr
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Lizenz", lizenzcode)

            reader = cmd.ExecuteReader()

            While reader.Read()
                Lic_cnt = Lic_cnt + 1
            End While
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Lizenz - Network_License_Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
            ' A database error sets the count to zero, so after the message the method returns
            ' True.
            Lic_cnt = 0
        Finally
            conn.Close()
        End Try
        If Lic_cnt > 0 Then
            If Lic_cnt = 1 Then

                ' A single row is accepted only if it belongs to this process, as judged by
                ' Network_License_my_Check.
                Lic_anzahl = Network_License_my_Check(lizenzcode)
                If Lic_anzahl = True Then

                Else

                    MessageBox.Show("Diese Lizenz ist bereits in Verwendung!", "Lizenzprüfung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Lic_anzahl = False
                End If

            Else
                MessageBox.Show("Diese Lizenz ist bereits in Verwendung!", "Lizenzprüfung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Lic_anzahl = False
            End If
        Else


            Lic_anzahl = True

        End If

        Return Lic_anzahl

    End Function

    Public Function Network_License_my_Check(ByVal lizenzcode) As Boolean
        DBconnect()
        Dim my_license As Boolean = False
        Dim lic_cnt As Integer = 0
        Dim procid As String = "A"
        Dim my_liz As New Lizenz
        ' The new instance runs its own Lizenzprüfung, which can open the serial number dialog
        ' again.
        Dim liztype As Integer = my_liz.LizenzTyp
        ' Only types 0, 3, 4, 19 and 20 are checked against the database; any other type skips to
        ' the final assignment and returns True.
        If liztype <> 0 AndAlso liztype <> 3 AndAlso liztype <> 4 AndAlso liztype <> 19 AndAlso liztype <> 20 Then

        Else
            Try
                ' A row counts as ours only when both the licence code and the ProcID from
                ' Funktionen.ShowProcID match.
                procid = Funktionen.ShowProcID()
                Dim execstr As String = "Select * from Lizenz where Lizenz = @Lizenz and ProcID = @ProcID;"

                conn.ConnectionString = DatenbankString
                cmd.Connection = conn

                conn.Open()
                cmd.CommandText = execstr
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Lizenz", lizenzcode)
                cmd.Parameters.AddWithValue("@ProcID", procid)

                reader = cmd.ExecuteReader()

                While reader.Read()
                    my_license = True
                End While
                reader.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Klasse Lizenz - Network_License_my_Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                reader.Close()
                conn.Close()
                my_license = False
            Finally
                conn.Close()
            End Try
            ' Jumps past the assignment below so that the query result, not True, is returned.
            GoTo merk1
        End If


        my_license = True
merk1:
        Return my_license
    End Function

    Public Function Delete_License_DB(ByVal Lizenzkode As String)
        DBconnect()
        Dim lic_cnt As Integer = 0
        ' Removes every row for the code, so all registrations of this licence are cleared
        ' together.
        Dim execstr As String = "Delete FROM Lizenz where Lizenz = @Lizenz;"


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            cmd.CommandText = execstr
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Lizenz", Lizenzkode)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse: Lizenz - Funktion  Delete_Licence_DB", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try

        Return Delete_License_DB
    End Function
    Public Function Write_License_DB()
        DBconnect()
        Dim lic_cnt As Integer = 0
        Dim procid As String
        Dim lizenznummer As String
        ' The licence code written is slot 2 of a freshly checked instance, paired with this
        ' process's ID, which Network_License_my_Check later matches.
        Dim L As New Lizenz
        procid = Funktionen.ShowProcID()
        lizenznummer = L.Demo_Lizenznummer()
        Dim execstr As String = "insert into Lizenz (ProcID,Lizenz) values (@ProcID,@Lizenz);"


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()
            cmd.CommandText = execstr
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ProcID", procid)
            cmd.Parameters.AddWithValue("@Lizenz", lizenznummer)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse: Lizenz - Funktion  Write_Licence_DB", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try

        Return Write_License_DB
    End Function
End Class
