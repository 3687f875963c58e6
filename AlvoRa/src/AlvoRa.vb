Imports System.Data.SqlClient
''' <summary>
''' Windows form that works in the background. At load it checks the licence and the database and
''' loads the company settings from Mandant. On a timer it then books recurring entries, sends
''' queued outbox mail over SMTP and pulls mail from every active POP3 account into the Email table.
''' The public fields hold company settings for other code to read, while the connection, command
''' and reader fields are shared by every method here.
''' </summary>
Public Class AlvoRa
    ''' <summary>
    ''' WithEvents lets tEmail_Tick handle its Tick. Being a Windows Forms timer, each tick runs on
    ''' the UI thread, so the form does not respond while a poll is running. MDI_Load starts it only
    ''' after the licence and database checks succeed.
    ''' </summary>
    Public WithEvents tEmail As New System.Windows.Forms.Timer
    Public tEmailflag As Boolean = True
    Public Benutzer_ID As String
    Public Benutzer As String
    Public Benutzername As String
    Public Programmschliessen As Boolean 'True, wenn keine Lizenz verfügbar
    Public LoginClose As Boolean
    Public LoggedIn As Boolean
    Public Kontaktauswahl_ID_Kontakt As String
    Public Kontaktauswahl_Kontakt_ID As String
    Public Firma As String
    Public Name1 As String
    Public Name2 As String
    Public Strasse As String
    Public PLZ As String
    Public Ort As String
    Public Telefon As String
    Public Fax As String
    Public Handy As String
    Public Emails As String
    Public Internet As String
    Public UsID As String
    Public StNr As String
    Public Bank As String
    Public BLZ As String
    Public KontoNr As String
    Public IBAN As String
    Public SWIFT As String
    Public Absender As String
    Public RegNr As String
    Public Preis_RK As String
    Public Preis_RS As String
    Public Posten_faellig As String
    Public Einstellervertrag As String
    Public Onlineupdate As String
    Public HIT As String
    Public MWST_RS As String
    Public MWST_RK As String
    Public Skonto_Satz As String
    Public Skonto_Tage As String
    Public Netto_Tage As String
    Public Kassenanfangsbestand As String
    Public Blanko_Print_Header As String
    Public Blanko_Print_Footer As String
    Public SK_Reitstunde As String
    Public SK_Ausbildung As String
    ''' <summary>
    ''' Stored as a String although it holds minutes. CInt(5) becomes "5", which is converted back
    ''' to a number when multiplied by 60000, giving 300000 ms. Timer.Interval needs a positive
    ''' Integer, so usable values run from 1 to 35791 minutes (35791 × 60000 = 2147460000 still fits
    ''' in Int32).
    ''' </summary>
    Private Email_Intervall As String = CInt(5) 'Zeit zwischen den Email-Abfragen in Minuten -> Wird beim LadeMandantVariablen() überschrieben
    ''' <summary>
    ''' Win32 Sleep blocks the calling thread for the given milliseconds; MDI_Load calls it on the
    ''' UI thread.
    ''' </summary>
    Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)
    Public RechteString(9999) As Char
    ''' <summary>
    ''' Copied from Lizenz.LizenzTyp and used to pick the database provider: 0/16 SQLite, 1/2 SQL
    ''' Server in DBconnectCheck (1/17 in EmpfangeEmails), 3/19 MySQL. SQLText also reads it to
    ''' decide on backslash escaping.
    ''' </summary>
    Public DatenbankID As Integer
    Public VersionString As String
    Public temp_Texteingabe As String
    Public temp_BGemail As String
    Public temp_BGemail_übersicht As String
    Public temp_Datenbank As String
    'Hier Lizenzinformationen Speichern
    Public Bundesland As Integer = 0 '0 nicht angegeben 1 Bayern 2 BW 3 Brandenburg 4 Hessen 5 Mecklenburg-Vorp. 6 Niedersachsen 7 Nordrh-Westf. 8 Rhld-Pfl 9 Sachsen 10 Sachsen-Anhalt 11 Schlesw-Holst 12 Thüringen
    '################ NEUE Datenbank #########
    Public conn
    ''' <summary>
    ''' conn/cmd/reader and conn2/cmd2/reader2 have no declared type, so every call on them is
    ''' late-bound and works with whichever provider objects DBinterface supplies. The second set
    ''' serves SetOrdner, Set_Email_Status and the write phase of Auto_Posten_Buchung. Every
    ''' DBconnect call overwrites all six.
    ''' </summary>
    Public conn2
    Public cmd
    Public cmd2
    Public reader
    Public reader2
    ''' <summary>
    ''' Filled by DBconnect; each method assigns it to ConnectionString itself before opening a
    ''' connection.
    ''' </summary>
    Public DatenbankString As String
    Public Datenbankpfad As String
    '####################################
    Public Loginflag As Boolean = False
    '##### Variablen die für die MySQL Datenbank benötigt werden #################
    Public mysqlDatenbank
    ''' <summary>
    ''' Filled only by CheckLicence, and only for licence types 3 and 19; for other types they stay
    ''' Nothing.
    ''' </summary>
    Public mysqlServer
    Public mysqlUsername
    Public mysqlPasswort
    '##############################################################################
    'Zu Anfang alles um die Datenbank 
    Public Datenbank As String  ' Pfad zur Datenbank
    Private DatenbankStatus As String
    Public AES_Key As Byte()
    Public AES_Salt As Byte()

    Private Sub TriggerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TriggerToolStripMenuItem.Click
        ' Runs the same cycle as a timer tick, on demand, without waiting for the interval.
        Call Emailabruf()
        ' Emailabruf always adds at least the "---" line, so Count is at least 1 here and the
        ' selection lands on the newest log entry.
        ListBox1.SelectedIndex = (ListBox1.Items.Count - 1)
    End Sub

    Private Sub AlvoRa_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimizing hides the window completely; AnzeigenToolStripMenuItem is the way back.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
    End Sub

    Private Sub AnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenToolStripMenuItem.Click
        ' Acts only on a minimized window. Show comes first because the window was hidden in
        ' AlvoRa_Resize, and then the state is set to Normal.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal
        End If
        

    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Close raises FormClosing, so this item and ExitToolStripMenuItem both pass through the
        ' confirmation in MDI_FormClosing.
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Startup order matters: the licence check sets DatenbankID and the MySQL fields, the database
    ''' check needs DatenbankID, and the company settings need a working connection. Only then is
    ''' the timer configured and started.
    ''' </summary>
    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
        ' Waits 10000 ms (10 s) on the UI thread before any check begins.
        Sleep(10000)
        ' Either failed check leaves Load early. The timer is then never started and no mail is
        ' processed, but the form stays open.
        If Not CheckLicence() Then Exit Sub
        If Not DBconnectCheck() Then Exit Sub
        Call LadeMandantVariablen()
        '###### Timer Interval zuweisen und Emails abrufen ########
        tEmail.Interval = (Email_Intervall * 60000)
        ' The first cycle runs immediately instead of one interval after startup.
        Call Emailabruf()

        tEmail.Enabled = True
        tEmail.Start()
    End Sub

    Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult 'Messagebox
        ' MsgBox returns a MsgBoxResult, which is compared with DialogResult below. Yes (6) and No
        ' (7) have the same numeric values in both enums, so the comparison holds.
        result = MsgBox("Wirklich beenden?", MsgBoxStyle.YesNo)
        If result = DialogResult.Yes Then
            ' End stops the process at once, so the code after this If runs only when the answer
            ' was No.
            My.Settings.Save()
            End
        End If
        If result = DialogResult.No Then
            ' Cancelling keeps the form, and with it the timer, alive.
            e.Cancel = True

        End If
        My.Settings.Save()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Creates a new DBinterface and copies its two connection/command/reader sets and its
    ''' connection string into the shared fields. No value is assigned, so the function returns
    ''' Nothing. Callers still have to set ConnectionString and Connection before opening.
    ''' </summary>
    Public Function DBconnect()

        ' Globale Objekte werden mit Werten belegt
        '###### Neue Datenbank #################################################################
        Dim DB_Verbindung As New DBinterface
        conn = DB_Verbindung.Connection_1()
        cmd = DB_Verbindung.Command_1()
        reader = DB_Verbindung.DataReader_1()

        conn2 = DB_Verbindung.Connection_2()
        cmd2 = DB_Verbindung.Command_2()
        reader2 = DB_Verbindung.DataReader_2()

        DatenbankString = DB_Verbindung.Datenbankstring()

    End Function
    ''' <summary>
    ''' Decides whether the configured database is reachable by running a test SELECT on Artikel, so
    ''' success also needs that table and its two columns to exist. It reports the result in
    ''' ToolStripStatusLabel2 and returns True or False to MDI_Load.
    ''' </summary>
    Public Function DBconnectCheck() As Boolean
        Dim Lizenz As New Lizenz

        DatenbankID = Lizenz.LizenzTyp
        Select Case DatenbankID

            ' This branch has no Try, so an open or query failure propagates to MDI_Load instead
            ' of returning False.
            Case 0, 16 'SQLITE Datenbank
                Dim Testsql As String = "Select ID_Artikel,Bezeichnung_lang from Artikel;"

                Call DBconnect()

                conn.ConnectionString = DatenbankString
                cmd.Connection = conn

                conn.Open()
                cmd.CommandText = Testsql
                reader = cmd.ExecuteReader()

                ToolStripStatusLabel2.Text = ("Verbunden mit der SQLite Datenbank.")
                reader.Close()
                conn.Close()

                Return (True)

            Case 1, 2 'Lokale oder Internet SQL Datenbank
                ' The Returns inside Try still run the Finally, so the connection is closed on
                ' success and on failure alike. Only SqlException is caught; any other exception
                ' propagates after the Finally.
                Try

                    Dim Testsql As String = "Select ID_Artikel,Bezeichnung_lang from Artikel;"

                    Call DBconnect()

                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn

                    conn.Open()
                    cmd.CommandText = Testsql
                    reader = cmd.ExecuteReader()

                    ToolStripStatusLabel2.Text = ("Verbunden mit dem MSQLDatenbank-Server.")


                    Return (True)

                Catch ex As SqlClient.SqlException '  Die Errorbehandlung funktioniert nicht
                    ToolStripStatusLabel2.Text = ("Keine Verbindung zum Datenbank-Server")
                    Return (False)
                Finally
                    conn.Close()

                End Try
            Case 3, 19 ' MySQL Datenbank
                ' Same test as above, but only MySqlException becomes False, and the status label
                ' is also coloured green or red.
                Try
                    Dim Testsql As String = "Select ID_Artikel,Bezeichnung_lang from Artikel;"

                    Call DBconnect()

                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn

                    conn.Open()
                    cmd.CommandText = Testsql
                    reader = cmd.ExecuteReader()

                    ToolStripStatusLabel2.BackColor = Color.Green
                    ToolStripStatusLabel2.Text = ("Verbunden mit dem MySQL-Datenbank-Server.")

                    Return (True)

                Catch ex As MySql.Data.MySqlClient.MySqlException '  Die Errorbehandlung funktioniert nicht
                    ToolStripStatusLabel2.BackColor = Color.Red
                    ToolStripStatusLabel2.Text = ("Keine Verbindung zum MySQL-Datenbank-Server")

                    Return (False)
                Finally
                    conn.Close()

                End Try
            Case Else
                ' Any other licence type, for example 17 or 18, fails the check and stops startup
                ' before mail processing.
                Return (False)
        End Select

    End Function

    ''' <summary>
    ''' Returns False for an invalid licence, an expired demo or any exception while reading. For
    ''' MySQL licences it also loads the server, database, user and password from the shared INI
    ''' file into the mysql fields.
    ''' </summary>
    Public Function CheckLicence() As Boolean
        Try


            Dim Lizenz As New Lizenz

            ' ##### Key einlesen und prüfen
            While (Lizenz.Lizenzprüfung = False)
                Programmschliessen = True ' AlvoRa hat keinen Dialog, der eine Lizenz nachreicht: ohne gültige Lizenz endet der Start
                If Programmschliessen Then
                    Return (False)
                End If
            End While


            ' ##### Demomodus prüfen
            Dim DemoEnde As String = GetTimestamp(Lizenz.DemoDatum)
            ' Both values pass through GetTimestamp and are compared as Strings, so the order is
            ' textual. This matches numeric order only while both stamps have the same number of
            ' digits.
            Dim HeuteZeit As String = GetTimestamp(Date.Today)
            If Lizenz.Demo Then ' Die Lizenz ist ein Demo und läuft ab
                ' Because the test is <=, a demo is already refused on the day equal to DemoDatum,
                ' not only after it.
                If DemoEnde <= HeuteZeit Then ' Das Demo ist abgelaufen
                    Return (False)
                End If
            End If

            ' Sets DatenbankID here too, so it is valid even before DBconnectCheck runs.
            DatenbankID = Lizenz.LizenzTyp
            Select Case DatenbankID

                Case 3, 19

                    ' Lade MySQL Daten
                    Dim crypt As New AEScrypt
                    ' The INI file lives in the common application data folder, shared by all
                    ' users of the machine; Emailabruf reads its Email section from the same file.
                    Dim EquusCRMDatPfad As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
                    Dim EquusCRMConfigPfad As String = EquusCRMDatPfad & "\EquusCRMconfig.ini"
                    Dim EquusCRMConfig As New INIDatei(EquusCRMConfigPfad)
                    mysqlServer = EquusCRMConfig.WertLesen("DatabaseMYSQL", "Server", " ", 1024)
                    mysqlDatenbank = EquusCRMConfig.WertLesen("DatabaseMYSQL", "Datenbank", " ", 1024)
                    mysqlUsername = EquusCRMConfig.WertLesen("DatabaseMYSQL", "Usename", "root", 1024)
                    ' The server value read above is passed as DecryptString's second argument, so
                    ' Server must be read before the password.
                    mysqlPasswort = crypt.DecryptString(EquusCRMConfig.WertLesen("DatabaseMYSQL", "Passwort", "", 1024), mysqlServer)

            End Select

            Return (True)

        Catch ex As Exception
            ' Any exception in this method, including INI or decryption errors, is reported as a
            ' faulty licence file and blocks startup.
            MessageBox.Show("Die Lizenz-Datei ist fehlerhaft oder kann nicht geöffnet werden!", "EquusCRM Lizenzprüfung", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Copies the company row from Mandant into the public setting fields and updates the timer
    ''' interval from it. Errors are shown in message boxes and never thrown to the caller.
    ''' </summary>
    Public Function LadeMandantVariablen()

        Call DBconnect()

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try

            conn.Open()

            cmd.CommandText = "SELECT * FROM Mandant;"

            reader = cmd.ExecuteReader()

            ' Only the first row is used. HasRows is checked after Read and is true whenever the
            ' table has any row.
            reader.Read()
            If reader.HasRows Then
                ' Item returns an Object. Converting DBNull to String throws, which jumps to the
                ' outer Catch: fields assigned before that point keep their new values, and all
                ' later ones keep their old values.
                Firma = reader.Item("Firma")
                Name1 = reader.Item("Name1")
                Name2 = reader.Item("Name2")
                Strasse = reader.Item("Strasse")
                PLZ = reader.Item("PLZ")
                Ort = reader.Item("Ort")
                Telefon = reader.Item("Telefon")
                Fax = reader.Item("Fax")
                Handy = reader.Item("Handy")
                Emails = reader.Item("Email")
                StNr = reader.Item("StNr")
                UsID = reader.Item("UsID")
                Bank = reader.Item("Bank")
                BLZ = reader.Item("BLZ")
                KontoNr = reader.Item("Konto")
                SWIFT = reader.Item("SWIFT")
                IBAN = reader.Item("IBAN")
                Absender = reader.Item("Absender")
                RegNr = reader.Item("RegNr")
                Internet = reader.Item("Internet")
                Einstellervertrag = reader.Item("einstellervertrag")
                Onlineupdate = reader.Item("Onlineupdate")
                Blanko_Print_Header = reader.Item("BlankoHeader")
                Blanko_Print_Footer = reader.Item("BlankoFooter")
                Email_Intervall = reader.Item("Email_Intervall")
                ' Applied at once, so a changed interval in Mandant takes effect as soon as this
                ' method runs. An interval of 0 is rejected by the Timer.
                tEmail.Interval = (Email_Intervall * 60000)
                Posten_faellig = reader.Item("Posten_Faellig")
                MWST_RK = reader.Item("MWST_RK")
                MWST_RS = reader.Item("MWST_RS")
                HIT = reader.Item("HIT")
                Skonto_Satz = reader.Item("Skonto_Satz")
                Skonto_Tage = reader.Item("Skonto_Tage")
                Netto_Tage = reader.Item("Netto_Tage")
                SK_Reitstunde = reader.Item("SK_Reitstunde")
                SK_Ausbildung = reader.Item("SK_Ausbildung")
                ' rk and rs start at 0. If reading a price fails, the value not yet read stays 0
                ' and is still formatted below.
                Dim rk As Double
                Dim rs As Double
                Try
                    rk = reader.Item("Preis_RK")
                    rs = reader.Item("Preis_RS")
                Catch ex As Exception
                    MessageBox.Show("Auslesen der Reitkarten-/Reitstundenpreise! " & ex.Message, "Fehler: Laden Mandantendaten 1 ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
                Try

                    ' "#.#0" always shows two decimals and drops a zero integer part, using the
                    ' current culture's decimal separator. 12.5 becomes "12.50" and 0 becomes
                    ' ".00".
                    Preis_RK = rk.ToString("#.#0")
                    Preis_RS = rs.ToString("#.#0")

                Catch ex As Exception
                    MessageBox.Show("Konvertierung der Reitkarten-/Reitstundenpreise! " & ex.Message, "Fehler: Laden Mandantendaten 2 ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try


            Else
            End If
            reader.Close()
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Mandantendaten wurden nicht richtig geladen. ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sends every row queued in Email with Ordner '-1' through SMTP, oldest first, and marks each
    ''' sent row with Ordner '-2' and Status 2. Failures are shown in a message box and do not stop
    ''' the remaining rows.
    ''' </summary>
    Public Function SendeEmail()
        Call DBconnect()
        Dim Server As String
        Dim Mailuser As String
        Dim Passwort As String
        Dim SMTP_SSL As String
        Dim Port_SMTP As String
        Dim IDEmailCount As Integer = 0
        Dim AnzahlEmail As Integer = 0
        Dim AnzahlEmailgesendet As Integer = 0
        Dim zaehlerEmail As Integer = 0
        Dim Mailto As String
        Dim Mailcc As String
        Dim Emailempfaenger As List(Of String)
        Dim Emailempfaenger_cc As List(Of String)
        Dim haserror As Boolean
        Dim Fehlversuche As Integer = 0
        Dim EquusUser


        Dim crypt As New AEScrypt
        Datenbank = DatenbankString

        '######### Anzahl der zu versendenden Emails ausrechnen ########################
        Try

            conn.ConnectionString = Datenbank
            cmd.Connection = conn

            conn.Open()

            ' The number of queued rows is counted once. Rows queued while this method runs wait
            ' for the next call.
            cmd.CommandText = "SELECT ID_Email FROM Email where Ordner = '-1';"
            reader = cmd.ExecuteReader()

            haserror = reader.HasRows
            If haserror Then
                While reader.Read()
                    zaehlerEmail = zaehlerEmail + 1
                End While
            End If
            reader.Close()
            


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim beim Auszählen der zu sendenden Emails!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try

        AnzahlEmail = zaehlerEmail

        ' Runs exactly AnzahlEmail times, and each pass handles at most one row.
        While zaehlerEmail > 0

            ' Details der ersten zu versendenden Email auslesen
            Try

                conn.ConnectionString = Datenbank
                cmd.Connection = conn

                conn.Open()

                ' Sent rows move to '-2', so each new query returns only rows still waiting,
                ' ordered by UNIXDatum.
                cmd.CommandText = "SELECT * FROM Email where Ordner = '-1' order by UNIXDatum;"
                reader = cmd.ExecuteReader()

                ' Rows that already failed in this call are passed over.
                haserror = reader.Read()
                ' Example with queued rows A, B and C where A fails. Fehlversuche becomes 1. The
                ' second pass reads A, B, C, skips A and sends B. The third pass reads A, C, skips
                ' A and sends C.
                For Fehler As Integer = 1 To Fehlversuche
                    If haserror Then haserror = reader.Read()
                Next
                If haserror Then
                    ToolStripStatusEmail.Text = "Sende Email..."


                    ' Email erstellen aus der Datenbank holen
                    Dim streamblob As Byte() = reader.Item("Mailobject")
                    Dim stream As New IO.MemoryStream(streamblob)
                    Dim email As LumiSoft.Net.Mail.Mail_Message = LumiSoft.Net.Mail.Mail_Message.ParseFromStream(stream)
                    Dim email_stream As New IO.MemoryStream
                    email.ToStream(email_stream, Nothing, Nothing)
                    ' ToStream leaves the position at the end, and the send reads from the current
                    ' position, so it is rewound to 0.
                    email_stream.Position = 0

                    ' Daten aus Email ziehen

                    IDEmailCount = reader.Item("ID_Email")


                    EquusUser = reader.Item("EquusUser")
                    ' Server, user and password are decrypted with the row's EquusUser value as
                    ' the second argument.
                    Server = crypt.DecryptString(reader.Item("Server"), EquusUser)
                    Mailuser = crypt.DecryptString(reader.Item("Mailuser"), EquusUser)
                    Passwort = crypt.DecryptString(reader.Item("Passwort"), EquusUser)
                    SMTP_SSL = reader.Item("SMTP_SSL")
                    Port_SMTP = reader.Item("Port_SMTP")
                    ' Angle brackets are removed from the header text before GetAllEMailAddresses
                    ' extracts the plain addresses.
                    Mailto = email.To.ToString.Replace("<", "")
                    Mailto = Mailto.Replace(">", "")
                    Mailcc = email.Cc.ToString.Replace("<", "")
                    Mailcc = Mailcc.Replace(">", "")

                    Emailempfaenger = GetAllEMailAddresses(Mailto)
                    Dim SMTPClient As New LumiSoft.Net.SMTP.Client.SMTP_Client
                    Try
                    Dim Auth As New LumiSoft.Net.AUTH.AUTH_SASL_Client_Login(Mailuser, Passwort)
                    Dim AuthPLAIN As New LumiSoft.Net.AUTH.AUTH_SASL_Client_Plain(Mailuser, Passwort)
                    ' Only "J" selects an SSL connection; any other value connects unencrypted.
                    If SMTP_SSL = "J" Then
                        SMTPClient.Connect(Server, Port_SMTP, True)
                    Else
                        SMTPClient.Connect(Server, Port_SMTP, False)
                    End If

                    Dim size As Long = SMTPClient.MaxAllowedMessageSize
                    Dim methods As String() = SMTPClient.SaslAuthMethods
                    SMTPClient.EhloHelo(Server)
                    SMTPClient.Auth(Auth)
                    Dim authenticated As Boolean = SMTPClient.IsAuthenticated
                    ' The sender is the mail account user, and the serialized length is passed as
                    ' the declared message size.
                    SMTPClient.MailFrom(Mailuser, email_stream.Length)
                    Emailempfaenger = GetAllEMailAddresses(Mailto)
                    ' An empty To or Cc header adds no recipients.
                    If Not Mailto = "" Then
                        For Each rcpt_to_1 As String In Emailempfaenger
                            SMTPClient.RcptTo(rcpt_to_1)
                        Next
                    End If
                    Emailempfaenger_cc = GetAllEMailAddresses(Mailcc)
                    If Not Mailcc = "" Then
                        For Each rcpt_to_2 As String In Emailempfaenger_cc
                            SMTPClient.RcptTo(rcpt_to_2)
                        Next
                    End If


                    SMTPClient.SendMessage(email_stream)

                    AnzahlEmailgesendet = AnzahlEmailgesendet + 1
                    SMTPClient.Disconnect()
                    Finally
                    ' The client is disposed even when a step throws; the exception then reaches
                    ' the outer Catch for this row.
                    SMTPClient.Dispose()
                    End Try


                End If
                reader.Close()
                ' Runs only when no exception occurred in this pass. Both updates go through conn2
                ' and call DBconnect again.
                Call SetOrdner(IDEmailCount)
                Call Set_Email_Status(IDEmailCount, 2)
                ToolStripStatusEmail.Text = "Email " & AnzahlEmailgesendet & " von " & AnzahlEmail & " erfogreich gesendet..."
                ToolStripStatus_Fehler.Visible = False
                ListBox1.Items.Add(Date.Now & "  Email " & AnzahlEmailgesendet & " von " & AnzahlEmail & " erfogreich gesendet...")
            Catch ex As Exception
                ' Fehlversuche is local, so a failed row is skipped only for the rest of this
                ' call; the next timer tick tries it again.
                Fehlversuche = Fehlversuche + 1
                MessageBox.Show(ex.Message, "Fehler beim Senden der Emails!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                reader.Close()
            Finally
                conn.Close()
            End Try

            ' Decremented on success and failure alike, so each row counted at the start is
            ' attempted at most once per call.
            zaehlerEmail = zaehlerEmail - 1
        End While
    End Function


    '########### Empfangen von Email ############################################
    Private Function EmpfangeEmails(ByVal server, ByVal mailuser, ByVal passwort, ByVal Email_Benutzer, ByRef Port_POP, ByVal POP_SSL) As Boolean

        Dim mailblobParam As Object
        Dim subjectParam As Object
        Dim fromParam As Object
        Dim toParam As Object
        Call DBconnect()
        Dim EmailCounter As Integer = 0

        Dim POPClient As New LumiSoft.Net.POP3.Client.POP3_Client
        Dim result As Boolean = False
        Dim crypt As New AEScrypt
        Try
            ' Only "J" selects SSL for POP3.
            If POP_SSL = "J" Then
                POPClient.Connect(server, Port_POP, True)
            Else
                POPClient.Connect(server, Port_POP, False)
            End If
            ' A connection or login failure ends here: a message box, a log line, and an Exit
            ' Function that returns the default False.
            POPClient.Authenticate(mailuser, passwort, True)
        Catch ex As Exception
            MessageBox.Show(Me, "POP3 server returned: " & ex.Message & " !", "Error:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ToolStripStatusEmail.Text = "Keine Verbindung zu " & mailuser & " möglich!"
            ListBox1.Items.Add(Date.Now & "  Keine Verbindung zu " & mailuser & " möglich!")
            POPClient.Disconnect()
            POPClient.Dispose()
            Exit Function
        End Try
        Try
            Dim intMessageCount = POPClient.Messages.Count


            If (intMessageCount > 0) Then

                ToolStripStatusEmail.Text = server & " - Es liegen " & intMessageCount & " Email zum Abholen bereit."
                ListBox1.Items.Add(Date.Now & " " & server & " - Es liegen " & intMessageCount & " Email zum Abholen bereit.")
                ' Each message gets its own Try, so one failed insert does not stop the others.
                For Each POP3_Client_Message As LumiSoft.Net.POP3.Client.POP3_ClientMessage In POPClient.Messages
                    Try
                        Dim Mail As LumiSoft.Net.Mail.Mail_Message = LumiSoft.Net.Mail.Mail_Message.ParseFromByte(POP3_Client_Message.MessageToByte)

                        conn.ConnectionString = DatenbankString
                        cmd.Connection = conn


                        ' Daten aus Email ziehen
                        Dim ms As New System.IO.MemoryStream
                        ' The raw message is copied into a byte array of exactly the stream's
                        ' length. The position is reset first because writing left it at the end.
                        POP3_Client_Message.MessageToStream(ms)
                        Dim blob_grösse As Byte() = New Byte(ms.Length - 1) {}
                        ms.Position = 0
                        ms.Read(blob_grösse, 0, ms.Length)


                        Dim subject As String
                        ' In Visual Basic a String compared with Nothing is also equal when it is
                        ' "", so an empty or missing subject becomes "".
                        If Mail.Subject = Nothing Then
                            subject = ""
                        Else
                            subject = Mail.Subject
                        End If

                        Dim an As String
                        an = Mail.To.ToString
                        ' An empty recipient or sender is stored as a single space.
                        If an = Nothing Then
                            an = " "
                        End If
                        Dim von As String
                        von = Mail.From.ToString
                        If von = Nothing Then
                            von = " "
                        End If

                        Dim Lizenz As New Lizenz
                        Dim LizenzTyp As Integer
                        LizenzTyp = DatenbankID


                        ' The parameter class must match the provider of cmd: 0/16 SQLite, 1/17
                        ' SqlClient, 3/19 MySQL. Types 2 and 18 create no parameter objects here.
                        Select Case LizenzTyp

                            Case 0, 16

                                mailblobParam = New SQLite.SQLiteParameter("@BLOBData", blob_grösse)
                                subjectParam = New SQLite.SQLiteParameter("@Betreff", subject)
                                fromParam = New SQLite.SQLiteParameter("@Von", von)
                                toParam = New SQLite.SQLiteParameter("@Zu", an)

                            Case 1, 17

                                mailblobParam = New SqlClient.SqlParameter("@BLOBData", blob_grösse)
                                subjectParam = New SqlClient.SqlParameter("@Betreff", subject)
                                fromParam = New SqlClient.SqlParameter("@Von", von)
                                toParam = New SqlClient.SqlParameter("@Zu", an)

                            Case 3, 19

                                mailblobParam = New MySql.Data.MySqlClient.MySqlParameter("@BLOBData", blob_grösse)
                                subjectParam = New MySql.Data.MySqlClient.MySqlParameter("@Betreff", subject)
                                fromParam = New MySql.Data.MySqlClient.MySqlParameter("@Von", von)
                                toParam = New MySql.Data.MySqlClient.MySqlParameter("@Zu", an)

                            Case 2

                            Case 18

                        End Select

                        cmd.Parameters.Add(mailblobParam)
                        cmd.Parameters.Add(subjectParam)
                        cmd.Parameters.Add(fromParam)
                        cmd.Parameters.Add(toParam)
                        ' CreateParameter comes from the command itself, so this parameter matches
                        ' whichever provider is in use.
                        Dim priorityParam As Object = cmd.CreateParameter()
                        priorityParam.ParameterName = "@Priority"
                        priorityParam.Value = Mail.Priority & ""
                        cmd.Parameters.Add(priorityParam)
                        cmd.CommandText = Nothing
                        ' New rows get Mark, Status and Ordner '0'. Attachment holds the
                        ' attachment count, Datum and UNIXDatum come from the mail's Date header,
                        ' and Groesse comes from GetStreamSize on the raw stream.
                        cmd.CommandText = "insert into Email " _
                        & "(EquusUser,Attachment,Mark,Status,Mailobject,Datum,UNIXDatum,Von,Nach,Betreff,Groesse,Priority,Ordner)" _
                        & "values('" & Email_Benutzer & "','" & Mail.Attachments.Length & "','0','0',@BLOBData,'" & Mail.Date & "','" & GetTimestamp(Mail.Date) & "',@Von,@Zu,@Betreff,'" _
                        & GetStreamSize(ms) & "',@Priority,'0')"
                        conn.Open()
                        cmd.ExecuteNonQuery()
                        ' Marked only after the insert succeeded, so a message whose insert threw
                        ' stays on the server and is downloaded again on the next poll. POP3
                        ' removes marked messages when the session ends normally.
                        POP3_Client_Message.MarkForDeletion()

                        cmd.Parameters.remove(mailblobParam)
                        cmd.Parameters.remove(subjectParam)
                        cmd.Parameters.remove(fromParam)
                        cmd.Parameters.remove(toParam)
                        cmd.Parameters.remove(priorityParam)

                        EmailCounter = EmailCounter + 1

                    Catch ex As Exception
                        ToolStripStatusEmail.Text = server & " - Fehler bei der Übertragung."
                        ListBox1.Items.Add(Date.Now & " " & server & " - Fehler bei der Übertragung: " & ex.Message)
                    Finally
                        ' cmd is shared, so clearing it in Finally keeps parameters from a failed
                        ' message out of the next insert.
                        cmd.Parameters.Clear()
                        conn.Close()
                    End Try
                    ToolStripStatusEmail.Text = mailuser & " - Email " & EmailCounter & " von " & intMessageCount & " übertragen."
                    ListBox1.Items.Add(Date.Now & " " & mailuser & " - Email " & EmailCounter & " von " & intMessageCount & " übertragen.")

                Next

                ' Set whenever the server had messages, even if some inserts failed.
                result = True
                ToolStripStatusEmail.Text = DateTime.Now & mailuser & " Neue Emails vorhanden."
                ListBox1.Items.Add(DateTime.Now & mailuser & " Neue Emails vorhanden.")
            Else
                ToolStripStatusEmail.Text = Date.Now & " " & mailuser & " Übertragung abgeschlossen."
                ListBox1.Items.Add(Date.Now & " " & mailuser & " Übertragung abgeschlossen.")

            End If
            POPClient.Disconnect()

        Catch ex As Exception
            MessageBox.Show(Me, "Fehler: " & ex.Message, "Fehler beim Download von Emails", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            POPClient.Disconnect()
            POPClient.Dispose()
        End Try

        Return (result)
    End Function

    ''' <summary>
    ''' Sets Ordner to '-2' for one Email row, which removes it from the '-2'-free outbox query in
    ''' SendeEmail. It uses conn2 after its own DBconnect call.
    ''' </summary>
    Public Function SetOrdner(ByVal mailid As String)

        Call DBconnect()


        conn2.ConnectionString = DatenbankString
        cmd2.Connection = conn2
        Try
            conn2.Open()
            cmd2.CommandText = "Update Email set Ordner =  '-2' WHERE ID_Email = '" & mailid & "' ;"
            cmd2.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim automatischen Senden der Emails!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes a numeric status to one Email row; SendeEmail sets 2 after a successful send.
    ''' </summary>
    Public Function Set_Email_Status(ByVal id_email As Integer, ByVal status As Integer)

        Call DBconnect()


        Try
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            cmd2.CommandText = "Update Email set Status =  '" & status & "' WHERE ID_Email = '" & id_email & "' ;"
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim Ändern des Emailstatus!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn2.Close()
        End Try

    End Function

    Private Sub tEmail_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tEmail.Tick

        ' Each tick runs a full cycle of booking, sending and receiving.
        Call Emailabruf()

    End Sub

    Private Sub Emailabruf()
        ' The log is cleared at the start of each cycle, so ListBox1 shows only the latest run.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("---")

        Call DBconnect()

        Dim EquusCRMDatPfad As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
        Dim EquusCRMConfigPfad As String = EquusCRMDatPfad & "\EquusCRMconfig.ini"
        Dim EquusCRMConfig As New INIDatei(EquusCRMConfigPfad)
        Dim EmailLock As Boolean = True
        ' The Locked value from the INI file is converted to Boolean, and a missing key counts as
        ' "False". True, False or a number convert; other text raises an exception here.
        EmailLock = EquusCRMConfig.WertLesen("Email", "Locked", "False", 1024)
        If EmailLock Then
            ToolStripStatusEmail.Text = "Email gesperrt!"
            ListBox1.Items.Add("Email gesperrt!")
        Else
            Dim Lizenz As New Lizenz
            Select Case Lizenz.LizenzTyp
                ' Only these licence types book, send and receive. For any other type the cycle
                ' only leaves "---" in the log.
                Case 0, 3, 16, 19 'Bei den SQLITE und MYSQL Datenbanken

                    ListBox1.Items.Add(Date.Now & " Emailabruf und Postenbuchung gestartet.")
                    ' Recurring entries are booked first, then queued mail is sent, then mail is
                    ' received.
                    Call Auto_Posten_Buchung()
                    Call SendeEmail()
                    Dim haserror As Boolean 'Off=False
                    Dim indexMaxEmail As Integer = 0 ' Max Index Emailkonten
                    Dim indexEmail As Integer = 0
                    Dim crypt As New AEScrypt
                    Dim ServerArray As String()
                    Dim MailuserArray As String()
                    Dim PasswortArray As String()
                    Dim Port_POPArray As String()
                    Dim POP_SSLArray As String()
                    Dim EquusUserArray As String()


                    ' Anzahl der Konten zum Emailabholen auszählen

                    Try

                        conn.ConnectionString = DatenbankString
                        cmd.Connection = conn

                        conn.Open()

                        ' The first pass only counts the active accounts (Status 'J') so the
                        ' arrays can be sized.
                        cmd.CommandText = "SELECT * FROM Email_Konto where Status ='J';"
                        reader = cmd.ExecuteReader()

                        haserror = reader.HasRows
                        If haserror Then
                            While reader.Read()
                                indexMaxEmail = indexMaxEmail + 1
                            End While
                        End If
                        reader.Close()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        conn.Close()
                    End Try

                    ' ReDim takes an upper bound, so each array gets indexMaxEmail + 1 slots. With
                    ' 2 accounts the indexes run from 0 to 2.
                    ReDim ServerArray(indexMaxEmail)
                    ReDim MailuserArray(indexMaxEmail)
                    ReDim PasswortArray(indexMaxEmail)
                    ReDim Port_POPArray(indexMaxEmail)
                    ReDim POP_SSLArray(indexMaxEmail)
                    ReDim EquusUserArray(indexMaxEmail)
                    indexEmail = 0

                    '######################

                    Try

                        conn.ConnectionString = DatenbankString
                        cmd.Connection = conn

                        conn.Open()

                        cmd.CommandText = "SELECT * FROM Email_Konto where Status ='J';"
                        reader = cmd.ExecuteReader()

                        haserror = reader.HasRows
                        If haserror Then

                            While reader.Read()
                                EquusUserArray(indexEmail) = reader.Item("EquusUser")
                                ' Server, user and password are decrypted with that account's
                                ' EquusUser value as the second argument.
                                ServerArray(indexEmail) = crypt.DecryptString(reader.Item("Popserver"), EquusUserArray(indexEmail))
                                MailuserArray(indexEmail) = crypt.DecryptString(reader.Item("Mailuser"), EquusUserArray(indexEmail))
                                PasswortArray(indexEmail) = crypt.DecryptString(reader.Item("Passwort"), EquusUserArray(indexEmail))
                                Port_POPArray(indexEmail) = reader.Item("Port_POP")
                                POP_SSLArray(indexEmail) = reader.Item("POP_SSL")

                                indexEmail = indexEmail + 1
                            End While
                        End If
                        reader.Close()
                        indexEmail = 0

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        conn.Close()
                    End Try


                    ' Calls EmpfangeEmails for indexes 0 to indexMaxEmail - 1. With zero accounts
                    ' 0 > -1 already holds and nothing runs. The returned Boolean is not used.
                    Do Until (indexEmail > (indexMaxEmail - 1))
                        EmpfangeEmails(ServerArray(indexEmail), MailuserArray(indexEmail), PasswortArray(indexEmail), EquusUserArray(indexEmail), Port_POPArray(indexEmail), POP_SSLArray(indexEmail))
                        indexEmail = indexEmail + 1
                    Loop
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Books recurring entries from Posten_Auto into Posten for every day since a row's last check.
    ''' It first gathers all SQL statements while reading, then runs them one by one on conn2.
    ''' </summary>
    Public Function Auto_Posten_Buchung()

        Dim bool_neue_Posten_buchen As Boolean = True
        Dim Berechnen As String
        Dim ID_Mandant As String
        Dim Postentext As String
        Dim Bruttobetrag As String
        Dim ID_Pferd As Integer
        Dim SKNR As String
        Dim Buchungsart As Integer
        Dim Menge As String
        Dim MWST As Integer
        Dim ID_Kontakt As Integer
        Dim ID_Artikel As Integer
        Dim Zahlart As Integer
        Dim [ME] As String
        Dim ListeSQLCommand(9999) As String
        ' Selects rows last checked before today, not yet ended, and already started. All three
        ' bounds use GetTimestamp of today's short date, written as quoted literals.
        Dim SQLCommand As String = "SELECT * FROM Posten_Auto where (LastCheckUNIXDatum <'" & GetTimestamp(System.DateTime.Today.ToShortDateString) & "' and EndetUNIXDatum >= '" & GetTimestamp(System.DateTime.Today.ToShortDateString) & "')" & _
            "and UNIXDatum <='" & GetTimestamp(System.DateTime.Today.ToShortDateString) & "';"
        Dim ID_PA As Integer
        Dim Tag As Integer
        Dim Monat As Integer
        Dim Bruttoeinzel As String
        Dim Nettobetrag As String
        Dim Nettoeinzel As String
        Dim Mahnstufe As String
        Dim RBBrutto_gesamt As String
        Dim RBNetto_gesamt As String
        Dim Rabattsatz As String
        Dim Kostenstelle As String


        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            cmd.CommandText = SQLCommand

            conn.Open()
            Dim i As Integer = 0
            Dim ii As Integer = 0
            ' Runs the query only once. The inner loop sets the flag to False after each row, and
            ' an empty result sets it to False through HasRows.
            While bool_neue_Posten_buchen
                reader = cmd.ExecuteReader()
                bool_neue_Posten_buchen = reader.HasRows
                If bool_neue_Posten_buchen Then
                    While reader.Read()
                        Dim MyLastCheckDatum As Date = reader.Item("LastCheckDatum")
                        ' The first day considered is the day after the last check.
                        MyLastCheckDatum = MyLastCheckDatum.AddDays(1)

                        Berechnen = "J"

                        ID_PA = reader.Item("ID_PA")
                        Tag = reader.Item("Tag")
                        Monat = reader.Item("Monat")
                        Buchungsart = reader.Item("Buchungsart")
                        Menge = reader.Item("Menge")
                        Postentext = reader.Item("Postentext")
                        MWST = reader.Item("MWST")
                        Bruttobetrag = reader.Item("Bruttobetrag")
                        ID_Kontakt = reader.Item("ID_Kontakt")
                        ID_Artikel = reader.Item("ID_Artikel")
                        Zahlart = reader.Item("Zahlart")
                        [ME] = reader.Item("ME")
                        ID_Pferd = reader.Item("ID_Pferd")
                        SKNR = reader.Item("SKNR")
                        ' Overwrites the public Benutzer_ID field with each row's EquusUser, which
                        ' is then written into the booked entry.
                        Benutzer_ID = reader.Item("EquusUser")

                        ' Optional columns that are missing or cannot be converted fall back to
                        ' defaults: "0" for amounts and rate, "B" for the flag, " " for
                        ' Kostenstelle and "1" for ID_Mandant.
                        Try
                            Bruttoeinzel = reader.Item("Bruttoeinzel")
                        Catch ex As Exception
                            Bruttoeinzel = "0"
                        End Try
                        Try
                            Nettobetrag = reader.Item("Nettobetrag")
                        Catch ex As Exception
                            Nettobetrag = "0"
                        End Try


                        Try
                            Nettoeinzel = reader.Item("Nettoeinzel")
                        Catch ex As Exception
                            Nettoeinzel = "0"

                        End Try
                        Try
                            ' Read from Rabatt_Flag and written back into Rabatt_Flag; the
                            ' Mahnstufe column of the new entry always gets '0'.
                            Mahnstufe = reader.Item("Rabatt_Flag")
                        Catch ex As Exception
                            Mahnstufe = "B"

                        End Try

                        Try
                            RBNetto_gesamt = reader.Item("RBNetto_gesamt")
                        Catch ex As Exception
                            RBNetto_gesamt = "0"

                        End Try

                        Try
                            RBBrutto_gesamt = reader.Item("RBBrutto_gesamt")
                        Catch ex As Exception
                            RBBrutto_gesamt = "0"

                        End Try

                        Try
                            Rabattsatz = reader.Item("Rabattsatz")
                        Catch ex As Exception
                            Rabattsatz = "0"

                        End Try
                        Try
                            Kostenstelle = reader.Item("Kostenstelle")
                        Catch ex As Exception
                            Kostenstelle = " "

                        End Try
                        Try
                            ID_Mandant = reader.Item("ID_Mandant")
                        Catch ex As Exception
                            ID_Mandant = "1"

                        End Try

                        ' Walks every day up to and including today. Example: last checked on day
                        ' 2, today is day 5 and Tag is 4. Day 3 queues an update, day 4 an insert
                        ' and an update, and day 5 an update, so four statements are queued.
                        Do Until (MyLastCheckDatum > Date.Today)
                            ' Each day needs at most two slots, so the array grows before it could
                            ' run out. When i reaches 9999 of 10000 slots, it is resized to upper
                            ' bound 20000.
                            If i + 2 > ListeSQLCommand.Length Then ReDim Preserve ListeSQLCommand(ListeSQLCommand.Length * 2)
                            ' Only the exact day number matches. A Tag of 31 books nothing in
                            ' shorter months, and a gap spanning several months books one entry
                            ' for each matching day.
                            If Tag = MyLastCheckDatum.Day Then
                                ' The entry gets Postentyp '4', Status, Mahnstufe and ID '0', and
                                ' Postentext with " month/year" appended. Free text passes through
                                ' SQLText.
                                Dim SQLCommand1 As String = "insert into Posten" _
                                    & "(ID_Pferd,ID_Mandant,Berechnen,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser)" _
                                    & " values('" & ID_Pferd & "','" & ID_Mandant & "','" & Berechnen & "','" & SQLText(Kostenstelle) & "','" & Rabattsatz & "','" & Bruttoeinzel & "','" & Nettobetrag & "','" & Nettoeinzel & "','" & RBBrutto_gesamt & "','" & RBNetto_gesamt & "','" & Mahnstufe & "','" & ID_Artikel & "','" & [ME] & "','" & SKNR & "','" & MyLastCheckDatum.ToShortDateString & "','" & GetTimestamp(CDate(MyLastCheckDatum.ToShortDateString)) & "', '4', '" & Buchungsart & "', '0', '0', " _
                                    & "'" & SQLText(Postentext) & "  " & MyLastCheckDatum.Month & "/" & MyLastCheckDatum.Year & "', '" & Menge & "', '" & MWST & "', '" & Bruttobetrag & "', '" & Zahlart & "', '" & ID_Kontakt & "', '0', '" & Date.Now.ToString & "', '" & Benutzer_ID & "');"
                                ListeSQLCommand(i) = SQLCommand1
                                i = i + 1

                                ' Every processed day queues the same update, setting the last
                                ' check to today so the row is not selected again today.
                                Dim SQLCommand2 As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & GetTimestamp(CDate(Date.Now.ToShortDateString)) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                ListeSQLCommand(i) = SQLCommand2
                                i = i + 1
                            Else
                                Dim SQLCommand2 As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & GetTimestamp(CDate(Date.Now.ToShortDateString)) & "' WHERE ID_PA = '" & ID_PA & "' ;"
                                ListeSQLCommand(i) = SQLCommand2
                                i = i + 1
                            End If
                            MyLastCheckDatum = MyLastCheckDatum.AddDays(1)
                        Loop
                        bool_neue_Posten_buchen = False
                    End While
                    reader.Close()
                    ListBox1.Items.Add(Date.Now & " Automatische Posten wurden gebucht.")
                Else
                    reader.Close()
                    ListBox1.Items.Add(Date.Now & " Die Posten wurden bereits gebucht.")
                End If
            End While
            
            ' All reading is finished and conn is closed before any write, and the writes go
            ' through conn2.
            conn.close()
            reader.Close()
            Try

                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2
                conn2.Open()
                ' The statements run in queue order without a transaction. On an error, the
                ' statements already run stay applied and the rest are dropped; the message shows
                ' the last ID_PA read.
                While ii < i

                    cmd2.CommandText = ListeSQLCommand(ii)
                    cmd2.ExecuteNonQuery()
                    ii = ii + 1
                End While

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Auto_Posten_Buchung Schreiben Posten - " & ID_PA, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                conn2.Close()
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message & " bei Posten: " & Postentext, "Fehler: Auto_Posten_Buchung - " & ID_PA, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Prepares text for a quoted SQL literal by doubling single quotes, so O'Neil becomes O''Neil.
    ''' For MySQL types 3 and 19 it also doubles backslashes, so a\b becomes a\\b.
    ''' </summary>
    Private Function SQLText(ByVal wert As String) As String
        If DatenbankID = 3 OrElse DatenbankID = 19 Then wert = wert.Replace("\", "\\")
        Return wert.Replace("'", "''")
    End Function
End Class
