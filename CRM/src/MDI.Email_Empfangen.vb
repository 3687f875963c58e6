' Downloads mail from the active POP3 accounts into the Email database table on a background
' worker, and updates the folder and status of stored mails. Accounts are fetched only under a
' SQLite license type. A timer starts the worker, and the worker stops that timer. The worker then
' books postings, sends outgoing mail, reads the active accounts with decrypted credentials and
' calls EmpfangeEmails once per account. The completion handler restarts the timer and reloads the
' mail views. EmpfangeEmails uses conn and cmd, the two update methods use conn2 and cmd2, and
' each opens and closes its connection around its statements.
Imports System.IO
Imports System.Threading
Imports SqlDb = System.Data.SqlClient
Imports MySqlDb = MySql.Data.MySqlClient

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared As Object, so every call on these is late-bound and the same code drives whichever
    ''' provider's connection, command and reader object they hold.
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader As Object

    ''' <summary>
    ''' Returns True whenever the mailbox held at least one message, even if some inserts failed.
    ''' Returns False after a connect or login failure, or when the mailbox is empty. A POP_SSL
    ''' value of "J" selects SSL and any other value a plain connection; Port_POP goes through CInt.
    ''' </summary>
    Private Function EmpfangeEmails(ByVal server, ByVal mailuser, ByVal passwort, ByVal Email_Benutzer, ByRef Port_POP, ByVal POP_SSL) As Boolean
        Dim counter As Integer = 0
        Dim pop3 As New LumiSoft.Net.POP3.Client.POP3_Client
        Dim boolEmail As Boolean = False
        Dim aesc As New AEScrypt

        'Verbinde zum POP Server
        Try
            If POP_SSL = "J" Then
                pop3.Connect(server, CInt(Port_POP), True)
            Else
                pop3.Connect(server, CInt(Port_POP), False)
            End If

            pop3.Authenticate(mailuser, passwort, True)
        Catch ex As Exception
            ' On this path boolEmail is never set, so the function returns False. The send/receive
            ' button is re-enabled so the user can retry.
            MessageBox.Show(Me, "POP3 server returned: " + ex.Message + " !", "Error:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Email.ToolStripButton_Senden_Empfangen.Enabled = True
            ToolStripStatusEmail.Text = "Keine Verbindung zu " & mailuser & " möglich!"
            pop3.Disconnect()
            pop3.Dispose()
            Email.Refresh()
            Exit Function
        End Try

        ' Download Emails
        Try
            Dim MessageCount As Integer = pop3.Messages.Count()

            ' The bar runs from 0 to MessageCount + 1 and each pass sets it to counter + 1.
            ' Example: 3 messages give a maximum of 4, and three successful inserts set the value
            ' to 2, 3 and 4. A failed message repeats the previous value.
            ToolStripProgressBar1.Maximum = (MessageCount + 1)
            If MessageCount > 0 Then
                ToolStripStatusEmail.Text = server & " - Es liegen " & MessageCount & " Email zum Abholen bereit."

                For Each message As LumiSoft.Net.POP3.Client.POP3_ClientMessage In pop3.Messages
                    ' Parsing sits outside the inner Try. An unparsable message ends the whole
                    ' loop through the outer Catch, and messages already marked are still removed
                    ' at Disconnect.
                    Dim mail As LumiSoft.Net.Mail.Mail_Message = LumiSoft.Net.Mail.Mail_Message.ParseFromByte(message.MessageToByte)

                    ' conn is shared and reopened for every message, so connection string and
                    ' command binding are set again on each pass.
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    Try
                        Dim blob As Byte()
                        Dim mStream As New MemoryStream()

                        ' Copies the raw message into a byte array. The ReDim uses Length - 1
                        ' because VB array bounds are inclusive, so 2048 bytes give blob(0 To
                        ' 2047). Position is reset to 0 so the Read starts at the first byte.
                        message.MessageToStream(mStream)
                        ReDim blob(mStream.Length - 1)
                        mStream.Position = 0
                        mStream.Read(blob, 0, CInt(mStream.Length))
                        Dim paramBlob, paramBetreff, paramFrom, paramTo As Object
                        ' Daten Abhängig von der Lizenz füllen

                        Dim mBetreff As String
                        ' A missing subject, recipient or sender is stored as an empty string
                        ' rather than a database null.
                        If mail.Subject = Nothing Then
                            mBetreff = ""
                        Else
                            mBetreff = mail.Subject
                        End If

                        Dim mTo As String = If(mail.To Is Nothing, "", mail.To.ToString)
                        Dim mfrom As String = If(mail.From Is Nothing, "", mail.From.ToString)

                        Dim lic As New Lizenz


                        ' Only the parameter class depends on the database type. The placeholder
                        ' names stay the same, so one SQL text serves all three providers.
                        Select Case DatenbankID
                            Case Lizenz_Server.SQLite, Lizenz_Server.SQLiteVersion1Theke

                                Dim paramBLOBData As New System.Data.SQLite.SQLiteParameter("@BLOBData", blob)
                                Dim paramBetreff1 As New System.Data.SQLite.SQLiteParameter("@Betreff", mBetreff)
                                Dim paramFrom1 As New System.Data.SQLite.SQLiteParameter("@Von", mfrom)
                                Dim paramTo1 As New System.Data.SQLite.SQLiteParameter("@Zu", mTo)
                                paramBlob = paramBLOBData
                                paramBetreff = paramBetreff1
                                paramFrom = paramFrom1
                                paramTo = paramTo1

                            Case Lizenz_Server.MSSQL, Lizenz_Server.MSSQLVersion1Theke

                                Dim paramBLOBData As New SqlDb.SqlParameter("@BLOBData", blob)

                                Dim paramBetreff1 As New SqlDb.SqlParameter("@Betreff", mBetreff)
                                Dim paramFrom1 As New SqlDb.SqlParameter("@Von", mfrom)
                                Dim paramTo1 As New SqlDb.SqlParameter("@Zu", mTo)
                                paramBlob = paramBLOBData
                                paramBetreff = paramBetreff1
                                paramFrom = paramFrom1
                                paramTo = paramTo1

                            Case Lizenz_Server.MySQL, Lizenz_Server.MySQLVersion1Theke


                                Dim paramBLOBData As New MySqlDb.MySqlParameter("@BLOBData", blob)
                                Dim paramBetreff1 As New MySqlDb.MySqlParameter("@Betreff", mBetreff)
                                Dim paramFrom1 As New MySqlDb.MySqlParameter("@Von", mfrom)
                                Dim paramTo1 As New MySqlDb.MySqlParameter("@Zu", mTo)
                                paramBlob = paramBLOBData
                                paramBetreff = paramBetreff1
                                paramFrom = paramFrom1
                                paramTo = paramTo1
                        End Select
                        cmd.Parameters.Add(paramBlob)
                        cmd.Parameters.Add(paramBetreff)
                        cmd.Parameters.Add(paramFrom)
                        cmd.Parameters.Add(paramTo)

                        ' CreateParameter makes the command produce its own provider's parameter
                        ' type, so these two need no Select Case. Appending "" turns Nothing into
                        ' an empty string.
                        Dim paramUser As Object = cmd.CreateParameter()
                        paramUser.ParameterName = "@EquusUser"
                        paramUser.Value = Email_Benutzer & ""
                        Dim paramPriority As Object = cmd.CreateParameter()
                        paramPriority.ParameterName = "@Priority"
                        paramPriority.Value = mail.Priority & ""
                        cmd.Parameters.Add(paramUser)
                        cmd.Parameters.Add(paramPriority)

                        'Wert einfügen:
                        cmd.CommandText = Nothing
                        ' Attachment count, date, timestamp and size are concatenated into the SQL
                        ' as quoted literals, while Mark, Status and Ordner start at '0'. Only the
                        ' parameters carry text from the message itself.
                        cmd.CommandText = "insert into Email (EquusUser,Attachment,Mark,Status,Mailobject,Datum,UNIXDatum,Von,Nach,Betreff,Groesse,Priority,Ordner)values(@EquusUser,'" & mail.Attachments.Length & "','0','0',@BLOBData,'" & mail.Date & "','" & GetTimestamp(mail.Date) & "',@Von,@Zu,@Betreff,'" & GetStreamSize(mStream) & "',@Priority,'0')"
                        conn.Open()

                        'sql senden
                        cmd.ExecuteNonQuery()

                        counter = counter + 1
                        ' A message is marked only after its insert succeeded. Under POP3,
                        ' deletion takes effect when the session ends through Disconnect, so a
                        ' message that failed to store stays on the server for the next run.
                        message.MarkForDeletion()

                        ' cmd is reused for the next message, so its parameters are removed here,
                        ' or cleared in the Catch, to keep the next Add from repeating names.
                        cmd.Parameters.remove(paramBlob)
                        cmd.Parameters.remove(paramBetreff)
                        cmd.Parameters.remove(paramFrom)
                        cmd.Parameters.remove(paramTo)
                        cmd.Parameters.remove(paramUser)
                        cmd.Parameters.remove(paramPriority)
                    Catch ex As Exception
                        cmd.Parameters.Clear()
                        ToolStripStatusEmail.Text = server & " - Fehler bei der Übertragung."
                        MessageBox.Show(ex.Message, server & " - Fehler bei der Übertragung.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally

                        ' Closing in Finally lets the next iteration's Open succeed after a failed
                        ' insert.
                        conn.Close()
                    End Try
                    ToolStripStatusEmail.Text = server & " - Email " & counter & " von " & MessageCount & " übertragen."

                    ToolStripProgressBar1.Value = (counter + 1)
                    ToolStripProgressBar1.ProgressBar.Refresh()
                Next
                ' Set whenever the mailbox had messages, regardless of how many were stored.
                boolEmail = True
                ToolStripStatusEmail.Text = Date.Now & " Neue Emails vorhanden."
            Else
                ToolStripStatusEmail.Text = Date.Now & " Übertragung abgeschlossen."
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
                ToolStripProgressBar1.ProgressBar.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, "Fehler: " & ex.Message, "Fehler beim Download von Emails", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Disconnect runs in its own Try so Dispose still happens when the session cannot be ended
        ' cleanly.
        Try
            pop3.Disconnect()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim Download von Emails", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pop3.Dispose()
        End Try
        EmpfangeEmails = boolEmail
    End Function

    ''' <summary>
    ''' Moves one mail to folder '-2' by binding its id as a parameter. Declared as a Function
    ''' without a return value, so callers get Nothing.
    ''' </summary>
    Public Function SetOrdner(ByVal mailid As String)
        Dim paramID As Object = Nothing
        Try
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            paramID = cmd2.CreateParameter()
            paramID.ParameterName = "@ID_Email"
            paramID.Value = mailid & ""
            cmd2.Parameters.Add(paramID)
            cmd2.CommandText = "Update Email set Ordner =  '-2' WHERE ID_Email = @ID_Email ;"
            cmd2.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim automatischen Senden der Emails!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            ' The Nothing check covers a failure before the parameter was created. Removing it
            ' keeps cmd2 free of a stale @ID_Email for the next statement.
            If paramID IsNot Nothing AndAlso cmd2.Parameters.Contains(paramID) Then cmd2.Parameters.Remove(paramID)
            conn2.Close()

        End Try
    End Function

    ''' <summary>
    ''' Both arguments are Integers, so the concatenated SQL holds only digits and an optional sign.
    ''' </summary>
    Public Function Set_Email_Status(ByVal id_email As Integer, ByVal status As Integer)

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

#Region "Email"
    Private Sub ToolStripButton_Nav_Email_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Nav_Email.Click
        Email.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    ''' <summary>
    ''' The worker stops this timer and RunWorkerCompleted restarts it, so ticks don't start a
    ''' second run while one is busy.
    ''' </summary>
    Private Sub tEmail_Tick(sender As Object, e As EventArgs) Handles tEmail.Tick
        If tEmailflag Then
            bgw_email.RunWorkerAsync()
        End If
    End Sub

    Private Sub bgw_email_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgw_email.DoWork
        ' Lets the worker thread write to the status bar, progress bar and Email form directly.
        ' RunWorkerCompleted turns the check back on.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        'abrufen wie viele ungelesene Emails da sind
        temp_BGemail_übersicht = My.Settings.Count_unread_Emails
        Dim ApplicationDataPath As String = System.Environment.GetFolderPath(
            System.Environment.SpecialFolder.CommonApplicationData)
        Dim ConfigDatei As String = ApplicationDataPath & "\EquusCRMconfig.ini"
        Dim inif As New INIDatei(ConfigDatei)
        Dim EmailGesperrt As Boolean = True
        ' The INI value is read as text with default "False" and converted to Boolean on
        ' assignment, so a missing key means unlocked.
        EmailGesperrt = inif.WertLesen("Email", "Locked", "False", 1024)
        tEmail.Stop()
        Dim lic As New Lizenz

        ' Only the SQLite license types do any work here. The MySQL case is empty, and other types
        ' match no case.
        Select Case lic.LizenzTyp()
            Case Lizenz_Server.SQLite, Lizenz_Server.SQLiteVersion1Theke
                Dim PI As New PostenInfo
                ' The automatic posting booking runs before the lock check, so it happens even
                ' while email is locked.
                PI.Auto_Posten_Buchung()
                If EmailGesperrt = True Then
                    ToolStripStatusEmail.Text = "Email gesperrt!"
                    Exit Sub
                End If
                SendeEmail()
                Dim boolEmail As Boolean = False
                Dim EmpfangeEmail As Boolean = False

                Dim rows, aktuellerindex As Integer
                rows = 0
                aktuellerindex = 0
                Dim aesc As New AEScrypt
                Dim Server(), Benutzer(), Passwort(), Port_POP(), POP_SSL(), Email_Benutzer() As String
                'anzahl anpassen:
                Try
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    ' This first pass only counts the active accounts to size the arrays.
                    cmd.CommandText = "SELECT * FROM Email_Konto where Status ='J';"
                    reader = cmd.ExecuteReader
                    boolEmail = reader.HasRows
                    If boolEmail = True Then
                        While reader.Read
                            rows = rows + 1
                        End While
                    End If
                    reader.Close()
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    conn.Close()
                End Try
                '1. Array größe anpassen:

                ReDim Server(rows), Benutzer(rows), Passwort(rows), Port_POP(rows), POP_SSL(rows), Email_Benutzer(rows)
                ' The ReDim uses rows as upper bound, giving rows + 1 slots. Example: rows = 2
                ' gives slots 0 to 2, this pass fills 0 and 1, and slot 2 stays Nothing.
                Try
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    cmd.CommandText = "SELECT * FROM Email_Konto where Status ='J';"
                    reader = cmd.ExecuteReader
                    boolEmail = reader.HasRows
                    If boolEmail = True Then
                        While reader.Read

                            Email_Benutzer(aktuellerindex) = reader("EquusUser")
                            ' Server, login and password are stored encrypted and decrypted with
                            ' the account's EquusUser value as the key argument.
                            Server(aktuellerindex) = aesc.DecryptString(reader("Popserver"), Email_Benutzer(aktuellerindex))
                            Benutzer(aktuellerindex) = aesc.DecryptString(reader("Mailuser"), Email_Benutzer(aktuellerindex))
                            Passwort(aktuellerindex) = aesc.DecryptString(reader("Passwort"), Email_Benutzer(aktuellerindex))

                            Port_POP(aktuellerindex) = reader("Port_POP")
                            POP_SSL(aktuellerindex) = reader("POP_SSL")

                            aktuellerindex += 1
                        End While
                    End If
                    reader.Close()
                    aktuellerindex = 0
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    conn.Close()
                End Try
                If EmailGesperrt = True Then
                    ToolStripStatusEmail.Text = "Email gesperrt!"
                    Exit Sub
                End If

                ' Runs for indices 0 through rows - 1, and not at all when rows is 0.
                ' EmpfangeEmail is overwritten on each pass, so only the last account's result
                ' remains.
                Do While Not aktuellerindex > rows - 1


                    'Emailempfang hier

                    EmpfangeEmail = EmpfangeEmails(Server(aktuellerindex), Benutzer(aktuellerindex), Passwort(aktuellerindex), Email_Benutzer(aktuellerindex), Port_POP(aktuellerindex), POP_SSL(aktuellerindex))
                    aktuellerindex = aktuellerindex + 1


                Loop

                'Emailempfang ende

            Case Lizenz_Server.MySQL, Lizenz_Server.MySQLVersion1Theke
        End Select
    End Sub

    ''' <summary>
    ''' A percentage below 100 locks the send/receive button and reloads both mail views, and 100
    ''' unlocks it. Any exception also unlocks the button so it cannot stay disabled.
    ''' </summary>
    Private Sub bgw_email_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw_email.ProgressChanged
        Try
            ToolStripProgressBar1.Visible = True


        Catch ex As Exception

        End Try
        Try
            If e.ProgressPercentage < 100 Then
                Email.ToolStripButton_Senden_Empfangen.Enabled = False
                Email.LadeEmailÜbersicht(Email.Ordner)
                Übersicht_Email.LadeEmailÜbersicht()
            Else
                Email.ToolStripButton_Senden_Empfangen.Enabled = True
            End If
        Catch ex As Exception
            Email.ToolStripButton_Senden_Empfangen.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker ends. It restores the cross-thread check, hides the
    ''' bar, restarts the timer and reloads both mail views.
    ''' </summary>
    Private Sub bgw_email_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw_email.RunWorkerCompleted
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True
        ToolStripProgressBar1.Visible = False
        tEmail.Start()
        Email.LadeEmailÜbersicht(Email.Ordner)
        Übersicht_Email.LadeEmailÜbersicht()

        If My.Settings.Count_unread_Emails > temp_BGemail_übersicht Then
        End If
    End Sub
#End Region
End Class
