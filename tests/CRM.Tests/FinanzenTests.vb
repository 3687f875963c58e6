Imports System.Reflection
Imports CRM

''' <summary>
''' Posten, Rechnung, automatische Posten, Artikelbestand, Kassenbuch, hinter der
''' Lizenzprüfung auf einer SQLite-Testdatenbank.
''' </summary>
Public Class FinanzenTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so this preparation runs again
    ''' before every test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>Wie nach Anmeldung und Lizenz: Benutzer 1, Mandant 1 geladen</summary>
    Private Shared Function Anmelden() As Testdatenbank
        ' Each test wraps this call in Using, so the returned database is disposed when the test
        ' ends. Setting user 1 and loading tenant 1 gives forms and info classes the same shared
        ' state they would have after a real login.
        Dim DB = Testdatenbank.SQLite()
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
        Testdatenbank.Hauptfenster.LadeMandantVariablen(1)
        Return DB
    End Function

    ''' <summary>
    ''' The one parameter fills both Namen and Nachname. The new ID is read back as max(ID_Kontakt),
    ''' which is correct only while nothing else inserts contacts at the same time.
    ''' </summary>
    Private Shared Function Neuer_Kontakt(ByVal Name As String) As Integer
        SQL("insert into Kontakt (Namen,Nachname,Status) values (@p0,@p0,'1')", Name)
        Return CInt(SQL("select max(ID_Kontakt) from Kontakt"))
    End Function

    ''' <summary>Ein offener Posten, wie ihn Posten_neu oder ein Termin anlegt</summary>
    Private Shared Function Offener_Posten(ByVal ID_Kontakt As Integer, ByVal Text As String, ByVal Brutto As String) As Integer
        ' Writes the row straight to the table without any form: quantity 1, 19 % VAT, single and
        ' total gross both equal to Brutto, payment type 3, status 0 (open) and Berechnen 'J' for
        ' tenant 1. The date is stored twice, as a short date string and as a Unix timestamp from
        ' GetTimestamp.
        SQL("insert into Posten (ID_Kontakt,Postentext,Menge,MWST,Bruttoeinzel,Bruttobetrag,Datum,UNIXDatum,Zahlart,Status,Berechnen,ID_Mandant) values (@p0,@p1,'1','19',@p2,@p2,@p3,@p4,'3','0','J',1)",
            ID_Kontakt, Text, Brutto, Date.Today.ToShortDateString, CStr(GetTimestamp(Date.Today)))
        ' As with contacts, the ID of the new row is taken as the highest ID_Posten.
        Return CInt(SQL("select max(ID_Posten) from Posten"))
    End Function

    ''' <summary>Neuer Posten wie über "Neuer Posten": Posten_neu gebunden und angezeigt</summary>
    Private Shared Function Neuer_Posten_neu() As Posten_neu
        ' Connects first, then fills the VAT and contact lists, then shows the form. Tests can
        ' then set controls and click the toolbar the way a user would.
        Dim p As New Posten_neu
        p.DBconnect()
        p.BindCombo_MWST()
        p.BindCombo_Kontakte()
        p.Show()
        Return p
    End Function

    <Fact>
    Public Sub Posten_mit_MwSt_und_Rabatt_speichert_Netto_MwSt_und_Brutto()
        ' Worked example: 11,90 gross at 19 % is 10,00 net. Three pieces come to 35,70 gross, and
        ' 10 % discount takes off 3,57, giving 32,13 gross, 27,00 net and 5,13 VAT.
        Using Anmelden()
            Dim Kunde = Neuer_Kontakt("Muster")
            Dim p = Neuer_Posten_neu()
            p.ComboBox_Kontakt.SelectedValue = Kunde
            p.RichTextBox_Postentext.Text = "Hufbeschlag"
            p.TextBox_VK_brutto.Text = "11,90"
            p.ComboBox_MwSt.Text = "19"
            p.NumericUpDown_Menge.Value = 3
            p.ComboBox_ME.Text = "Stück"
            p.TextBox_Rabatt.Text = "10"
            p.ComboBox_Zahlart.SelectedValue = 3
            ' The net price is already derived from the gross price and the rate before anything
            ' is booked.
            Assert.Equal("10,00", p.TextBox_VK_Netto.Text)
            p.ToolStripButton_Buchen.PerformClick()

            Dim ID = CInt(SQL("select max(ID_Posten) from Posten"))
            Dim PI As New PostenInfo
            Assert.Equal("32,13", PI.Get_Posten_Betrag_Brutto_gesamt(ID))
            Assert.Equal("27,00", PI.Get_Posten_Betrag_Netto_gesamt(ID))
            Assert.Equal("5,13", PI.Get_Betrag_gesamt_MWST(ID))
            ' RBBrutto_gesamt holds the gross discount, 10 % of 35,70.
            Assert.Equal("3,57", SQL("select RBBrutto_gesamt from Posten where ID_Posten = @p0", ID))
            Assert.Equal(Kunde, PI.Get_Posten_Kontakt_ID(ID))
            ' A successful booking closes and disposes the form.
            Assert.True(p.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Posten_ohne_Zahlart_wird_nicht_gebucht()
        Using Anmelden()
            Dim Kunde = Neuer_Kontakt("Muster")
            Dim p = Neuer_Posten_neu()
            p.ComboBox_Kontakt.SelectedValue = Kunde
            p.TextBox_VK_brutto.Text = "5,00"
            p.ComboBox_MwSt.Text = "7"
            ' Index 0 is the entry with no payment type. Exactly one dialog must appear and no row
            ' may be written.
            p.ComboBox_Zahlart.SelectedIndex = 0
            Dim Titel = Dialoge.Bedienen(Sub() p.ToolStripButton_Buchen.PerformClick())
            Assert.Equal(1, Titel.Count)
            ' The table is still empty, so no Posten reached the database.
            Assert.Equal(0L, CLng(SQL("select count(*) from Posten")))
            ' Ein leerer Rabatt bricht die Berechnung ab: gemeldet und nicht gebucht
            p.ComboBox_Zahlart.SelectedValue = 3
            p.TextBox_Rabatt.Text = ""
            Titel = Dialoge.Bedienen(Sub() p.ToolStripButton_Buchen.PerformClick())
            Assert.Equal({"Fehler: Posten_Neu - Set_Rabatt"}, Titel)
            Assert.Equal(0L, CLng(SQL("select count(*) from Posten")))
            p.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Rechnung_aus_zwei_Posten_gebucht_bezahlt_und_im_Journal()
        Using Anmelden()
            Dim Kunde = Neuer_Kontakt("Muster")
            Dim P1 = Offener_Posten(Kunde, "Box März", "300,00")
            Dim P2 = Offener_Posten(Kunde, "Hufschmied", "45,50")
            Offener_Posten(Neuer_Kontakt("Andere"), "fremd", "10,00")

            ' The third Posten belongs to another contact. It must not be assigned, which is why
            ' exactly two rows are expected.
            Dim Beleg As New Rechnung_Beleg
            Beleg.NeueRechnung()
            Beleg.Show()
            Beleg.ID_Kontakt = CStr(Kunde)
            Beleg.Show_Kontakt_Data()
            Beleg.Alle_Posten_Rechnung_zuweisen()
            Assert.Equal(2, Beleg.DataGrid_Positionen.Rows.Count)
            ' 300,00 + 45,50 = 345,50.
            Assert.Equal("345,50 €", Beleg.Label_Rechnung_Summe_brutto.Text)
            Dim ID = CInt(Beleg.ID_Rechnung)

            Beleg.ComboBox_Zahlart.SelectedIndex = 3
            Beleg.ComboBox_Lieferung.SelectedIndex = 1
            ' Booking asks whether to print; the answer is No, and that must be the only dialog.
            Dim Titel = Dialoge.Bedienen(Sub() Beleg.ToolStripButton_Rechnung_buchen.PerformClick(), Dialoge.Knopf("Nein", "No"))
            Assert.Equal({"Rechnung drucken"}, Titel.ToArray)

            Dim RI As New RechnungInfo
            Dim PI As New PostenInfo
            ' Status 2 means booked but not yet paid. The first invoice receives number 1, and
            ' each assigned Posten carries that number.
            Assert.Equal(2, RI.Get_Status_Int(ID))
            Assert.Equal("1", SQL("select Rechnungsnummer from Rechnung where ID_Rechnung = @p0", ID))
            Assert.Equal("1", PI.Get_Rechnungsnummer(P1))
            Assert.True(PI.Is_In_Rechnung_gebucht(P2))
            Assert.Equal("345,50", RI.Get_Rechnung_Gesamtbetrag_String(ID))
            ' VAT contained in 345,50 gross at 19 %: 345,50 − 345,50 / 1,19 ≈ 55,16.
            Assert.Equal("19 %: 55,16 €", RI.Get_MwSt(ID))

            Dim Offen As New Rechnungen_offen
            Offen.Show()
            Assert.Equal(1, Offen.DataGridView_Rechnungen.Rows.Count)
            Assert.Equal("Summe: 345,50 €", Offen.Label_Summe.Text)
            ' The second handler clicks Buchen in the payment dialog. After that the invoice drops
            ' out of the open list and moves to status 3, and its Posten get status 1 and today's
            ' payment date.
            Dialoge.Bedienen(Sub() Offen.ToolStripButton_Bezahlt_buchen.PerformClick(),
                             Sub(f) CType(f, Rechnung_Zahlung).Button_Buchen.PerformClick())
            Assert.Equal(0, Offen.DataGridView_Rechnungen.Rows.Count)
            Assert.Equal(3, RI.Get_Status_Int(ID))
            Assert.Equal(1, PI.Get_PostenStatus(P1))
            Assert.Equal(Date.Today.ToShortDateString, PI.Get_Posten_Bezahldatum(P2))

            Dim Journal As New Rechnungen_Journal
            Journal.Show()
            Assert.Equal(1, Journal.DataGridView_Rechnungen.Rows.Count)
            ' Column 2 of the journal row holds the invoice number.
            Assert.Equal("1", Journal.DataGridView_Rechnungen.Rows(0).Cells(2).Value)
            Assert.Equal("Summe Zahlbetrag: 345,50 €", Journal.Label_Summe.Text)

            'Drucken aus dem Journal lässt die bezahlte Rechnung, wie sie ist
            Zeile_klicken(Journal.DataGridView_Rechnungen, 0, True)
            ' Clicking the journal row docks a Rechnung_Beleg in the main window. The last one in
            ' the dock contents is the one just opened.
            Dim Bezahlt = Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.OfType(Of Rechnung_Beleg)().Last()
            Bezahlt.ToolStripButton_Beleg_drucken.PerformClick()
            ' Printing a paid invoice must change neither its status nor its number.
            Assert.Equal(3, RI.Get_Status_Int(ID))
            Assert.Equal("1", SQL("select Rechnungsnummer from Rechnung where ID_Rechnung = @p0", ID))
            Bezahlt.Close()
            Offen.Close()
            Journal.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Rechnung_ohne_gespeicherten_Beleg_bleibt_offen_und_ungebucht()
        Using Anmelden()
            Dim Kunde = Neuer_Kontakt("Muster")
            Offener_Posten(Kunde, "Box März", "300,00")
            Dim Beleg As New Rechnung_Beleg
            Beleg.NeueRechnung()
            Beleg.Show()
            Beleg.ID_Kontakt = CStr(Kunde)
            Beleg.Show_Kontakt_Data()
            Beleg.Alle_Posten_Rechnung_zuweisen()
            Dim ID = CInt(Beleg.ID_Rechnung)
            Beleg.ComboBox_Zahlart.SelectedIndex = 3
            Beleg.ComboBox_Lieferung.SelectedIndex = 1

            ' Ohne das Recht, den Beleg zu ändern, wird er nicht gespeichert und darum nicht gebucht
            Testdatenbank.Hauptfenster.RechteString(99) = "N"c
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Beleg.ToolStripButton_Rechnung_buchen.PerformClick()))
            Testdatenbank.Hauptfenster.RechteString(99) = "J"c
            ' Status 0 shows that the invoice was never booked. The form also stays open.
            Assert.Equal(0, New RechnungInfo().Get_Status_Int(ID))
            Assert.False(Beleg.IsDisposed)

            ' Hat ein anderer Benutzer den Beleg gelöscht, speichert "dennoch speichern" nichts: das Fenster bleibt offen
            SQL("delete from Rechnung where ID_Rechnung = @p0", ID)
            ' The save prompt is answered with Yes. The only dialog is the notice, and the form
            ' must not close.
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Beleg.ToolStripButton_Beleg_speichern.PerformClick(), Dialoge.Knopf("Yes", "Ja")))
            Assert.False(Beleg.IsDisposed)
            Beleg.Close()
        End Using
    End Sub

    ''' <summary>Die Zeilen der Tabellen, die ein Bericht in seinen Body legt</summary>
    Private Shared Function Tabellenzeilen(ByVal Abschnitt As Object) As List(Of String)
        ' Walks a report section and returns one string per data row, with the cell values joined
        ' by "|". A table section yields its rows, and a layout section is searched recursively
        ' through its child sections. Any other section type yields nothing.
        Dim Zeilen As New List(Of String)
        If TypeOf Abschnitt Is ReportPrinting.SectionTable Then
            ' Reads the non-public field "daten" by reflection. If that field is renamed, GetField
            ' returns Nothing and the call to GetValue throws.
            Dim Daten As DataView = GetType(ReportPrinting.SectionTable).GetField("daten", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Abschnitt)
            For Each Zeile As DataRowView In Daten
                Zeilen.Add(String.Join("|", Zeile.Row.ItemArray))
            Next
        ElseIf TypeOf Abschnitt Is ReportPrinting.LayoutSection Then
            ' Same approach for the non-public "Sections" field of a layout section. Each child is
            ' passed back into this function, so nested layouts are flattened into one list.
            Dim Teile As IEnumerable = GetType(ReportPrinting.LayoutSection).GetField("Sections", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Abschnitt)
            For Each Teil In Teile
                Zeilen.AddRange(Tabellenzeilen(Teil))
            Next
        End If
        Return Zeilen
    End Function

    <Fact>
    Public Sub Rechnungsdruck_listet_die_Posten_der_Rechnung()
        Using Anmelden()
            Dim Kunde = Neuer_Kontakt("Muster")
            SQL("update Kontakt set Outlook = 'N' where ID_Kontakt = @p0", Kunde) 'kein Geschäftskunde: Bruttopreise
            Dim P1 = Offener_Posten(Kunde, "Box März", "300,00")
            Dim P2 = Offener_Posten(Kunde, "Hufschmied", "45,50")
            ' The invoice and its links are inserted directly with status 2 and number 7, so
            ' printing is tested without the booking form.
            SQL("insert into Rechnung (ID_Kontakt,Rechnungsnummer,Rechnungsdatum,Status,Zahlart,Lieferart,Rech_Namen,EquusUser,Last_Change) values (@p0,'7',@p1,'2','3','1','Muster','1',@p2)", Kunde, Date.Today.ToShortDateString, Date.Now.ToString)
            Dim ID = CInt(SQL("select max(ID_Rechnung) from Rechnung"))
            ' @p2 appears in both value groups, so one statement links both Posten to the invoice.
            SQL("insert into Rechnung_Posten (ID_Posten,ID_Rechnung) values (@p0,@p2),(@p1,@p2)", P1, P2, ID)

            Dim Druck As New ReportPrinting.ReportDocument
            Druck.ReportMaker = New Drucken_Rechnung_Beleg With {.ID_Rechnung = ID}
            ' Setting ReportMaker is enough for the document to lay out its pages. Two Posten must
            ' fit on one page.
            Assert.Equal(1, Druck.TotalPages)
            Dim Zeilen = Tabellenzeilen(Druck.Body)
            ' Each Posten has quantity 1, so its single and total price are the same amount.
            Assert.Contains(Zeilen, Function(z) z.StartsWith("1|1") AndAlso z.EndsWith("|Box März|19 %|300,00€|300,00€"))
            Assert.Contains(Zeilen, Function(z) z.StartsWith("2|1") AndAlso z.EndsWith("|Hufschmied|19 %|45,50€|45,50€"))
        End Using
    End Sub

    <Fact>
    Public Sub Monatlicher_automatischer_Posten_wird_einmal_am_Tag_gebucht()
        Using Anmelden()
            Dim Kunde = Neuer_Kontakt("Einsteller")
            'Tag höchstens 28 (wie die Eingabe); liegt heute danach, war der Buchungstag vor wenigen Tagen
            Dim Beginn As Date = If(Date.Today.Day <= 28, Date.Today, New Date(Date.Today.Year, Date.Today.Month, 28))
            Dim p = Neuer_Posten_neu()
            ' Fälligkeit index 0 together with a day of the month makes a recurring Posten that
            ' runs until one year from today.
            p.CheckBox_Auto_Posten.Checked = True
            p.ComboBox_Fälligkeit.SelectedIndex = 0
            p.NumericUpDown_Tag.Value = Beginn.Day
            p.DateTimePicker_Buchung.Value = Beginn
            p.DateTimePicker_Auto_Ende.Value = Date.Today.AddYears(1)
            p.ComboBox_Kontakt.SelectedValue = Kunde
            p.RichTextBox_Postentext.Text = "Boxenmiete"
            p.TextBox_VK_brutto.Text = "350,00"
            p.ComboBox_MwSt.Text = "19"
            p.ComboBox_Zahlart.SelectedValue = 4
            p.ToolStripButton_Buchen.PerformClick()
            ' Booking a recurring Posten writes only the Posten_Auto template and no ordinary
            ' Posten.
            Assert.Equal(1L, CLng(SQL("select count(*) from Posten_Auto")))
            Assert.Equal(0L, CLng(SQL("select count(*) from Posten")))

            Dim PI As New PostenInfo
            ' The run is called twice on the same day. Exactly one Posten of type '4' must result,
            ' dated on the start day, for the same customer, with status 0 (open).
            PI.Auto_Posten_Buchung()
            PI.Auto_Posten_Buchung()
            Assert.Equal(1L, CLng(SQL("select count(*) from Posten where Postentyp = '4'")))
            Dim ID = CInt(SQL("select max(ID_Posten) from Posten"))
            Assert.Equal(Beginn.ToShortDateString, PI.Get_Postendatum(ID))
            Assert.Equal("350,00", PI.Get_Posten_Betrag_Brutto_gesamt(ID))
            Assert.Equal(Kunde, PI.Get_Posten_Kontakt_ID(ID))
            Assert.Equal(0, PI.Get_PostenStatus(ID))
        End Using
    End Sub

    <Fact>
    Public Sub Artikelbestand_nach_Zugang_und_Verkauf()
        Using Anmelden()
            ' Bestandskontrolle 'J' turns on stock tracking for this article.
            SQL("insert into Artikel (Bezeichnung_kurz,Bezeichnung_lang,VK_Brutto,MwstSatz,ME,Bestandskontrolle,Warengruppe) values ('Hufkratzer','Hufkratzer rot','5,00','19','Stück','J',1)")
            Dim Artikel = CInt(SQL("select max(ID_Artikel) from Artikel"))

            Dim Buchung As New Artikel_manuelle_Buchung
            ' ID must be set before Show so the form loads this article.
            Buchung.ID(Artikel)
            Buchung.Show()
            Buchung.NumericUpDown_Menge.Value = 10
            ' Buchungsart index 0 books an incoming quantity of 10.
            Buchung.ComboBox_Buchungsart.SelectedIndex = 0
            ' Ohne Buchungsgrund ("Bitte wählen...") wird nichts gebucht.
            Assert.Equal({"Manuelle Artikelbuchung"}, Dialoge.Bedienen(Sub() Buchung.ToolStripButton_Speichern.PerformClick()))
            Assert.Equal(0L, SQL("select count(*) from Artikel_Buchung where ID_Artikel = @p0", Artikel))
            ' Once reason 2 is chosen, the same click books the 10 pieces.
            Buchung.ComboBox_Buchungsgrund.SelectedValue = 2
            Buchung.ToolStripButton_Speichern.PerformClick()

            Dim Kunde = Neuer_Kontakt("Käufer")
            Dim p = Neuer_Posten_neu()
            ' The article ID is passed through temp_Texteingabe on the main window, and
            ' ZeigeArtikeldaten reads it from there. It fills in the long description and the 10
            ' pieces in stock.
            Testdatenbank.Hauptfenster.temp_Texteingabe = CStr(Artikel)
            p.ZeigeArtikeldaten()
            Assert.Equal("Hufkratzer rot", p.RichTextBox_Postentext.Text)
            Assert.Equal("10", p.TextBox_verfuegbarer_Lagerbestand.Text)
            p.ComboBox_Kontakt.SelectedValue = Kunde
            p.NumericUpDown_Menge.Value = 2
            p.ComboBox_Zahlart.SelectedValue = 2
            p.ToolStripButton_Buchen.PerformClick()

            Dim AI As New ArtikelInfo
            ' Stock after the sale: 10 in − 2 sold = 8. Nothing stays reserved once the Posten is
            ' booked.
            Assert.Equal(8, AI.Get_Lagerbestand_verfügbar(Artikel))
            Assert.Equal(0.0, AI.Get_Lagerbestand_reserviert(Artikel))
            Dim Liste As New Artikel_Liste
            Liste.Show()
            ' Column 5 of the article list shows the same available stock.
            Assert.Equal("8", Liste.DataGridView_Artikel.Rows(0).Cells(5).Value)
            Liste.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Artikelkarte_speichert_Warengruppe_Lieferant_und_Mandant()
        Using Anmelden()
            Dim Lieferant = Neuer_Kontakt("Futterhandel")
            ' Lieferant 'J' marks the contact as a supplier so the card can offer it.
            SQL("update Kontakt set Lieferant = 'J' where ID_Kontakt = @p0", Lieferant)
            SQL("insert into Artikel (Bezeichnung_kurz,VK_Brutto,EK_Brutto,MwstSatz,Warengruppe,Lieferant,ID_Mandant) values ('Heu','9,00','6,00','7',1,@p0,1)", Lieferant)
            Dim Liste As New Artikel_Liste
            Liste.Show()
            Zeile_klicken(Liste.DataGridView_Artikel, 0, True)
            Dim Karte = Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.OfType(Of Artikel_Karte)().Last()
            ' Saving the unchanged card must keep warehouse group 1, the supplier's ID and tenant
            ' 1 in the row.
            Dialoge.Bedienen(Sub() Karte.ToolStripButton_Speichern.PerformClick())
            Assert.Equal({"1", CStr(Lieferant), "1"}, Abfrage("select Warengruppe,Lieferant,ID_Mandant from Artikel").Rows(0).ItemArray.Select(Function(w) w.ToString()))
            Liste.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Artikelkarte_bleibt_bei_ungültigem_Preis_oder_gelöschtem_Artikel_offen()
        Using Anmelden()
            SQL("insert into Artikel (Bezeichnung_kurz,VK_Brutto,EK_Brutto,MwstSatz,Warengruppe,Lieferant,ID_Mandant) values ('Heu','9,00','6,00','7',1,0,1)")
            Dim Liste As New Artikel_Liste
            Liste.Show()
            Zeile_klicken(Liste.DataGridView_Artikel, 0, True)
            ' The dock contents are kept so the test can check later that the card is still
            ' docked.
            Dim Offen = Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents
            Dim Karte = Offen.OfType(Of Artikel_Karte)().Last()

            ' Ohne MwSt-Satz lässt das Verlassen der Preisfelder die Preise stehen
            Dim Satz = Karte.ComboBox_Mwst.SelectedIndex
            ' Index 0 leaves the card with no VAT rate.
            Karte.ComboBox_Mwst.SelectedIndex = 0
            For Each Feld In {Karte.TextBox_VK_Netto, Karte.TextBox_VK_brutto}
                ' Calls the protected OnLeave through reflection to raise Leave without moving
                ' focus. With no rate set, neither price field may be recalculated.
                GetType(Control).GetMethod("OnLeave", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Feld, {EventArgs.Empty})
            Next
            Assert.Equal("9,00", Karte.TextBox_VK_brutto.Text)
            ' The original rate is restored before the next check.
            Karte.ComboBox_Mwst.SelectedIndex = Satz

            ' Ein Preis, der keine Zahl ist, wird gemeldet
            Karte.TextBox_VK_brutto.Text = "neun"
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Karte.ToolStripButton_Speichern.PerformClick()))
            Karte.TextBox_VK_brutto.Text = "9,50"
            ' Hat ein anderer Benutzer den Artikel gelöscht, bleibt die Karte mit den Eingaben offen
            SQL("delete from Artikel")
            ' Saving after the row is deleted shows no dialog at all. The card must remain among
            ' the docked contents.
            Assert.Empty(Dialoge.Bedienen(Sub() Karte.ToolStripButton_Speichern.PerformClick()))
            Assert.Contains(Karte, Offen)
            Karte.Close()
            Liste.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Kassenbuch_zeigt_Bestand_aus_Einnahme_und_Ausgabe()
        Using Anmelden()
            Dim Kasse As New Kassenbuch
            Kasse.Show()
            ' Each tuple holds the expected dialog title, the booking text and the gross amount.
            For Each Buchung In {("Einnahme Kasse buchen", "Reitstunde", "100,50"), ("Ausgabe Kasse buchen", "Futter", "30,00")}
                ' The lambdas below capture this local copy of the loop value.
                Dim Fenster = Buchung
                ' The first lambda picks the Einnahme or the Ausgabe button by the title prefix.
                ' The second fills the Posten_neu form, and any other dialog (the receipt prompt)
                ' is answered with No.
                Dim Titel = Dialoge.Bedienen(Sub() If Fenster.Item1.StartsWith("Einnahme") Then Kasse.ToolStripButton_Einnahme.PerformClick() Else Kasse.ToolStripButton_Ausgabe.PerformClick(),
                                             Sub(f)
                                                 If TypeOf f Is Posten_neu Then
                                                     Dim p = CType(f, Posten_neu)
                                                     p.RichTextBox_Postentext.Text = Fenster.Item2
                                                     p.TextBox_VK_brutto.Text = Fenster.Item3
                                                     p.ComboBox_MwSt.Text = "19"
                                                     'erst nach dem Timer-Tick, damit er die Quittungsfrage beantworten kann
                                                     p.BeginInvoke(Sub() p.ToolStripButton_Buchen.PerformClick())
                                                 Else
                                                     Dialoge.Knopf("Nein", "No")(f)
                                                 End If
                                             End Sub)
                ' The first dialog to appear must be the booking window with the expected title.
                Assert.Equal(Fenster.Item1, Titel(0))
            Next
            Assert.Equal(2, Kasse.DataGridView_Kasse.Rows.Count)
            ' 100,50 income − 30,00 expense = 70,50. The opening balance is 0,00 because the cash
            ' book was empty before.
            Assert.Equal("Kassenbestand: 70,50 €", Kasse.Label_Summe.Text)
            Assert.Equal("Anfangsbestand: 0,00 €", Kasse.Label_Anfangsbestand.Text)
            Dim KI As New KassenbuchInfo
            ' Both bookings are dated today, so the balance as of yesterday is still 0,00.
            Assert.Equal("0,00", KI.Zeige_KassenBestand(Date.Today.AddDays(-1)))
            ' Row 0 is the income booking, and column 3 holds its receipt number. Column 0 holds
            ' the Posten ID that is passed on below.
            Assert.Equal("Q-1", Kasse.DataGridView_Kasse.Rows(0).Cells(3).Value)
            'die Quittung schreibt den Betrag in Worten
            Assert.Equal("einhundert 50/100", New PostenInfo().Get_Betrag_Brutto_gesamt_in_Worte(CInt(Kasse.DataGridView_Kasse.Rows(0).Cells(0).Value)))
            Kasse.Close()
        End Using
    End Sub

End Class
