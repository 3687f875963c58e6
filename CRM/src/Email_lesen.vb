Imports System.Data.SQLite
Imports System.Drawing.Printing

Public Class Email_lesen
    Private index As Integer
    ''' <summary>
    ''' Set through ID and used by the toolbar actions (reply, forward, move, delete, mark, print,
    ''' follow-up). LadeEmailDetails and LadeEmailAnhänge take their own id argument and do not read
    ''' this field.
    ''' </summary>
    Public ID_Email As Integer

    ''' <summary>
    ''' Holds the parsed message. Mime2 reads and writes this field, and Mime1 forwards to Mime2, so
    ''' both properties access the same object.
    ''' </summary>
    Private mime As LumiSoft.Net.Mail.Mail_Message
    Private UserName As String
    ''' <summary>
    ''' A file name without a directory, relative to the temp folder. LadeEmailDetails sets it and
    ''' writes the HTML body there, and Email_HTML_Ansicht navigates to it, so the HTML view depends
    ''' on a prior load.
    ''' </summary>
    Private HTML_File As String

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Sub New()
        InitializeComponent()
        ' Email_lesen_FormClosed has no Handles clause, so it is attached here. After the form
        ' closes it reloads the email overview, which then shows the new read status.
        AddHandler FormClosed, AddressOf Email_lesen_FormClosed
    End Sub

    ''' <summary>
    ''' Mime1 only delegates to Mime2, so assigning either property replaces the message held in
    ''' mime.
    ''' </summary>
    Property Mime1() As LumiSoft.Net.Mail.Mail_Message
        Get
            Return Mime2
        End Get
        Set(ByVal Value As LumiSoft.Net.Mail.Mail_Message)
            Mime2 = Value
        End Set
    End Property

    Property Mime2() As LumiSoft.Net.Mail.Mail_Message
        Get
            Return mime
        End Get

        Set(ByVal Value As LumiSoft.Net.Mail.Mail_Message)
            mime = Value
        End Set
    End Property

#Region "SQLite CommandText"
    ''' <summary>
    ''' These fields are declared without a type, so they are Object and every call on them is
    ''' late-bound. DBconnect fills them. The second connection, command and reader are used only by
    ''' SetEmailstatus.
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader, reader2
    Public DatenbankString As String
    ''' <summary>
    ''' Must run before any method here that opens a connection, because those methods assign
    ''' DatenbankString to conn or conn2 and then open it. The Load handler calls it first.
    ''' </summary>
    Function DBconnect()

        Dim dbVerbindung As New DBinterface
        conn = dbVerbindung.Connection_1
        cmd = dbVerbindung.Command_1
        reader = dbVerbindung.DataReader_1
        conn2 = dbVerbindung.Connection_2
        cmd2 = dbVerbindung.Command_2
        reader2 = dbVerbindung.DataReader_2

        DatenbankString = dbVerbindung.Datenbankstring

    End Function

#End Region

    Private Sub Email_lesen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs before the rights checks, so the connection objects exist even when the form closes
        ' right afterwards.
        DBconnect()

        ' Prüfen ob Benutzerrecht auf Posteingänge-Email vorhanden
        ' -----------------------------------------
        If MDI.RechteString(3) = "N" Then
            Me.Visible = False
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' Prüfen ob Benutzerrecht auf Html-Ansicht vorhanden
        ' -----------------------------------------
        If MDI.RechteString(38) = "N" Then
            Me.ToolStripButton_Html.Visible = False
            Me.ToolStripSeparator5.Visible = False
        End If

        ' Prüfen ob Benutzerrecht auf Anhänge vorhanden
        ' -----------------------------------------
        If MDI.RechteString(39) = "N" Then
            Me.ListView_Anhang.Enabled = False
        End If

        Try
            ' A Point is empty when both X and Y are 0, which is the state before FormClosing has
            ' saved anything. In that case the designer's size and location stay. The saved size
            ' is only applied together with a saved position, and any settings error leaves the
            ' defaults in place.
            If My.Settings.Form_Email_Lesen_Position.IsEmpty Then
            Else
                Me.Size = My.Settings.Form_Email_Lesen_Size
                Me.Location = My.Settings.Form_Email_Lesen_Position
            End If
        Catch ex As Exception
        End Try
        ' Registers the shared context menu on the body text box.
        KontextMenu.AddContextMenu(RichTextBox_Mailtext)

    End Sub

    ''' <summary>
    ''' Reads one Email row, parses Mailobject and fills the header labels and the body text. It
    ''' writes the HTML body and each named attachment into the temp folder, where the HTML view,
    ''' double-click, save and archive actions later look for them. If Status was 0 it then marks
    ''' the mail as read. In every case it refreshes the overview.
    ''' </summary>
    Function LadeEmailDetails(ByVal id_email As String)

        Dim stream As System.IO.MemoryStream
        Dim Attachment As LumiSoft.Net.MIME.MIME_Entity
        ' Starts at -1 so that a load that fails before Status is read never reaches
        ' SetEmailstatus.
        Dim status As Integer = -1

        Try

            ' Dateiname für Html Attachment der Html Mail
            ' ---------------------------------------------------
            HTML_File = Date.Now.Ticks & "_mail.htm"

            ' Erzeugt SQLite Verbindung und übergibt DB-String
            ' ---------------------------------------------------
            conn.ConnectionString = DatenbankString

            ' Erzeugt Commanddaten
            ' ---------------------------------------------------
            cmd.Connection = conn

            ' Öffnet Datenbankverbindung
            ' ---------------------------------------------------
            conn.Open()

            ' Erzeugt Sql Command Abfragedaten
            ' ---------------------------------------------------
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Mailobject,Status FROM Email where ID_Email = @ID_Email;"
            cmd.Parameters.AddWithValue("@ID_Email", id_email)
            reader = cmd.ExecuteReader()
            ' The result of Read is not checked. If no row matches, reading Mailobject throws and
            ' the outer Catch shows the error.
            reader.Read()



            Dim Temp() As Byte = reader("Mailobject")
            stream = New System.IO.MemoryStream(Temp)

            ' The stored bytes are parsed as one MIME message, with UTF-8 passed to
            ' ParseFromStream. A parse error also lands in the outer Catch.
            Mime1 = LumiSoft.Net.Mail.Mail_Message.ParseFromStream(stream, System.Text.Encoding.UTF8)


            ' A missing From or To header gives Nothing, which is shown as an empty label.
            Me.Label_Von.Text = If(Mime1.From Is Nothing, "", Mime1.From.ToString)
            Me.Label_An.Text = If(Mime1.To Is Nothing, "", Mime1.To.ToString)

            If Mime1.Cc Is Nothing Then
                Me.Label_Cc.Text = ""
            Else
                Me.Label_Cc.Text = Mime1.Cc.ToString
            End If

            If Mime1.Bcc Is Nothing Then
            Else
            End If

            ' For a String, "= Nothing" is also true for an empty string, so both a missing and an
            ' empty subject give an empty label.
            If Mime1.Subject = Nothing Then
                Me.Label_Betreff.Text = ""
            Else
                Me.Label_Betreff.Text = Mime1.Subject.ToString
            End If

            ' An HTML body that is missing or empty disables the HTML button, and no file is
            ' written.
            If Mime1.BodyHtmlText = Nothing Then
                Me.ToolStripButton_Html.Enabled = False
            Else

                Me.ToolStripButton_Html.Enabled = True

                Dim TempDir As String = System.IO.Path.GetTempPath

                Dim strFile As String = TempDir & HTML_File

                ' The file is opened for appending. The name carries the current tick count, so
                ' each load creates a new file. WriteLine adds a line break after the body.
                Dim strWriter As New System.IO.StreamWriter(strFile, True, System.Text.Encoding.UTF8)
                strWriter.WriteLine(Mime1.BodyHtmlText)
                strWriter.Close() : strWriter = Nothing

            End If

            Me.RichTextBox_Mailtext.Text = Mime1.BodyText
            ' The date is concatenated in its default string form after a fixed prefix.
            Me.Label_Datum.Text = "Gesendet am: " & Mime1.Date

            '  Richtext ein bzw ausblenden
            ' It accepts the number of pixels from the top edge of the SplitContainer to the top edge of the splitter, not counting the SplitterWidth.
            ' ----------------------------
            If Mime1.Attachments.Length <> 0 Then
                ' The splitter is at 180 pixels when the attachment list is shown and at 100
                ' pixels when it is hidden.
                SplitContainer1.SplitterDistance = 180

                Me.ListView_Anhang.Visible = True

                For Each Attachment In Mime1.Attachments
                    ' Each attachment has its own Try. One that fails shows a warning, and the
                    ' loop continues with the next attachment.
                    Try

                        Dim item As New System.Windows.Forms.ListViewItem
                        Dim Endung As Integer

                        ' Attachments without a Content-Disposition file name are neither listed
                        ' nor written to disk in this method.
                        If Attachment.ContentDisposition IsNot Nothing Then
                            If Attachment.ContentDisposition.Param_FileName IsNot Nothing Then

                                Dim Attachmentname As String = CType(Attachment.ContentDisposition.Param_FileName, String)

                                item.Text = Attachmentname


                                ' Ermittler der Dateiendung , Anhanggrafik
                                ' -----------------------------------------
                                Endung = Funktionen.Endung(Attachmentname)
                                ' The index that Funktionen.Endung returns for the file name
                                ' selects the item's state image.
                                item.StateImageIndex = Endung

                                ' Here the Tag holds the MIME entity itself. LadeEmailAnhänge
                                ' stores a path string instead.
                                item.Tag = Attachment
                                Me.ListView_Anhang.Items.Add(item)

                                Dim TempDir As String = System.IO.Path.GetTempPath
                                ' GetFileName drops any directory part of the sender's file name,
                                ' so the file lands directly in the temp folder. For example,
                                ' "docs\report.pdf" becomes the temp path followed by
                                ' "report.pdf".
                                Dim TempFile As String = TempDir & System.IO.Path.GetFileName(Attachment.ContentDisposition.Param_FileName)

                                If TempFile = Nothing Then
                                Else
                                    ' The cast throws for a body that is not single-part, and the
                                    ' per-attachment Catch reports it.
                                    Dim data As Byte() = CType(Attachment.Body, LumiSoft.Net.MIME.MIME_b_SinglepartBase).Data
                                    ' WriteAllBytes replaces an existing file, so two attachments
                                    ' with the same name leave only the last one on disk.
                                    System.IO.File.WriteAllBytes(TempFile, data)

                                End If


                            Else
                            End If
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Fehler beim Laden des Anhangs", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try


                Next

            Else

                SplitContainer1.SplitterDistance = 100
                ListView_Anhang.Visible = False


            End If 'anhang

            ' Status is read only after the attachment loop, while the reader still sits on the
            ' same row.
            status = reader("Status")



            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LadeEmailsDetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The reader and then the connection are closed on both the success path and the error
            ' path.
            reader.Close()
            conn.Close()
        End Try

        ' Only status 0 triggers the update. For example, a stored 1, or a failed load that leaves
        ' -1, skips it.
        If status = 0 Then
            SetEmailstatus(id_email)
        End If

        'autom setzt email readline, wegen update status auf 1 
        Übersicht_Email.LadeEmailÜbersicht()

    End Function

    ''' <summary>
    ''' Uses the same query as LadeEmailDetails but only rebuilds the attachment list and the temp
    ''' files. It writes no HTML file and does not change the read status. Only DbException is
    ''' caught, so other errors, such as a failed parse or cast, reach the caller.
    ''' </summary>
    Function LadeEmailAnhänge(ByVal id_email As String)

        Dim stream As System.IO.MemoryStream
        Dim Attachment As LumiSoft.Net.MIME.MIME_Entity
        Dim status As Integer

        Try

            'Datenbankverbindung
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Mailobject,Status FROM Email where ID_Email = @ID_Email;"
            cmd.Parameters.AddWithValue("@ID_Email", id_email)
            reader = cmd.ExecuteReader()
            reader.Read()

            'Byte-Objekt übergeben
            Dim Temp() As Byte = reader("Mailobject")

            stream = New System.IO.MemoryStream(Temp)
            Mime1 = LumiSoft.Net.Mail.Mail_Message.ParseFromStream(stream, System.Text.Encoding.UTF8)

            If Mime1.Attachments.Length <> 0 Then
                SplitContainer1.SplitterDistance = 180

                Me.ListView_Anhang.Visible = True

                For Each Attachment In Mime1.Attachments
                    ' Ordner für Attachment
                    Dim TempDir As String = System.IO.Path.GetTempPath
                    ' Dateipfad für Attachment
                    Dim TempFile As String


                    Dim item As New System.Windows.Forms.ListViewItem


                    If Attachment.ContentDisposition IsNot Nothing AndAlso Attachment.ContentDisposition.Param_FileName IsNot Nothing Then
                        ' Attachments without a file name are still listed, as "untitled", but no
                        ' file is written for them.
                        item.Text = Attachment.ContentDisposition.Param_FileName

                        ' The Tag holds the same temp path that the file is written to below.
                        item.Tag = TempDir & System.IO.Path.GetFileName(Attachment.ContentDisposition.Param_FileName)

                    Else
                        item.Text = "untitled"
                    End If

                    Me.ListView_Anhang.Items.Add(item)


                    If Attachment.ContentDisposition IsNot Nothing AndAlso Attachment.ContentDisposition.Param_FileName IsNot Nothing Then
                        TempFile = TempDir & System.IO.Path.GetFileName(Attachment.ContentDisposition.Param_FileName)

                        ' If the body is not single-part, the cast throws. That exception is not a
                        ' DbException, so it leaves this method.
                        Dim data As Byte() = CType(Attachment.Body, LumiSoft.Net.MIME.MIME_b_SinglepartBase).Data
                        System.IO.File.WriteAllBytes(TempFile, data)
                    End If

                Next


            Else
                SplitContainer1.SplitterDistance = 100

                Me.ListView_Anhang.Visible = False

            End If 'anhang


            status = reader("Status")

            reader.Close()


        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler bei Weiterleiten: Laden der Anhänge fehlgeschlagen.", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' Unlike LadeEmailDetails, this checks the reader for Nothing before closing it.
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Temp_ID has no type, so it is converted to Integer when assigned. Set this before using any
    ''' toolbar action.
    ''' </summary>
    Function ID(ByVal Temp_ID)
        ID_Email = Temp_ID
    End Function

    Private Sub ListView_Anhang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_Anhang.DoubleClick
        Dim TempDir As String = System.IO.Path.GetTempPath
        Dim TempFile As String
        Dim Attachmentname As String

        Attachmentname = Me.ListView_Anhang.SelectedItems(0).Text

        ' The path is rebuilt from the item text in the same way the files were written, so
        ' double-click opens the temp copy with the program associated with its extension.
        TempFile = TempDir.ToString & System.IO.Path.GetFileName(Attachmentname)


        Process.Start(TempFile)

    End Sub

    ''' <summary>
    ''' Uses conn2 and cmd2, so it leaves the command and parameters on the first connection
    ''' untouched. It stores Status as '1'.
    ''' </summary>
    Function SetEmailstatus(ByVal mailid As String)

        Try
            'Datenbankverbindung
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()

            'IN DB schreiben
            cmd2.Parameters.Clear()
            cmd2.CommandText = "Update Email set Status =  '1' " & "WHERE ID_Email = @ID_Email ;"
            cmd2.Parameters.AddWithValue("@ID_Email", mailid)
            cmd2.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim ändern des Email Status!", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            conn2.Close()
        End Try

    End Function


    Private Sub ToolStripButton_Antwort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Antwort.Click

        Email.Email_antworten(ID_Email)

    End Sub


    Private Sub ToolStripButton_Weiterleiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Weiterleiten.Click

        Email.Email_weiterleiten(ID_Email)

    End Sub

    ''' <summary>
    ''' Passes a one-element ID array to the move dialog, which moves each positive ID into the
    ''' selected folder. The overview is reloaded and this form closes, whether the dialog confirmed
    ''' or was cancelled.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim EmailVerschieben As New Email_verschieben

        EmailVerschieben.BringToFront()

        Dim ids(0) As Integer
        ids(0) = ID_Email
        EmailVerschieben.EmailverschienIDS = ids
        EmailVerschieben.ShowDialog()

        Email.LadeEmailÜbersicht(Email.Ordner)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Email_löschen only sets the Ordner column to -3. This form then closes.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Email_löschen(ID_Email)

        Email.LadeEmailÜbersicht(Email.Ordner)
        Me.Close()
    End Sub

    ''' <summary>
    ''' After marking, the overview is reloaded but the form stays open.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Email.Email_markieren(ID_Email)

        Email.LadeEmailÜbersicht(Email.Ordner)
    End Sub

    ''' <summary>
    ''' Copies the selected attachment's temp file into a folder the user chooses. For example,
    ''' "a.pdf" and a chosen folder "X" give the target "X\a.pdf". File.Copy does not overwrite, so
    ''' an existing target raises an error that the message box shows.
    ''' </summary>
    Private Sub AnlageSpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnlageSpeichernToolStripMenuItem.Click

        Dim Dialog As New FolderBrowserDialog
        Dialog.ShowNewFolderButton = False
        Dim strSaveDirectory As String

        ' Show the FolderBrowserDialog.
        Dim result As DialogResult = Dialog.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then
            strSaveDirectory = Dialog.SelectedPath
        Else
            Dialog = Nothing
            Exit Sub

        End If
        Dialog = Nothing

        ' The selection is checked only after the folder dialog, so with no selection the dialog
        ' still appears and nothing is copied.
        If Me.ListView_Anhang.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim TempDir As String = System.IO.Path.GetTempPath
        Dim TempFile As String
        Dim Attachmentname As String

        Attachmentname = Me.ListView_Anhang.SelectedItems(0).Text

        TempFile = TempDir.ToString & System.IO.Path.GetFileName(Attachmentname)

        Try


            Dim File As String = System.IO.Path.Combine(strSaveDirectory, System.IO.Path.GetFileName(Attachmentname))

            System.IO.File.Copy(TempFile, File)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim Speichern des Anhangs", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub


    ''' <summary>
    ''' Process.Start hands the link text to the program registered for it. Any failure shows a
    ''' fixed message instead of the exception text.
    ''' </summary>
    Private Sub RichTextBox_Mailtext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox_Mailtext.LinkClicked
        Try
            Process.Start(e.LinkText)

        Catch ex As Exception
            MsgBox("Beim Aufruf der URL ist ein Fehler aufgetreten!", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' id_email is an Integer, so the literal built here is a number in quotes, for example '42'.
    ''' The command's parameters are not cleared.
    ''' </summary>
    Function Email_löschen(ByVal id_email As Integer)


        Try
            'Datenbankverbindung
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            'IN DB schreiben
            cmd.CommandText = "Update Email set Ordner =  '-3' " & "WHERE ID_Email = '" & id_email & "' ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler beim Löschen der Emails!", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' The report receives the texts currently shown, not the MIME fields, and bcc is always empty.
    ''' The preview opens as a document tab in the MDI dock panel, and this form then closes.
    ''' </summary>
    Function Email_Drucken()

        Dim Report As New Drucken_Email_Details

        Report.betreff = Me.Label_Betreff.Text
        Report.an = Me.Label_An.Text
        Report.cc = Me.Label_Cc.Text
        Report.bcc = String.Empty
        Report.gesendet = Me.Label_Datum.Text
        Report.text = Me.RichTextBox_Mailtext.Text
        Report.von = Me.Label_Von.Text


        ReportDocument_Email_Details.ReportMaker = Report

        Dim ReportView As New Drucken_Vorschau
        ReportView.PrintPreviewControl_Vorschau.Document = ReportDocument_Email_Details
        ReportView.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)


        Me.Close()

    End Function

    Function Emai_Wiedervorlage()


        Dim Report As New Wiedervorlage_Neu

        ' DBconnect and NeueWV run before the fields are set. The title combines the sender and
        ' subject, and WVTyp 3 together with ID_Email ties the new follow-up to this mail.
        Report.DBconnect()
        Report.NeueWV()
        Report.WV_Titel = Me.Label_Von.Text & " - " & Me.Label_Betreff.Text
        Report.WVTyp = 3
        Report.WVTyp_ID = ID_Email
        Report.Text = "Neue Wiedervorlage von " & Me.Label_Von.Text & " - " & Me.Label_Betreff.Text
        Report.ShowDialog()

        'Übersicht
        Übersicht_Wiedervorlage.LadeWiedevorlageÜbersicht()

    End Function

    ''' <summary>
    ''' Shows the WebBrowser and loads the HTML file that LadeEmailDetails wrote. The button is
    ''' enabled only when an HTML body existed, and it is hidden when right 38 is "N".
    ''' </summary>
    Function Email_HTML_Ansicht()

        Dim TempDir As String = System.IO.Path.GetTempPath
        Dim TempFile As String



        Me.WebBrowser1.Visible = True
        'TempFile hinzufügen
        TempFile = HTML_File
        WebBrowser1.Navigate(TempDir & TempFile)



        Try

        Catch ex As Exception

        End Try


    End Function

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Html.Click
        Email_HTML_Ansicht()

    End Sub

    Private Sub ToolStripButtonWiedervorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonWiedervorlage.Click
        Emai_Wiedervorlage()
    End Sub


    Private Sub ToolStripButton_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Drucken.Click

        Email_Drucken()

    End Sub

    ''' <summary>
    ''' Saves the window size and position that the Load handler restores next time. Errors while
    ''' saving are ignored.
    ''' </summary>
    Private Sub Email_lesen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            My.Settings.Form_Email_Lesen_Size = Me.Size
            My.Settings.Form_Email_Lesen_Position = Me.Location
            My.Settings.Save()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Die Liste im Emailfenster zeigt danach den neuen Status (gelesen) der Email
    ''' </summary>
    Private Sub Email_lesen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Email.LadeEmailÜbersicht(Email.Ordner)
    End Sub

    ''' <summary>
    ''' Hands the selected attachment's temp file to the archive dialog if it is a PDF. With no
    ''' selection, SelectedItems(0) throws and the empty Catch ends the handler without a message.
    ''' </summary>
    Private Sub PDFArchivierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFArchivierenToolStripMenuItem.Click
        Try

            Dim TempDir As String = System.IO.Path.GetTempPath
            Dim TempFile As String
            Dim Attachmentname As String

            Attachmentname = Me.ListView_Anhang.SelectedItems(0).Text

            TempFile = TempDir.ToString & System.IO.Path.GetFileName(Attachmentname)

            ' Only the endings "PDF" and "pdf" match exactly, so a name such as "x.Pdf" is not
            ' offered for archiving.
            If TempFile.EndsWith("PDF") OrElse TempFile.EndsWith("pdf") Then
                Dim DMS_Verschieben As New DMS_Verschieben
                DMS_Verschieben.ArchivDateiPfad = TempFile
                DMS_Verschieben.ButtonDMS_Verschieben.Visible = False
                DMS_Verschieben.Button_Auswählen.Visible = True
                DMS_Verschieben.Text = "PDF Anhang archivieren "
                DMS_Verschieben.ShowDialog()
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
