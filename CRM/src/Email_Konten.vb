' Manages the signed-in user's e-mail accounts in the Email_Konto table through a form: a grid
' lists the accounts, a detail group edits one, and buttons insert, update, delete, mark as
' default or send a test message. The Load handler calls DBconnect to get the shared connection
' and command objects, then fills the grid. A double-click stores the row's key in ID_Konto and
' loads its details, and every later update, delete or default change acts on that stored key.
' Server names, login and password pass through AEScrypt with MDI.Benutzer_ID when saved and when
' loaded. Each database method opens the shared connection, resets cmd's parameters, runs its
' statements, closes the connection in Finally and usually reloads the grid.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Public Class Email_Konten
    Dim KontaktStatusFlag As Boolean
    ''' <summary>
    ''' Holds the key of the selected account as text; ButNeuerKontakt_Click sets it to 0 for a new
    ''' account that has no row yet.
    ''' </summary>
    Dim ID_Konto As String = 0
    Dim Status As String
    Dim index As Integer
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)


    ''' <summary>
    ''' Late-bound database objects filled by DBconnect; every handler below uses conn, cmd and
    ''' reader, so DBconnect must have run, as the Load handler ensures, before any of them.
    ''' </summary>
    Public conn
    Public conn2
    Public cmd
    Public cmd2
    Public reader
    Public reader2
    Public DatenbankString As String
    Public Datenbank As String

    ''' <summary>
    ''' Copies the connection, command and reader objects and the connection string from a new
    ''' DBinterface into the fields; it returns no value and callers ignore the result.
    ''' </summary>
    Public Function DBconnect()
        Dim _DBinterface As New DBinterface
        conn = _DBinterface.Connection_1()
        cmd = _DBinterface.Command_1()
        reader = _DBinterface.DataReader_1()
        conn2 = _DBinterface.Connection_2()
        cmd2 = _DBinterface.Command_2()
        reader2 = _DBinterface.DataReader_2()
        DatenbankString = _DBinterface.Datenbankstring()
    End Function

    ''' <summary>
    ''' Appends one parameter to the shared cmd without clearing, so each caller clears
    ''' cmd.Parameters first and adds parameters in the order their placeholders appear in the SQL,
    ''' which keeps binding correct for providers such as OleDb that bind by position.
    ''' </summary>
    Private Sub SetzeParameter(ByVal Name As String, ByVal Wert As Object)
        Dim Parameter = cmd.CreateParameter()
        Parameter.ParameterName = Name
        Parameter.Value = Wert
        cmd.Parameters.Add(Parameter)
    End Sub

    ''' <summary>
    ''' Order matters: the connection objects and string must exist before the list query runs. The
    ''' detail group stays disabled until a row is double-clicked or New is pressed.
    ''' </summary>
    Private Sub main_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        DBconnect()
        Datenbank = DatenbankString
        GroupBox1.Enabled = False
        LadeKontoListe()
    End Sub
    ''' <summary>
    ''' Sets the selected account key from outside the form; the Integer is stored as text in
    ''' ID_Konto.
    ''' </summary>
    Public Function id(ByVal ID_mdi As Integer)
        ID_Konto = ID_mdi
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the current user's rows: four text columns, of which only the name is
    ''' visible, plus two image columns showing a tick or cross for Status and Standard.
    ''' </summary>
    Public Function LadeKontoListe()
        DataGridKontaktListe.Rows.Clear()
        ' Setting ColumnCount to 4 removes the two image columns inserted by a previous call, so
        ' repeated reloads do not stack extra columns.
        DataGridKontaktListe.ColumnCount = 4

        With Me.DataGridKontaktListe
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(2).Name = "Standard"
            .Columns(3).Name = "Status"

            .Columns(0).Visible = False
            .Columns(1).Width = 150
            .Columns(2).Visible = False
            .Columns(3).Visible = False

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

        Dim imagecolumn As New DataGridViewImageColumn
        ' The image columns sit at indexes 4 and 5, and the loop below fills Cells(4) and Cells(5)
        ' by index, so these positions must stay in step with it.
        DataGridKontaktListe.Columns.Insert(4, imagecolumn)
        DataGridKontaktListe.Columns(4).Width = 20
        DataGridKontaktListe.Columns(4).Name = "A"
        DataGridKontaktListe.Columns(4).DisplayIndex = 4

        Dim imagecolumn2 As New DataGridViewImageColumn
        DataGridKontaktListe.Columns.Insert(5, imagecolumn2)
        DataGridKontaktListe.Columns(5).Width = 20
        DataGridKontaktListe.Columns(5).Name = "S"
        DataGridKontaktListe.Columns(5).DisplayIndex = 5


        Dim imageCheck As Image = My.Resources.tick
        Dim imagex As Image = My.Resources.cross
        Dim imageB As Image = My.Resources.blank
        ' Row counter equal to the index of the row just added; this holds because Rows.Clear
        ' above leaves the grid empty, so the first row read lands at index 0, the second at 1,
        ' and so on.
        Dim Index2 As Integer = 0
        ' With only J and N values, the ascending sort lists active accounts (J) before inactive
        ' ones.
        Dim SQlKontaktSuche As String = "SELECT * FROM Email_Konto where EquusUser = @EquusUser order by Status;"
        Dim Benutzer As String = CStr(MDI.Benutzer_ID)
        Try
            conn.ConnectionString = Datenbank
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = SQlKontaktSuche
            cmd.Parameters.Clear()
            SetzeParameter("@EquusUser", Benutzer)
            reader = cmd.ExecuteReader
            Dim hasrows As Boolean = reader.HasRows
            With Me.DataGridKontaktListe.Rows
                If hasrows = True Then
                    While reader.Read
                        ' The Item values are converted to String, so a NULL in Status or Standard
                        ' throws here, ends the loop and shows the message.
                        Dim Status As String = reader.Item("Status")
                        Dim Standard As String = reader.Item("Standard")

                        .Add(reader.Item("ID_Konto"), reader.Item("Kontoname"), Standard, Status)

                        DataGridKontaktListe.Rows(Index2).Height = 22

                        ' Any value other than J, including N, shows the cross image.
                        If Status = "J" Then
                            DataGridKontaktListe.Rows(Index2).Cells(4).Value = imageCheck
                        Else
                            DataGridKontaktListe.Rows(Index2).Cells(4).Value = imagex
                        End If
                        If Standard = "J" Then
                            DataGridKontaktListe.Rows(Index2).Cells(5).Value = imageCheck

                        Else
                            DataGridKontaktListe.Rows(Index2).Cells(5).Value = imagex
                        End If

                        Index2 = Index2 + 1
                    End While
                End If

            End With
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        ' Clearing the selection leaves no row preselected, so the user must double-click to
        ' choose an account.
        DataGridKontaktListe.ClearSelection()
    End Function


    ''' <summary>
    ''' Loads the row for ID_Konto into the detail controls and switches the form to edit mode:
    ''' change and delete are enabled, save is disabled.
    ''' </summary>
    Public Function LoadKontoDetails()
        KontaktStatusFlag = True
        Dim AES As New AEScrypt
        CheckBox_Konto_Aktiv.Enabled = True
        CheckBox_SSL_POP.Enabled = True
        CheckBox_SSL_SMTP.Enabled = True
        ButÄndern.Enabled = True
        ButLöschenKontakt.Enabled = True
        ButKontaktSpeichern.Enabled = False
        Text_Username.Enabled = True
        Text_Passwort.Enabled = True


        conn.ConnectionString = Datenbank
        cmd.Connection = conn
        Dim PopSSL As String = Nothing
        Dim SMTPSSL As String = Nothing
        Try
            conn.Open()
            cmd.CommandText = "SELECT * FROM Email_Konto where ID_Konto = @ID_Konto;"
            cmd.Parameters.Clear()
            SetzeParameter("@ID_Konto", ID_Konto)
            reader = cmd.ExecuteReader
            ' Only the first row is read; ID_Konto is the key, so at most one matches. With no
            ' row, the Item calls below throw and the catch shows the message, leaving the
            ' just-cleared fields empty.
            reader.Read()
            TextBox_Name.Text = String.Empty
            Text_Username.Text = String.Empty
            Text_Passwort.Text = String.Empty
            Text_popServername.Text = String.Empty
            Text_smtpServer.Text = String.Empty
            Text_Kontoname.Text = String.Empty
            Status = reader.Item("Status")
            ID_Konto = reader.Item("ID_Konto")
            TextBox_Name.Text = reader.Item("MailName")
            ' The four stored connection values go through AEScrypt.DecryptString with
            ' MDI.Benutzer_ID, the counterpart of the CryptString calls made when saving.
            Text_Username.Text = AES.DecryptString(reader.Item("Mailuser"), MDI.Benutzer_ID)
            Text_Passwort.Text = AES.DecryptString(reader.Item("Passwort"), MDI.Benutzer_ID)
            Text_popServername.Text = AES.DecryptString(reader.Item("Popserver"), MDI.Benutzer_ID)
            Text_smtpServer.Text = AES.DecryptString(reader.Item("smtpServer"), MDI.Benutzer_ID)
            Text_Kontoname.Text = reader.Item("Kontoname")
            TextBox_Port_POP.Text = reader.Item("Port_POP")
            TextBox_Port_SMTP.Text = reader.Item("Port_SMTP")
            PopSSL = reader.Item("POP_SSL")
            SMTPSSL = reader.Item("SMTP_SSL")
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LoadKontoDetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            reader.Close()
            conn.Close()
        End Try

        ' Status is a class field, so if the read above failed it still holds the value from the
        ' previously loaded account.
        If Status = "J" Then
            CheckBox_Konto_Aktiv.Checked = True
        Else
            CheckBox_Konto_Aktiv.Checked = False
        End If

        ' PopSSL and SMTPSSL start as Nothing, so a failed read leaves both SSL boxes unchecked.
        If PopSSL = "J" Then
            CheckBox_SSL_POP.Checked = True
        Else
            CheckBox_SSL_POP.Checked = False
        End If

        If SMTPSSL = "J" Then
            CheckBox_SSL_SMTP.Checked = True
        Else
            CheckBox_SSL_SMTP.Checked = False
        End If


    End Function

#Region "Buttons"
    ''' <summary>
    ''' Prepares the form for a new account: clears the fields, sets the usual POP3 (110) and SMTP
    ''' (25) ports and resets ID_Konto to 0 so nothing refers to the previous row; only save stays
    ''' enabled.
    ''' </summary>
    Private Sub ButNeuerKontakt_Click(sender As System.Object, e As System.EventArgs) Handles ButNeuerKontakt.Click
        ButÄndern.Enabled = False
        ButLöschenKontakt.Enabled = False
        ButKontaktSpeichern.Enabled = True
        Text_Username.Enabled = True
        Text_Passwort.Enabled = True
        Text_Username.Text = ""
        Text_Passwort.Text = ""
        Text_popServername.Text = ""
        Text_smtpServer.Text = ""
        Text_Kontoname.Text = ""
        TextBox_Name.Text = ""
        TextBox_Port_POP.Text = "110"
        TextBox_Port_SMTP.Text = "25"
        CheckBox_SSL_POP.Checked = False
        CheckBox_SSL_SMTP.Checked = False
        ID_Konto = 0
        GroupBox1.Enabled = True
    End Sub
    ''' <summary>
    ''' Inserts a new account; an empty account name stops before any database access.
    ''' </summary>
    Private Sub ButKontaktSpeichern_Click(sender As System.Object, e As System.EventArgs) Handles ButKontaktSpeichern.Click
        If Text_Kontoname.Text = String.Empty Then
            MsgBox("Bitte einen Namen eingeben.")
        Else
            Dim AnzahlDSneu As Integer
            Dim AES As New AEScrypt
            conn.ConnectionString = Datenbank
            cmd.Connection = conn
            Dim Akt As String
            ' Checkbox states are stored as J/N text, the same encoding the grid and
            ' LoadKontoDetails read back.
            If CheckBox_Konto_Aktiv.Checked = True Then
                Akt = "J"
            Else
                Akt = "N"
            End If

            Dim SSL_POP As String
            If CheckBox_SSL_POP.Checked = True Then
                SSL_POP = "J"
            Else
                SSL_POP = "N"
            End If

            Dim SSL_SMTP As String
            If CheckBox_SSL_SMTP.Checked = True Then
                SSL_SMTP = "J"
            Else
                SSL_SMTP = "N"
            End If
            Try
                conn.Open()
                ' Standard is always inserted as 'N'; an account becomes the default only through
                ' the context-menu handler below.
                cmd.CommandText = "insert into Email_Konto(MailName,Kontoname,Popserver,Smtpserver,Mailuser,Passwort,Port_POP,Port_SMTP,POP_SSL,SMTP_SSL,Standard,EquusUser,Status) values (@MailName,@Kontoname,@Popserver,@Smtpserver,@Mailuser,@Passwort,@Port_POP,@Port_SMTP,@POP_SSL,@SMTP_SSL,'N',@EquusUser,@Status)"
                cmd.Parameters.Clear()
                SetzeParameter("@MailName", TextBox_Name.Text)
                SetzeParameter("@Kontoname", Text_Kontoname.Text)
                ' Server names, login and password are stored through AEScrypt.CryptString with
                ' the user ID; names, ports and flags are stored as entered.
                SetzeParameter("@Popserver", AES.CryptString(Text_popServername.Text, MDI.Benutzer_ID))
                SetzeParameter("@Smtpserver", AES.CryptString(Text_smtpServer.Text, MDI.Benutzer_ID))
                SetzeParameter("@Mailuser", AES.CryptString(Text_Username.Text, MDI.Benutzer_ID))
                SetzeParameter("@Passwort", AES.CryptString(Text_Passwort.Text, MDI.Benutzer_ID))
                SetzeParameter("@Port_POP", TextBox_Port_POP.Text)
                SetzeParameter("@Port_SMTP", TextBox_Port_SMTP.Text)
                SetzeParameter("@POP_SSL", SSL_POP)
                SetzeParameter("@SMTP_SSL", SSL_SMTP)
                SetzeParameter("@EquusUser", CStr(MDI.Benutzer_ID))
                SetzeParameter("@Status", Akt)
                AnzahlDSneu = cmd.ExecuteNonQuery
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                conn.Close()
            End Try
            ' Runs whether or not the insert succeeded: save is disabled, the list reloaded and
            ' the detail group locked again.
            ButKontaktSpeichern.Enabled = False
            LadeKontoListe()
            GroupBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes all detail fields back to the row for ID_Konto; Standard and the owning user are not
    ''' part of the update, so the default flag survives an edit.
    ''' </summary>
    Private Sub ButÄndern_Click(sender As System.Object, e As System.EventArgs) Handles ButÄndern.Click

        Dim ändern As String
        Dim AnzahlDSÄnderung As Integer
        Dim AES As New AEScrypt

        If CheckBox_Konto_Aktiv.Checked = True Then
            ändern = "J"
        Else
            ändern = "N"
        End If

        Dim SSL_POP As String
        If CheckBox_SSL_POP.Checked = True Then
            SSL_POP = "J"
        Else
            SSL_POP = "N"
        End If

        Dim SSL_SMTP As String
        If CheckBox_SSL_SMTP.Checked = True Then
            SSL_SMTP = "J"
        Else
            SSL_SMTP = "N"
        End If


        conn.ConnectionString = Datenbank
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.CommandText = "update Email_Konto set MailName = @MailName, Kontoname = @Kontoname, Popserver = @Popserver, Smtpserver = @Smtpserver, Mailuser = @Mailuser, Passwort = @Passwort, Port_POP = @Port_POP, Port_SMTP = @Port_SMTP, POP_SSL = @POP_SSL, SMTP_SSL = @SMTP_SSL, Status = @Status WHERE ID_Konto = @ID_Konto ;"
            cmd.Parameters.Clear()
            SetzeParameter("@MailName", TextBox_Name.Text)
            SetzeParameter("@Kontoname", Text_Kontoname.Text)
            SetzeParameter("@Popserver", AES.CryptString(Text_popServername.Text, MDI.Benutzer_ID))
            SetzeParameter("@Smtpserver", AES.CryptString(Text_smtpServer.Text, MDI.Benutzer_ID))
            SetzeParameter("@Mailuser", AES.CryptString(Text_Username.Text, MDI.Benutzer_ID))
            SetzeParameter("@Passwort", AES.CryptString(Text_Passwort.Text, MDI.Benutzer_ID))
            SetzeParameter("@Port_POP", TextBox_Port_POP.Text)
            SetzeParameter("@Port_SMTP", TextBox_Port_SMTP.Text)
            SetzeParameter("@POP_SSL", SSL_POP)
            SetzeParameter("@SMTP_SSL", SSL_SMTP)
            SetzeParameter("@Status", ändern)
            ' ID_Konto is added last because its placeholder comes last, in the WHERE clause.
            SetzeParameter("@ID_Konto", ID_Konto)
            AnzahlDSÄnderung = cmd.ExecuteNonQuery
            ' Zero affected rows, for example with ID_Konto at 0 after New, shows no message and
            ' leaves the change button enabled.
            If AnzahlDSÄnderung > 0 Then
                ButÄndern.Enabled = False
                MsgBox("Das Konto wurde geändert.")
            End If
        Catch ex As Exception
            ButÄndern.Enabled = False
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        LadeKontoListe()
        GroupBox1.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes the row for ID_Konto after a Yes/No prompt; answering No returns before the
    ''' connection is opened.
    ''' </summary>
    Private Sub ButLöschenKontakt_Click(sender As System.Object, e As System.EventArgs) Handles ButLöschenKontakt.Click
        conn.ConnectionString = Datenbank
        cmd.Connection = conn
        Dim AnzahlDSlöschen As Integer
        If MsgBox("Wollen Sie das ausgewählten Emailkonto wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try

            conn.Open()
            cmd.CommandText = "delete from Email_Konto where ID_Konto = @ID_Konto"
            cmd.Parameters.Clear()
            SetzeParameter("@ID_Konto", ID_Konto)
            AnzahlDSlöschen = cmd.ExecuteNonQuery
            ' Zero rows means no row matched the key, so no message is shown; the list is reloaded
            ' either way.
            If AnzahlDSlöschen > 0 Then
                MsgBox("Konto wurde gelöscht")

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LöschenEmailKonto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        LadeKontoListe()
    End Sub

    ''' <summary>
    ''' Cell 0 holds the hidden account key. An empty value compares equal to Nothing for a String
    ''' and exits; a null cell or no current row makes ToString or CurrentRow throw, and the catch
    ''' ends the handler without a message.
    ''' </summary>
    Private Sub DataGridKontaktListe_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktListe.CellDoubleClick
        Try
            ID_Konto = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
            If ID_Konto = Nothing Then
                Exit Sub
            Else
                LoadKontoDetails()
                GroupBox1.Enabled = True
            End If
        Catch ex As Exception
            If ID_Konto = Nothing Then
                Exit Sub
            End If
        End Try
    End Sub

    Private Sub Butt_Schließen_Click(sender As System.Object, e As System.EventArgs) Handles Butt_Schließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the current grid row's account as the user's default; the key is read as on
    ''' double-click, and any failure to read it ends the handler without a message.
    ''' </summary>
    Private Sub NeueKategorieToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NeueKategorieToolStripMenuItem.Click
        Try
            ID_Konto = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
            If ID_Konto = Nothing Then
                Exit Sub
            End If

        Catch ex As Exception
            Exit Sub
        End Try
        conn.ConnectionString = Datenbank
        cmd.Connection = conn

        Dim AnzahlDSÄnderung As Integer
        Try
            conn.Open()
            ' Clears Standard first, then sets it on the chosen row, so at most one of the user's
            ' rows holds 'J' afterwards.
            cmd.CommandText = "update Email_Konto set Standard = 'N' where EquusUser = @EquusUser;"
            cmd.Parameters.Clear()
            SetzeParameter("@EquusUser", CStr(MDI.Benutzer_ID))
            cmd.ExecuteNonQuery()
            cmd.CommandText = "update Email_Konto set Standard = 'J' WHERE ID_Konto = @ID_Konto ;"
            cmd.Parameters.Clear()
            SetzeParameter("@ID_Konto", ID_Konto)
            AnzahlDSÄnderung = cmd.ExecuteNonQuery
            ' If the key matches no row, the first update has still set Standard to N on all of
            ' the user's accounts and no message appears.
            If AnzahlDSÄnderung > 0 Then
                ButÄndern.Enabled = False
                MsgBox("Das Konto wurde als Standard gesetzt.")
            End If
        Catch ex As Exception
            ButÄndern.Enabled = False
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        LadeKontoListe()
    End Sub
#End Region

    ''' <summary>
    ''' Sends a test message using the values currently in the form, saved or not; the user name
    ''' serves as both sender address and login. The port text is converted to an Integer
    ''' implicitly, so a non-numeric port, a malformed address or any send failure lands in the
    ''' catch and is shown.
    ''' </summary>
    Private Sub Button_Test_Click(sender As System.Object, e As System.EventArgs) Handles Button_Test.Click
        Dim Mail As New System.Net.Mail.MailMessage
        Dim SMTP As New System.Net.Mail.SmtpClient
        Try
            Mail.From = New System.Net.Mail.MailAddress(Text_Username.Text)
            Mail.To.Add("info@mailtest.example")
            Mail.Subject = "Testmail"
            Mail.Body = "Test"
            SMTP.Port = TextBox_Port_SMTP.Text
            SMTP.Host = Text_smtpServer.Text
            SMTP.EnableSsl = CheckBox_SSL_SMTP.Checked
            SMTP.Credentials = New System.Net.NetworkCredential(Text_Username.Text, Text_Passwort.Text)
            SMTP.Send(Mail)
            MsgBox("Die E-mail wurde an: info@mailtest.example  versendet")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Both objects are disposed in Finally, so the client and message are released after a
            ' successful send and after a failure alike.
            SMTP.Dispose()
            Mail.Dispose()
        End Try

    End Sub
End Class
