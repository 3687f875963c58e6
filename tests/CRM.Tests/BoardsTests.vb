''' <summary>
''' Reitstunden- und Trainingsboard, die Listen der Reitstunden und der Ausbildung und
''' die Ausbildungskarten.
''' </summary>
Public Class BoardsTests
    Implements IDisposable

    ''' <summary>
    ''' Each Fact gets a new instance of this class, so every test works on its own SQLite test
    ''' database. The database is created in the constructor and released in Dispose.
    ''' </summary>
    Private ReadOnly DB As Testdatenbank

    Public Sub New()
        DB = Testdatenbank.SQLite()
        ' Makes the administrator account, ID 1, the current user for the windows under test.
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied with ToList first, because disposing a form removes it from
        ' Application.OpenForms while the loop runs over it. The database is disposed only after
        ' the forms are gone.
        For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Fenster IsNot Testdatenbank.Hauptfenster Then Fenster.Dispose()
        Next
        DB.Dispose()
    End Sub

    Private Shared Function Benutzer_anlegen(ByVal Nachname As String, ByVal Vorname As String, ByVal RL As String, ByVal Trainer As String) As Integer
        ' Inserts a bare user with the RL and Trainer flags. The tests use "J","N" for the rider
        ' Ben and "N","J" for the trainer Tina, whom the trainer combo boxes then offer. The new
        ' ID is read back straight after the insert.
        SQL("INSERT INTO EquusUser (Nachname, Vorname, RL, Trainer) VALUES (@p0, @p1, @p2, @p3)", Nachname, Vorname, RL, Trainer)
        Return TermineTests.Neue_ID("EquusUser", "ID_User")
    End Function

    ''' <summary>Bucht eine Paarung im offenen Terminfenster über den Zuweisungsdialog</summary>
    Private Shared Sub Paarung_buchen(ByVal Knopf As Button, ByVal Reiter As Integer, ByVal Pferd As Integer)
        ' Every window that appears while the button is clicked goes to the handler. Any window
        ' other than the pairing dialog is closed unanswered, so the click cannot block.
        Dialoge.Bedienen(Sub() Knopf.PerformClick(),
                         Sub(Fenster)
                             Dim Zuweisung = TryCast(Fenster, CRM.Reitstunden_Paarung_Zuweisung)
                             If Zuweisung Is Nothing Then
                                 Fenster.Close()
                                 Return
                             End If
                             ' The student combo box is set only while it is enabled. The horse
                             ' and the price of 30 are always set before Buchen.
                             If Zuweisung.ComboBox_Reitschüler.Enabled Then Zuweisung.ComboBox_Reitschüler.SelectedValue = Reiter
                             Zuweisung.ComboBox_Pferd.SelectedValue = Pferd
                             Zuweisung.TextBox_Betrag.Text = "30"
                             Zuweisung.Button_Buchen.PerformClick()
                         End Sub)
    End Sub

    Private Shared Function Karten(ByVal Tafel As TableLayoutPanel) As List(Of CRM.Training_Board_Control)
        ' Only direct children of the panel are returned, header cards included. The lot and
        ' weekday headers are Training_Board_Control instances as well.
        Return Tafel.Controls.OfType(Of CRM.Training_Board_Control)().ToList()
    End Function

    ''' <summary>Ein Ablegen mit der Maus: DragDrop der Zielkarte mit der gezogenen Karte als Daten</summary>
    Private Shared Sub Ablegen(ByVal Quelle As Control, ByVal Ziel As Control)
        ' The dragged control itself is the payload, as in a real drag, and both the allowed and
        ' the chosen effect are Move.
        Dim Daten As New DataObject(Quelle)
        Dim Ereignis As New DragEventArgs(Daten, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)
        ' OnDragDrop is protected, so it is called on the target through reflection. This raises
        ' the target's DragDrop handlers without a mouse and without DoDragDrop.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ziel, {Ereignis})
    End Sub

    <Fact>
    Public Sub Ausbildungstermin_und_Reitstunde_aus_den_Terminfenstern_stehen_auf_ihren_Boards()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Tina As Integer = Benutzer_anlegen("Trainerin", "Tina", "N", "J")
        Dim Eva As Integer = TermineTests.Kontakt_anlegen("Eva Stein", "0")
        Dim Fuego As Integer = TermineTests.Kontakt_anlegen("Fuego", "2", Besitzer:=CStr(Eva))
        ' Ties Fuego to trainer Tina. The spare-horse test uses the same two columns to put horses
        ' on Tina's board.
        SQL("UPDATE Kontakt SET Briefanrede = 'J', ID_Trainer = @p0 WHERE ID_Kontakt = @p1", Tina, Fuego)
        Dim Anna As Integer = TermineTests.Kontakt_anlegen("Anna Berg", "0")
        Dim Comet As Integer = TermineTests.Kontakt_anlegen("Comet", "2", Favorit:="J")

        ' Ausbildung am Mittwoch, 04.06.2025: Ben reitet Fuego im Lot 2 für Trainerin Tina
        Dim Beritt As New CRM.Termine_Beritt
        Beritt.Show()
        Beritt.NeuerTermin()
        ' Read right after NeuerTermin, so it names the appointment this window is editing. The
        ' board card must later report the same Termin.
        Dim Training As Integer = TermineTests.Neue_ID("Termine", "ID_Termine")
        Beritt.ComboBox_Betreff.Text = "Dressurarbeit"
        Beritt.DateTermin.Value = New Date(2025, 6, 4)
        Beritt.ComboBox_Ausbilder.SelectedValue = Ben
        Beritt.ComboBox_Trainer.SelectedValue = Tina
        Beritt.ComboBox_Lot.Text = "2"
        Beritt.TabControl1.SelectedTab = Beritt.TabPage_Reitstunde
        Paarung_buchen(Beritt.Button_BP_Hinzufügen, Eva, Fuego)
        ' Saving stores the appointment with the Ausbilder, the trainer, lot 2 and the booked
        ' pairing, all entered through the window rather than by SQL.
        Beritt.ToolStripButton_Speichern.PerformClick()

        ' Reitstunde am Donnerstag, 05.06.2025: Anna auf Comet
        Dim Stunde As New CRM.Termine_Reitstunden
        Stunde.Show()
        Stunde.NeuerTermin()
        Dim Reitstunde As Integer = TermineTests.Neue_ID("Termine", "ID_Termine")
        Stunde.ComboBox_Betreff.Text = "Springstunde"
        Stunde.DateTermin.Value = New Date(2025, 6, 5)
        Stunde.NumericUpDown_Anzahl_Reiter.Value = 2
        Stunde.TabControl1.SelectedTab = Stunde.TabPage_Reitstunde
        Paarung_buchen(Stunde.Button_RS_Hinzufügen, Anna, Comet)
        Stunde.ToolStripButton_Speichern.PerformClick()

        Dim Board As New CRM.Pferde_Training_Lot_Board
        ' Show and the filter changes run inside Dialoge.Bedienen, so any message box raised while
        ' the board loads is captured instead of blocking. An empty result means none appeared.
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Board.Show()
                                             Board.ComboBox_Trainer.SelectedValue = Tina
                                             Board.DateTimePicker1.Value = New Date(2025, 6, 4)
                                         End Sub)
        Assert.Empty(Meldungen)
        ' The card is found by its horse and must carry the appointment, name, lot and rider that
        ' were saved through the window.
        Dim Karte = Karten(Board.TableLayoutPanel_Belegungen).Single(Function(k) k.PferdID = Fuego)
        Assert.Equal(Training, Karte.Termin)
        Assert.Equal("Fuego", Karte.Pferdename)
        Assert.Equal(2, Karte.LotNummer)
        Assert.Equal(Ben, Karte.ReiterID)
        ' Spalte 2 ist Lot 2; Zeile 1 der Administrator, Zeile 2 der zweite Reiter Ben
        Assert.Equal(2, Board.TableLayoutPanel_Belegungen.GetColumn(Karte))
        Assert.Equal(2, Board.TableLayoutPanel_Belegungen.GetRow(Karte))
        ' Am Tag davor steht Fuego nicht auf dem Board.
        Board.Button3.PerformClick()
        ' Uses Where with Assert.Empty instead of Single, because the previous day shows no card
        ' for Fuego at all.
        Assert.Empty(Karten(Board.TableLayoutPanel_Belegungen).Where(Function(k) k.PferdID = Fuego))

        Dim Wochenboard As New CRM.Reitstunden_Board
        Meldungen = Dialoge.Bedienen(Sub()
                                         Wochenboard.Show()
                                         ' Index 0 takes the first entry of the trainer list. 3
                                         ' June 2025 is a Tuesday, so the board shows the week
                                         ' that contains Thursday, 5 June.
                                         Wochenboard.ComboBox_Trainer.SelectedIndex = 0
                                         Wochenboard.DateTimePicker1.Value = New Date(2025, 6, 3)
                                     End Sub)
        Assert.Empty(Meldungen)
        Dim Tafel = Wochenboard.TableLayoutPanel_Belegungen
        Dim Stundenfeld = Tafel.Controls.OfType(Of CRM.Reitstunden_Board_Control)().Single()
        Assert.Equal(Reitstunde, Stundenfeld.Termin)
        ' Donnerstag ist Spalte 3, deren Kopf den 05.06.2025 zeigt
        Assert.Equal(3, Tafel.GetColumn(Stundenfeld))
        ' Header row 0 holds one card per day, with the weekday in Pferdename and the date in
        ' Bemerkung.
        Dim Kopf = Karten(Tafel).Single(Function(k) Tafel.GetColumn(k) = 3 And Tafel.GetRow(k) = 0)
        Assert.Equal("Donnerstag", Kopf.Pferdename)
        Assert.Equal("05.06.2025", Kopf.Bemerkung)
        Dim Belegung = Stundenfeld.TableLayoutPanel_Reitstunde.Controls.OfType(Of CRM.Reitstunden_Belegung_Control)().Single()
        Dim Felder = Belegung.TableLayoutPanel_Reitstunde_Belegung.Controls.OfType(Of CRM.Reitstunden_Label_Control)().ToList()
        ' In the seat controls Status 0 marks the rider and Status 2 the horse. PferdID holds the
        ' contact ID in both cases, so for the rider it is Anna's ID.
        Assert.Contains(Felder, Function(f) f.Status = 0 And f.PferdID = Anna)
        Assert.Contains(Felder, Function(f) f.Status = 2 And f.PferdID = Comet And f.Pferdename = "Comet")
    End Sub

    ''' <summary>Das Trainingsboard eines Tages für Trainerin Tina im Editiermodus</summary>
    Private Shared Function Trainingsboard(ByVal Tina As Integer, ByVal Tag As Date) As CRM.Pferde_Training_Lot_Board
        ' Trainer and day are chosen before Editieren is ticked. In edit mode the cards allow
        ' dragging and show their remove button, which the tests using this board rely on.
        Dim Board As New CRM.Pferde_Training_Lot_Board
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Board.Show()
                                             Board.ComboBox_Trainer.SelectedValue = Tina
                                             Board.DateTimePicker1.Value = Tag
                                             Board.CheckBox_Editieren.Checked = True
                                         End Sub)
        Assert.Empty(Meldungen)
        Return Board
    End Function

    <Fact>
    Public Sub Ein_Pferd_in_ein_anderes_Lot_ziehen_speichert_es_dort_mit_seiner_Buchung()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Tina As Integer = Benutzer_anlegen("Trainerin", "Tina", "N", "J")
        Dim Eva As Integer = TermineTests.Kontakt_anlegen("Eva Stein", "0")
        Dim Fuego As Integer = TermineTests.Kontakt_anlegen("Fuego", "2", Besitzer:=CStr(Eva))
        Dim Tag As New Date(2025, 6, 4)
        ' Ben gets two appointments on the same day, in lots 1 and 3. Only lot 1 gets a booking,
        ' so lot 3 shows an empty card.
        Dim Lot1 As Integer = TermineTests.Termin_anlegen("Dressur", "11", Ben, Tag, Lot:="1", Trainer:=Tina)
        Dim Lot3 As Integer = TermineTests.Termin_anlegen("Springen", "11", Ben, Tag, Lot:="3", Trainer:=Tina)
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p2, 0)", Lot1, Eva, Fuego)
        ' The Posten row stores the appointment ID in its ID column, and that link is what has to
        ' move together with the booking.
        SQL("INSERT INTO Posten (ID, ID_Kontakt, ID_Pferd, Postentyp, Postentext) VALUES (@p0, @p1, @p2, '1', 'Beritt')", Lot1, Eva, Fuego)

        Dim Board = Trainingsboard(Tina, Tag)
        Dim Tafel = Board.TableLayoutPanel_Belegungen
        Dim Pferd = Karten(Tafel).Single(Function(k) k.PferdID = Fuego)
        Dim Ziel = Karten(Tafel).Single(Function(k) k.Termin = Lot3)
        ' PferdID 0 marks an empty place on the board.
        Assert.Equal(0, Ziel.PferdID)
        Assert.True(Pferd.DragDropEnabled)

        ' Dropping Fuego on the empty card of lot 3 must move both the Kontakt_Termine row and the
        ' Posten row to that appointment, with no message shown.
        Dim Meldungen = Dialoge.Bedienen(Sub() Ablegen(Pferd, Ziel))
        Assert.Empty(Meldungen)
        Assert.Equal(Lot3, CInt(SQL("SELECT ID_Termine FROM Kontakt_Termine WHERE ID_Pferd = @p0", Fuego)))
        Assert.Equal(Lot3, CInt(SQL("SELECT ID FROM Posten WHERE ID_Pferd = @p0", Fuego)))
        ' Das Board zeigt Fuego jetzt im Lot 3, Lot 1 steht leer.
        Dim Verschoben = Karten(Tafel).Single(Function(k) k.PferdID = Fuego)
        ' The card is looked up again after the drop instead of being reused, because the board
        ' now shows Fuego in lot 3.
        Assert.Equal(3, Verschoben.LotNummer)
        Assert.Equal(3, Tafel.GetColumn(Verschoben))
        Assert.Equal(0, Karten(Tafel).Single(Function(k) k.Termin = Lot1).PferdID)
    End Sub

    <Fact>
    Public Sub Ein_Pferd_vom_Board_entfernen_außer_sein_Beritt_ist_berechnet()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Tina As Integer = Benutzer_anlegen("Trainerin", "Tina", "N", "J")
        Dim Eva As Integer = TermineTests.Kontakt_anlegen("Eva Stein", "0")
        Dim Fuego As Integer = TermineTests.Kontakt_anlegen("Fuego", "2", Besitzer:=CStr(Eva))
        Dim Tag As New Date(2025, 6, 4)
        Dim Termin As Integer = TermineTests.Termin_anlegen("Dressur", "11", Ben, Tag, Lot:="2", Trainer:=Tina)
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p2, 0)", Termin, Eva, Fuego)
        SQL("INSERT INTO Posten (ID, ID_Kontakt, ID_Pferd, Postentyp, Postentext) VALUES (@p0, @p1, @p2, '1', 'Beritt')", Termin, Eva, Fuego)
        ' Read straight after the insert, so it is the charge just created. Linking it to invoice
        ' R-1 then makes the Beritt count as billed.
        Dim Posten As Integer = TermineTests.Neue_ID("Posten", "ID_Posten")
        SQL("INSERT INTO Rechnung (ID_Kontakt, Rechnungsnummer) VALUES (@p0, 'R-1')", Eva)
        SQL("INSERT INTO Rechnung_Posten (ID_Posten, ID_Rechnung) VALUES (@p0, @p1)", Posten, TermineTests.Neue_ID("Rechnung", "ID_Rechnung"))

        Dim Board = Trainingsboard(Tina, Tag)
        Dim Pferd = Karten(Board.TableLayoutPanel_Belegungen).Single(Function(k) k.PferdID = Fuego)
        Assert.True(Pferd.Button_Entfernen.Visible)
        ' While the charge sits on an invoice, removing the horse only shows the warning and keeps
        ' the booking.
        Dim Meldungen = Dialoge.Bedienen(Sub() Pferd.Button_Entfernen.PerformClick())
        Assert.Equal({"Wichtiger Hinweis!"}, Meldungen)
        Assert.Equal(1, CInt(SQL("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Pferd = @p0", Fuego)))

        ' Once no charge is invoiced any more, the same button deletes the booking and its charge
        ' without a prompt. The appointment itself stays on the board as an empty place.
        SQL("DELETE FROM Rechnung_Posten")
        Meldungen = Dialoge.Bedienen(Sub() Pferd.Button_Entfernen.PerformClick())
        Assert.Empty(Meldungen)
        Assert.Equal(0, CInt(SQL("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Pferd = @p0", Fuego)))
        Assert.Equal(0, CInt(SQL("SELECT COUNT(*) FROM Posten WHERE ID_Pferd = @p0", Fuego)))
        ' Der Termin bleibt als leerer Platz im Lot 2.
        Assert.Equal(0, Karten(Board.TableLayoutPanel_Belegungen).Single(Function(k) k.Termin = Termin).PferdID)
    End Sub

    <Fact>
    Public Sub Reitschüler_in_eine_andere_Reitstunde_ziehen_und_sein_Pferd_entfernen()
        Dim Anna As Integer = TermineTests.Kontakt_anlegen("Anna Berg", "0")
        Dim Comet As Integer = TermineTests.Kontakt_anlegen("Comet", "2", Favorit:="J")
        ' Creates two type 8 lessons for the administrator, on Tuesday 3 and Friday 6 June 2025.
        ' Only the Tuesday lesson is booked.
        Dim Dienstag As Integer = TermineTests.Termin_anlegen("Longe", "8", 1, New Date(2025, 6, 3))
        Dim Freitag As Integer = TermineTests.Termin_anlegen("Springen", "8", 1, New Date(2025, 6, 6))
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p2, 0)", Dienstag, Anna, Comet)
        SQL("INSERT INTO Posten (ID, ID_Kontakt, ID_Pferd, Postentyp, Postentext) VALUES (@p0, @p1, @p2, '1', 'Longe')", Dienstag, Anna, Comet)

        Dim Board As New CRM.Reitstunden_Board
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Board.Show()
                                             Board.ComboBox_Trainer.SelectedIndex = 0
                                             ' 4 June lies in the same week, so both lessons
                                             ' appear on the weekly board.
                                             Board.DateTimePicker1.Value = New Date(2025, 6, 4)
                                             Board.CheckBox_Editieren.Checked = True
                                         End Sub)
        Assert.Empty(Meldungen)
        ' The lambda searches the controls anew on every call. After a change it therefore sees
        ' the seats the board shows at that moment.
        Dim Felder = Function(ID As Integer)
                         Dim Stunde = Board.TableLayoutPanel_Belegungen.Controls.OfType(Of CRM.Reitstunden_Board_Control)().Single(Function(s) s.Termin = ID)
                         Dim Belegung = Stunde.TableLayoutPanel_Reitstunde.Controls.OfType(Of CRM.Reitstunden_Belegung_Control)().Single()
                         Return Belegung.TableLayoutPanel_Reitstunde_Belegung.Controls.OfType(Of CRM.Reitstunden_Label_Control)().ToList()
                     End Function
        Dim Reiterin = Felder(Dienstag).Single(Function(f) f.Status = 0 And f.PferdID = Anna)
        ' The first seat with PferdID 0 is a free place in the Friday lesson.
        Dim Freier_Platz = Felder(Freitag).First(Function(f) f.PferdID = 0)

        ' Dragging the rider moves her booking and her charge to Friday, and her horse Comet comes
        ' along into the new lesson.
        Meldungen = Dialoge.Bedienen(Sub() Ablegen(Reiterin, Freier_Platz))
        Assert.Empty(Meldungen)
        Assert.Equal(Freitag, CInt(SQL("SELECT ID_Termine FROM Kontakt_Termine WHERE ID_Kontakt = @p0", Anna)))
        Assert.Equal(Freitag, CInt(SQL("SELECT ID FROM Posten WHERE ID_Kontakt = @p0", Anna)))
        Assert.Contains(Felder(Freitag), Function(f) f.Status = 2 And f.PferdID = Comet)

        Dim Pferd = Felder(Freitag).Single(Function(f) f.Status = 2 And f.PferdID = Comet)
        ' Removing the horse only sets ID_Pferd to 0. The rider stays booked on Friday.
        Meldungen = Dialoge.Bedienen(Sub() Pferd.Button_Entfernen.PerformClick())
        Assert.Empty(Meldungen)
        Assert.Equal(0, CInt(SQL("SELECT ID_Pferd FROM Kontakt_Termine WHERE ID_Kontakt = @p0", Anna)))
        Assert.Equal(Freitag, CInt(SQL("SELECT ID_Termine FROM Kontakt_Termine WHERE ID_Kontakt = @p0", Anna)))
    End Sub

    <Fact>
    Public Sub Wochenboard_zeigt_Führmaschine_und_Schmied_nach_den_Einstellungen()
        ' The board settings are read before the test and written back in Finally, so the changed
        ' options do not carry over into other tests.
        Dim Vorher = {CRM.My.Settings.Board_Fuehrmaschine, CRM.My.Settings.Board_Schmied}
        Try
            CRM.My.Settings.Board_Fuehrmaschine = True
            CRM.My.Settings.Board_Schmied = True
            Dim Board As New CRM.Reitstunden_Board
            Assert.Empty(Dialoge.Bedienen(Sub()
                                              Board.Show()
                                              Board.ComboBox_Trainer.SelectedIndex = 0
                                          End Sub))
            ' Ein Führmaschinentermin (Art 11 ohne Reiter) am Mittwoch, 04.06.2025, 9 bis 10 Uhr
            Dim Tag As New Date(2025, 6, 4)
            ' The trainer is taken from the combo box after Show, so the appointment belongs to
            ' the trainer the board filters by.
            Dim Termin As Integer = TermineTests.Termin_anlegen("Führmaschine", "11", "0", Tag, "09:00", "10:00", Trainer:=CInt(Board.ComboBox_Trainer.SelectedValue))
            ' UNIXTime and UNIXTimeEnde are set with the application's GetTimestamp from the day
            ' plus 9 and 10 hours. This matches the 09:00 to 10:00 passed to Termin_anlegen.
            SQL("UPDATE Termine SET UNIXTime = @p0, UNIXTimeEnde = @p1 WHERE ID_Termine = @p2", CStr(CRM.Funktionen.GetTimestamp(Tag.AddHours(9))), CStr(CRM.Funktionen.GetTimestamp(Tag.AddHours(10))), Termin)
            ' Changing the date reloads the board, which now finds the appointment.
            Assert.Empty(Dialoge.Bedienen(Sub() Board.DateTimePicker1.Value = Tag))
            ' Board_Fuehrmaschine shows the second panel holding the Führmaschine slots.
            ' Board_Schmied shows the second panel of SplitContainer2.
            Assert.False(Board.SplitContainer_Lots_FM.Panel2Collapsed)
            Dim Slot = Board.TableLayoutPanel_FM.Controls.OfType(Of CRM.Training_Board_Fuehrmaschine_Control)().Single()
            Assert.Equal(Termin, Slot.Termin)
            Assert.False(Board.SplitContainer2.Panel2Collapsed)
            ' Ein Neuaufbau gibt die alten Felder frei.
            Board.Button_Bestand_Aktualisieren.PerformClick()
            Assert.True(Slot.IsDisposed)
        Finally
            CRM.My.Settings.Board_Fuehrmaschine = Vorher(0)
            CRM.My.Settings.Board_Schmied = Vorher(1)
        End Try
    End Sub

    <Fact>
    Public Sub Boardeinstellungen_ändern_Lots_und_Führmaschine()
        ' The booleans are stored as integers so everything fits in one array. CInt(True) gives -1
        ' and CBool(-1) gives True, so Finally restores them unchanged.
        Dim Vorher = {CRM.My.Settings.Anzahl_Lots, CRM.My.Settings.Anzahl_Reiter, CInt(CRM.My.Settings.Board_Fuehrmaschine), CInt(CRM.My.Settings.Board_Schmied)}
        Try
            Dim Board As New CRM.Pferde_Training_Lot_Board
            Dialoge.Bedienen(Sub() Board.Show())
            ' The handler casts every window to Board_Config, so any other window appearing would
            ' fail the test with an invalid cast.
            Dim Titel = Dialoge.Bedienen(Sub() Board.Button_Editieren.PerformClick(),
                                         Sub(Fenster)
                                             Dim Einstellungen = CType(Fenster, CRM.Board_Config)
                                             Einstellungen.NumericUpDown_Lots.Value = 2
                                             Einstellungen.CheckBox_Fuehrmaschine.Checked = False
                                             Einstellungen.CheckBox_Schmied.Checked = True
                                             ' OK applies two lots, Führmaschine off and Schmied
                                             ' on. The settings assertions and the rebuilt board
                                             ' then check all three.
                                             Einstellungen.Button_OK.PerformClick()
                                         End Sub)
            Assert.Equal({"Board Einstellungen"}, Titel)
            Assert.Equal(2, CRM.My.Settings.Anzahl_Lots)
            Assert.False(CRM.My.Settings.Board_Fuehrmaschine)
            Assert.True(CRM.My.Settings.Board_Schmied)
            ' Das Board ist neu aufgebaut: zwei Lots, ohne Führmaschine, mit Schmied
            Dim Köpfe = Karten(Board.TableLayoutPanel_Belegungen).Where(Function(k) k.Pferdename.StartsWith("Lot ")).Select(Function(k) k.Pferdename)
            ' The lot headers are the cards named "Lot n". Sorting makes the comparison
            ' independent of their order in the panel.
            Assert.Equal({"Lot 1", "Lot 2"}, Köpfe.OrderBy(Function(k) k))
            Assert.True(Board.SplitContainer_Lots_FM.Panel2Collapsed)
            Assert.False(Board.SplitContainer2.Panel2Collapsed)
        Finally
            CRM.My.Settings.Anzahl_Lots = Vorher(0)
            CRM.My.Settings.Anzahl_Reiter = Vorher(1)
            CRM.My.Settings.Board_Fuehrmaschine = CBool(Vorher(2))
            CRM.My.Settings.Board_Schmied = CBool(Vorher(3))
            ' Save persists the restored values.
            CRM.My.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub Reitstundenliste_zeigt_und_druckt_die_Stunden_im_Zeitraum()
        Dim Anna As Integer = TermineTests.Kontakt_anlegen("Anna Berg", "0")
        Dim Comet As Integer = TermineTests.Kontakt_anlegen("Comet", "2")
        ' Only the type 8 lesson on 10 June lies inside the 9 to 15 June range. The 20 June lesson
        ' falls outside it, and the type 11 appointment on 11 June is not a lesson, so the list
        ' has one row.
        Dim Drin As Integer = TermineTests.Termin_anlegen("Springstunde", "8", 1, New Date(2025, 6, 10))
        TermineTests.Termin_anlegen("Longenstunde", "8", 1, New Date(2025, 6, 20))
        TermineTests.Termin_anlegen("Dressurarbeit", "11", 1, New Date(2025, 6, 11))
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p2, 0)", Drin, Anna, Comet)

        Dim Liste = CRM.My.MyProject.Forms.Reitstunden_Liste
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Liste.Show()
                                             Liste.DateTimePicker_Von.Value = New Date(2025, 6, 9)
                                             Liste.DateTimePicker_Bis.Value = New Date(2025, 6, 15)
                                         End Sub)
        Assert.Empty(Meldungen)
        Assert.Equal(1, Liste.DataGridView_Reitstunden.Rows.Count)
        Dim Zeile = Liste.DataGridView_Reitstunden.Rows(0)
        Assert.Equal(Drin, CInt(Zeile.Cells(0).Value))
        ' The title is shown with the place in brackets, and the next column names the
        ' administrator who owns the lesson.
        Assert.Equal("Springstunde (Reithalle)", Zeile.Cells(3).Value)
        Assert.Equal("Administrator", Zeile.Cells(4).Value)
        Assert.Equal("1/2  Comet (Anna Berg)", Zeile.Cells(5).Value)

        ' Öffnen zeigt die Stunde im Terminfenster der Reitstunden.
        Liste.DataGridView_Reitstunden.CurrentCell = Zeile.Cells(1)
        Meldungen = Dialoge.Bedienen(Sub() Liste.ToolStripButton_Öffnen.PerformClick())
        Assert.Empty(Meldungen)
        Dim Fenster = Application.OpenForms.OfType(Of CRM.Termine_Reitstunden)().Single()
        Assert.Equal("Springstunde", Fenster.ComboBox_Betreff.Text)

        ' Drucken opens a print preview. Bericht_in_der_Vorschau returns the previewed document,
        ' whose report maker is then queried directly.
        Liste.ToolStripButton_Drucken.PerformClick()
        Dim Dokument = Bericht_in_der_Vorschau()
        Dim Bericht = CType(Dokument.ReportMaker, CRM.Drucken_Reitstundenliste)
        Dim Gedruckt As List(Of String) = Nothing
        Meldungen = Dialoge.Bedienen(Sub()
                                         ' DBconnect comes first so that GetReitstunden can query.
                                         ' Column 2 of its rows holds the printed text, where the
                                         ' booking reads "Anna Berg mit Comet".
                                         Bericht.DBconnect()
                                         Gedruckt = CType(Bericht.GetReitstunden(), DataView).Cast(Of DataRowView).Select(Function(r) r(2).ToString).ToList()
                                     End Sub)
        Assert.Empty(Meldungen)
        Assert.Contains("Springstunde (Reithalle)", Gedruckt)
        Assert.Contains("Anna Berg mit Comet", Gedruckt)
        Assert.DoesNotContain("Longenstunde (Reithalle)", Gedruckt)
        ' Counting pages runs inside Dialoge.Bedienen, so any message raised while rendering makes
        ' the list non-empty and fails the assertion.
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Dokument))))
    End Sub

    <Fact>
    Public Sub Ausbildungsliste_zeigt_Pferde_und_Bereiter_und_druckt()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Eva As Integer = TermineTests.Kontakt_anlegen("Eva Stein", "0")
        Dim Fuego As Integer = TermineTests.Kontakt_anlegen("Fuego", "2", Besitzer:=CStr(Eva))
        Dim Drin As Integer = TermineTests.Termin_anlegen("Dressurarbeit", "11", Ben, New Date(2025, 6, 11), Lot:="2")
        ' The appointment with rider 0 is the Führmaschine. The type 8 lesson is left out of this
        ' list, which therefore has two rows.
        Dim Führmaschine As Integer = TermineTests.Termin_anlegen("Führmaschine", "11", 0, New Date(2025, 6, 12))
        TermineTests.Termin_anlegen("Springstunde", "8", Ben, New Date(2025, 6, 11))
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p2, 0)", Drin, Eva, Fuego)

        Dim Liste = CRM.My.MyProject.Forms.Beritt_Liste
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Liste.Show()
                                             Liste.DateTimePicker_Von.Value = New Date(2025, 6, 9)
                                             Liste.DateTimePicker_Bis.Value = New Date(2025, 6, 15)
                                         End Sub)
        Assert.Empty(Meldungen)
        Assert.Equal(2, Liste.DataGridView_Beritt.Rows.Count)
        Dim Zeile = Liste.DataGridView_Beritt.Rows(0)
        Assert.Equal(Drin, CInt(Zeile.Cells(0).Value))
        Assert.Equal("2", Zeile.Cells(4).Value)
        Assert.Equal("Bereiter, Ben", Zeile.Cells(5).Value)
        Assert.Equal("Fuego (Eva Stein)", Zeile.Cells(6).Value)
        ' For the appointment without a rider, the rider column shows "Führmaschine".
        Assert.Equal("Führmaschine", Liste.DataGridView_Beritt.Rows(1).Cells(5).Value)

        Liste.ToolStripButton_Drucken.PerformClick()
        Dim Dokument = Bericht_in_der_Vorschau()
        Dim Bericht = CType(Dokument.ReportMaker, CRM.Drucken_Beritt_Liste)
        Dim Gedruckt As List(Of String) = Nothing
        Meldungen = Dialoge.Bedienen(Sub()
                                         Bericht.DBconnect()
                                         Gedruckt = CType(Bericht.GetReitstunden(), DataView).Cast(Of DataRowView).Select(Function(r) r(2).ToString).ToList()
                                     End Sub)
        Assert.Empty(Meldungen)
        Assert.Equal(2, Gedruckt.Count)
        ' Each printed entry puts the title with its place, the participants and the rider on
        ' separate lines joined by vbLf.
        Assert.Equal("Dressurarbeit (Reithalle)" & vbLf & "Teilnehmer:" & vbLf & "Fuego (Eva Stein)" & vbLf & "Bereiter: Bereiter, Ben", Gedruckt(0))
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Dokument))))
    End Sub

    <Fact>
    Public Sub Ausbildungskarte_ausstellen_speichern_und_drucken()
        Dim Anna As Integer = TermineTests.Kontakt_anlegen("Anna Berg", "0")
        Dim Comet As Integer = TermineTests.Kontakt_anlegen("Comet", "2")

        Dim Karten_Fenster = CRM.My.MyProject.Forms.Reitkarten
        Dim Meldungen = Dialoge.Bedienen(Sub() Karten_Fenster.Show())
        Assert.Empty(Meldungen)
        ' Ohne Kontakt wird keine Karte ausgestellt.
        Meldungen = Dialoge.Bedienen(Sub() Karten_Fenster.Button_Ausstellen.PerformClick())
        Assert.Equal({"Hinweis"}, Meldungen)
        Assert.Equal(0, CInt(SQL("SELECT COUNT(*) FROM Reitkarte")))

        Karten_Fenster.ComboBox_Kontakt.SelectedValue = Anna
        Karten_Fenster.NumericUpDown_Einheiten.Value = 10
        Karten_Fenster.TextBox_Preis.Text = "120"
        ' With a contact, 10 units and a price of 120, the card is saved and shown. The price
        ' appears with two decimals as "120,00" and the issue date as today.
        Meldungen = Dialoge.Bedienen(Sub() Karten_Fenster.Button_Ausstellen.PerformClick())
        Assert.Empty(Meldungen)
        Dim Nummer As Integer = TermineTests.Neue_ID("Reitkarte", "ID_RK")
        Assert.Equal(CStr(Nummer), Karten_Fenster.Text_Nummer.Text)
        Assert.Equal("Anna Berg", Karten_Fenster.Label_Kontakt.Text)
        Assert.Equal("10", Karten_Fenster.Label_Einheiten.Text)
        Assert.Equal("120,00", Karten_Fenster.Label_Preis.Text)
        Assert.Equal(Date.Today.ToShortDateString, Karten_Fenster.Label_Austellungsdatum.Text)
        Assert.Equal(1, Karten_Fenster.DataGridView_Reitkarten.Rows.Count)

        Karten_Fenster.RichTextKontaktBemerkung.Text = "Nur Dressur"
        Karten_Fenster.ToolStripButton_Speichern.PerformClick()
        Assert.Equal("Nur Dressur", SQL("SELECT Bemerkung FROM Reitkarte WHERE ID_RK = @p0", Nummer))

        ' Eine Reitstunde, die über die Karte läuft, steht auf ihr.
        Dim Stunde As Integer = TermineTests.Termin_anlegen("Springstunde", "8", 1, New Date(2025, 6, 10))
        ' ID_RK links the lesson to the card just issued.
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p2, @p3)", Stunde, Anna, Comet, Nummer)
        Karten_Fenster.Text_Nummer.Text = CStr(Nummer)
        ' LadeReitkarte reloads the card by its number and returns True. Its appointment grid then
        ' lists the lesson.
        Assert.True(Karten_Fenster.LadeReitkarte(Nummer))
        Assert.Equal(1, Karten_Fenster.DataGridView_Termine.Rows.Count)
        Assert.Equal("Springstunde", Karten_Fenster.DataGridView_Termine.Rows(0).Cells(2).Value)

        Karten_Fenster.ToolStripButton_Drucken.PerformClick()
        Dim Dokument = Bericht_in_der_Vorschau()
        Assert.IsType(Of CRM.Drucken_Reitkarten)(Dokument.ReportMaker)
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Dokument))))
    End Sub

    <Fact>
    Public Sub Die_Navigation_öffnet_Listen_Karten_und_Reitstundenboard()
        Dim Hauptfenster = Testdatenbank.Hauptfenster
        ' All four menu items are clicked inside one Dialoge.Bedienen, so a message from opening
        ' any of the windows is caught.
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Hauptfenster.ToolStripMenuItem_Reitstunden.PerformClick()
                                             Hauptfenster.BerittausbildungToolStripMenuItem.PerformClick()
                                             Hauptfenster.ToolStripMenuItem_Reitkarten.PerformClick()
                                             Hauptfenster.ToolStripMenuItem_Reitstundenboard.PerformClick()
                                         End Sub)
        Assert.Empty(Meldungen)
        Dim Offen = Hauptfenster.DockPanel_Standardansicht.Contents.Select(Function(c) c.GetType()).ToList()
        Assert.Contains(GetType(CRM.Reitstunden_Liste), Offen)
        Assert.Contains(GetType(CRM.Beritt_Liste), Offen)
        Assert.Contains(GetType(CRM.Reitkarten), Offen)
        Assert.Contains(GetType(CRM.Reitstunden_Board), Offen)
        ' Die Berichte lesen die Standardinstanzen: die Navigation öffnet genau diese.
        Assert.Contains(CRM.My.MyProject.Forms.Reitstunden_Liste, Hauptfenster.DockPanel_Standardansicht.Contents.Cast(Of Object))
        Assert.Contains(CRM.My.MyProject.Forms.Reitkarten, Hauptfenster.DockPanel_Standardansicht.Contents.Cast(Of Object))
    End Sub

    <Fact>
    Public Sub Ein_Ersatzpferd_kommt_mit_seinem_Besitzer_in_einen_freien_Termin()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Tina As Integer = Benutzer_anlegen("Trainerin", "Tina", "N", "J")
        Dim Eva As Integer = TermineTests.Kontakt_anlegen("Eva Stein", "0")
        Dim Luna As Integer = TermineTests.Kontakt_anlegen("Luna", "2", Besitzer:=CStr(Eva))
        Dim Ohne As Integer = TermineTests.Kontakt_anlegen("Ohne Besitzer", "2")
        ' Both horses with Status '2' are tied to Tina, so both appear among the spare horses on
        ' her board. Only Luna has an owner.
        SQL("UPDATE Kontakt SET Briefanrede = 'J', ID_Trainer = @p0 WHERE Status = '2'", Tina)
        Dim Tag As New Date(2025, 6, 4)
        Dim Termin As Integer = TermineTests.Termin_anlegen("Dressur", "11", Ben, Tag, Lot:="2", Trainer:=Tina)

        Dim Board = Trainingsboard(Tina, Tag)
        Dim Ersatz = Karten(Board.TableLayoutPanel_Spare)
        Assert.Equal({"Luna", "Ohne Besitzer"}, Ersatz.Select(Function(k) k.Pferdename).OrderBy(Function(n) n))
        Dim Frei = Karten(Board.TableLayoutPanel_Belegungen).Single(Function(k) k.Termin = Termin)

        ' Ohne Besitzer lässt sich das Pferd nicht zuweisen.
        Dim Meldungen = Dialoge.Bedienen(Sub() Ablegen(Ersatz.Single(Function(k) k.PferdID = Ohne), Frei))
        Assert.Equal({"Hinweis"}, Meldungen)
        Assert.Equal(0, CInt(SQL("SELECT COUNT(*) FROM Kontakt_Termine WHERE ID_Termine = @p0", Termin)))

        ' Dropping Luna books her into the free appointment with her owner Eva as the contact. Her
        ' card then moves into lot 2 and leaves the spare list.
        Meldungen = Dialoge.Bedienen(Sub() Ablegen(Ersatz.Single(Function(k) k.PferdID = Luna), Frei))
        Assert.Empty(Meldungen)
        Assert.Equal(Eva, CInt(SQL("SELECT ID_Kontakt FROM Kontakt_Termine WHERE ID_Termine = @p0 AND ID_Pferd = @p1", Termin, Luna)))
        ' Luna steht jetzt im Lot 2 und nicht mehr bei den Ersatzpferden.
        Assert.Equal(2, Karten(Board.TableLayoutPanel_Belegungen).Single(Function(k) k.PferdID = Luna).LotNummer)
        Assert.DoesNotContain(Karten(Board.TableLayoutPanel_Spare), Function(k) k.PferdID = Luna)
    End Sub

    <Fact>
    Public Sub Trainingsboard_drucken()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Fuego As Integer = TermineTests.Kontakt_anlegen("Fuego", "2")
        Dim Termin As Integer = TermineTests.Termin_anlegen("Dressur", "11", Ben, New Date(2025, 6, 4), Lot:="1")
        ' @p1 fills both the contact and the horse column, so Fuego is booked as his own contact.
        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt, ID_Pferd, ID_RK) VALUES (@p0, @p1, @p1, 0)", Termin, Fuego)
        ' The board is opened for trainer 0, and the appointment above was created without a
        ' trainer.
        Dim Board = Trainingsboard(0, New Date(2025, 6, 4))

        Dim Meldungen = Dialoge.Bedienen(Sub() Board.Button_Drucken.PerformClick())
        Assert.Empty(Meldungen)
        Dim Dokument = Bericht_in_der_Vorschau()
        ' Printing uses the board's own ReportDocument_Futterplan with a Drucken_Kalender maker,
        ' and the single appointment fits on one page.
        Assert.Same(Board.ReportDocument_Futterplan, Dokument)
        Assert.IsType(Of CRM.Drucken_Kalender)(Dokument.ReportMaker)
        Assert.Empty(Dialoge.Bedienen(Sub() Assert.Equal(1, Seiten(Dokument))))
    End Sub

End Class
