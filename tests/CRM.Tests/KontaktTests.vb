Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Kontakte hinter der Lizenzprüfung (Testdatenbank): Kontaktliste mit Suche, Kontaktkarte mit Personen,
''' Memos, Posten, Wiedervorlage und Druck, bedient über die Handler der Fenster. Die Fenster docken im
''' DockPanel des Hauptfensters, das hier in einem Testfenster steht (so laufen ihre Load-Handler, ohne
''' den Start des Hauptfensters).
''' </summary>
Public Class KontaktTests

    ''' <summary>
    ''' Host holds the test window that Dockbereich returns. Starten sets it and Beenden closes it,
    ''' and each test pairs the two calls in Try/Finally so the window is closed even when an
    ''' assertion fails.
    ''' </summary>
    Private Host As Form

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so Testumgebung.Vorbereiten runs
    ''' before every test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>
    ''' Creates the SQLite test database, then sets Benutzer_ID to "1" on the shared main window,
    ''' and only then opens the dock area that the list and card windows dock into.
    ''' </summary>
    Private Function Starten() As Testdatenbank
        Dim DB = Testdatenbank.SQLite()
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
        Host = Dockbereich()
        Return DB
    End Function

    ''' <summary>
    ''' Tears down in the reverse order of Starten: the dock area with its windows closes first, and
    ''' the database is disposed after it.
    ''' </summary>
    Private Sub Beenden(ByVal DB As Testdatenbank)
        Dockbereich_schliessen(Host)
        DB.Dispose()
    End Sub

    ''' <summary>Beantwortet Meldungen mit Ja/OK und gibt eigene Dialoge an Bedienen</summary>
    Private Shared Function Antworten(Of T As Form)(ByVal Bedienen As Action(Of T)) As Action(Of Form)
        ' Every window of type T is cast and passed to Bedienen. Any other window, such as a
        ' message box, is answered through Dialoge.Knopf with the labels Yes, Ja and OK.
        Return Sub(Fenster)
                   If TypeOf Fenster Is T Then Bedienen(DirectCast(Fenster, T)) Else Dialoge.Knopf("Yes", "Ja", "OK")(Fenster)
               End Sub
    End Function

    ''' <summary>Legt über die Kontaktliste ("Neu") einen Kontakt an und öffnet seine Karte per Suche</summary>
    Private Function Karte_von_neuem_Kontakt(ByVal Nachname As String, ByVal Vorname As String) As CRM.Kontakt
        ' My.Forms returns the default instance, so later tests can reach the same list through
        ' CRM.My.MyProject.Forms.KontaktListe.
        Dim Liste = CRM.My.MyProject.Forms.KontaktListe
        Liste.Show(Testdatenbank.Hauptfenster.DockPanel_Standardansicht, DockState.Document)
        ' DoEvents lets the list finish loading and docking before its New button is clicked.
        Application.DoEvents()
        Dialoge.Bedienen(Sub() Liste.ToolStripButton_Neu.PerformClick(),
                         Antworten(Of CRM.Kontakt_neu_anlegen)(Sub(Neu)
                                                                   ' The company is built from the surname, so "Berg"
                                                                   ' gives "Hof Berg", which the first test reads back
                                                                   ' from the card.
                                                                   Neu.TextBox_Firma1.Text = "Hof " & Nachname
                                                                   Neu.TextBox_Nachname.Text = Nachname
                                                                   Neu.TextBox_Vorname.Text = Vorname
                                                                   Neu.Button_Speichern.PerformClick()
                                                               End Sub))
        ' The search is set to the new surname, and row 0 is clicked to open the card. This relies
        ' on the surname being the first match in the test database.
        Liste.TextSuche.Text = Nachname
        Application.DoEvents()
        Zeile_klicken(Liste.DataGridKontaktListe, 0)
        Return CRM.My.MyProject.Forms.Kontakt
    End Function

    <Fact>
    Public Sub Kontakt_mit_Person_anlegen_finden_ändern_und_löschen()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Berg", "Lena")
            ' The contact number shown on the card is its ID_Kontakt. The later queries use it as
            ' the key.
            Dim ID As Integer = CInt(Karte.TextKontaktnummer.Text)
            Assert.Equal("Hof Berg", Karte.TextFirma1.Text)
            ' A main contact has a Kontakt_ID equal to its own ID_Kontakt. The persons added later
            ' share that Kontakt_ID but have a different ID_Kontakt.
            Assert.Equal(CLng(ID), SQL("SELECT Kontakt_ID FROM Kontakt WHERE ID_Kontakt = @p0", ID))
            ' Column 1 of the list shows "Nachname, Vorname".
            Assert.Equal("Berg, Lena", CRM.My.MyProject.Forms.KontaktListe.DataGridKontaktListe.Rows(0).Cells(1).Value)

            ' A person is added from the persons tab (TabPage5). In that case the new-contact
            ' dialog has the company field disabled.
            Karte.TabControl1.SelectedTab = Karte.TabPage5
            Dialoge.Bedienen(Sub() Karte.ButtHinzufügenKontakt.PerformClick(),
                             Antworten(Of CRM.Kontakt_neu_anlegen)(Sub(Neu)
                                                                       Assert.False(Neu.TextBox_Firma1.Enabled)
                                                                       Neu.TextBox_Nachname.Text = "Berg"
                                                                       Neu.TextBox_Vorname.Text = "Tom"
                                                                       Neu.Button_Speichern.PerformClick()
                                                                   End Sub))
            Assert.Equal("Berg, Tom", Karte.DataPersonen.Rows(0).Cells(1).Value)
            ' Finds the added person through the shared Kontakt_ID while excluding the main
            ' contact's own row, and checks that it was stored with Status "0".
            Assert.Equal("0", SQL("SELECT Status FROM Kontakt WHERE Kontakt_ID = @p0 AND ID_Kontakt <> @p0", ID))

            ' Die Suche findet Kontakte mit ihren Personen darunter
            Dim Liste = CRM.My.MyProject.Forms.KontaktListe
            ' "Ber" matches both names. The person appears directly under its contact, indented by
            ' five spaces.
            Liste.TextSuche.Text = "Ber"
            Assert.Equal({"Berg, Lena", "     Berg, Tom"}, Liste.DataGridKontaktListe.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(1).Value)))

            ' Eine Person mit eigenem Betrieb (SB5), danach eine ohne: jede zeigt ihren eigenen Betrieb,
            ' und leere (NULL) Felder lesen sich als "".
            Dim Tom As Integer = CInt(SQL("SELECT ID_Kontakt FROM Kontakt WHERE Kontakt_ID = @p0 AND ID_Kontakt <> @p0", ID))
            ' Clears Tom's optional fields to NULL, so that loading him later tests reading NULL
            ' columns.
            SQL("UPDATE Kontakt SET Telefon_2 = NULL, Email_2 = NULL, Homepage = NULL WHERE ID_Kontakt = @p0", Tom)
            SQL("INSERT INTO Kontakt (Status, Kontakt_ID, Namen, Nachname, Firma1, SB5) VALUES ('0', @p0, 'Berg, Ida', 'Berg', 'Reitschule Ida', 'J')", ID)
            ' MAX(ID_Kontakt) returns Ida because her row was the last one inserted.
            Dim Ida As Integer = CInt(SQL("SELECT MAX(ID_Kontakt) FROM Kontakt"))
            ' id sets which record the card shows, and KontaktDetails then loads it. The same
            ' two-step sequence is used for each switch below.
            Karte.id(Ida)
            Karte.KontaktDetails()
            Assert.Equal("Reitschule Ida", Karte.TextFirma1.Text)
            Karte.id(Tom)
            ' No dialog may appear while Tom's NULL fields load. His empty company then proves
            ' that Ida's "Reitschule Ida" was not carried over.
            Assert.Empty(Dialoge.Bedienen(Sub() Karte.KontaktDetails()))
            Assert.Equal("Tom", Karte.TextVorname.Text)
            Assert.Equal("", Karte.TextFirma1.Text)
            ' Ida is removed and the card returns to Lena. From here on only Lena and Tom belong
            ' to the contact.
            SQL("DELETE FROM Kontakt WHERE ID_Kontakt = @p0", Ida)
            Karte.id(ID)
            Karte.KontaktDetails()

            ' The address and phone fields are on the first tab.
            Karte.TabControl1.SelectedIndex = 0
            Karte.TextTelefon.Text = "0171 555"
            ' Eine PLZ, die schon eine Person hat, ergänzt den leeren Ort
            SQL("INSERT INTO Kontakt (Status, Namen, PLZ, Ort) VALUES ('0', 'Heide, Jan', '21335', 'Lüneburg')")
            ' Heide's row with PLZ 21335 exists, so typing that PLZ fills the empty Ort with
            ' "Lüneburg".
            Karte.TextPLZ.Text = "21335"
            Assert.Equal("Lüneburg", Karte.TextOrt.Text)
            ' Saving shows exactly one dialog titled "Hinweis", answered with OK. The checked
            ' Reitschüler box is stored as SB4 = 'J'.
            Karte.CheckBox_Reitschüler.Checked = True
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick(), Dialoge.Knopf("OK")))
            Assert.Equal("0171 555", SQL("SELECT Telefon FROM Kontakt WHERE ID_Kontakt = @p0", ID))
            Assert.Equal("J", SQL("SELECT SB4 FROM Kontakt WHERE ID_Kontakt = @p0", ID))
            Assert.Equal("Lüneburg", SQL("SELECT Ort FROM Kontakt WHERE ID_Kontakt = @p0", ID))

            ' Ein Kontakt ohne Sprache, Rabatt und zweites Telefon (NULL) zeigt nicht die Werte des vorher gezeigten.
            SQL("UPDATE Kontakt SET SB6 = 'EN', SB7 = '5' WHERE ID_Kontakt = @p0", ID)
            SQL("INSERT INTO Kontakt (Status, Namen, Nachname) VALUES ('1', 'Leer, Ole', 'Leer')")
            Dim Leer As Integer = CInt(SQL("SELECT MAX(ID_Kontakt) FROM Kontakt"))
            SQL("UPDATE Kontakt SET Kontakt_ID = ID_Kontakt, SB6 = NULL, SB7 = NULL, Telefon_2 = NULL WHERE ID_Kontakt = @p0", Leer)
            Karte.id(ID)
            ' Showing Lena first puts "5" into the discount box. Loading Leer afterwards must
            ' reset it to "" instead of keeping Lena's value.
            Karte.KontaktDetails()
            Assert.Equal("5", Karte.TextBox_Rabatt.Text)
            Karte.id(Leer)
            Assert.Empty(Dialoge.Bedienen(Sub() Karte.KontaktDetails()))
            Assert.Equal("", Karte.TextBox_Rabatt.Text)
            Assert.Equal("", Karte.ComboBox_Sprachcode.Text)
            SQL("DELETE FROM Kontakt WHERE ID_Kontakt = @p0", Leer)
            Karte.id(ID)
            Karte.KontaktDetails()

            ' Deleting is confirmed with Yes, Ja or OK. The card is then disposed, and the list,
            ' still searched for "Ber", ends up with no rows.
            Dialoge.Bedienen(Sub() Karte.ToolStripButton_Löschen.PerformClick(), Dialoge.Knopf("Yes", "Ja", "OK"))
            Assert.Equal(0L, SQL("SELECT count(*) FROM Kontakt WHERE ID_Kontakt = @p0", ID))
            Assert.True(Karte.IsDisposed)
            Assert.Equal(0, Liste.DataGridKontaktListe.Rows.Count)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Löschen_ohne_Recht_bleibt_aus()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Stein", "Ina")
            ' Sets position 20 of the main window's rights string to "N". Delete then shows only a
            ' "Hinweis" dialog with no confirmation, and the row stays in the table.
            Testdatenbank.Hauptfenster.RechteString(20) = "N"c
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Löschen.PerformClick()))
            Assert.Equal(1L, SQL("SELECT count(*) FROM Kontakt WHERE Nachname = 'Stein'"))
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Memos_anlegen_ändern_und_löschen()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Sommer", "Eva")
            ' The new memo is saved through the Memos dialog. The notes tab caption counts the
            ' memos, and column 2 of the grid holds the memo text.
            Dialoge.Bedienen(Sub() Karte.ToolStripButton_Memo_neu.PerformClick(),
                             Antworten(Of CRM.Memos)(Sub(Memo)
                                                         Memo.RichTextBox_Memo.Text = "Sattel anpassen"
                                                         Memo.Button_Speichern.PerformClick()
                                                     End Sub))
            Assert.Equal("Memo (1)", Karte.TabPage_Notizen.Text)
            Assert.Equal("Sattel anpassen", Karte.DataGridView3.Rows(0).Cells(2).Value)
            ' Nach ClearMemo, das die Karte nach einem Ladefehler aufruft, lädt sie ihre Memos wieder
            Dim ID As Integer = CInt(Karte.TextKontaktnummer.Text)
            Karte.ClearMemo()
            ' Reloads with the contact ID passed twice and 1. The caption and the first row must
            ' be the same as before the clear.
            Karte.LoadMemo(ID, ID, 1)
            Assert.Equal("Memo (1)", Karte.TabPage_Notizen.Text)
            Assert.Equal("Sattel anpassen", Karte.DataGridView3.Rows(0).Cells(2).Value)

            ' Clicking row 0 with True opens the stored memo in the Memos dialog. Saving there
            ' edits the memo, and the count of 1 shows that no second row was inserted.
            Dialoge.Bedienen(Sub() Zeile_klicken(Karte.DataGridView3, 0, True),
                             Antworten(Of CRM.Memos)(Sub(Memo)
                                                         Assert.Equal("Sattel anpassen", Memo.RichTextBox_Memo.Text)
                                                         Memo.RichTextBox_Memo.Text = "Sattel angepasst"
                                                         Memo.Button_Speichern.PerformClick()
                                                     End Sub))
            Assert.Equal("Sattel angepasst", Karte.DataGridView3.Rows(0).Cells(2).Value)
            Assert.Equal(1L, SQL("SELECT count(*) FROM Memo"))

            ' The context menu deletes the row that holds the current cell, so the cell is set
            ' first.
            Karte.DataGridView3.CurrentCell = Karte.DataGridView3.Rows(0).Cells(1)
            Dialoge.Bedienen(Sub() Karte.LöschenToolStripMenuItem1.PerformClick(), Dialoge.Knopf("Yes", "Ja"))
            Assert.Equal("Memo (0)", Karte.TabPage_Notizen.Text)
            Assert.Equal(0L, SQL("SELECT count(*) FROM Memo"))
        Finally
            Beenden(DB)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an open posting (Status '0', 19 % VAT) directly into the table. The date is stored
    ''' both as a short date string and as UNIXDatum from Funktionen.GetTimestamp, and amounts are
    ''' written with a decimal comma, like the label texts.
    ''' </summary>
    Private Shared Sub Posten_buchen(ByVal ID As Integer, ByVal Text As String, ByVal Buchungsart As String, ByVal Betrag As String, ByVal Datum As Date)
        SQL("INSERT INTO Posten (ID_Kontakt,Status,Datum,UNIXDatum,Buchungsart,Postentext,Bruttobetrag,MWST) VALUES (@p0,'0',@p1,@p2,@p3,@p4,@p5,'19')",
            ID, Datum.ToShortDateString, CStr(CRM.Funktionen.GetTimestamp(Datum)), Buchungsart, Text, Betrag)
    End Sub

    Private Shared Function Posten(ByVal Karte As CRM.Kontakt) As String()
        ' Reads the posting texts from column 3 in grid order.
        Return Karte.DataGridView_Postenliste.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(3).Value)).ToArray()
    End Function

    <Fact>
    Public Sub Posten_bezahlen_und_stornieren_mit_Summe()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Hain", "Jo")
            Dim ID As Integer = CInt(Karte.TextKontaktnummer.Text)
            ' Buchungsart "1" counts negatively: 300,00 + 45,50 − 20,00 = 325,50. The grid lists
            ' the newest posting first, so row 0 is Gutschrift, row 1 Futter and row 2 Box.
            Posten_buchen(ID, "Box", "0", "300,00", Date.Today.AddDays(-2))
            Posten_buchen(ID, "Futter", "0", "45,50", Date.Today.AddDays(-1))
            Posten_buchen(ID, "Gutschrift", "1", "20,00", Date.Today)
            Karte.ToolStripButton_Aktualisieren.PerformClick()
            Assert.Equal("Posten (3)", Karte.TabPage_Posten.Text)
            Assert.Equal("325,50", Karte.Label_Gesamt.Text)

            ' Paying row 2 (Box) removes it from the open postings: 45,50 − 20,00 = 25,50.
            Karte.DataGridView_Postenliste.CurrentCell = Karte.DataGridView_Postenliste.Rows(2).Cells(1)
            Karte.PostenBezahlenToolStripMenuItem.PerformClick()
            Assert.Equal({"Gutschrift", "Futter"}, Posten(Karte))
            Assert.Equal("25,50", Karte.Label_Gesamt.Text)

            Karte.DataGridView_Postenliste.CurrentCell = Karte.DataGridView_Postenliste.Rows(1).Cells(1)
            ' Cancelling row 1 (Futter) leaves only Gutschrift, for a total of −20,00.
            Dialoge.Bedienen(Sub() Karte.PostenStornierenToolStripMenuItem.PerformClick(), Dialoge.Knopf("Yes", "Ja"))
            Assert.Equal({"Gutschrift"}, Posten(Karte))
            Assert.Equal("-20,00", Karte.Label_Gesamt.Text)

            ' Alle Posten: bezahlt zählt, storniert nicht
            Karte.CheckBox_nur_offene_Posten.Checked = False
            ' With all postings shown, column 4 holds the status. Paid Box counts and cancelled
            ' Futter does not, so 300,00 − 20,00 = 280,00. Paying also stores today's date as
            ' Bezahldatum.
            Assert.Equal({"offen", "storniert", "bezahlt"}, Karte.DataGridView_Postenliste.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(4).Value)))
            Assert.Equal("280,00", Karte.Label_Gesamt.Text)
            Assert.Equal(Date.Today.ToShortDateString, SQL("SELECT Bezahldatum FROM Posten WHERE Postentext = 'Box'"))

            ' Ein Posten, der nicht mehr offen ist, bleibt wie er ist
            Karte.DataGridView_Postenliste.CurrentCell = Karte.DataGridView_Postenliste.Rows(2).Cells(1)
            Dialoge.Bedienen(Sub() Karte.PostenStornierenToolStripMenuItem.PerformClick(), Dialoge.Knopf("Yes", "Ja"))
            Assert.Equal("1", SQL("SELECT Status FROM Posten WHERE Postentext = 'Box'"))
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Posten_nach_Einnahmen_und_Zeitraum_gefiltert()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Wald", "Uli")
            Dim ID As Integer = CInt(Karte.TextKontaktnummer.Text)
            ' Vormonat falls on the last day of the previous month, and the other two postings
            ' fall on the first day of the current month.
            Dim Monatsanfang As New Date(Date.Today.Year, Date.Today.Month, 1)
            Posten_buchen(ID, "Vormonat", "0", "10,00", Monatsanfang.AddDays(-1))
            Posten_buchen(ID, "Diesen Monat", "0", "20,00", Monatsanfang)
            Posten_buchen(ID, "Ausgabe", "1", "5,00", Monatsanfang)
            Karte.ToolStripButton_Aktualisieren.PerformClick()

            ' Selection 1 keeps only Buchungsart "0": 20,00 + 10,00 = 30,00.
            Karte.Comboox_Auswahl.SelectedIndex = 1
            Assert.Equal({"Diesen Monat", "Vormonat"}, Posten(Karte))
            Assert.Equal("30,00", Karte.Label_Gesamt.Text)

            ' Quick choice 2 covers the current month, for example 1 March to 31 March, which
            ' drops Vormonat.
            Karte.ComboBox_Kurzwahl.SelectedIndex = 2
            Assert.Equal(Monatsanfang, Karte.DateTimePicker_Von.Value.Date)
            Assert.Equal(Monatsanfang.AddMonths(1).AddDays(-1), Karte.DateTimePicker_Bis.Value.Date)
            Assert.Equal({"Diesen Monat"}, Posten(Karte))

            ' Back shifts the range by one month, so only Vormonat is left.
            Karte.Button_zurück.PerformClick()
            Assert.Equal(Monatsanfang.AddMonths(-1), Karte.DateTimePicker_Von.Value.Date)
            Assert.Equal({"Vormonat"}, Posten(Karte))

            ' Selection 2 keeps only Buchungsart "1". Forward returns to the current month, so
            ' only Ausgabe remains at −5,00.
            Karte.Comboox_Auswahl.SelectedIndex = 2
            Karte.Button_vor.PerformClick()
            Assert.Equal({"Ausgabe"}, Posten(Karte))
            Assert.Equal("-5,00", Karte.Label_Gesamt.Text)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Anteile_der_Besitzergemeinschaft_ergeben_100()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Linde", "Kai")
            Dim ID As Integer = CInt(Karte.TextKontaktnummer.Text)
            Karte.TabControl1.SelectedTab = Karte.TabPage5
            ' The calculate button stays hidden while the owner-group box is unchecked.
            Assert.False(Karte.Button_Anteile_berechnen.Visible)
            ' Der Haken steht auf dem ersten Reiter, Knopf und Summe der Anteile auf dem der Personen
            Karte.TabControl1.SelectedIndex = 0
            Karte.CheckBoxBG.Checked = True
            Karte.TabControl1.SelectedTab = Karte.TabPage5
            Assert.True(Karte.Button_Anteile_berechnen.Visible)
            Assert.True(Karte.Label10.Visible)
            ' With the owner-group box checked, the discount box is disabled.
            Assert.False(Karte.TextBox_Rabatt.Enabled)
            ' The owner-group flag is saved before any persons are added. Each new-person dialog
            ' then opens with its own owner-group box already checked.
            Dialoge.Bedienen(Sub() Karte.ToolStripButton_Ändern.PerformClick(), Dialoge.Knopf("OK"))
            For Each Vorname In {"Ada", "Ben", "Cem"}
                Dialoge.Bedienen(Sub() Karte.ButtHinzufügenKontakt.PerformClick(),
                                 Antworten(Of CRM.Kontakt_neu_anlegen)(Sub(Neu)
                                                                           Assert.True(Neu.CheckBoxBG.Checked)
                                                                           Neu.TextBox_Nachname.Text = "Linde"
                                                                           Neu.TextBox_Vorname.Text = Vorname
                                                                           Neu.Button_Speichern.PerformClick()
                                                                       End Sub))
            Next
            Dim Info As New CRM.KontaktInfo
            Assert.True(Info.Is_Besitzgemeinschaft(ID))
            ' The three new persons start with shares that add up to 300.
            Assert.Equal(300.0, Info.Get_Personen_Anteile(ID))

            Karte.Button_Anteile_berechnen.PerformClick()
            ' Calculating spreads 100 across the three persons. The first two get 33,33 each, and
            ' the third takes the rest: 100 − 2 × 33,33 = 33,34.
            Assert.Equal(100.0, Info.Get_Personen_Anteile(ID))
            Assert.Equal({33.33, 33.33, 33.34}, Info.Get_Personen_IDs(ID).Select(Function(p) Info.Get_Personen_Einzelanteil(CInt(p))))
            Assert.Equal("100 %", Karte.Label10.Text)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Wiedervorlage_zum_Kontakt_in_der_Liste_erledigen()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Feld", "Mia")
            Dim ID As Integer = CInt(Karte.TextKontaktnummer.Text)
            ' The follow-up dialog is prefilled with "Vorname Nachname". It is stored with WVTyp 1
            ' and the contact ID as WVTyp_ID, and the query joins the two with SQLite's ||
            ' operator.
            Dialoge.Bedienen(Sub() Karte.ToolStripButton_Widervorlage.PerformClick(),
                             Antworten(Of CRM.Wiedervorlage_Neu)(Sub(WV)
                                                                     Assert.Equal("Mia Feld", WV.TextBox_Titel.Text)
                                                                     WV.TextBox_Grund.Text = "Rechnung nachfragen"
                                                                     WV.DateTimePicker_Faellig.Value = Date.Today.AddDays(7)
                                                                     WV.Button_Speichern.PerformClick()
                                                                 End Sub))
            Assert.Equal("1/" & ID, SQL("SELECT WVTyp || '/' || WVTyp_ID FROM WV"))

            Dim Liste = CRM.My.MyProject.Forms.Wiedervorlage
            Liste.Show(Testdatenbank.Hauptfenster.DockPanel_Standardansicht, DockState.Document)
            Application.DoEvents()
            Assert.Equal(1, Liste.DataGrid_Wiedervorlageliste.Rows.Count)
            ' Column 3 puts the title, "Grund:" and "Aktion:" on separate lines joined by vbLf,
            ' with the action left empty. Column 4 names the type "Kontakt".
            Assert.Equal("Mia Feld" & vbLf & "Grund: Rechnung nachfragen" & vbLf & "Aktion: ", Liste.DataGrid_Wiedervorlageliste.Rows(0).Cells(3).Value)
            Assert.Equal("Kontakt", Liste.DataGrid_Wiedervorlageliste.Rows(0).Cells(4).Value)

            ' Marking the item done in the reopened dialog stores Erledigt = 'J' and shows the row
            ' in strikeout.
            Dialoge.Bedienen(Sub() Zeile_klicken(Liste.DataGrid_Wiedervorlageliste, 0, True),
                             Antworten(Of CRM.Wiedervorlage_Neu)(Sub(WV)
                                                                     WV.CheckBox_Erledigt.Checked = True
                                                                     WV.Button_Speichern.PerformClick()
                                                                 End Sub))
            Assert.True(Liste.DataGrid_Wiedervorlageliste.Rows(0).DefaultCellStyle.Font.Strikeout)
            Assert.Equal("J", SQL("SELECT Erledigt FROM WV"))
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Offene_Posten_drucken()
        Dim DB = Starten()
        Try
            Dim Karte = Karte_von_neuem_Kontakt("Ried", "Ole")
            Posten_buchen(CInt(Karte.TextKontaktnummer.Text), "Hufschmied", "0", "80,00", Date.Today)
            ' The menu item opens the card's open-postings report in the preview. Its ReportMaker
            ' carries the card's contact ID, and the single posting fits on one page.
            Karte.OffenePostenToolStripMenuItem.PerformClick()
            Assert.Same(Karte.ReportDocument_offene_Posten, Bericht_in_der_Vorschau())
            Dim Bericht = DirectCast(Karte.ReportDocument_offene_Posten.ReportMaker, CRM.Drucken_Kontakte_offene_Posten)
            Assert.Equal(CInt(Karte.TextKontaktnummer.Text), Bericht.ID_Kontakt)
            Assert.Equal(1, Karte.ReportDocument_offene_Posten.TotalPages)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Zuweisung_trägt_einen_Kontakt_nur_einmal_ein()
        Dim DB = Starten()
        Try
            SQL("INSERT INTO Kontakt (Namen, Status) VALUES ('Tierarzt Kern', '1')")
            Dim ID As Integer = CInt(SQL("SELECT max(ID_Kontakt) FROM Kontakt"))
            Dim Zuweisung As New CRM.Kontakt_Zuweisung
            ' Binds the assignment to the link table Kontakt_Termine with record 42 in column
            ' ID_Termine. The second Zuweisung call for the same contact must not add a second
            ' row.
            Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", 42)
            Zuweisung.Zuweisung(ID)
            Zuweisung.Zuweisung(ID)
            Assert.Equal(1L, SQL("SELECT count(*) FROM Kontakt_Termine WHERE ID_Termine = 42 AND ID_Kontakt = @p0", ID))

            Zuweisung.Show()
            Assert.Equal("Tierarzt Kern", Zuweisung.DataGridView_Zugewiesen.Rows(0).Cells(1).Value)
            Zuweisung.DataGridView_Zugewiesen.CurrentCell = Zuweisung.DataGridView_Zugewiesen.Rows(0).Cells(1)
            ' Removing the selected assignment deletes its row from Kontakt_Termine.
            Zuweisung.Button_Entfernen.PerformClick()
            Assert.Equal(0L, SQL("SELECT count(*) FROM Kontakt_Termine"))
            Zuweisung.Close()
        Finally
            Beenden(DB)
        End Try
    End Sub

End Class
