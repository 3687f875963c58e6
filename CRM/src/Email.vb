''' <summary>
''' Das Emailfenster: Ordner, die Emails des gewählten Ordners, neue Email, lesen, antworten,
''' weiterleiten, markieren, verschieben, löschen und sofort senden und abholen (über den
''' Hintergrundprozess des Hauptfensters). Geschrieben wird in Email_schreiben, gelesen in Email_lesen.
''' </summary>
Public Class Email

    ''' <summary>Der angezeigte Ordner (Spalte Email.Ordner)</summary>
    Public Ordner As Integer = 0
    ''' <summary>Empfängerzeile, die Email_Adressen ergänzt</summary>
    Public Mailadresse As String

    ''' <summary>
    ''' Connection, command and reader come untyped from DBinterface and are shared by every query
    ''' of this window; each query sets the connection string, opens the connection and closes it in
    ''' Finally, so only one query can use them at a time.
    ''' </summary>
    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String
    ''' <summary>
    ''' Bold font for unread rows, created on the first unread row and then reused for all of them
    ''' instead of a new Font per row.
    ''' </summary>
    Dim FettFont As Font

    ''' <summary>
    ''' Fills the shared connection fields; LadeEmailÜbersicht and BeschrifteOrdnerNeu call it again
    ''' while conn is still Nothing, so they also work when called before Load.
    ''' </summary>
    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Email_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DBconnect()
        ' The worker belongs to the main window and outlives this form, so the handler added here
        ' is removed again in FormClosed; otherwise a finished run would still reach the button of
        ' a closed window.
        AddHandler MDI.bgw_email.RunWorkerCompleted, AddressOf Senden_Empfangen_beendet
        Lade_Email_Ordner()
    End Sub

    Private Sub Email_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler MDI.bgw_email.RunWorkerCompleted, AddressOf Senden_Empfangen_beendet
    End Sub

    ''' <summary>
    ''' Baut den Ordnerbaum neu auf und wählt den angezeigten Ordner, was seine Emails lädt
    ''' </summary>
    Public Sub Lade_Email_Ordner()
        ' Beim Aufbau kann der Baum selbst einen Knoten wählen und damit Ordner ändern.
        Dim Angezeigt As Integer = Ordner
        ' After the rebuild the saved number is searched for; when that folder is gone, for
        ' example a deleted own folder, the first node (Posteingang, Tag 0) is used.
        Dim Info As New EmailInfo
        Info.Ordnerbaum(TreeView_Ordner)
        Dim Knoten As TreeNode = Suche_Ordner(TreeView_Ordner.Nodes, Angezeigt)
        If Knoten Is Nothing Then Knoten = TreeView_Ordner.Nodes(0)
        ' Assigning the node that is already selected raises no AfterSelect, so in that case the
        ' list is loaded directly; otherwise the assignment loads it through
        ' TreeView_Ordner_AfterSelect.
        If TreeView_Ordner.SelectedNode Is Knoten Then
            LadeEmailÜbersicht(Knoten.Tag)
        Else
            TreeView_Ordner.SelectedNode = Knoten
        End If
    End Sub

    ''' <summary>
    ''' Depth-first, parent before its children: returns the first node whose Tag equals Nummer, or
    ''' Nothing once the whole tree has been searched.
    ''' </summary>
    Private Function Suche_Ordner(ByVal Knoten As TreeNodeCollection, ByVal Nummer As Integer) As TreeNode
        For Each Knoten1 As TreeNode In Knoten
            If CInt(Knoten1.Tag) = Nummer Then Return Knoten1
            Dim Kind As TreeNode = Suche_Ordner(Knoten1.Nodes, Nummer)
            If Kind IsNot Nothing Then Return Kind
        Next
        Return Nothing
    End Function

    Private Sub TreeView_Ordner_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView_Ordner.AfterSelect
        LadeEmailÜbersicht(e.Node.Tag)
    End Sub

    ''' <summary>
    ''' Adds a named parameter to the shared command; callers clear cmd.Parameters first, because
    ''' the same command object serves every query.
    ''' </summary>
    Private Sub Parameter(ByVal Name As String, ByVal Wert As Object)
        Dim P = cmd.CreateParameter()
        P.ParameterName = Name
        P.Value = Wert
        cmd.Parameters.Add(P)
    End Sub

    ''' <summary>
    ''' Lädt die Emails des Benutzers im Ordner in die Liste; ungelesene fett
    ''' </summary>
    Public Sub LadeEmailÜbersicht(ByVal Ordner As Integer)
        ' Stores the folder shown so that the button handlers reload the same folder and
        ' Lade_Email_Ordner can reselect it after a rebuild.
        Me.Ordner = Ordner
        If conn Is Nothing Then DBconnect()
        ' Postausgang (-1), Gesendet (-2) and Entwürfe (-5) hold mails written by the user, so the
        ' address column shows the recipient (Nach) under the heading "An"; every other folder
        ' shows the sender.
        Dim Gesendet As Boolean = (Ordner = -1 Or Ordner = -2 Or Ordner = -5)
        With DataGridView_Emails
            .Rows.Clear()
            ' Columns are created on the first call only; later calls just clear the rows and
            ' retitle the address column. The hidden ID column is what Gewählte_IDs and the
            ' double-click read.
            If .ColumnCount = 0 Then
                .Columns.Add("ID", "ID")
                .Columns.Add(New DataGridViewImageColumn With {.Name = "Status", .HeaderText = "", .Width = 24, .AutoSizeMode = DataGridViewAutoSizeColumnMode.None})
                .Columns.Add(New DataGridViewImageColumn With {.Name = "Mark", .HeaderText = "", .Width = 24, .AutoSizeMode = DataGridViewAutoSizeColumnMode.None})
                .Columns.Add(New DataGridViewImageColumn With {.Name = "Anhang", .HeaderText = "", .Width = 24, .AutoSizeMode = DataGridViewAutoSizeColumnMode.None})
                .Columns.Add("Adresse", "Von")
                .Columns.Add("Betreff", "Betreff")
                .Columns.Add("Datum", "Datum")
                .Columns.Add("Groesse", "Größe")
                .Columns("ID").Visible = False
                .Columns("Betreff").FillWeight = 200
            End If
            .Columns("Adresse").HeaderText = If(Gesendet, "An", "Von")
        End With

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' User and folder are passed as strings; appending "" turns a Nothing user ID into an
            ' empty string. Rows arrive newest first by UNIXDatum.
            Parameter("@EquusUser", MDI.Benutzer_ID & "")
            Parameter("@Ordner", CStr(Ordner))
            cmd.CommandText = "SELECT ID_Email,Von,Nach,Betreff,Datum,Groesse,Attachment,Mark,Status FROM Email where EquusUser = @EquusUser and Ordner = @Ordner order by UNIXDatum desc;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                Dim Status As String = reader("Status") & ""
                ' The order of values in Rows.Add must match the columns created above. Mark "1"
                ' shows a red flag; an Attachment value above zero as read by Val shows the clip,
                ' so an empty or non-numeric value counts as no attachment.
                Dim Zeile As Integer = DataGridView_Emails.Rows.Add(reader("ID_Email"), Statusbild(Status),
                    If(reader("Mark") & "" = "1", My.Resources.flag_red, My.Resources.blank),
                    If(Val(reader("Attachment") & "") > 0, My.Resources.attach, My.Resources.blank),
                    If(Gesendet, reader("Nach"), reader("Von")) & "", reader("Betreff") & "", reader("Datum") & "", reader("Groesse") & "")
                ' Status "0" marks an unread mail, drawn bold; every other status keeps the grid
                ' font.
                If Status = "0" Then
                    If FettFont Is Nothing Then FettFont = New Font(DataGridView_Emails.Font, FontStyle.Bold)
                    DataGridView_Emails.Rows(Zeile).DefaultCellStyle.Font = FettFont
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LadeEmailÜbersicht", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Runs after Finally has closed the connection, because BeschrifteOrdnerNeu opens the same
        ' shared connection again.
        BeschrifteOrdnerNeu()
    End Sub

    ''' <summary>
    ''' Maps the Status column to an icon; "2" and "4" share one icon, and any other value, an empty
    ''' one included, gets email_edit.
    ''' </summary>
    Private Function Statusbild(ByVal Status As String) As Image
        Select Case Status
            Case "0" : Return My.Resources.email
            Case "1" : Return My.Resources.email_open
            Case "2", "4" : Return My.Resources.email_go
            Case "3" : Return My.Resources.email_ago
        End Select
        Return My.Resources.email_edit
    End Function

    ''' <summary>
    ''' Schreibt hinter jeden Ordner die Zahl seiner ungelesenen Emails (Postausgang und Entwürfe: alle)
    ''' und die ungelesenen in die Statusleiste (My.Settings.Count_unread_Emails)
    ''' </summary>
    Public Sub BeschrifteOrdnerNeu()
        If conn Is Nothing Then DBconnect()
        Dim Anzahl As New Dictionary(Of Integer, Integer)
        Dim Ungelesen As Integer = 0
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Parameter("@EquusUser", MDI.Benutzer_ID & "")
            ' One row per folder with its total and its number of unread mails (Status '0'); a
            ' folder holding no mail of the user returns no row and therefore gets no counter.
            cmd.CommandText = "SELECT Ordner, count(*) AS Alle, sum(case when Status = '0' then 1 else 0 end) AS Neu FROM Email where EquusUser = @EquusUser group by Ordner;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                Dim Nummer As Integer = Val(reader("Ordner") & "")
                ' Postausgang and Entwürfe show their total, every other folder its unread count.
                ' Example: Posteingang with 10 mails, 3 of them unread, reads "Posteingang (3)";
                ' Entwürfe with 2 drafts reads "Entwürfe (2)".
                Anzahl(Nummer) = If(Nummer = -1 Or Nummer = -5, CInt(reader("Alle")), CInt(reader("Neu")))
                ' Only Posteingang (0) and folders with positive numbers add to the status bar
                ' total; unread mails in Gelöscht or Gesendet are left out.
                If Nummer >= 0 Then Ungelesen += CInt(reader("Neu"))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler BeschrifteOrdnerNeu", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        Beschriften(TreeView_Ordner.Nodes, Anzahl)
        ToolStripStatusLabel_Ungelesen.Text = Ungelesen & " ungelesene Email(s)"
        My.Settings.Count_unread_Emails = Ungelesen
    End Sub

    ''' <summary>
    ''' Rebuilds each text from Name, so counters from earlier calls never pile up; a folder without
    ''' an entry in Anzahl keeps n = 0 and shows no brackets.
    ''' </summary>
    Private Sub Beschriften(ByVal Knoten As TreeNodeCollection, ByVal Anzahl As Dictionary(Of Integer, Integer))
        For Each Knoten1 As TreeNode In Knoten
            Dim n As Integer = 0
            Anzahl.TryGetValue(CInt(Knoten1.Tag), n)
            Knoten1.Text = Knoten1.Name & If(n > 0, " (" & n & ")", "")
            Beschriften(Knoten1.Nodes, Anzahl)
        Next
    End Sub

    Private Function Gewählte_IDs() As Integer()
        ' Reads the hidden ID cell of each selected row in the order of SelectedRows; with nothing
        ' selected the array is empty and the loops over it do nothing.
        Return DataGridView_Emails.SelectedRows.Cast(Of DataGridViewRow).Select(Function(Zeile) CInt(Zeile.Cells("ID").Value)).ToArray()
    End Function

    ''' <summary>
    ''' Öffnet eine Email: Entwürfe und Postausgang zum Bearbeiten, die übrigen zum Lesen
    ''' </summary>
    Public Sub Email_öffnen(ByVal ID_Email As Integer)
        ' Mails in Entwürfe and Postausgang open in the writing window to be edited again; the
        ' window is shown before its ID and content are set.
        If Ordner = -5 Or Ordner = -1 Then
            Dim Entwurf As New Email_schreiben
            Entwurf.Show()
            Entwurf.ID(ID_Email)
            Entwurf.LadeEmailDetails(ID_Email)
        Else
            Dim Lesen As New Email_lesen
            Lesen.Show()
            Lesen.ID(ID_Email)
            Lesen.LadeEmailDetails(ID_Email)
            ' After a mail is opened for reading, list and folder counters are reloaded so the row
            ' shows the status stored in the database by then.
            LadeEmailÜbersicht(Ordner)
        End If
    End Sub

    Private Sub DataGridView_Emails_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_Emails.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1 and opens nothing.
        If e.RowIndex < 0 Then Exit Sub
        Email_öffnen(DataGridView_Emails.Rows(e.RowIndex).Cells("ID").Value)
    End Sub

    ''' <summary>
    ''' Kopf und Text der ursprünglichen Email unter einer Antwort oder Weiterleitung
    ''' </summary>
    Private Function Zitat(ByVal Mail As LumiSoft.Net.Mail.Mail_Message) As String
        ' The quote follows two empty lines: the header lines of the original, then its plain text
        ' body; a missing address list becomes empty text through Adressen.
        Return vbCrLf & vbCrLf & "----- Ursprüngliche Nachricht -----" & vbCrLf &
            "Von: " & Adressen(Mail.From) & vbCrLf & "Gesendet: " & Mail.Date & vbCrLf & "An: " & Adressen(Mail.To) & vbCrLf &
            "Betreff: " & Mail.Subject & vbCrLf & vbCrLf & Mail.BodyText
    End Function

    ''' <summary>Die Adressliste einer Kopfzeile als Text; leer, wenn sie fehlt</summary>
    Private Function Adressen(ByVal Liste As LumiSoft.Net.Mail.Mail_t_AddressList) As String
        Return If(Liste Is Nothing, "", Liste.ToString)
    End Function

    Public Sub Email_antworten(ByVal ID_Email As Integer)
        ' Lade_Email returns Nothing when the row is missing or reading failed; then no window
        ' opens.
        Dim Mail As LumiSoft.Net.Mail.Mail_Message = New EmailInfo().Lade_Email(ID_Email)
        If Mail Is Nothing Then Exit Sub
        Dim Antwort As New Email_schreiben
        Antwort.Show()
        ' The writing window gets the original's ID and the reply flag, the sender as recipient
        ' and "AW: " before the subject each time, so replying to a reply gives "AW: AW: ...".
        Antwort.ID_Original = ID_Email
        Antwort.Antworten = True
        Antwort.TextBox_An.Text = Adressen(Mail.From)
        Antwort.TextBox_Betreff.Text = "AW: " & Mail.Subject
        Antwort.RichTextBox_Mailtext.Text = Zitat(Mail)
    End Sub

    Public Sub Email_weiterleiten(ByVal ID_Email As Integer)
        Dim Mail As LumiSoft.Net.Mail.Mail_Message = New EmailInfo().Lade_Email(ID_Email)
        If Mail Is Nothing Then Exit Sub
        Dim Weiter As New Email_schreiben
        Weiter.Show()
        ' Unlike a reply, a forward leaves the recipient empty and loads the attachments of the
        ' original into the new mail.
        Weiter.ID_Original = ID_Email
        Weiter.Weiterleiten = True
        Weiter.TextBox_Betreff.Text = "WG: " & Mail.Subject
        Weiter.RichTextBox_Mailtext.Text = Zitat(Mail)
        Weiter.LadeEmailAnhänge(ID_Email)
    End Sub

    Public Sub Email_markieren(ByVal ID_Email As Integer)
        Dim Info As New EmailInfo
        Info.Markieren(ID_Email)
    End Sub

    Private Sub ToolStripButton_Neu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Neu.Click
        Dim Neu As New Email_schreiben
        Neu.Show()
    End Sub

    Private Sub ToolStripButton_Antworten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Antworten.Click
        ' Opens one reply window per selected mail.
        For Each ID_Email As Integer In Gewählte_IDs()
            Email_antworten(ID_Email)
        Next
    End Sub

    Private Sub ToolStripButton_Weiterleiten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Weiterleiten.Click
        For Each ID_Email As Integer In Gewählte_IDs()
            Email_weiterleiten(ID_Email)
        Next
    End Sub

    Private Sub ToolStripButton_Markieren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Markieren.Click
        ' Each selected mail's flag is toggled on its own, then the list is reloaded once.
        For Each ID_Email As Integer In Gewählte_IDs()
            Email_markieren(ID_Email)
        Next
        LadeEmailÜbersicht(Ordner)
    End Sub

    Private Sub ToolStripButton_Verschieben_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Verschieben.Click
        If DataGridView_Emails.SelectedRows.Count = 0 Then Exit Sub
        Dim Verschieben As New Email_verschieben
        Verschieben.EmailverschienIDS = Gewählte_IDs()
        ' The dialog is modal, so the list is reloaded only after it has closed, whatever its
        ' result.
        Verschieben.ShowDialog()
        LadeEmailÜbersicht(Ordner)
    End Sub

    ''' <summary>
    ''' Legt die Emails in den Ordner Gelöscht; dort gewählte werden nach Rückfrage endgültig gelöscht
    ''' </summary>
    Private Sub ToolStripButton_Loeschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Loeschen.Click
        If DataGridView_Emails.SelectedRows.Count = 0 Then Exit Sub
        Dim Info As New EmailInfo
        ' Gelöscht has the number -3: mails there are deleted for good after one confirmation for
        ' all of them; from any other folder they are moved to -3 without asking.
        If Ordner = -3 Then
            If MessageBox.Show("Die gewählten Emails endgültig löschen?", "Emails löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            For Each ID_Email As Integer In Gewählte_IDs()
                Info.Löschen(ID_Email)
            Next
        Else
            For Each ID_Email As Integer In Gewählte_IDs()
                Info.Verschieben(ID_Email, -3)
            Next
        End If
        LadeEmailÜbersicht(Ordner)
    End Sub

    ''' <summary>
    ''' Startet den Hintergrundprozess des Hauptfensters, der sendet und abholt
    ''' </summary>
    Private Sub ToolStripButton_Senden_Empfangen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Senden_Empfangen.Click
        ' RunWorkerAsync fails on a worker that is still running, so a click during a run does
        ' nothing; the button stays disabled until Senden_Empfangen_beendet.
        If MDI.bgw_email.IsBusy Then Exit Sub
        ToolStripButton_Senden_Empfangen.Enabled = False
        MDI.bgw_email.RunWorkerAsync()
    End Sub

    Private Sub Senden_Empfangen_beendet(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Fires at the end of every run of the shared worker, runs started elsewhere included, and
        ' re-enables the button.
        ToolStripButton_Senden_Empfangen.Enabled = True
    End Sub

    Private Sub NeuerOrdnerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NeuerOrdnerToolStripMenuItem.Click
        ' InputBox returns an empty string on Cancel, so Cancel and a blank name both stop at the
        ' next line.
        Dim Name As String = InputBox("Name des neuen Ordners:", "Neuer Ordner").Trim()
        If Name = "" Then Exit Sub
        Dim Info As New EmailInfo
        Info.Ordner_anlegen(Name)
        Lade_Email_Ordner()
    End Sub

    Private Sub OrdnerLoeschenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OrdnerLoeschenToolStripMenuItem.Click
        ' Fixed folders have numbers 0 and below, the own-folders node -4 included, so only own
        ' folders can be deleted.
        If TreeView_Ordner.SelectedNode Is Nothing OrElse CInt(TreeView_Ordner.SelectedNode.Tag) <= 0 Then Exit Sub
        If MessageBox.Show("Den Ordner " & TreeView_Ordner.SelectedNode.Name & " löschen? Seine Emails kommen in den Ordner Gelöscht.", "Ordner löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim Info As New EmailInfo
        Info.Ordner_löschen(TreeView_Ordner.SelectedNode.Tag)
        ' The deleted folder no longer exists, so the view returns to Posteingang before the tree
        ' is rebuilt.
        Ordner = 0
        Lade_Email_Ordner()
    End Sub

End Class
