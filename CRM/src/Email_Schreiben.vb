Imports System.Data.SQLite
Imports System.Data.SqlClient

''' <summary>
''' Declares the Windows kernel32 Sleep function so that it can be called with a delay in
''' milliseconds.
''' </summary>
Public Class Email_schreiben
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Key of this message's row in the Email table; 0 means no row exists yet. Neu_Email, the
    ''' first draft save and the ID function set it, and the update, delete and reload paths use it.
    ''' </summary>
    Public ID_Email As Integer = 0
    ''' <summary>
    ''' Written unchanged into the Status column by every insert and update in this form; nothing
    ''' shown here changes it from -1.
    ''' </summary>
    Public Status As Integer = -1
    ''' <summary>
    ''' True after Neu_Email has inserted a placeholder row. If it is still True when the form
    ''' closes, that row is deleted.
    ''' </summary>
    Public EmailStatus As Boolean = False
    'erstellt / ist im Ordner unter Entwürfe
    Private mime As LumiSoft.Net.Mail.Mail_Message
    ''' <summary>
    ''' Read only when sending. If set, the row ID_Original gets status 3. Weiterleiten does the
    ''' same with status 4.
    ''' </summary>
    Public Antworten As Boolean = False
    'Die beantwortete oder weitergeleitete Email; Antwort und Entwurf sind eine eigene Zeile (ID_Email)
    Public ID_Original As Integer = 0
    Public Weiterleiten As Boolean = False
    ''' <summary>
    ''' True once the message has a row that later saves should update rather than insert. It also
    ''' makes closing ask whether to keep a draft.
    ''' </summary>
    Public Speichern As Boolean = False
    ''' <summary>
    ''' Folder value written into the Ordner column. The save paths set it to -5 just before saving
    ''' and back to -1 afterwards, so a send stores -1.
    ''' </summary>
    Private EmailOrdner As Integer = -1
    ''' <summary>
    ''' Server, Mailuser and Passwort are passed into EmailSpeichern_in_DB, which overwrites its own
    ''' copies from the account row. Only Neu_Email writes these fields' values directly.
    ''' </summary>
    Public Mailuser As String
    ''' <summary>
    ''' Decrypted form of the account's Mailuser value. CreateMessage uses it as the From address,
    ''' so it is only current after EmailSpeichern_in_DB has read the account.
    ''' </summary>
    Public cmMailuser As String
    Public Server As String
    Public Passwort As String
    ''' <summary>
    ''' Port_SMTP and SMTP_SSL are copied as text from the selected account row and stored with each
    ''' saved message.
    ''' </summary>
    Public Port_SMTP As String
    Public SMTP_SSL As String
    'Wird nur für eine neu zu schreibende Email benötigt wird!!!

    ''' <summary>
    ''' Gibt geparstes Lumisoft.Net.Mail_Message Objekt zurück.
    ''' </summary>
    Public Property Mime1() As LumiSoft.Net.Mail.Mail_Message
        Get
            ' Mime1 and Mime2 both read and write the same mime field, so assigning either one
            ' replaces the message seen through the other.
            Return mime
        End Get
        Set(ByVal Value As LumiSoft.Net.Mail.Mail_Message)
            mime = Value
        End Set
    End Property

    ''' <summary>
    ''' Second accessor to the same parsed message as Mime1.
    ''' </summary>
    Public Property Mime2() As LumiSoft.Net.Mail.Mail_Message
        Get
            Return mime
        End Get
        Set(ByVal Value As LumiSoft.Net.Mail.Mail_Message)
            mime = Value
        End Set
    End Property

    ''' <summary>
    ''' Ermittelt den Speicherort der Datenbank und erstellt daraus einen ConnectionString
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader, reader2 As Object
    Public DatenbankString As String
    Public Datenbank As String


    ''' <summary>
    ''' Replaces all shared connection, command and reader objects, and the connection string, with
    ''' fresh ones from a new DBinterface. It has no Return, so its value is Nothing.
    ''' </summary>
    Public Function DBconnect() As Object
        Dim datenbank1 As New DBinterface
        conn = datenbank1.Connection_1()
        cmd = datenbank1.Command_1()
        reader = datenbank1.DataReader_1

        conn2 = datenbank1.Connection_2()
        cmd2 = datenbank1.Command_2()
        reader2 = datenbank1.DataReader_2
        DatenbankString = datenbank1.Datenbankstring()
    End Function


    ''' <summary>
    ''' DBconnect has to run before BindKonto and BindSignatur, because both open conn and use cmd
    ''' immediately.
    ''' </summary>
    Private Sub Email_lesen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        'Position und Größe
        Try
            ' An empty saved position means the form was never closed before, so the designer size
            ' and location are kept. The Try ignores any settings error.
            If My.Settings.Form_Email_Neu_Position.IsEmpty = True Then
            Else
                Me.Size = My.Settings.Form_Email_Neu_Size
                Me.Location = My.Settings.Form_Email_Neu_Position
            End If
        Catch ex As Exception

        End Try


        ' Docks the toolbar inside its own panel at the top of the form.
        Dim ToolStripPanelTop As New ToolStripPanel()
        ToolStripPanelTop.Dock = DockStyle.Top
        ToolStripPanelTop.Join(ToolStrip1)
        MyBase.Controls.Add(ToolStripPanelTop)

        Datenbank = Datenbank
        BindKonto()

        BindSignatur()
        ' From now on every tick saves the message as a draft. FormClosed stops the timer again.
        Timer_auto_Speichern.Start()
        KontextMenu.AddContextMenu(RichTextBox_Mailtext)


    End Sub

    ''' <summary>
    ''' Lets a caller set ID_Email before using the load, save or delete methods; it always returns
    ''' Nothing.
    ''' </summary>
    Public Function ID(ByVal Temp_ID) As Object
        ID_Email = Temp_ID

        Return Nothing
    End Function


    Private Sub ToolStripButton_Senden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Senden.Click
        ' Sending needs at least one of To or Cc; with both empty the click does nothing.
        If TextBox_An.Text = "" Then
            If TextBox_Cc.Text = "" Then
                Exit Sub
            End If
        End If

        ' The message is only written to the database here; nothing in this handler contacts the
        ' mail server. Whether the row is updated or inserted depends on Speichern and ID_Email,
        ' as decided inside EmailSpeichern_in_DB.
        If EmailSpeichern_in_DB(Server, Mailuser, Passwort) = True Then

            Dim emailinfo As New EmailInfo
            ' Marks the original message: status 3 for a reply, 4 for a forward. If both flags
            ' were set, both calls run and 4 is written last.
            If ID_Email > 0 OrElse ID_Original > 0 Then
                If Antworten = True Then
                    emailinfo.Set_Emailstatus(ID_Original, 3)
                End If

                If Weiterleiten = True Then
                    emailinfo.Set_Emailstatus(ID_Original, 4)
                End If

                Email.LadeEmailÜbersicht(Email.Ordner)
                Email.BeschrifteOrdnerNeu()

            Else
                Email.BeschrifteOrdnerNeu()
            End If
            ' Clearing both flags before Close stops FormClosed from offering a draft save and
            ' from deleting the row that was just written.
            EmailStatus = False
            Speichern = False
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Fügt dem aktuellen Command einen Parameter hinzu.
    ''' </summary>
    Private Sub Parameter_Hinzufuegen(ByVal name As String, ByVal wert As Object)
        ' Creates the parameter through the command's own factory, so it matches whatever provider
        ' cmd belongs to without a Select Case.
        Dim param As Object = cmd.CreateParameter()
        param.ParameterName = name
        param.Value = wert
        cmd.Parameters.Add(param)
    End Sub

    ''' <summary>
    ''' Schreibt eine neue oder eine als Entwurf gespeicherte Email in die
    ''' Datenbank. Aufruf: EmailSpeichern_in_DB(Server,Mailuser,Passwort)
    ''' Enthält keine Verbindung zur bearbeitung der Gmail Labels!!!
    ''' </summary>
    ''' <param name="server"></param>
    ''' <param name="mailuser"></param>
    ''' <param name="passwort"></param>
    ''' <remarks></remarks>
    Private Function EmailSpeichern_in_DB(ByVal server As String, ByVal mailuser As String, ByVal passwort As String) As Boolean

        Dim AES As New AEScrypt
        Dim ret As Integer = 0
        Dim Stream As New IO.MemoryStream

        Dim eof As Boolean
        Dim i As Integer = 0
        Dim sql As String

        Dim Message As LumiSoft.Net.Mail.Mail_Message

        Try
            ' Implicit String to Integer conversion of the combo value. When BindKonto found no
            ' accounts, this is the placeholder 0, the query returns no rows, and the earlier
            ' settings stay in place.
            Dim Konto_ID As Integer = ToolStripComboBox_Email_Konto.ComboBox.SelectedValue.ToString
            sql = "SELECT * FROM Email_Konto where ID_Konto ='" & Konto_ID & "';"

            'Die Serversettings müssen immer ermittlelt werden

            DBconnect()

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            eof = reader.HasRows

            ' With several matching rows, the values of the last row read are the ones kept.
            If eof = True Then
                Do While reader.read
                    'Die Serverdaten werden in einer neuen Email immer aktualisiert.
                    server = reader("smtpServer")
                    mailuser = reader("Mailuser")
                    passwort = reader("Passwort")
                    Port_SMTP = reader("Port_SMTP")
                    SMTP_SSL = reader("SMTP_SSL")
                    cmMailuser = AES.DecryptString(mailuser, MDI.Benutzer_ID)

                Loop

            End If


            reader.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Email schreiben: Kontodaten ermitteln", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The Finally block closes the connection again even after this Return; closing twice
            ' is harmless.
            conn.Close()
            Return False

        Finally
            conn.Close()
        End Try

        ' Built only after the account read, so the From address uses the freshly decrypted
        ' cmMailuser.
        Dim Mime As LumiSoft.Net.Mime.Mime = CreateMessage()


        Try

            Mime.ToStream(Stream)

            ' The upper bound is Length - 1, so the array holds exactly Length bytes; 2048 bytes
            ' give indices 0 to 2047. Position is reset because ToStream leaves the stream at its
            ' end.
            Dim imagemBuffer(Stream.Length - 1) As Byte
            Stream.Position = 0
            Stream.Read(imagemBuffer, 0, Stream.Length)

            'Muss immer neu erstellt werden um isolation level transaction zu vermeiden
            DBconnect()

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()


            Dim param1, param2 As Object


            Dim lizenztyp As New Lizenz
            ' The parameter class has to match the provider behind cmd, chosen here by
            ' MDI.DatenbankID. For an ID outside the listed cases, @BLOBData and @Betreff get no
            ' parameters.
            Select Case MDI.DatenbankID

                Case 0, 16 'Privat, Privat 2.0

                    param1 = New SQLiteParameter("@BLOBData", imagemBuffer)

                    param2 = New SQLiteParameter("@Betreff", Mime.MainEntity.Subject.ToString)
                    cmd.Parameters.Add(param1)
                    cmd.Parameters.Add(param2)

                Case 1, 2, 17, 18 'Mini, Basic, Mini 2.0, Basic 2.0
                    param1 = New SqlClient.SqlParameter("@BLOBData", imagemBuffer)
                    param2 = New SqlClient.SqlParameter("@Betreff", Mime.MainEntity.Subject.ToString)
                    cmd.Parameters.Add(param1)
                    cmd.Parameters.Add(param2)
                Case 3, 4, 19, 20 'mysql


                    param1 = New MySql.Data.MySqlClient.MySqlParameter("@BLOBData", imagemBuffer)
                    param2 = New MySql.Data.MySqlClient.MySqlParameter("@Betreff", Mime.MainEntity.Subject.ToString)


                    cmd.Parameters.Add(param1)
                    cmd.Parameters.Add(param2)

            End Select

            Parameter_Hinzufuegen("@Nach", TextBox_An.Text)

            ' Decides between update and insert. With Speichern True and ID_Email 42, row 42 is
            ' overwritten. With Speichern False, or with ID_Email still 0, a new row is inserted,
            ' even when editing an existing message.
            If Speichern AndAlso ID_Email > 0 Then
                ' The update rewrites every column, including Ordner from EmailOrdner, so the row
                ' moves into whatever folder the caller set: -5 when saving a draft, -1 when
                ' sending.
                cmd.CommandText = "update Email set EquusUser='" & MDI.Benutzer_ID & "',Port_SMTP='" & Port_SMTP & "',SMTP_SSL='" & SMTP_SSL & "',Attachment='" & Mime.Attachments.Length & "',Mark='0',Server='" & server & "',Mailuser='" & mailuser & "',Passwort='" & passwort & "',Mailobject=@BLOBData, Ordner='" & EmailOrdner & "',Datum='" & Mime.MainEntity.Date.ToString & "',UNIXDatum='" & Funktionen.GetTimestamp(Mime.MainEntity.Date) & " ', Von='" & cmMailuser & "',Nach=@Nach,Betreff=@Betreff,Groesse='" & Funktionen.GetStreamSize(Stream) & "',Status='" & Status & "' where ID_Email = '" & ID_Email & "' ;"
            Else
                cmd.CommandText = "insert into Email (EquusUser,Port_SMTP,SMTP_SSL,Attachment,Mark,Server,Mailuser,Passwort,Mailobject,Ordner,Datum,UNIXDatum,Von,Nach,Betreff,Groesse,Status) values('" & MDI.Benutzer_ID & "','" & Port_SMTP & "','" & SMTP_SSL & "','" & Mime.Attachments.Length & "','0','" & server & "','" & mailuser & "','" & passwort & "',@BLOBData,'" & EmailOrdner & "','" & Mime.MainEntity.Date.ToString & "','" & Funktionen.GetTimestamp(Mime.MainEntity.Date) & "','" & cmMailuser & "',@Nach,@Betreff,'" & Funktionen.GetStreamSize(Stream) & "','" & Status & "')"

            End If


            cmd.ExecuteNonQuery()
            ' Ein neu gespeicherter Entwurf wird danach geändert statt noch einmal angelegt.
            If Speichern AndAlso ID_Email = 0 Then
                ' Clears the bound BLOB, subject and recipient parameters before the plain SELECT
                ' reuses the same command. The highest ID in the table is then taken as the row
                ' just inserted.
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT max(ID_Email) FROM Email;"
                ID_Email = cmd.ExecuteScalar()
            End If

            ' The function result is set only after the write. The overview refresh below runs on
            ' every successful save, including timer ticks.
            EmailSpeichern_in_DB = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Email speichern: Email in die Datenbank schreiben", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            conn.Close()
            Return False

        Finally
            conn.Close()
        End Try

        Übersicht_Email.LadeEmailÜbersicht()

        Email.LadeEmailÜbersicht(Email.Ordner)
        Email.BeschrifteOrdnerNeu()

    End Function


    ''' <summary>
    ''' Builds the outgoing message from the form fields and contains only a plain-text body part.
    ''' With attachments, the structure is multipart/mixed: a multipart/alternative child holds the
    ''' text, and each file is a sibling under the main entity. Without attachments, the main entity
    ''' is the multipart/alternative itself. It returns the untyped Mime object, which callers
    ''' assign to a Mime variable.
    ''' </summary>
    Public Function CreateMessage()

        Dim mime As New LumiSoft.Net.Mime.Mime()
        Dim textEntity As LumiSoft.Net.Mime.MimeEntity = Nothing
        Dim attachmentsParentEntity As LumiSoft.Net.Mime.MimeEntity = Nothing
        ' With two list entries, the result is mixed → (alternative → text/plain, file1, file2);
        ' with none, it is alternative → text/plain.
        If ListView_Anhang.Items.Count > 0 Then
            mime.MainEntity.ContentType = LumiSoft.Net.Mime.MediaType_enum.Multipart_mixed
            textEntity = mime.MainEntity.ChildEntities.Add()
            textEntity.ContentType = LumiSoft.Net.Mime.MediaType_enum.Multipart_alternative
            attachmentsParentEntity = mime.MainEntity

        Else
            mime.MainEntity.ContentType = LumiSoft.Net.Mime.MediaType_enum.Multipart_alternative
            textEntity = mime.MainEntity
        End If

        Dim from As New LumiSoft.Net.Mime.AddressList()
        ' Uses cmMailuser as it stands. It is empty unless an account was read earlier or a caller
        ' assigned it.
        from.Add(New LumiSoft.Net.Mime.MailboxAddress(cmMailuser))
        mime.MainEntity.From = from

        Dim too As New LumiSoft.Net.Mime.AddressList()
        ' The To and Cc text boxes are parsed as address lists, so several addresses can be
        ' entered in one box.
        too.Parse(TextBox_An.Text)
        mime.MainEntity.To = too

        Dim cc As New LumiSoft.Net.Mime.AddressList()
        cc.Parse(TextBox_Cc.Text)
        mime.MainEntity.Cc = cc

        mime.MainEntity.Subject = TextBox_Betreff.Text

        Dim body As LumiSoft.Net.Mime.MimeEntity = textEntity.ChildEntities.Add()
        body.ContentType = LumiSoft.Net.Mime.MediaType_enum.Text_plain
        body.ContentType_CharSet = "utf-8"
        ' Quoted-printable with utf-8 keeps non-ASCII body text such as umlauts intact in the
        ' serialized message.
        body.ContentTransferEncoding = LumiSoft.Net.Mime.ContentTransferEncoding_enum.QuotedPrintable
        body.DataText = RichTextBox_Mailtext.Text
        If attachmentsParentEntity IsNot Nothing Then
            For Each lvi As ListViewItem In ListView_Anhang.Items
                Dim attachment As LumiSoft.Net.Mime.MimeEntity = attachmentsParentEntity.ChildEntities.Add()
                attachment.ContentType = LumiSoft.Net.Mime.MediaType_enum.Application_octet_stream
                attachment.ContentTransferEncoding = LumiSoft.Net.Mime.ContentTransferEncoding_enum.Base64
                attachment.ContentDisposition = LumiSoft.Net.Mime.ContentDisposition_enum.Attachment
                ' The Tag holds the full file path for files chosen in the dialog and for loaded
                ' attachments that have a file name. Entries without a Tag fall back to the temp
                ' folder plus the item text, which matches where the load methods wrote "untitled"
                ' attachments.
                Dim pfad As String = If(lvi.Tag IsNot Nothing, lvi.Tag.ToString, System.IO.Path.Combine(System.IO.Path.GetTempPath, lvi.Text))
                attachment.ContentDisposition_FileName = System.IO.Path.GetFileName(pfad)
                ' Reads the file at build time. If it was removed from disk after being listed,
                ' ReadAllBytes throws.
                attachment.Data = System.IO.File.ReadAllBytes(pfad)
            Next
        End If
        Return mime
    End Function

    ''' <summary>
    ''' Lädt die Anhänge in die Daten mime Objekte. Aufgerufen von btn_Forward
    ''' </summary>
    ''' <param name="id_email"></param>
    ''' <remarks></remarks>
    Public Function LadeEmailAnhänge(ByVal id_email As String)

        Datenbank = DatenbankString

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Mailobject,Status FROM Email where ID_Email = '" & id_email & "';"
            reader = cmd.ExecuteReader
            ' Assumes the row exists; the return value of Read is not checked before the column is
            ' read.
            reader.Read()
            Dim buffer() As Byte
            buffer = reader("Mailobject")

            Dim stream As New System.IO.MemoryStream(buffer)

            'Attachments
            Mime1 = LumiSoft.Net.Mail.Mail_Message.ParseFromStream(stream)

            If Mime1.Attachments.Length <> 0 Then
                ' Widens the splitter only when there are attachments to show, and hides the list
                ' when there are none.
                SplitContainer1.SplitterDistance = 157
                ListView_Anhang.Visible = True


                'Ordner für die temporär gespeicherten Dateien
                Dim temp_Ordner As String
                For Each att As LumiSoft.Net.MIME.MIME_Entity In Mime1.Attachments

                    temp_Ordner = System.IO.Path.GetTempPath
                    Dim lvi As New ListViewItem

                    If att.ContentDisposition IsNot Nothing AndAlso att.ContentDisposition.Param_FileName IsNot Nothing Then
                        lvi.Text = att.ContentDisposition.Param_FileName
                        ' Anhang_Pfad reduces the name to its file part, so a name containing
                        ' folders still lands directly in the temp folder.
                        lvi.Tag = Anhang_Pfad(temp_Ordner, att.ContentDisposition.Param_FileName)
                    Else
                        lvi.Text = "untitled"
                    End If
                    ListView_Anhang.Items.Add(lvi)

                    'Temporär gespeicherte Datei von att.ContentDisposition.Param_FileName  in Ordner speichern.
                    Dim _path As String = If(lvi.Tag IsNot Nothing, lvi.Tag.ToString, temp_Ordner & lvi.Text)
                    ' Each attachment body is cast to a single-part body to get its bytes; a
                    ' multipart attachment would make this cast throw. A file with the same name
                    ' in the temp folder is overwritten.
                    System.IO.File.WriteAllBytes(_path, DirectCast(att.Body, LumiSoft.Net.MIME.MIME_b_SinglepartBase).Data)

                Next


            Else
                SplitContainer1.SplitterDistance = 105
                ListView_Anhang.Visible = False


            End If

            Dim status As Integer = reader("Status")
            reader.Close()

        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler bei Weiterleiten: Laden der Anhänge fehlgeschlagen.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs whether or not an error occurred, so the shared reader and connection are
            ' released before the next operation reuses them.
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try

    End Function


    ''' <summary>
    ''' Bildet den Pfad im Ordner für temporäre Dateien aus dem Dateinamen eines Anhangs.
    ''' </summary>
    Private Function Anhang_Pfad(ByVal temp_Ordner As String, ByVal dateiname As String) As String
        Dim name As String = System.IO.Path.GetFileName(dateiname)
        If name Is Nothing OrElse name.Trim(" "c, "."c) = "" Then
            name = "untitled"
        End If
        Return System.IO.Path.Combine(temp_Ordner, name)
    End Function

    ''' <summary>
    ''' Opens the selected attachment with the program associated with its file type. The path is
    ''' resolved the same way as in CreateMessage, and an item is assumed to be selected.
    ''' </summary>
    Private Sub ListView_Anhang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_Anhang.DoubleClick

        'ausgewählten Anhang öffnen
        Dim anhang As String
        anhang = If(ListView_Anhang.SelectedItems(0).Tag IsNot Nothing, ListView_Anhang.SelectedItems(0).Tag.ToString, System.IO.Path.Combine(System.IO.Path.GetTempPath, ListView_Anhang.SelectedItems(0).Text))
        Process.Start(anhang)

    End Sub

    Private Sub AnhangEntfernenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnhangEntfernenToolStripMenuItem.Click

        ' Removes only the list entry. The file on disk stays, but CreateMessage no longer
        ' includes it.
        If ListView_Anhang.SelectedItems.Count > 0 Then
            ListView_Anhang.SelectedItems(0).Remove()
        End If
    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Anhang.Click

        ' Position 40 of the user's rights string controls attaching files; "N" refuses.
        If MDI.RechteString(40) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Dim filename As String
        Dim FileDlg As New OpenFileDialog
        FileDlg.Multiselect = True
        If FileDlg.ShowDialog() = DialogResult.OK Then
            For Each filename In FileDlg.FileNames

                ' The label divides by 1000 and shows two decimals: 2500 bytes appear as
                ' "report.pdf (2.50 kb)". Because the label is not a file name, the Tag set below
                ' is what CreateMessage relies on.
                Dim lvi As New ListViewItem(System.IO.Path.GetFileName(filename) & " (" & (New System.IO.FileInfo(filename).Length / 1000).ToString("f2") & " kb)")

                lvi.ImageIndex = 0
                lvi.Tag = filename
                ListView_Anhang.Items.Add(lvi)
                ListView_Anhang.Visible = True
                ' The splitter and list visibility are set again for each file, so the result is
                ' the same whether one or many files were picked.
                SplitContainer1.SplitterDistance = 157
            Next

        End If
    End Sub

    Private Sub Button_An_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_An.Click
        ' The current To text is handed to the address dialog through the shared Email.Mailadresse
        ' field and read back after the modal dialog closes, replacing the box content.
        Email.Mailadresse = ""
        Email.Mailadresse = TextBox_An.Text

        Dim Adressen As New Email_Adressen
        Adressen.BringToFront()
        Adressen.TextSuche.Focus()

        Adressen.ShowDialog()

        TextBox_An.Text = Email.Mailadresse
    End Sub

    ''' <summary>
    ''' Same exchange as Button_An_Click, for the Cc box.
    ''' </summary>
    Private Sub Button_Cc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cc.Click
        Email.Mailadresse = ""
        Email.Mailadresse = TextBox_Cc.Text

        Dim Adressen As New Email_Adressen
        Adressen.BringToFront()
        Adressen.TextSuche.Focus()
        Adressen.ShowDialog()

        TextBox_Cc.Text = Email.Mailadresse
    End Sub

    ''' <summary>
    ''' Fills the account combo with the current user's accounts only, ordered by Standard
    ''' ascending, so the row with the lowest Standard value is listed first. With no accounts, one
    ''' placeholder row with ID 0 and a blank name is added. On a database error the table stays
    ''' empty.
    ''' </summary>
    Public Function BindKonto() As Object


        Dim DS As New DataSet("BindingCombo")
        Dim datatabl As New DataTable("Bind")
        Dim datacolumn As New DataColumn("ID_Konto")

        'einen Integer-DataType zuweisen
        datacolumn.DataType = GetType(Integer)
        Dim datacolumn2 As New DataColumn("Kontoname")

        'einen String-DataType zuweisen
        datacolumn2.DataType = GetType(String)

        'Dem Datatable die DataColumns zuweisen
        datatabl.Columns.Add(datacolumn)
        datatabl.Columns.Add(datacolumn2)

        'Dem Dataset die Datatables zuweisen
        DS.Tables.Add(datatabl)

        'die SQL-Anweisung zuweisen
        Dim eof As Boolean
        Dim i As Integer = 0
        Dim sql As String

        'Es werden nur die eigenen Emailkonten eingebunden
        sql = "SELECT  ID_Konto,Kontoname,EquusUser,Standard FROM Email_Konto where EquusUser ='" & MDI.Benutzer_ID & "' order by Standard asc"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            'überprüfen, ob eine DataReader leer ist: DataReader.HasRows()
            eof = reader.HasRows

            If eof = True Then
                Do While reader.Read
                    datatabl.Rows.Add(reader("ID_Konto"), reader("Kontoname"))
                Loop
            Else
                ' The placeholder keeps SelectedValue non-empty, so EmailSpeichern_in_DB receives
                ' 0 instead of failing on a missing selection.
                datatabl.Rows.Add("0", "")
            End If

            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: BindComboSignatur()", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            conn.Close()
        End Try


        With ToolStripComboBox_Email_Konto.ComboBox
            ' The binding is set after the data has been loaded. ValueMember makes SelectedValue
            ' return the integer account ID.
            .DataSource = DS.Tables("Bind")
            .DisplayMember = "Kontoname"
            .ValueMember = "ID_Konto"
        End With

    End Function

    ''' <summary>
    ''' Inserts the selected signature's text at the caret position by rebuilding the whole text
    ''' with Insert. With several matching rows, only the first row read is used.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click


        'einfügen der Signatur
        Dim id_signatur As String = ToolStripCombo_Signatur.ComboBox.SelectedValue

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()


            cmd.CommandText = "SELECT * FROM Email_Signatur where ID_Signatur = '" & id_signatur & "';"
            reader = cmd.ExecuteReader
            reader.Read()

            RichTextBox_Mailtext.Text = RichTextBox_Mailtext.Text.Insert(RichTextBox_Mailtext.SelectionStart, reader("Signatur"))

            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LoadSignaturInRichTextBox", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            reader.Close()
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as BindKonto for the signature combo: only the current user's signatures,
    ''' ordered by Standard, with a placeholder row of ID 0 when there are none.
    ''' </summary>
    Public Function BindSignatur() As Object




        Dim DS As New DataSet("BindingCombo")
        Dim datatabl As New DataTable("Bind")
        Dim datacolumn As New DataColumn("ID_Signatur")

        'einen Integer-DataType zuweisen
        datacolumn.DataType = GetType(Integer)
        Dim datacolumn2 As New DataColumn("Name")

        'einen String-DataType zuweisen
        datacolumn2.DataType = GetType(String)

        'Dem Datatable die DataColumns zuweisen
        datatabl.Columns.Add(datacolumn)
        datatabl.Columns.Add(datacolumn2)

        'Dem Dataset die Datatables zuweisen
        DS.Tables.Add(datatabl)

        'die SQL-Anweisung zuweisen
        Dim eof As Boolean
        Dim i As Integer = 0
        Dim sql As String


        'Es werden nur die eigenen Emailsignaturen eingebunden
        sql = "SELECT  ID_Signatur,Name,EquusUser,Standard FROM Email_Signatur where EquusUser ='" & MDI.Benutzer_ID & "' order by Standard asc"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()


            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            'überprüfen, ob eine DataReader leer ist: DataReader.HasRows()
            eof = reader.HasRows

            If eof = True Then
                Do While reader.Read
                    datatabl.Rows.Add(reader("ID_Signatur"), reader("Name"))
                Loop
            Else
                datatabl.Rows.Add("0", "")
            End If

            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: BindComboSignatur()", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            conn.Close()
        End Try


        With ToolStripCombo_Signatur.ComboBox
            .DataSource = DS.Tables("Bind")
            .DisplayMember = "Name"
            .ValueMember = "ID_Signatur"
        End With

    End Function

    ''' <summary>
    ''' Starts a new message by inserting a placeholder row in folder -5 right away and taking its
    ''' ID from LAST_INSERT_ID. EmailStatus becomes True so that FormClosed deletes the row if it is
    ''' never kept. LadeEmailDetails then reloads the row into the form and sets Speichern, so later
    ''' saves update this row instead of inserting another. Account settings are not read here; the
    ''' Server, Mailuser and Passwort fields are written as they are.
    ''' </summary>
    Public Function Neu_Email() As Boolean

        DBconnect()

        Dim AES As New AEScrypt
        Dim ret As Integer = 0
        Dim Stream As New IO.MemoryStream
        Dim eof As Boolean
        Dim i As Integer = 0
        Dim sql As String

        Dim Mime As LumiSoft.Net.Mime.Mime = CreateMessage()

        Dim Message As LumiSoft.Net.Mail.Mail_Message

        Try
            Mime.ToStream(Stream)

            Dim imagemBuffer(Stream.Length - 1) As Byte
            Stream.Position = 0
            Stream.Read(imagemBuffer, 0, Stream.Length)

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            Dim param1, param2 As Object
            Dim lizenztyp As New Lizenz
            ' Unlike EmailSpeichern_in_DB, which selects by MDI.DatenbankID, the parameter classes
            ' here are chosen by Lizenz.LizenzTyp.
            Select Case lizenztyp.LizenzTyp

                Case 0, 16 'Privat, Privat 2.0
                    param1 = New SQLiteParameter("@BLOBData", imagemBuffer)
                    param2 = New SQLiteParameter("@Betreff", Mime.MainEntity.Subject.ToString)
                    cmd.Parameters.Add(param1)
                    cmd.Parameters.Add(param2)
                Case 1, 2, 17, 18 'Mini, Basic, Mini 2.0, Basic 2.0
                    param1 = New SqlClient.SqlParameter("@BLOBData", imagemBuffer)
                    param2 = New SqlClient.SqlParameter("@Betreff", Mime.MainEntity.Subject.ToString)
                    cmd.Parameters.Add(param1)
                    cmd.Parameters.Add(param2)
                Case 3, 4, 19, 20 'mysql
                    param1 = New MySql.Data.MySqlClient.MySqlParameter("@BLOBData", imagemBuffer)
                    param2 = New MySql.Data.MySqlClient.MySqlParameter("@Betreff", Mime.MainEntity.Subject.ToString)
                    cmd.Parameters.Add(param1)
                    cmd.Parameters.Add(param2)
            End Select

            Parameter_Hinzufuegen("@Nach", TextBox_An.Text)

            'Für ein insert string ist immer ein neues Insertstring als speichern desdselben Tabelleneintrages zuständig.

            cmd.CommandText = "insert into Email (EquusUser,Attachment,Mark,Server,Mailuser,Passwort,Mailobject,Ordner,Datum,UNIXDatum,Von,Nach,Betreff,Groesse,Status)values('" & MDI.Benutzer_ID & "','" & Mime.Attachments.Length & "','0','" & Server & "','" & Mailuser & "','" & Passwort & "',@BLOBData,'" & "-5" & "','" & Mime.MainEntity.Date.ToString & "','" & Funktionen.GetTimestamp(Mime.MainEntity.Date) & "','" & cmMailuser & "',@Nach,@Betreff,'" & Funktionen.GetStreamSize(Stream) & "','" & Status & "'); SELECT LAST_INSERT_ID()"

            conn.Open()

            ' The batch runs the insert and then a SELECT. ExecuteScalar returns the first column
            ' of the SELECT's result, which is the new row's ID.
            Dim neueID As Object = cmd.ExecuteScalar()
            ' If no ID comes back, ID_Email keeps its previous value, often 0, and
            ' LadeEmailDetails below loads that ID.
            If neueID IsNot Nothing AndAlso Not IsDBNull(neueID) Then
                ret = 1
                ID_Email = neueID
            End If

            EmailStatus = True

            Neu_Email = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Email: Neue Email in die Datenbank schreiben", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            conn.Close()
            EmailStatus = False
            Return False

        Finally
            conn.Close()
        End Try

        ' Runs after Finally has closed the connection, because LadeEmailDetails opens the same
        ' shared conn itself.
        LadeEmailDetails(ID_Email)

    End Function

    ''' <summary>
    ''' Lädt die Details einer ausgewählten Email: Absender, empfänger,Betreff
    ''' und den Body des Parsers in die entsprechenden objecte. Aufgerufen von 
    ''' Edit_Draft.
    ''' </summary>
    ''' <param name="id_email"></param>
    ''' <remarks></remarks>
    Public Function LadeEmailDetails(ByVal id_email As String)
        Dim EMailAnzahl As Integer
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT Mailobject,Status FROM Email where ID_Email = '" & id_email & "';"
            reader = cmd.ExecuteReader
            reader.Read()
            Dim buffer() As Byte
            buffer = reader("Mailobject")


            Dim stream As New System.IO.MemoryStream(buffer)
            ' Parsed with UTF-8 as the default encoding, matching the utf-8 body part that
            ' CreateMessage writes.
            Mime1 = LumiSoft.Net.Mail.Mail_Message.ParseFromStream(stream, System.Text.Encoding.UTF8)

            TextBox_An.Text = Mime1.To.ToString
            If Mime1.Cc Is Nothing Then
                TextBox_Cc.Text = ""
            Else
                TextBox_Cc.Text = Mime1.Cc.ToString
            End If

            If Mime1.Bcc Is Nothing Then
            Else
            End If

            If Mime1.Subject = Nothing Then
                TextBox_Betreff.Text = ""
            Else
                TextBox_Betreff.Text = Mime1.Subject.ToString

            End If
            ' Only the plain-text body is loaded, which is the part CreateMessage creates.
            RichTextBox_Mailtext.Text = Mime1.BodyText

            If Mime1.Attachments.Length <> 0 Then
                SplitContainer1.SplitterDistance = 180
                ListView_Anhang.Visible = True


                'Ordner für die temporär gespeicherten Dateien
                Dim temp_Ordner As String
                For Each att As LumiSoft.Net.MIME.MIME_Entity In Mime1.Attachments

                    temp_Ordner = System.IO.Path.GetTempPath
                    Dim lvi As New ListViewItem

                    If att.ContentDisposition IsNot Nothing AndAlso att.ContentDisposition.Param_FileName IsNot Nothing Then
                        lvi.Text = att.ContentDisposition.Param_FileName
                        lvi.Tag = Anhang_Pfad(temp_Ordner, att.ContentDisposition.Param_FileName)
                    Else
                        lvi.Text = "untitled"
                    End If
                    ' The state image is chosen from the attachment's temp path as computed by
                    ' Funktionen.Endung.
                    lvi.StateImageIndex = Funktionen.Endung(lvi.Tag)
                    ListView_Anhang.Items.Add(lvi)

                    'Temporär gespeicherte Datei von att.ContentDisposition.Param_FileName  in Ordner speichern.
                    Dim _path As String = If(lvi.Tag IsNot Nothing, lvi.Tag.ToString, temp_Ordner & lvi.Text)
                    System.IO.File.WriteAllBytes(_path, DirectCast(att.Body, LumiSoft.Net.MIME.MIME_b_SinglepartBase).Data)

                Next


            Else
                SplitContainer1.SplitterDistance = 100
                ListView_Anhang.Visible = False


            End If

            reader.Close()
            ' From now on, saves update row id_email, and closing the form asks whether to keep
            ' the draft.
            Speichern = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LadeEmailsDetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            reader.Close()
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' The order matters: the draft question comes first, and the placeholder delete comes after
    ''' it. For a message started by Neu_Email, answering Yes clears EmailStatus, so the row just
    ''' saved survives. Answering No leaves EmailStatus True, so the row is deleted, even if the
    ''' timer had already saved it.
    ''' </summary>
    Private Sub Email_schreiben_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed


        If Speichern = True Then
            Dim result As DialogResult = MessageBox.Show("Möchten Sie die Email unter Entwürfe Speichern?", "Email speichern", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If result = Windows.Forms.DialogResult.Yes Then
                EmailOrdner = -5
                ' The return value is ignored; if saving fails, EmailStatus is still cleared below
                ' and the row is not deleted.
                EmailSpeichern_in_DB(Server, Mailuser, Passwort)
                Email.Lade_Email_Ordner()
                EmailStatus = False
            End If
        End If

        If EmailStatus = True Then
            'Temporär angelegte Entwürfe löschen:
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            Try
                conn.Open()

                ' Deletes the row outright, unlike Email_löschen, which only moves it to folder
                ' -3.
                cmd.CommandText = "delete from Email where ID_Email = " & ID_Email & ";"
                Dim row As Integer = cmd.ExecuteNonQuery

                If row > 0 Then
                End If


            Catch ex As Exception

                MsgBox(ex.Message)

            Finally

                conn.Close()

            End Try
        End If
        'Position und Größe
        Try
            ' Saved here and restored in Email_lesen_Load.
            My.Settings.Form_Email_Neu_Size = Me.Size
            My.Settings.Form_Email_Neu_Position = Me.Location
            My.Settings.Save()
        Catch ex As Exception

        End Try

        ' Stops autosaving once the form is closed.
        Timer_auto_Speichern.Stop()
        Email.BeschrifteOrdnerNeu()
    End Sub


    ''' <summary>
    ''' Unlike the timer, this handler clears EmailStatus, so the saved draft is kept when the form
    ''' closes.
    ''' </summary>
    Private Sub ToolStripButton_Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Speichern.Click
        Speichern = True
        EmailStatus = False
        ' Saves into folder -5, then resets to -1 so that a later send stores the row with folder
        ' -1.
        EmailOrdner = -5
        EmailSpeichern_in_DB(Server, Mailuser, Passwort)


        Email.BeschrifteOrdnerNeu()
        EmailOrdner = -1
    End Sub

    ''' <summary>
    ''' Repeats the draft save on every tick. With Speichern True and ID_Email 0, the first tick
    ''' inserts a row and fetches its ID, and later ticks update that row. EmailStatus is left as it
    ''' is.
    ''' </summary>
    Private Sub Timer_auto_Speichern_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_auto_Speichern.Tick
        Speichern = True
        EmailOrdner = -5
        EmailSpeichern_in_DB(Server, Mailuser, Passwort)

        Email.BeschrifteOrdnerNeu()
        EmailOrdner = -1
    End Sub


    ''' <summary>
    ''' Moves the row to folder -3, refreshes the overview and closes. The FormClosed logic still
    ''' runs during the close.
    ''' </summary>
    Private Sub ToolStripButton_Email_loeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Email_loeschen.Click
        Email_löschen(ID_Email)

        Email.LadeEmailÜbersicht(Email.Ordner)
        Email.BeschrifteOrdnerNeu()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Löscht die ausgewählte Email: Flag = -3
    ''' </summary>
    ''' <param name="id_email"></param>
    ''' <remarks></remarks>
    Public Function Email_löschen(ByVal id_email As Integer)

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = "Update Email set Ordner =  '-3' WHERE ID_Email = '" & id_email & "' ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim Löschen der Emails!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try

    End Function

End Class
