Imports System.IO
Imports System.Reflection

''' <summary>
''' Email: Konto, schreiben, senden (MDI.SendeEmail), abholen (MDI.EmpfangeEmails), lesen,
''' antworten, weiterleiten, verschieben, löschen, Entwürfe, Signaturen, drucken. Die Tests beginnen
''' hinter der Lizenzprüfung dort, wohin bgw_email_DoWork verzweigt; Mailserver ist der Testmailserver.
''' </summary>
Public Class EmailTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for every test, so each test gets its own database and mail
    ''' server with this account.
    ''' </summary>
    Private ReadOnly DB As Testdatenbank = Testdatenbank.SQLite()
    Private ReadOnly Server As New Testmailserver("stall@example.de", "geheim")
    Private ReadOnly Haupt As CRM.MDI = Testdatenbank.Hauptfenster

    Public Sub New()
        Haupt.Benutzer_ID = "1"
        ' The user ID and the connection have to be set before any mail form is opened.
        Haupt.DBconnect()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copies OpenForms first, because closing forms changes that collection. Save prompts are
        ' answered No, so leftover drafts are not stored.
        Dialoge.Bedienen(Sub() Application.OpenForms.Cast(Of Form).ToList().ForEach(Sub(Fenster) Fenster.Close()), Dialoge.Knopf("Nein", "No"))
        CRM.My.MyProject.Forms.Email = Nothing
        ' Clearing the default instances makes the next test get new Email and MDI forms.
        CRM.My.MyProject.Forms.MDI = Nothing
        Server.Dispose()
        DB.Dispose()
    End Sub

    ''' <summary>Füllt ein neues Konto aus wie ein Anwender in Einstellungen > Kontoeinstellungen</summary>
    Private Function Konto_ausfuellen(ByVal Passwort As String) As CRM.Email_Konten
        ' Fills in the account without saving, so the caller can test it first or save it right
        ' away.
        Dim Konten As New CRM.Email_Konten
        Konten.Show()
        Konten.ButNeuerKontakt.PerformClick()
        Konten.Text_Kontoname.Text = "Stall"
        Konten.Text_Username.Text = "stall@example.de"
        Konten.Text_Passwort.Text = Passwort
        Konten.Text_popServername.Text = "127.0.0.1"
        Konten.Text_smtpServer.Text = "127.0.0.1"
        ' The ports point to the test server.
        Konten.TextBox_Port_POP.Text = Server.Pop3Port
        Konten.TextBox_Port_SMTP.Text = Server.SmtpPort
        Konten.CheckBox_Konto_Aktiv.Checked = True
        Return Konten
    End Function

    Private Sub Konto_anlegen(ByVal Passwort As String)
        Dim Konten As CRM.Email_Konten = Konto_ausfuellen(Passwort)
        ' Saves the account and closes the form.
        Konten.ButKontaktSpeichern.PerformClick()
        Konten.Close()
    End Sub

    Private Function Schreiben(ByVal An As String, ByVal Betreff As String) As CRM.Email_schreiben
        ' A new mail form, shown so its buttons can be clicked.
        Dim Neu As New CRM.Email_schreiben
        Neu.Show()
        Neu.TextBox_An.Text = An
        Neu.TextBox_Betreff.Text = Betreff
        Neu.RichTextBox_Mailtext.Text = "Guten Tag"
        Return Neu
    End Function

    Private Sub Senden(ByVal Mail As CRM.Email_schreiben)
        ' No window may appear while sending. The form disposes itself after placing the mail in
        ' the outbox.
        Assert.Empty(Dialoge.Bedienen(Sub() Mail.ToolStripButton_Senden.PerformClick()))
        Assert.True(Mail.IsDisposed)
    End Sub

    ''' <summary>EmpfangeEmails mit den Kontodaten, die bgw_email_DoWork aus Email_Konto liest</summary>
    Private Function Abholen(ByVal Passwort As String) As Boolean
        ' EmpfangeEmails is non-public and is called through reflection. Exceptions thrown inside
        ' it arrive wrapped in a TargetInvocationException.
        Dim Methode As MethodInfo = GetType(CRM.MDI).GetMethod("EmpfangeEmails", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The Object result is converted to Boolean on return.
        Return Methode.Invoke(Haupt, New Object() {"127.0.0.1", "stall@example.de", Passwort, "1", CStr(Server.Pop3Port), "N"})
    End Function

    Private Sub Einliefern(ByVal Kopf As String, ByVal Text As String)
        ' The raw message has headers, a fixed Date header, an empty line ending the header, then
        ' the body, all with CRLF and encoded as UTF-8.
        Server.Postfach.Add(System.Text.Encoding.UTF8.GetBytes(Kopf & vbCrLf & "Date: Mon, 14 Dec 2026 10:00:00 +0100" & vbCrLf & vbCrLf & Text & vbCrLf))
    End Sub

    Private Function Wert(ByVal Spalte As String, ByVal ID_Email As Integer) As String
        ' Throws if no row matches the ID.
        Return Abfrage("SELECT " & Spalte & " FROM Email where ID_Email = " & ID_Email).Rows(0)(0).ToString()
    End Function

    Private Function Offen() As CRM.Email_schreiben
        ' The form that was opened last, such as a reply or a draft.
        Return Application.OpenForms.OfType(Of CRM.Email_schreiben)().Last()
    End Function

    Private Function Gesendet(ByVal i As Integer) As LumiSoft.Net.Mail.Mail_Message
        ' Parses the raw bytes of the i-th message the server received.
        Return LumiSoft.Net.Mail.Mail_Message.ParseFromByte(Server.Eingang(i).Daten)
    End Function

    <Fact>
    Public Sub Konto_einrichten_und_Mails_mit_Anhang_an_einen_Kontakt_senden()
        Dim Konten As CRM.Email_Konten = Konto_ausfuellen("geheim")
        ' Der Knopf Test ist im Designer ausgeblendet; sein Handler schickt eine Testmail über die eingegebenen Daten.
        Dialoge.Bedienen(Sub() GetType(CRM.Email_Konten).GetMethod("Button_Test_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Konten, {Nothing, EventArgs.Empty}))
        Konten.ButKontaktSpeichern.PerformClick()
        Konten.Close()
        Assert.Equal("Testmail", Gesendet(0).Subject)
        ' The test mail goes to its fixed recipient, not to the account.
        Assert.Equal({"info@mailtest.example"}, Server.Eingang(0).Empfänger)
        SQL("insert into Kontakt (Namen,Email,Status) values ('Kunde, Karl','kunde@example.de','0')")
        Dim Anhang As String = Path.Combine(Path.GetTempPath(), "Rechnung_" & Guid.NewGuid.ToString("N") & ".pdf")
        ' A small file with fixed bytes, compared later with the attachment that arrives.
        File.WriteAllBytes(Anhang, {37, 80, 68, 70, 0, 255})

        Dim Mail As CRM.Email_schreiben = Schreiben("", "Rechnung")
        Dialoge.Bedienen(Sub() Mail.Button_An.PerformClick(),
                         Sub(Fenster)
                             ' Searches the address book, selects the first hit, adds it and
                             ' confirms.
                             Dim Adressbuch As CRM.Email_Adressen = Fenster
                             Adressbuch.TextSuche.Text = "Kunde"
                             Adressbuch.DataGridView_Adressen.Rows(0).Selected = True
                             Adressbuch.Button_Hinzufuegen.PerformClick()
                             Adressbuch.Button_OK.PerformClick()
                         End Sub)
        Assert.Equal("kunde@example.de", Mail.TextBox_An.Text)
        Dialoge.Bedienen(Sub() Mail.ToolStripButton_Anhang.PerformClick(), Dialoge.Datei(Anhang))
        Senden(Mail)
        Senden(Schreiben("kunde@example.de", "Termin"))
        ' Both mails wait in the outbox with Ordner -1 and Status -1.
        Assert.Equal(2, Abfrage("SELECT * FROM Email where Ordner = '-1' and Status = '-1'").Rows.Count)

        Haupt.SendeEmail()

        ' Three messages: the test mail plus the two queued ones.
        Assert.Equal(3, Server.Eingang.Count)
        Assert.Equal("stall@example.de", Server.Eingang(1).Absender)
        Assert.Equal({"kunde@example.de"}, Server.Eingang(1).Empfänger)
        Assert.Equal("Rechnung", Gesendet(1).Subject)
        Dim Teil As LumiSoft.Net.MIME.MIME_Entity = Gesendet(1).Attachments.Single()
        Assert.Equal(Path.GetFileName(Anhang), Teil.ContentDisposition.Param_FileName)
        ' The attachment must arrive under its file name and with unchanged bytes.
        Assert.Equal(File.ReadAllBytes(Anhang), Teil.Body.Data)
        Assert.Equal("Termin", Gesendet(2).Subject)
        ' After sending, both rows have moved to Ordner -2 with Status 2.
        Assert.Equal(2, Abfrage("SELECT * FROM Email where Ordner = '-2' and Status = '2'").Rows.Count)

        ' Löschen geht für das gewählte Konto, nicht für ein neues
        Konten = New CRM.Email_Konten
        Konten.Show()
        Zeile_klicken(Konten.DataGridKontaktListe, 0, True)
        Konten.ButNeuerKontakt.PerformClick()
        ' Once "new account" is chosen, delete is disabled; selecting the row again enables it.
        Assert.False(Konten.ButLöschenKontakt.Enabled)
        Zeile_klicken(Konten.DataGridKontaktListe, 0, True)
        Dialoge.Bedienen(Sub() Konten.ButLöschenKontakt.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
        Assert.Empty(Abfrage("SELECT * FROM Email_Konto").Rows)
    End Sub

    <Fact>
    Public Sub Abgewiesene_Anmeldung_laesst_Postausgang_und_Postfach_wie_sie_waren()
        ' Saves the account with the wrong password, so the server rejects the login.
        Konto_anlegen("falsch")
        Senden(Schreiben("kunde@example.de", "Rechnung"))
        Einliefern("From: kunde@example.de" & vbCrLf & "To: stall@example.de" & vbCrLf & "Subject: Anfrage", "Frei?")

        Haupt.SendeEmail()
        Dim Abgeholt As Boolean = True
        ' Abgeholt starts True, so the False checked later must come from the call. The failed
        ' login must show exactly one window.
        Assert.Single(Dialoge.Bedienen(Sub() Abgeholt = Abholen("falsch")))

        Assert.Empty(Server.Eingang)
        Assert.Equal(1, Abfrage("SELECT * FROM Email where Ordner = '-1' and Status = '-1'").Rows.Count)
        Assert.False(Abgeholt)
        Assert.Single(Server.Postfach)
        ' Nothing was fetched: the queued mail is still the only row.
        Assert.Equal(1, Abfrage("SELECT * FROM Email").Rows.Count)
    End Sub

    <Fact>
    Public Sub Eine_Mail_die_nicht_rausgeht_haelt_die_spaeteren_nicht_auf()
        Konto_anlegen("geheim")
        Senden(Schreiben("kunde@example.de", "Rechnung"))
        Senden(Schreiben("kunde@example.de", "Termin"))
        ' Die ältere Mail scheitert an einem Port, an dem kein Server lauscht.
        SQL("UPDATE Email SET Port_SMTP = '1', UNIXDatum = '0' WHERE Betreff = 'Rechnung'")

        ' The first mail fails; sending must go on with the next.
        Haupt.SendeEmail()

        Assert.Single(Server.Eingang)
        Assert.Equal("Termin", Gesendet(0).Subject)
        ' The failed mail stays in the outbox.
        Assert.Equal("Rechnung", SQL("SELECT Betreff FROM Email WHERE Ordner = '-1'"))
    End Sub

    <Fact>
    Public Sub Abholen_legt_jede_Mail_einmal_ab_und_Email_lesen_zeigt_sie()
        Einliefern("From: Kunde <kunde@example.de>" & vbCrLf & "To: stall@example.de" & vbCrLf & "Subject: Anfrage Box", "Ist eine Box frei?")
        ' Has no To header, as for a Bcc recipient; its Nach stays empty.
        Einliefern("From: info@verband.example.de" & vbCrLf & "Subject: Rundschreiben", "An alle Mitglieder (Bcc)")

        Assert.True(Abholen("geheim"))
        ' The second fetch finds nothing, so each mail is stored once and the server mailbox is
        ' empty.
        Assert.False(Abholen("geheim"))

        Assert.Empty(Server.Postfach)
        Dim Mails As DataTable = Abfrage("SELECT ID_Email,Betreff,Nach,Status,Ordner FROM Email order by ID_Email")
        Assert.Equal({"Anfrage Box", "Rundschreiben"}, Mails.Rows.Cast(Of DataRow).Select(Function(Zeile) Zeile("Betreff")))
        Assert.Equal("", Mails.Rows(1)("Nach"))
        Dim Fenster As CRM.Email = CRM.My.MyProject.Forms.Email
        Fenster.BeschrifteOrdnerNeu()
        ' Both fetched mails count as unread.
        Assert.Equal("2 ungelesene Email(s)", Fenster.ToolStripStatusLabel_Ungelesen.Text)
        Dim Lesen As New CRM.Email_lesen
        Lesen.Show()
        Lesen.ID(Mails.Rows(0)("ID_Email"))
        Lesen.LadeEmailDetails(Mails.Rows(0)("ID_Email"))
        Assert.Equal("Anfrage Box", Lesen.Label_Betreff.Text)
        Assert.Contains("kunde@example.de", Lesen.Label_Von.Text)
        Assert.Contains("Ist eine Box frei?", Lesen.RichTextBox_Mailtext.Text)
        ' A mail without a recipient must load without any window.
        Assert.Empty(Dialoge.Bedienen(Sub() Lesen.LadeEmailDetails(Mails.Rows(1)("ID_Email"))))
        Assert.Equal("info@verband.example.de", Lesen.Label_Von.Text)
        Assert.Equal("", Lesen.Label_An.Text)
        Lesen.Close()
        ' Reading sets Status "1", and the unread counter and label drop to zero.
        Assert.Equal("1", Abfrage("SELECT Status FROM Email where Betreff = 'Anfrage Box'").Rows(0)(0))
        Assert.Equal(0, CRM.My.MySettings.Default.Count_unread_Emails)
        Assert.Equal("0 ungelesene Email(s)", Fenster.ToolStripStatusLabel_Ungelesen.Text)
    End Sub

    <Fact>
    Public Sub Antworten_und_Weiterleiten_gehen_ueber_den_Postausgang_an_den_Server()
        Konto_anlegen("geheim")
        Einliefern("From: Kunde <kunde@example.de>" & vbCrLf & "To: stall@example.de" & vbCrLf & "Subject: Befund" & vbCrLf &
                   "Content-Type: multipart/mixed; boundary=""x""", "--x" & vbCrLf & vbCrLf & "Siehe Anhang" & vbCrLf & "--x" & vbCrLf &
                   "Content-Type: application/pdf" & vbCrLf & "Content-Disposition: attachment; filename=""Befund.pdf""" & vbCrLf &
                   "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf & "JVBERg==" & vbCrLf & "--x--")
        Abholen("geheim")
        Dim ID As Integer = Abfrage("SELECT ID_Email FROM Email").Rows(0)(0)
        Dim Fenster As CRM.Email = CRM.My.MyProject.Forms.Email

        Fenster.Email_antworten(ID)
        ' A reply gets the prefix "AW: ".
        Assert.Equal("AW: Befund", Offen().TextBox_Betreff.Text)
        ' Der Entwurf der Antwort ist eine eigene Zeile, die empfangene Email bleibt, wie sie ist
        Offen().ToolStripButton_Speichern.PerformClick()
        ' Saving the draft leaves the received row unchanged.
        Assert.Equal("Befund", Wert("Betreff", ID))
        Senden(Offen())
        ' Sending the reply changes the original's Status to "3"; forwarding later changes it to
        ' "4".
        Assert.Equal("3", Wert("Status", ID))
        Haupt.SendeEmail()
        Fenster.Email_weiterleiten(ID)
        Offen().TextBox_An.Text = "tierarzt@example.de"
        Senden(Offen())
        Haupt.SendeEmail()

        Assert.Equal({"kunde@example.de"}, Server.Eingang(0).Empfänger)
        Assert.Contains("Siehe Anhang", Gesendet(0).BodyText)
        Assert.Equal({"tierarzt@example.de"}, Server.Eingang(1).Empfänger)
        Assert.Equal("WG: Befund", Gesendet(1).Subject)
        ' The forwarded mail carries the attachment of the received mail, compared byte by byte.
        Assert.Equal({37, 80, 68, 70}, Gesendet(1).Attachments.Single().Body.Data.Select(Function(b) CInt(b)))
        Assert.Equal("4", Wert("Status", ID))
    End Sub

    <Fact>
    Public Sub Im_Emailfenster_markieren_verschieben_und_loeschen()
        Einliefern("From: kunde@example.de" & vbCrLf & "To: stall@example.de" & vbCrLf & "Subject: Turnier", "Anmeldung")
        Abholen("geheim")
        ' Das Hauptfenster bleibt ohne Lizenz verborgen: das Emailfenster wird frei bedient, am Ende dockt der Navigationsknopf es an.
        Dim Fenster As CRM.Email = CRM.My.MyProject.Forms.Email
        Fenster.Show()
        ' The node text carries the count of unread mails.
        Assert.Equal("Posteingang (1)", Fenster.TreeView_Ordner.Nodes(0).Text)
        Dim ID As Integer = Fenster.DataGridView_Emails.Rows(0).Cells("ID").Value
        Fenster.DataGridView_Emails.Rows(0).Selected = True
        Fenster.ToolStripButton_Markieren.PerformClick()
        ' Marking writes "1" into Mark.
        Assert.Equal("1", Wert("Mark", ID))

        Dialoge.Bedienen(Sub() Fenster.NeuerOrdnerToolStripMenuItem.PerformClick(),
                         Sub(Eingabe)
                             Eingabe.Controls.OfType(Of TextBox).Single().Text = "Turniere"
                             ' The input box is answered through its text box and AcceptButton.
                             Eingabe.AcceptButton.PerformClick()
                         End Sub)
        Fenster.DataGridView_Emails.Rows(0).Selected = True
        Dialoge.Bedienen(Sub() Fenster.ToolStripButton_Verschieben.PerformClick(),
                         Sub(Dialog)
                             Dim Verschieben As CRM.Email_verschieben = Dialog
                             ' Find with True also searches child nodes, by the key "Turniere".
                             Verschieben.TreeView_Ordner.SelectedNode = Verschieben.TreeView_Ordner.Nodes.Find("Turniere", True).Single()
                             Verschieben.Button_Verschieben.PerformClick()
                         End Sub)
        ' Email_Ordner holds only the new folder, so its ID must now be the mail's Ordner.
        Assert.Equal(Abfrage("SELECT ID_Ordner FROM Email_Ordner").Rows(0)(0).ToString(), Wert("Ordner", ID))
        ' The grid is empty because the mail has left the inbox.
        Assert.Equal(0, Fenster.DataGridView_Emails.Rows.Count)

        Fenster.TreeView_Ordner.SelectedNode = Fenster.TreeView_Ordner.Nodes.Find("Turniere", True).Single()
        Fenster.DataGridView_Emails.Rows(0).Selected = True
        Fenster.ToolStripButton_Loeschen.PerformClick()
        ' The first delete only moves the mail to the trash, Ordner -3.
        Assert.Equal("-3", Wert("Ordner", ID))
        Fenster.TreeView_Ordner.SelectedNode = Fenster.TreeView_Ordner.Nodes("Gelöscht")
        Fenster.DataGridView_Emails.Rows(0).Selected = True
        ' Deleting in the trash asks for confirmation and removes the row.
        Dialoge.Bedienen(Sub() Fenster.ToolStripButton_Loeschen.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
        Assert.Empty(Abfrage("SELECT * FROM Email").Rows)
        Haupt.ToolStripButton_Nav_Email.PerformClick()
        ' The navigation button docks the form into the main window's panel.
        Assert.Same(Haupt.DockPanel_Standardansicht, Fenster.DockPanel)
    End Sub

    <Fact>
    Public Sub Entwurf_wird_einmal_gespeichert_und_aus_den_Entwuerfen_gesendet()
        Konto_anlegen("geheim")
        Dim Fenster As CRM.Email = CRM.My.MyProject.Forms.Email
        Fenster.ToolStripButton_Neu.PerformClick()
        Offen().TextBox_An.Text = "kunde@example.de"
        Offen().TextBox_Betreff.Text = "Angebot"
        Offen().ToolStripButton_Speichern.PerformClick()
        Offen().RichTextBox_Mailtext.Text = "Die Box ist frei."
        ' A second save of the same draft; it must update the existing row.
        Offen().ToolStripButton_Speichern.PerformClick()
        ' The close prompt is answered No, so nothing is saved a third time.
        Dialoge.Bedienen(Sub() Offen().Close(), Dialoge.Knopf("Nein", "No"))

        ' Loads folder -5; exactly one row proves the second save did not insert a new row.
        Fenster.LadeEmailÜbersicht(-5)
        Assert.Equal(1, Fenster.DataGridView_Emails.Rows.Count)
        Fenster.Email_öffnen(Fenster.DataGridView_Emails.Rows(0).Cells("ID").Value)
        Assert.Equal("Die Box ist frei.", Offen().RichTextBox_Mailtext.Text)
        Senden(Offen())
        ' Sending from the drafts leaves a single row, now in the outbox.
        Assert.Equal({"-1"}, Abfrage("SELECT Ordner FROM Email").Rows.Cast(Of DataRow).Select(Function(Zeile) Zeile(0).ToString()))
        Haupt.SendeEmail()
        Assert.Equal("Angebot", Gesendet(0).Subject)
    End Sub

    <Fact>
    Public Sub Signatur_anlegen_als_Standard_und_in_eine_Email_einfuegen()
        Dim Signaturen As New CRM.Email_Signatur
        Signaturen.Show()
        For Each Name As String In {"Privat", "Stall"}
            Signaturen.TextBox_Name.Text = Name
            Signaturen.TextBox_Signatur.Text = "Reitstall Sonnenhof, " & Name
            Signaturen.CheckBox_Standard.Checked = True
            ' Both signatures are saved as default; saving the second clears the flag on the
            ' first.
            Signaturen.Button_Speichern.PerformClick()
        Next
        Signaturen.Close()
        Assert.Equal("N", Abfrage("SELECT Standard FROM Email_Signatur where Name = 'Privat'").Rows(0)(0))

        Dim Mail As CRM.Email_schreiben = Schreiben("kunde@example.de", "Gruß")
        ' With the caret at the end, the signature button inserts the default signature there,
        ' with no separator, as the expected text shows.
        Mail.RichTextBox_Mailtext.SelectionStart = Mail.RichTextBox_Mailtext.TextLength
        Mail.ToolStripButton2.PerformClick()
        Assert.Equal("Guten TagReitstall Sonnenhof, Stall", Mail.RichTextBox_Mailtext.Text)
        Mail.Close()
    End Sub

    <Fact>
    Public Sub Email_drucken_zeigt_sie_in_der_Vorschau()
        Einliefern("From: kunde@example.de" & vbCrLf & "To: stall@example.de" & vbCrLf & "Subject: Rechnung", "Bitte um Zusendung")
        Abholen("geheim")
        Dim Lesen As New CRM.Email_lesen
        Lesen.Show()
        Lesen.LadeEmailDetails(Abfrage("SELECT ID_Email FROM Email").Rows(0)(0))
        Lesen.ToolStripButton_Drucken.PerformClick()

        Dim Dokument As ReportPrinting.ReportDocument = Bericht_in_der_Vorschau()
        ' The report maker carries the subject of the mail shown, and the mail fits on one page.
        Assert.Equal("Rechnung", CType(Dokument.ReportMaker, CRM.Drucken_Email_Details).betreff)
        Assert.Equal(1, Seiten(Dokument))
    End Sub

End Class
