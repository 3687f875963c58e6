' Handles part of the main window's work: rebuilding the finance navigation menu with plugin
' entries, opening docked views, hanging up phone calls, naming a caller from the contact table,
' and sending queued emails over SMTP. Every database step uses connection, command and reader
' objects declared outside these methods, and each method opens and closes that one connection
' itself, so these methods must not run while another still holds it. TelefonKontakt leaves the
' caller's contact ID in the label's Tag, and the contact card button reads it back from there.
Imports MySql.Data
Imports CRM.Global_Variablen
Imports System.IO
Imports System.Threading.Thread
Imports ReportPrinting

Imports JalriZa.AESCrypt
Imports Ionic
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the drop-down from scratch on each opening, so the saved base items come first and
    ''' the plugin items fetched under key 7000 follow them.
    ''' </summary>
    Private Sub ToolStripSplitButton_Nav_Finanzen_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripSplitButton_Nav_Finanzen.DropDownOpening
        ' Menüpind aus den Pluginmenus
        ' suchen
        Dim toolstripmenulistNAV1019 As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(7000)

        Dim menuneu As List(Of ToolStripMenuItem) = New List(Of ToolStripMenuItem)

        For Each item As ToolStripMenuItem In ToolStripSplitButton_Nav_Finanzen.DropDownItems
            Try

                menuneu.Add(item)


            Catch ex As Exception

            End Try

        Next


        ' Clearing before adding keeps repeated openings from stacking the same items again.
        ToolStripSplitButton_Nav_Finanzen.DropDownItems.Clear()

        ToolStripSplitButton_Nav_Finanzen.DropDownItems.AddRange(menulist_NAV_Finanzen_old.ToArray)

        ToolStripSplitButton_Nav_Finanzen.DropDownItems.AddRange(toolstripmenulistNAV1019.ToArray)


    End Sub

    Private Sub StallplanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Stallplan.Click
        ' Views open as document tabs in the main dock panel.
        Pferde_Bestand_Grafik.Show(DockPanel_Standardansicht, DockState.Document)

    End Sub

    Private Sub ToolStripButton_Nav_Kalender_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Nav_Kalender.Click
        Kalender.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub
    ''' <summary>
    ''' When AuflegenID is zero, DisconnectCall is passed that zero and no buttons change. Otherwise
    ''' the call held in AnnahmeID is dropped and the answer button and the contact form's dial
    ''' buttons are enabled again.
    ''' </summary>
    Private Sub ToolStripButton_Telefon_Auflegen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Telefon_Auflegen.Click
        Try

            If AuflegenID = 0 Then
                myPhoner.DisconnectCall(AuflegenID)
            Else
                If (AuflegenID <> 0) Then
                    myPhoner.DisconnectCall(AnnahmeID)
                    ToolStripButton_Telefon_Annehmen.Enabled = True
                    Kontakt.Butt_Kontakt_Handy.Enabled = True
                    Kontakt.Butt_Kontakt_Telefon.Enabled = True
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Matches the number as a substring of either stored number: "12345" becomes "%12345%", which
    ''' also hits "+49 12345 678". With several hits, only the first row of the Status-descending
    ''' order is used. The function sets no return value.
    ''' </summary>
    Private Function TelefonKontakt(Telefonnummer As String)
        Try


            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()


            cmd.CommandText = "SELECT ID_Kontakt,Namen,Telefon,Handy,Status from Kontakt WHERE Telefon like @Telefonnummer OR Handy like @Telefonnummer order by Status desc;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Telefonnummer", "%" & Telefonnummer & "%")
            reader = cmd.ExecuteReader
            Dim anzahldatensätze As Boolean = reader.HasRows()
            If anzahldatensätze Then

                reader.Read()
                ToolStripLabel_Telefon_Name.Text = reader("Namen")
                ToolStripLabel_Telefon_Name.Tag = reader("ID_Kontakt")

            Else
                ' A Tag of 0 is the marker that ToolStripBut_Telefon_Kontaktkarte_Click checks to
                ' do nothing.
                ToolStripLabel_Telefon_Name.Text = "Anrufer unbekannt!"
                ToolStripLabel_Telefon_Name.Tag = 0

            End If
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
            reader.Close()
        End Try

    End Function

    Private Sub ToolStripBut_Telefon_Kontaktkarte_Click(sender As Object, e As EventArgs) Handles ToolStripBut_Telefon_Kontaktkarte.Click

        ' Tag is 0 when the last lookup found no contact, so no card is opened.
        If ToolStripLabel_Telefon_Name.Tag = 0 Then Exit Sub
        Kontakt.Show(DockPanel_Standardansicht, DockState.Document)
        ' The ID must be set before KontaktDetails, which loads the details shown on the card.
        Kontakt.id(ToolStripLabel_Telefon_Name.Tag)
        Kontakt.KontaktDetails()

    End Sub


    ''' <summary>
    ''' Counts the rows with Ordner '-1' once. It then runs that many passes, and each pass sends
    ''' the oldest such row by UNIXDatum that has not failed in this call. Mails queued after the
    ''' count wait for the next call.
    ''' </summary>
    Public Function SendeEmail()

        ' Status-bar error and progress text are cleared before counting starts.
        ToolStripStatus_Fehler.Visible = False
        ToolStripStatusEmail.Text = " "

        Dim MailID As Integer = 0
        Dim EmailsG As Integer = 0
        Dim EmailsG2 As Integer = 0
        Dim Zaehler As Integer = 0
        Dim Fehlversuche As Integer = 0
        Dim aesc As New AEScrypt
        Datenbank = DatenbankString
        Try
            conn.ConnectionString = Datenbank
            cmd.Connection = conn
            conn.Open()

            ' Only the IDs are read here; the count sets how many send passes follow and the total
            ' shown in the status text.
            cmd.CommandText = "SELECT ID_Email FROM Email where Ordner = '-1';"
            reader = cmd.ExecuteReader
            Dim anzahldatensätze As Boolean = reader.HasRows()
            If anzahldatensätze Then

                Do While reader.Read
                    Zaehler = Zaehler + 1
                Loop


            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim beim Auszählen der zu sendenden Emails!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()


        Finally
            conn.Close()
        End Try
        EmailsG = Zaehler

        ' Zaehler is decreased after every pass whether the send worked or not, so the loop makes
        ' exactly as many passes as rows were counted.
        Do While Zaehler > 0
            ' Declared per pass as Nothing so that Finally disposes only a client that was
            ' actually created.
            Dim smtp As LumiSoft.Net.SMTP.Client.SMTP_Client = Nothing
            Try

                conn.ConnectionString = Datenbank
                cmd.Connection = conn
                conn.Open()

                cmd.CommandText = "SELECT * FROM Email where Ordner = '-1' order by UNIXDatum;"
                reader = cmd.ExecuteReader
                ' Rows that already failed in this call are passed over.
                Dim anzahldatensätze As Boolean = reader.Read()
                ' With Fehlversuche = 2, Read is called twice more and the third row is used; if
                ' fewer rows exist, anzahldatensätze ends False and nothing is sent.
                For Fehler As Integer = 1 To Fehlversuche
                    If anzahldatensätze Then anzahldatensätze = reader.Read()
                Next
                If anzahldatensätze Then
                    ToolStripStatusEmail.Text = "Sende Email..."

                    ' The stored message is parsed and written back into ms. Position is reset to
                    ' 0 so SendMessage reads from the start, and ms.Length gives the size passed
                    ' to MailFrom.
                    Dim Eintrag_Email As Byte() = reader("Mailobject")
                    Dim Stream As MemoryStream = New MemoryStream(Eintrag_Email)
                    Dim Mail As LumiSoft.Net.Mail.Mail_Message = LumiSoft.Net.Mail.Mail_Message.ParseFromStream(Stream)
                    Dim ms As New MemoryStream
                    Mail.ToStream(ms, Nothing, Nothing)
                    ms.Position = 0


                    MailID = reader("ID_Email")
                    'account....
                    Dim nutzer = reader("EquusUser")
                    ' The row's EquusUser value is the key used to decrypt server, login and
                    ' password.
                    Dim server = aesc.DecryptString(reader("Server"), nutzer)
                    Dim benutzer As String = aesc.DecryptString(reader("Mailuser"), nutzer)
                    Dim passwort As String = aesc.DecryptString(reader("Passwort"), nutzer)
                    Dim sll As String = reader("SMTP_SSL")
                    Dim port As String = reader("Port_SMTP")

                    Dim _To As String
                    _To = Mail.To.ToString
                    _To = _To.Replace("<", "")
                    _To = _To.Replace(">", "")

                    Dim _Cc As String
                    _Cc = Mail.Cc.ToString
                    _Cc = _Cc.Replace("<", "")
                    _Cc = _Cc.Replace(">", "")

                    Dim allTo As List(Of String) = Funktionen.GetAllEMailAddresses(_To)

                    smtp = New LumiSoft.Net.SMTP.Client.SMTP_Client()
                    Dim auth As New LumiSoft.Net.AUTH.AUTH_SASL_Client_Login(benutzer, passwort)
                    Dim authP As New LumiSoft.Net.AUTH.AUTH_SASL_Client_Plain(benutzer, passwort)



                    ' Only the value "J" in SMTP_SSL selects an SSL connection.
                    If sll = "J" Then
                        smtp.Connect(server, port, True)
                    Else
                        smtp.Connect(server, port, False)
                    End If

                    Dim maxallowed As Long
                    maxallowed = smtp.MaxAllowedMessageSize

                    Dim SaslAuthMethods As String()
                    SaslAuthMethods = smtp.SaslAuthMethods

                    ' The steps must run in this order: connect, EHLO, LOGIN authentication, MAIL
                    ' FROM, one RCPT TO per address, then the message data.
                    smtp.EhloHelo(server)

                    smtp.Auth(auth)

                    Dim kontrolle As Boolean = smtp.IsAuthenticated

                    ' The envelope sender is the decrypted login name, not the message's From
                    ' header.
                    smtp.MailFrom(benutzer, ms.Length)

                    allTo = Funktionen.GetAllEMailAddresses(_To)
                    ' An empty To or Cc field sends no RCPT TO for that field.
                    If Not _To = "" Then
                        For Each rcpt As String In allTo
                            smtp.RcptTo(rcpt)
                        Next
                    End If

                    Dim allCc As List(Of String) = Funktionen.GetAllEMailAddresses(_Cc)
                    If Not _Cc = "" Then
                        For Each rcpt As String In allCc
                            smtp.RcptTo(rcpt)
                        Next
                    End If

                    smtp.SendMessage(ms)
                    ' Counts only successful sends, for the "von" progress text.
                    EmailsG2 = EmailsG2 + 1

                    smtp.Disconnect()
                    smtp.Dispose()


                End If
                reader.Close()

                ' Reached only if nothing above threw, so a failed send leaves the row's folder
                ' and status as they were.
                SetOrdner(MailID)
                Set_Email_Status(MailID, 2)

                ToolStripStatusEmail.Text = "Email " & EmailsG2 & " von " & EmailsG & " erfogreich gesendet..."
                ToolStripStatus_Fehler.Visible = False

            Catch ex As Exception
                ' Raising Fehlversuche makes later passes skip one more row at the head of the
                ' queue. The Email form's send/receive button is enabled again so the user can
                ' retry.
                Fehlversuche = Fehlversuche + 1
                ToolStripStatus_Fehler.Visible = True
                ToolStripStatus_Fehler.Text = ex.Message

                ToolStripStatusEmail.Text = "Fehler beim Senden von Emails! -->"
                reader.Close()
                Email.ToolStripButton_Senden_Empfangen.Enabled = True
                Email.Refresh()


            Finally
                conn.Close()
                ' Disposes the client after failures too; on success it was already disposed after
                ' Disconnect.
                If smtp IsNot Nothing Then smtp.Dispose()
            End Try

            Zaehler = Zaehler - 1
        Loop


    End Function



End Class
