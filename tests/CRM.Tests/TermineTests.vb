''' <summary>
''' Die Terminfenster (allgemein, Ausbildung, Reitstunde, Turnier), die Paarung von
''' Reitschülern und Pferden, der Wochenplaner mit Feiertagen und Geburtstagen und der Kalender.
''' </summary>
Public Class TermineTests
    Implements IDisposable

    ''' <summary>
    ''' One SQLite test database per test instance; Dispose releases it after the test.
    ''' </summary>
    Private ReadOnly DB As Testdatenbank

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test starts as user "1" with Bundesland
    ''' 0, even after a test changes the Land.
    ''' </summary>
    Public Sub New()
        DB = Testdatenbank.SQLite()
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
        Testdatenbank.Hauptfenster.Bundesland = 0
    End Sub

    ''' <summary>
    ''' The list is copied first, because disposing a form removes it from OpenForms while the loop
    ''' runs. The main window is shared across tests and is left open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Fenster IsNot Testdatenbank.Hauptfenster Then Fenster.Dispose()
        Next
        DB.Dispose()
    End Sub

    Private Shared Function Anzahl(ByVal Text As String, ByVal ParamArray Werte() As Object) As Integer
        Return CInt(SQL(Text, Werte))
    End Function

    ''' <summary>
    ''' Takes the highest key as the ID of the row just inserted, so it is called straight after the
    ''' insert or after NeuerTermin/Kopieren.
    ''' </summary>
    Friend Shared Function Neue_ID(ByVal Tabelle As String, ByVal Spalte As String) As Integer
        Return CInt(SQL("SELECT MAX(" & Spalte & ") FROM " & Tabelle))
    End Function

    ''' <summary>
    ''' The owner ID is stored in the Handy column; the horse and owner test relies on this.
    ''' Kategorie is always "1".
    ''' </summary>
    Friend Shared Function Kontakt_anlegen(ByVal Namen As String, ByVal Status As String, Optional ByVal Geburtstag As String = "", Optional ByVal Favorit As String = "N", Optional ByVal Besitzer As String = "") As Integer
        SQL("INSERT INTO Kontakt (Namen, Status, Geburtstag, Favorit, Handy, Kategorie) VALUES (@p0, @p1, @p2, @p3, @p4, '1')", Namen, Status, Geburtstag, Favorit, Besitzer)
        Return Neue_ID("Kontakt", "ID_Kontakt")
    End Function

    ''' <summary>Ein eintägiger Termin in der Reithalle, wie die Terminfenster ihn speichern</summary>
    Friend Shared Function Termin_anlegen(ByVal Betreff As String, ByVal Terminart As String, ByVal Benutzer As String, ByVal Tag As Date,
                                          Optional ByVal Zeit As String = "10:00", Optional ByVal ZeitEnde As String = "11:00",
                                          Optional ByVal Lot As String = "1", Optional ByVal Trainer As Integer = 0) As Integer
        ' @p1 fills both Datum and DatumEnde, and @p4 fills both UNIXTime and UNIXTimeEnde, so
        ' start and end timestamps are those of the day itself whatever Zeit and ZeitEnde say.
        SQL("INSERT INTO Termine (Terminart, Status, Datum, Zeit, DatumEnde, ZeitEnde, UNIXTime, UNIXTimeEnde, Betreff, Ort, EquusUser, Lot, ID_Trainer, R, G, B, AZ) VALUES (@p0, '0', @p1, @p2, @p1, @p3, @p4, @p4, @p5, 'Reithalle', @p6, @p7, @p8, 255, 255, 255, '2')",
            Terminart, Tag.ToShortDateString, Zeit, ZeitEnde, CStr(CRM.Funktionen.GetTimestamp(Tag)), Betreff, Benutzer, Lot, Trainer)
        Return Neue_ID("Termine", "ID_Termine")
    End Function

    ''' <summary>
    ''' Handler that confirms a question dialog in either UI language.
    ''' </summary>
    Private Shared Function Ja() As Action(Of Form)
        Return Dialoge.Knopf("Ja", "Yes")
    End Function

    <Fact>
    Public Sub Allgemeiner_Termin_speichern_laden_kopieren_und_löschen()
        Dim Pferd As Integer = Kontakt_anlegen("Luna", "2")

        Dim Neu As New CRM.Termine
        Neu.Show()
        ' NeuerTermin already inserts a row, as the test without Betreff shows, so Get_ID returns
        ' a valid ID before anything is saved.
        Neu.NeuerTermin()
        Dim ID As Integer = CInt(Neu.Get_ID())
        Assert.True(ID > 0)
        ' The contact is linked directly in the table; TerminKontakte then reloads the grid so the
        ' link is visible in the form.
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt) VALUES (@p0, @p1)", ID, Pferd)
        Neu.TerminKontakte()
        Neu.TextTerminBetreff.Text = "Impfung Luna"
        Neu.ComboBox_Terminart.SelectedValue = 1
        Neu.DateTermin.Value = New Date(2025, 3, 10)
        ' Ganztags makes the reloaded start time read "00:00".
        Neu.CheckBoxGanztags.Checked = True
        ' Index 3 of the status list is shown as "warten" after reloading.
        Neu.ComboTerminStatus.SelectedIndex = 3
        Neu.ToolStripButton_Speichern.PerformClick()
        Assert.True(Neu.IsDisposed)

        Dim Geladen As New CRM.Termine
        Geladen.Show()
        Geladen.LadeTermindetails(ID)
        Assert.Equal("Impfung Luna", Geladen.TextTerminBetreff.Text)
        Assert.Equal(1, CInt(Geladen.ComboBox_Terminart.SelectedValue))
        Assert.Equal(New Date(2025, 3, 10), Geladen.DateTermin.Value.Date)
        Assert.True(Geladen.CheckBoxGanztags.Checked)
        Assert.Equal("00:00", Geladen.DateTimePicker_Zeit.Text)
        Assert.Equal("warten", Geladen.ComboTerminStatus.Text)
        ' The saved row has Reminder "J", although the test never sets a reminder.
        Assert.Equal("J", SQL("SELECT Reminder FROM Termine WHERE ID_Termine = @p0", ID))
        Assert.Equal("Luna", Geladen.DataGridKontaktzuweisung.Rows(0).Cells(2).Value)

        ' Kopieren writes a new row at once, including the contact link; Get_ID then returns the
        ' copy's ID.
        Geladen.ToolStripButton_Kopieren.PerformClick()
        Dim Kopie As Integer = CInt(Geladen.Get_ID())
        Assert.NotEqual(ID, Kopie)
        Assert.Equal("Impfung Luna", SQL("SELECT Betreff FROM Termine WHERE ID_Termine = @p0", Kopie))
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1", Kopie, Pferd))
        ' Saving the copy keeps the original, so two appointments share the Betreff.
        Geladen.ToolStripButton_Speichern.PerformClick()
        Assert.Equal(2, Anzahl("SELECT COUNT(*) FROM Termine WHERE Betreff = 'Impfung Luna'"))

        Dim Löschen As New CRM.Termine
        Löschen.Show()
        Löschen.LadeTermindetails(Kopie)
        ' Deleting asks one "Termin löschen" question; after "Ja" the appointment and its contact
        ' links are gone, and the original stays.
        Dim Fragen = Dialoge.Bedienen(Sub() Löschen.ToolStripButton_Löschen.PerformClick(), Ja())
        Assert.Equal({"Termin löschen"}, Fragen)
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", Kopie))
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0", Kopie))
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", ID))
    End Sub

    <Fact>
    Public Sub Ohne_Betreff_wird_nicht_gespeichert_und_beim_Schließen_verworfen()
        ' The count before and after shows that the placeholder row from NeuerTermin is removed
        ' again when the form closes without saving.
        Dim Vorher As Integer = Anzahl("SELECT COUNT(*) FROM Termine")
        Dim Neu As New CRM.Termine
        Neu.Show()
        Neu.NeuerTermin()
        Assert.Equal(Vorher + 1, Anzahl("SELECT COUNT(*) FROM Termine"))
        ' Without a Betreff, saving only shows a Hinweis dialog and the form stays open.
        Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Neu.ToolStripButton_Speichern.PerformClick()))
        Assert.False(Neu.IsDisposed)
        Neu.Close()
        Assert.Equal(Vorher, Anzahl("SELECT COUNT(*) FROM Termine"))
    End Sub

    <Fact>
    Public Sub Ausbildungstermin_speichern_laden_kopieren_und_löschen()
        Dim Beritt As New CRM.Termine_Beritt
        Beritt.Show()
        Beritt.NeuerTermin()
        ' The highest ID is the row NeuerTermin just inserted; it already carries Terminart 11
        ' before anything is saved.
        Dim ID As Integer = Neue_ID("Termine", "ID_Termine")
        ' ToString makes the comparison independent of the column's stored type.
        Assert.Equal("11", SQL("SELECT Terminart FROM Termine WHERE ID_Termine = @p0", ID).ToString)
        Beritt.ComboBox_Betreff.Text = "Dressurarbeit"
        Beritt.DateTermin.Value = New Date(2025, 6, 2)
        ' The time pickers are set and read as "HH:mm" text.
        Beritt.DateTimePicker_Zeit.Text = "09:00"
        Beritt.DateTimePicker_ZeitEnde.Text = "10:00"
        Beritt.ComboBox_Lot.Text = "2"
        Beritt.ToolStripButton_Speichern.PerformClick()
        Assert.True(Beritt.IsDisposed)

        Dim Geladen As New CRM.Termine_Beritt
        Geladen.Show()
        Geladen.LadeTermindetails(ID)
        Assert.Equal("Dressurarbeit", Geladen.ComboBox_Betreff.Text)
        Assert.Equal("09:00", Geladen.DateTimePicker_Zeit.Text)
        Assert.Equal("10:00", Geladen.DateTimePicker_ZeitEnde.Text)
        Assert.Equal("2", Geladen.ComboBox_Lot.Text)
        ' The reloaded training appointment has its reminder ticked, although the test never set
        ' it.
        Assert.True(Geladen.CheckBoxTerminErinnerung.Checked)

        Geladen.ToolStripButton_Kopieren.PerformClick()
        Dim Kopie As Integer = Neue_ID("Termine", "ID_Termine")
        Assert.NotEqual(ID, Kopie)
        Assert.Equal("Dressurarbeit", SQL("SELECT Betreff FROM Termine WHERE ID_Termine = @p0", Kopie))
        ' The title ends with "(KOPIE)" while the copy is unsaved.
        Assert.EndsWith("(KOPIE)", Geladen.Text)
        ' Die nicht gespeicherte Kopie verschwindet beim Schließen.
        Geladen.Close()
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", Kopie))

        Dim Löschen As New CRM.Termine_Beritt
        Löschen.Show()
        Löschen.LadeTermindetails(ID)
        ' The delete question is confirmed.
        Dialoge.Bedienen(Sub() Löschen.ToolStripButton_Löschen.PerformClick(), Ja())
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", ID))
    End Sub

    <Fact>
    Public Sub Reitstunde_speichern_laden_kopieren_und_löschen()
        Dim Stunde As New CRM.Termine_Reitstunden
        Stunde.Show()
        ' The riding-lesson form stores Terminart 8, as checked after reloading.
        Stunde.NeuerTermin()
        Dim ID As Integer = Neue_ID("Termine", "ID_Termine")
        Stunde.ComboBox_Betreff.Text = "Longenstunde"
        Stunde.DateTermin.Value = New Date(2025, 6, 3)
        ' The value is Decimal, which is why the check below compares with 4D.
        Stunde.NumericUpDown_Anzahl_Reiter.Value = 4
        Stunde.CheckBox_Privat.Checked = True
        Stunde.ToolStripButton_Speichern.PerformClick()

        Dim Geladen As New CRM.Termine_Reitstunden
        Geladen.Show()
        Geladen.LadeTermindetails(ID)
        Assert.Equal("Longenstunde", Geladen.ComboBox_Betreff.Text)
        Assert.Equal(4D, Geladen.NumericUpDown_Anzahl_Reiter.Value)
        Assert.True(Geladen.CheckBox_Privat.Checked)
        Assert.Equal("8", SQL("SELECT Terminart FROM Termine WHERE ID_Termine = @p0", ID).ToString)

        ' The copy exists as a new row before saving; saving keeps both Betreff and Terminart 8.
        Geladen.ToolStripButton_Kopieren.PerformClick()
        Dim Kopie As Integer = Neue_ID("Termine", "ID_Termine")
        Assert.NotEqual(ID, Kopie)
        Geladen.ToolStripButton_Speichern.PerformClick()
        Assert.Equal("Longenstunde", SQL("SELECT Betreff FROM Termine WHERE ID_Termine = @p0", Kopie))
        Assert.Equal("8", SQL("SELECT Terminart FROM Termine WHERE ID_Termine = @p0", Kopie).ToString)

        Dim Löschen As New CRM.Termine_Reitstunden
        Löschen.Show()
        Löschen.LadeTermindetails(Kopie)
        Dialoge.Bedienen(Sub() Löschen.ToolStripButton_Löschen.PerformClick(), Ja())
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", Kopie))
        ' Deleting the copy leaves the original appointment.
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", ID))
    End Sub

    <Fact>
    Public Sub Turniertermin_speichern_laden_kopieren_und_löschen()
        ' A Status 3 contact is a resource, which the tournament form offers as the venue.
        Dim Platz As Integer = Kontakt_anlegen("Springplatz", "3")
        Dim Turnier As New CRM.Termine_Turnier
        Turnier.Show()
        Turnier.NeuerTermin()
        Dim ID As Integer = Neue_ID("Termine", "ID_Termine")
        Turnier.ComboBox_Betreff.Text = "Springprüfung A"
        Turnier.ComboBox_Ressource.SelectedValue = Platz
        Turnier.DateTermin.Value = New Date(2025, 7, 5)
        Turnier.TextBox_Nenngeld_0.Text = "35"
        Turnier.TextBox_Rang_2.Text = "2"
        ' Ein ";" würde die Felder dahinter verschieben; es wird als "," gespeichert.
        Turnier.TextBox_Boden_6.Text = "Sand; nass"
        Turnier.ToolStripButton_Speichern.PerformClick()
        ' InfoString holds nine ";"-separated fields: Nenngeld at position 0, Rang at 2, Boden at
        ' 6 and a final 0, all others empty.
        Assert.Equal("35;;2;;;;Sand, nass;;0", SQL("SELECT InfoString FROM Termine WHERE ID_Termine = @p0", ID))
        ' Ein zweites Speichern ersetzt die Ressource.
        Dim Erneut As New CRM.Termine_Turnier
        Erneut.Show()
        Erneut.LadeTermindetails(ID)
        ' Saving again shows no dialog, and the venue stays linked by one row, not two.
        Assert.Empty(Dialoge.Bedienen(Sub() Erneut.ToolStripButton_Speichern.PerformClick()))
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1", ID, Platz))

        Dim Geladen As New CRM.Termine_Turnier
        Geladen.Show()
        Geladen.LadeTermindetails(ID)
        Assert.Equal("Springprüfung A", Geladen.ComboBox_Betreff.Text)
        Assert.Equal("35", Geladen.TextBox_Nenngeld_0.Text)
        Assert.Equal("Sand, nass", Geladen.TextBox_Boden_6.Text)

        Geladen.ToolStripButton_Kopieren.PerformClick()
        Dim Kopie As Integer = Neue_ID("Termine", "ID_Termine")
        Assert.NotEqual(ID, Kopie)
        ' Copies of tournament appointments carry Terminart 13.
        Assert.Equal("13", SQL("SELECT Terminart FROM Termine WHERE ID_Termine = @p0", Kopie).ToString)
        ' Die Kopie beginnt ohne Nenngeld, Ergebnis und Prüfungsdaten.
        Assert.Equal("", Geladen.TextBox_Nenngeld_0.Text)
        Geladen.ToolStripButton_Speichern.PerformClick()
        ' The saved copy's InfoString has eight empty fields and the trailing 0.
        Assert.Equal(";;;;;;;;0", SQL("SELECT InfoString FROM Termine WHERE ID_Termine = @p0", Kopie))
        Assert.Equal("Springprüfung A", SQL("SELECT Betreff FROM Termine WHERE ID_Termine = @p0", Kopie))

        Dim Löschen As New CRM.Termine_Turnier
        Löschen.Show()
        Löschen.LadeTermindetails(ID)
        ' Deleting the original tournament appointment is confirmed.
        Dialoge.Bedienen(Sub() Löschen.ToolStripButton_Löschen.PerformClick(), Ja())
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", ID))
    End Sub

    <Fact>
    Public Sub Reitstunde_mit_zwei_Paaren_aus_Reitschüler_und_Pferd_buchen()
        ' Two riders with Status "0", two horses with Favorit "J" and one horse without it.
        Dim Anna As Integer = Kontakt_anlegen("Anna Berg", "0")
        Dim Ben As Integer = Kontakt_anlegen("Ben Carl", "0")
        Dim Comet As Integer = Kontakt_anlegen("Comet", "2", Favorit:="J")
        Dim Dora As Integer = Kontakt_anlegen("Dora", "2", Favorit:="J")
        Kontakt_anlegen("Privatpferd", "2")

        Dim Stunde As New CRM.Termine_Reitstunden
        Stunde.Show()
        Stunde.NeuerTermin()
        Dim ID As Integer = Neue_ID("Termine", "ID_Termine")
        Stunde.ComboBox_Betreff.Text = "Springstunde"
        Stunde.DateTermin.Value = New Date(2025, 6, 4)
        Stunde.DateTimePicker_Zeit.Text = "17:00"
        Stunde.DateTimePicker_ZeitEnde.Text = "18:00"
        Stunde.NumericUpDown_Anzahl_Reiter.Value = 2
        Stunde.NumericUpDown_Einheiten.Value = 1

        ' The pairing list is on this tab, so it is selected before adding.
        Stunde.TabControl1.SelectedTab = Stunde.TabPage_Reitstunde
        Dim Pferdelisten As New List(Of Integer)
        For Each Paar In {({Anna, Comet}), ({Ben, Dora})}
            Dim Reiter As Integer = Paar(0), Pferd As Integer = Paar(1)
            ' For each pair, the booking dialog records how many horses it offers, selects the
            ' rider and horse, and books 25. Any other dialog is closed.
            Dialoge.Bedienen(Sub() Stunde.Button_RS_Hinzufügen.PerformClick(),
                             Sub(Fenster)
                                 Dim Zuweisung = TryCast(Fenster, CRM.Reitstunden_Paarung_Zuweisung)
                                 If Zuweisung Is Nothing Then
                                     Fenster.Close()
                                     Return
                                 End If
                                 Pferdelisten.Add(Zuweisung.ComboBox_Pferd.Items.Count)
                                 Zuweisung.ComboBox_Reitschüler.SelectedValue = Reiter
                                 Zuweisung.ComboBox_Pferd.SelectedValue = Pferd
                                 Zuweisung.TextBox_Betrag.Text = "25"
                                 Zuweisung.Button_Buchen.PerformClick()
                             End Sub)
        Next

        ' Nur die beiden Schulpferde stehen zur Wahl.
        Assert.Equal({2, 2}, Pferdelisten)
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1 AND ID_Pferd = @p2", ID, Anna, Comet))
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1 AND ID_Pferd = @p2", ID, Ben, Dora))
        ' Each booking creates one Posten row of type 1 for the lesson, with the amount stored as
        ' "25,00".
        Assert.Equal(2, Anzahl("SELECT COUNT(*) FROM Posten WHERE ID = @p0 AND Postentyp = '1' AND Bruttobetrag = '25,00'", ID))
        ' The booking text is Betreff, date, start time, then " - " and the horse's name.
        Assert.Equal("Springstunde 04.06.2025 17:00 - Comet", SQL("SELECT Postentext FROM Posten WHERE ID = @p0 AND ID_Kontakt = @p1", ID, Anna))
        Assert.Equal("Springstunde", SQL("SELECT Betreff FROM Termine WHERE ID_Termine = @p0", ID))
        Assert.Equal(2, Stunde.DataGridView_Reitstunde.Rows.Count)
        ' In the lesson grid, column 3 holds the horse.
        Assert.Equal("Comet", Stunde.DataGridView_Reitstunde.Rows(0).Cells(3).Value)
        ' Comet hat am Abend noch eine Stunde; zur Zeit der Stunde um 17:00 ist er trotzdem belegt.
        SQL("INSERT INTO Termine (Betreff, Datum, DatumEnde, Zeit, ZeitEnde, UNIXTime, UNIXTimeEnde) SELECT 'Abendstunde', Datum, DatumEnde, '20:00', '21:00', UNIXTime, UNIXTimeEnde FROM Termine WHERE ID_Termine = @p0", ID)
        ' The second appointment copies the lesson's timestamps, and Comet is linked to it with a
        ' different rider.
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd) VALUES (@p0, @p1, @p2)", Anzahl("SELECT MAX(ID_Termine) FROM Termine"), Ben, Comet)
        Assert.False(New CRM.TerminInfo().Termin_Is_Free("04.06.2025", "04.06.2025", "17:00", "18:00", Comet, True))
        ' With Anzahl_Reiter at 2 and two pairs booked, the add button is disabled.
        Assert.False(Stunde.Button_RS_Hinzufügen.Enabled)

        ' Mit gebuchten Reitschülern lässt sich die Stunde nicht löschen.
        Dialoge.Bedienen(Sub() Stunde.ToolStripButton_Löschen.PerformClick())
        ' The delete dialogs are closed without confirming, and the lesson row remains.
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Termine WHERE ID_Termine = @p0", ID))

        ' Annas Zuweisungen ab dem Tag entfernen: Ben bleibt in der Stunde.
        Assert.True(New CRM.TerminInfo().Termin_Loesche_Zuweisungen_Kontakt(Anna, New Date(2025, 6, 4)))
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1", ID, Anna))
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1", ID, Ben))
    End Sub

    <Fact>
    Public Sub Pferd_in_Ausbildung_mit_seinem_Besitzer_zuweisen_und_entfernen()
        Dim Besitzerin As Integer = Kontakt_anlegen("Eva Stein", "0")
        ' The owner's ID goes into the Handy column.
        Dim Pferd As Integer = Kontakt_anlegen("Fuego", "2", Besitzer:=CStr(Besitzerin))
        ' Only the horse with Briefanrede "J" is offered later; the other Status "2" contact is
        ' not, so the horse list has one entry.
        SQL("UPDATE Kontakt SET Briefanrede = 'J' WHERE ID_Kontakt = @p0", Pferd)
        Kontakt_anlegen("Ohne Ausbildung", "2")

        Dim Beritt As New CRM.Termine_Beritt
        Beritt.Show()
        Beritt.NeuerTermin()
        Dim ID As Integer = Neue_ID("Termine", "ID_Termine")
        Beritt.ComboBox_Betreff.Text = "Korrekturberitt"
        ' Eine Einheit steht vor; ein Klick auf den Pfeil macht zwei daraus
        Beritt.NumericUpDown_Einheiten.UpButton()
        Beritt.TabControl1.SelectedTab = Beritt.TabPage_Reitstunde
        Dim Besitzer_gewählt As Object = Nothing
        ' CType fails the test if a dialog other than the pairing form opens.
        Dialoge.Bedienen(Sub() Beritt.Button_BP_Hinzufügen.PerformClick(),
                         Sub(Fenster)
                             Dim Zuweisung = CType(Fenster, CRM.Reitstunden_Paarung_Zuweisung)
                             Assert.Equal(1, Zuweisung.ComboBox_Pferd.Items.Count)
                             ' For training appointments the rider list is locked and preset to
                             ' the horse's owner.
                             Assert.False(Zuweisung.ComboBox_Reitschüler.Enabled)
                             Besitzer_gewählt = Zuweisung.ComboBox_Reitschüler.SelectedValue
                             Zuweisung.TextBox_Betrag.Text = "40"
                             Zuweisung.Button_Buchen.PerformClick()
                         End Sub)
        Assert.Equal(Besitzerin, CInt(Besitzer_gewählt))
        Assert.Equal(1, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Kontakt = @p1 AND ID_Pferd = @p2", ID, Besitzerin, Pferd))
        ' 40 per unit times 2 units gives a Posten of "80,00".
        Assert.Equal("80,00", SQL("SELECT Bruttobetrag FROM Posten WHERE ID = @p0 AND ID_Kontakt = @p1 AND Postentyp = '1'", ID, Besitzerin))
        ' In the training grid, column 2 is the horse and column 3 the owner, unlike the lesson
        ' grid.
        Assert.Equal("Fuego", Beritt.DataGridView_Reitstunde.Rows(0).Cells(2).Value)
        Assert.Equal("Eva Stein", Beritt.DataGridView_Reitstunde.Rows(0).Cells(3).Value)

        Beritt.DataGridView_Reitstunde.CurrentCell = Beritt.DataGridView_Reitstunde.Rows(0).Cells(2)
        ' Removing the selected pair deletes both its link and its Posten.
        Beritt.Button_RS_Entfernen.PerformClick()
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0", ID))
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Posten WHERE ID = @p0", ID))
    End Sub

    <Fact>
    Public Sub Wochenplaner_zeigt_Termin_Feiertag_und_Geburtstag_am_Tag()
        ' The birthday is stored as a "dd.MM.yyyy" string.
        Kontakt_anlegen("Clara Hof", "0", "22.04.1990")
        Termin_anlegen("Hufschmied", "2", "1", New Date(2025, 4, 21))
        Termin_anlegen("Ausritt", "0", "1", New Date(2025, 5, 1), "14:00", "15:30")
        SQL("INSERT INTO EquusUser (Nachname, Vorname) VALUES ('Reitlehrer', 'Rita')")
        Dim Rita As Integer = Neue_ID("EquusUser", "ID_User")
        ' An appointment of a second user on the same day as the current user's.
        Termin_anlegen("Fremder Termin", "0", CStr(Rita), New Date(2025, 5, 1))

        Dim Planer As New CRM.Kalender_neu
        Planer.Show()
        ' Ostern 2025: Montag, 21.04. ist Ostermontag
        Planer.MonthCalendar1.SetDate(New Date(2025, 4, 23))
        ' Each weekday grid starts with a heading row holding the date and "weekday holiday",
        ' followed by one row per entry.
        Planer.LadeWochentageListe(Planer.ChooseDisplay)
        Assert.Equal("21.04.2025", Planer.DataGridViewMo.Rows(0).Cells(2).Value)
        Assert.Equal("Montag Ostermontag", Planer.DataGridViewMo.Rows(0).Cells(3).Value)
        ' Entries read "Betreff  (Ort) ", with two spaces before the bracket and one after it.
        Assert.Equal("Hufschmied  (Reithalle) ", Planer.DataGridViewMo.Rows(1).Cells(3).Value)
        ' On a day without a holiday, the heading is the weekday followed by a space.
        Assert.Equal("Dienstag ", Planer.DataGridViewDi.Rows(0).Cells(3).Value)
        ' The age comes from the birth year: 2025 − 1990 = 35.
        Assert.Equal("Clara Hof  (35)", Planer.DataGridViewDi.Rows(1).Cells(3).Value)

        Planer.MonthCalendar1.SetDate(New Date(2025, 5, 1))
        Planer.LadeWochentageListe(Planer.ChooseDisplay)
        Assert.Equal("Donnerstag Tag der Arbeit", Planer.DataGridViewDo.Rows(0).Cells(3).Value)
        ' Only the heading and the own Ausritt appear; the other user's appointment on that day is
        ' not listed.
        Assert.Equal(2, Planer.DataGridViewDo.Rows.Count)
        ' For entries, column 2 holds the time span "Zeit - ZeitEnde".
        Assert.Equal("14:00 - 15:30", Planer.DataGridViewDo.Rows(1).Cells(2).Value)
        Assert.Equal("Ausritt  (Reithalle) ", Planer.DataGridViewDo.Rows(1).Cells(3).Value)

        ' Benutzerwechsel: jetzt der allgemeine Termin des Benutzers 2
        Planer.ComboBox_Benutzerwechsel.SelectedValue = Rita
        ' Changing the user combo updates Benutzer and refreshes the grids without another load
        ' call.
        Assert.Equal(CStr(Rita), Planer.Benutzer)
        Assert.Equal("Fremder Termin  (Reithalle) ", Planer.DataGridViewDo.Rows(1).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub Neuer_Termin_im_Wochenplaner_liegt_am_gewählten_Tag()
        Dim Planer As New CRM.Kalender_neu
        Planer.Show()
        Planer.MonthCalendar1.SetDate(New Date(2025, 4, 23))
        ' The new appointment takes the date selected in the month calendar as both start and end
        ' day.
        Planer.Button_Neuer_Termin.PerformClick()
        Dim Neu As CRM.Termine = Application.OpenForms.OfType(Of CRM.Termine).Single()
        Assert.Equal(New Date(2025, 4, 23), Neu.DateTermin.Value.Date)
        Assert.Equal(New Date(2025, 4, 23), Neu.DateTerminEnde.Value.Date)
    End Sub

    <Fact>
    Public Sub Wochenplaner_zeigt_die_Feiertage_des_Bundeslands()
        Dim Planer As New CRM.Kalender_neu
        Planer.Show()
        ' Fronleichnam (60 Tage nach Ostern) gilt unter anderem in Bayern, der Buß- und Bettag nur in Sachsen
        For Each Fall In {(CRM.Land.Bayern, "Donnerstag Fronleichnam", "Mittwoch "), (CRM.Land.Sachsen, "Donnerstag ", "Mittwoch Buß- und Bettag")}
            Testdatenbank.Hauptfenster.Bundesland = Fall.Item1
            ' Easter Sunday falls on 20 April 2025, and 60 days later is Thursday 19 June.
            Planer.MonthCalendar1.SetDate(New Date(2025, 6, 19))
            Planer.LadeWochentageListe(Planer.ChooseDisplay)
            Assert.Equal(Fall.Item2, Planer.DataGridViewDo.Rows(0).Cells(3).Value)
            ' 19 November 2025 is a Wednesday.
            Planer.MonthCalendar1.SetDate(New Date(2025, 11, 19))
            Planer.LadeWochentageListe(Planer.ChooseDisplay)
            Assert.Equal(Fall.Item3, Planer.DataGridViewMi.Rows(0).Cells(3).Value)
        Next
    End Sub

    <Fact>
    Public Sub Kalender_zeigt_die_Termine_des_Benutzers_einer_Woche_und_öffnet_sie()
        Dim Eigener As Integer = Termin_anlegen("Zahnkontrolle", "0", "1", New Date(2025, 9, 9), "08:00", "08:30")
        Dim Stunde As Integer = Termin_anlegen("Reitstunde Gruppe", "8", "2", New Date(2025, 9, 11))
        Termin_anlegen("Fremder Termin", "0", "2", New Date(2025, 9, 10))
        Termin_anlegen("Nächste Woche", "0", "1", New Date(2025, 9, 15))

        Dim Ansicht As New CRM.Kalender
        ' The user is set before Show, so the view loads that user's appointments.
        Ansicht.Benutzer = "1"
        Ansicht.Show()
        Ansicht.MonthCalendar_Auswahl.SetDate(New Date(2025, 9, 10))
        Ansicht.Lade_Termine(Ansicht.Calendar_View)
        ' Picking a Wednesday shows the whole week, Monday to Sunday.
        Assert.Equal(New Date(2025, 9, 8), Ansicht.Calendar_View.ViewStart)
        Assert.Equal(New Date(2025, 9, 14), Ansicht.Calendar_View.ViewEnd)
        Dim Einträge = Ansicht.Calendar_View.Items.ToList()
        ' The own appointment appears, and so does the other user's Terminart 8 lesson. The other
        ' user's plain appointment and the one in the next week do not. Text here is "Betreff
        ' (Ort)" with a single space.
        Assert.Equal({"Zahnkontrolle (Reithalle)", "Reitstunde Gruppe (Reithalle)"}, Einträge.Select(Function(i) i.Text))
        ' Start and end times come from Zeit and ZeitEnde.
        Assert.Equal(New Date(2025, 9, 9, 8, 0, 0), Einträge(0).StartDate)
        Assert.Equal(New Date(2025, 9, 9, 8, 30, 0), Einträge(0).EndDate)

        ' Each entry's Tag holds the appointment ID; Termin_Öffnen picks the form by Terminart, 8
        ' opening the lesson form and 0 the general one.
        Dim Fenster = CRM.Kalender.Termin_Öffnen(CInt(Einträge(1).Tag))
        Assert.IsType(Of CRM.Termine_Reitstunden)(Fenster)
        Assert.Equal("Reitstunde Gruppe", CType(Fenster, CRM.Termine_Reitstunden).ComboBox_Betreff.Text)
        Assert.IsType(Of CRM.Termine)(CRM.Kalender.Termin_Öffnen(Eigener))
        Assert.Equal(Stunde, CInt(Einträge(1).Tag))
    End Sub

    ''' <summary>Ein Mausklick auf ein Kästchen (OnClick schaltet es um und meldet Click)</summary>
    Private Shared Sub Klicken(ByVal Kästchen As CheckBox)
        ' CheckBox has no PerformClick, so the protected OnClick is called through reflection; it
        ' toggles the box and raises Click as a mouse click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Kästchen, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Serientermin_anlegen_und_mit_den_Folgeterminen_löschen()
        Dim Neu As New CRM.Termine
        Neu.Show()
        Neu.NeuerTermin()
        Dim ID As Integer = CInt(Neu.Get_ID())
        Neu.TextTerminBetreff.Text = "Wurmkur"
        Neu.DateTermin.Value = New Date(2025, 1, 31)
        Klicken(Neu.CheckBox_Serie)
        Assert.True(Neu.CheckBox_Serie.Checked)
        Neu.ToolStripButton_Speichern.PerformClick()

        ' Wöchentlich ohne Enddatum: die Wurzel und die Folgetermine eines Jahres
        Assert.Equal(53, Anzahl("SELECT COUNT(*) FROM Termine WHERE Root = @p0", ID))
        ' The first follow-up lies one week after the start.
        Assert.Equal("07.02.2025", SQL("SELECT Datum FROM Termine WHERE Root = @p0 AND ID_Termine > @p0 ORDER BY ID_Termine", ID))
        ' The last follow-up is 52 weeks, or 364 days, after the start; with the root, whose Root
        ' is its own ID, that gives 53 rows.
        Assert.Equal("Wurmkur", SQL("SELECT Betreff FROM Termine WHERE Datum = '30.01.2026'"))
        ' The series description gives a weekly series with no end date.
        Assert.Equal("Serie   Wöchentlich, ohne Enddatum", New CRM.TerminInfo().Termin_Serie_Info(ID))

        Dim Löschen As New CRM.Termine
        Löschen.Show()
        Löschen.LadeTermindetails(ID)
        ' Deleting a series root asks "Termin löschen" twice; confirming both removes the root and
        ' all its follow-ups.
        Dim Fragen = Dialoge.Bedienen(Sub() Löschen.ToolStripButton_Löschen.PerformClick(), Ja())
        Assert.Equal({"Termin löschen", "Termin löschen"}, Fragen)
        Assert.Equal(0, Anzahl("SELECT COUNT(*) FROM Termine WHERE Betreff = 'Wurmkur'"))
    End Sub

    <Fact>
    Public Sub Ausbildungstermin_und_Termin_drucken()
        Dim Beritt As New CRM.Termine_Beritt
        Beritt.Show()
        Beritt.NeuerTermin()
        Beritt.ComboBox_Betreff.Text = "Dressurarbeit"
        ' Printing opens a preview; Bericht_in_der_Vorschau returns its document, whose
        ' ReportMaker holds the report object.
        Beritt.ToolStripButton_Drucken.PerformClick()
        Dim Dokument = Bericht_in_der_Vorschau()
        Dim Bericht = CType(Dokument.ReportMaker, CRM.Drucken_Beritt_Details)
        Assert.Equal("Dressurarbeit", Bericht.betreff)
        Assert.Equal("Beritt/Ausbildung", Bericht.terminart)
        ' Rendering gives exactly one page and opens no dialog.
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Dokument))))

        Dim Stunde As Integer = Termin_anlegen("Springstunde", "8", "1", New Date(2025, 6, 4))
        Dim Reiter As Integer = Kontakt_anlegen("Anna Berg", "0")
        Dim Pferd As Integer = Kontakt_anlegen("Comet", "2")
        ' The lesson gets a rider–horse pair before it is opened and printed.
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd) VALUES (@p0, @p1, @p2)", Stunde, Reiter, Pferd)
        ' Termin_Öffnen returns the lesson form for Terminart 8.
        Dim Fenster = CType(CRM.Kalender.Termin_Öffnen(Stunde), CRM.Termine_Reitstunden)
        Fenster.ToolStripButton_Drucken.PerformClick()
        Dim Blatt = Bericht_in_der_Vorschau()
        ' The lesson report carries Terminart 8 as an integer.
        Assert.Equal(8, CType(Blatt.ReportMaker, CRM.Drucken_Termine_Details).terminart_int)
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Blatt))))
    End Sub

    <Fact>
    Public Sub Aufgabe_im_Wochenplaner_anlegen_und_drucken()
        Dim Planer As New CRM.Kalender_neu
        Planer.Show()
        Planer.TextBox_Neue_Aufgabe.Text = "Sattelkammer aufräumen"
        ' The task is saved for the current user "1" and appears as one row in the task grid.
        Planer.Button_Task_Speichern.PerformClick()
        Assert.Equal(1, Planer.DataGridView_Aufgaben.Rows.Count)
        Assert.Equal("Sattelkammer aufräumen", Planer.DataGridView_Aufgaben.Rows(0).Cells(1).Value)
        Assert.Equal("1", SQL("SELECT EquusUser FROM Task WHERE Betreff = 'Sattelkammer aufräumen'"))

        ' Reflection raises a double-click on the content of cell 1 in row 0, which opens the
        ' task's print preview.
        GetType(DataGridView).GetMethod("OnCellContentDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Planer.DataGridView_Aufgaben, {New DataGridViewCellEventArgs(1, 0)})
        Dim Dokument = Bericht_in_der_Vorschau()
        Assert.Equal("Sattelkammer aufräumen", CType(Dokument.ReportMaker, CRM.Drucken_Aufgaben_Details).betreff)
        ' The task report renders as a single page with no dialog.
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Dokument))))
    End Sub

End Class
