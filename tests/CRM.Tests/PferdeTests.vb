Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Pferde hinter der Lizenzprüfung: ein Pferd anlegen, in seiner Kategorie und per Suche
''' finden, in der Karte öffnen, ändern und löschen; Impfung im Reiter; Box im Stallplan;
''' Medikation im Bestandsbuch.
''' </summary>
Public Class PferdeTests

    ''' <summary>
    ''' MDI_Load (Anmeldung, Lizenz) läuft nicht: Benutzer 1 gilt als angemeldet (wie nach LoginForm); die
    ''' Pferdefenster laden im Dockbereich des Hauptfensters.
    ''' </summary>
    Private Shared Function Starten() As Form
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
        Return Dockbereich()
    End Function

    ''' <summary>Zeigt das Fenster im Dockbereich; eine Meldung dabei lässt den Test scheitern.</summary>
    Private Shared Sub Zeigen(Inhalt As DockContent)
        ' DoEvents runs the pending messages of the newly shown form inside Bedienen, so any
        ' message box raised while the form loads is caught there and fails the test.
        Assert.Empty(Dialoge.Bedienen(Sub()
                                          Inhalt.Show(Testdatenbank.Hauptfenster.DockPanel_Standardansicht, DockState.Document)
                                          Application.DoEvents()
                                      End Sub))
    End Sub

    ''' <summary>Klickt wie der Anwender; eine Meldung dabei lässt den Test scheitern.</summary>
    Private Shared Sub Klicken(Knopf As Object)
        ' Knopf is typed Object, so PerformClick binds late. The same helper therefore serves
        ' Button and ToolStripItem alike.
        Assert.Empty(Dialoge.Bedienen(Sub() Knopf.PerformClick()))
    End Sub

    ''' <summary>Legt eine Kategoriezeile über den Dialog Kategorie an, wie Neue Kategorie ihn öffnet.</summary>
    Private Shared Function Kategorie_anlegen(Tabelle As String, Wert As String) As Integer
        ' Tabelle names the category table, and Spalte is set to "Wert". That is the column the
        ' key is read back by below.
        Dim Dialog As New CRM.Kategorie With {.Tabelle = Tabelle, .Spalte = "Wert"}
        Dialoge.Bedienen(Sub() Dialog.ShowDialog(), Sub(Fenster)
                                                        ' Any other window that comes up while the dialog
                                                        ' runs, such as a message, is closed. Only the
                                                        ' Kategorie dialog itself is filled in and confirmed
                                                        ' with Button1.
                                                        If Fenster IsNot Dialog Then
                                                            Fenster.Close()
                                                            Return
                                                        End If
                                                        Dialog.Text_Hinzufügen.Text = Wert
                                                        Dialog.Button1.PerformClick()
                                                    End Sub)
        ' The new category's key is found by its text. The caller's value must therefore be unique
        ' in that table.
        Return CInt(SQL("SELECT ID FROM " & Tabelle & " WHERE Wert = @p0", Wert))
    End Function

    Private Shared Function Zeilen(Tabelle As DataGridView, Spalte As Integer) As List(Of String)
        ' Empty cells become "", so rows without a value still compare as strings.
        Return Tabelle.Rows.Cast(Of DataGridViewRow).Select(Function(z) If(z.Cells(Spalte).Value, "").ToString).ToList()
    End Function

    ''' <summary>Die Pferdeliste, wie Navigation > Pferde sie öffnet (Standardinstanz).</summary>
    Private Shared Function Pferdeliste() As CRM.Pferdeliste
        ' Die Spaltenauswahl der Liste (zehn Schalter), wie Pferdeliste sie beim Schließen speichert
        If CRM.My.MySettings.Default.Spalte_Pferdeliste.Split(";"c).Length < 10 Then CRM.My.MySettings.Default.Spalte_Pferdeliste = "True;True;True;True;True;True;True;True;True;True"
        ' My.Forms hands out the default instance. While it stays open, every call returns the
        ' same list, and it is shown only when it is not yet visible.
        Dim Liste As CRM.Pferdeliste = CRM.My.MyProject.Forms.Pferdeliste
        If Not Liste.Visible Then
            Zeigen(Liste)
        End If
        Return Liste
    End Function

    ''' <summary>Antwort für Kontakte_Auswahl: sucht den Namen und übernimmt den Kontakt per Doppelklick.</summary>
    Private Shared Function Kontakt_wählen(Name As String) As Action(Of Form)
        ' Returned as a handler so it can answer the selection dialog wherever it comes up, both
        ' in the new-horse dialog and on the card. The search must leave the wanted contact in row
        ' 0.
        Return Sub(Fenster)
                   Dim Auswahl = CType(Fenster, CRM.Kontakte_Auswahl)
                   Auswahl.TextBox_Suche.Text = Name
                   Zeile_klicken(Auswahl.DataGridView_Kontakte, 0, True)
               End Sub
    End Function

    ''' <summary>
    ''' Legt ein Pferd über Pferdeliste > Neu (Dialog Pferde_neu_anlegen) an; den Besitzer wählt der Knopf
    ''' neben seinem Feld, mit einem Trainer ist das Pferd in Ausbildung.
    ''' </summary>
    Private Shared Function Pferd_anlegen(Name As String, Lebensnummer As String, Kategorie As String, Geschlecht As Integer, Optional Bestandsbuchpflichtig As Boolean = False, Optional Besitzer As String = Nothing, Optional Trainer As String = Nothing) As Integer
        ' The list must be open, because the new-horse dialog is reached through its Neu button.
        Dim Liste As CRM.Pferdeliste = Pferdeliste()
        Dialoge.Bedienen(Sub() Liste.ToolStripButton_Neu.PerformClick(),
                         Sub(Fenster)
                             ' Button_Auswahl_Besitzer opens Kontakte_Auswahl from inside the
                             ' dialog, and the same handler receives it. It is answered with the
                             ' owner's name, and any window other than the two expected ones is
                             ' closed.
                             If TypeOf Fenster Is CRM.Kontakte_Auswahl Then
                                 Kontakt_wählen(Besitzer)(Fenster)
                                 Return
                             End If
                             Dim Dialog = TryCast(Fenster, CRM.Pferde_neu_anlegen)
                             If Dialog Is Nothing Then
                                 Fenster.Close()
                                 Return
                             End If
                             Dialog.Text_Pferdenamen.Text = Name
                             Dialog.Text_Lebensnummer.Text = Lebensnummer
                             Dialog.ComboBox_Geschlecht.SelectedIndex = Geschlecht
                             Dialog.CheckBox_Bestandsbuchpflichtig.Checked = Bestandsbuchpflichtig
                             ' With Nothing the category combo box keeps its default.
                             If Kategorie IsNot Nothing Then Dialog.ComboBox_Kategorie.Text = Kategorie
                             ' The owner is chosen only through the selection dialog, never typed
                             ' in.
                             If Besitzer IsNot Nothing Then Dialog.Button_Auswahl_Besitzer.PerformClick()
                             ' The Beritt checkbox follows whether a trainer was given. A trainer
                             ' is what puts the horse under "Ausbildung und Training" in the list.
                             Dialog.CheckBox_Beritt.Checked = Trainer IsNot Nothing
                             If Trainer IsNot Nothing Then Dialog.ComboBox_Trainer.Text = Trainer
                             ' Saving comes last, after every field is set.
                             Dialog.ToolStripButton_Speichern.PerformClick()
                         End Sub)
        ' Horses are Kontakt rows with Status '2', found again by name. For that reason each test
        ' gives its horses distinct names.
        Return CInt(SQL("SELECT ID_Kontakt FROM Kontakt WHERE Namen = @p0 and Status = '2'", Name))
    End Function

    Private Shared Function Karte_öffnen(ID As Integer) As CRM.Pferde
        ' A new card each call, so opening the same horse twice yields two separate forms.
        Dim Karte As New CRM.Pferde
        Karte.id(ID)
        Zeigen(Karte)
        Return Karte
    End Function

    ''' <summary>
    ''' Druckt das Dokument wie auf einen Drucker, aber in eine PostScript-Datei, und gibt den Text
    ''' der Seiten zurück (ps2ascii aus ghostscript, das der PDF-Drucker mitbringt).
    ''' </summary>
    Private Shared Function Seitentext(Dokument As Printing.PrintDocument) As String
        ' A unique temporary name per call, so parallel or repeated prints do not share a file.
        Dim Datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "CRM_Test_" & Guid.NewGuid.ToString("N") & ".ps")
        Try
            ' PrintToFile with PrintFileName sends the printer driver's output into the file.
            ' ps2ascii below then has to read it as PostScript.
            Dokument.PrinterSettings.PrintToFile = True
            Dokument.PrinterSettings.PrintFileName = Datei
            ' Without an explicit controller, PrintDocument may wrap printing in a status dialog.
            ' The StandardPrintController prints without it.
            Dokument.PrintController = New Printing.StandardPrintController
            Dokument.Print()
            ' UseShellExecute must be False for standard output to be redirected.
            Dim Start As New ProcessStartInfo("ps2ascii", Datei) With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using Prozess As Process = Process.Start(Start)
                Dim Text As String = Prozess.StandardOutput.ReadToEnd()
                ' Output is read to the end before waiting for exit. Otherwise a full pipe buffer
                ' could leave both processes waiting on each other.
                Prozess.WaitForExit()
                Return Text
            End Using
        Finally
            ' The PostScript file is removed whether printing and conversion succeed or throw.
            IO.File.Delete(Datei)
        End Try
    End Function

    <Fact>
    Public Sub Pferd_anlegen_finden_öffnen_ändern_löschen()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                ' The category is created before the horse so the new-horse dialog can file the
                ' horse under "Turnierpferde". The tree node's Tag must later equal this key.
                Dim ID_Kat As Integer = Kategorie_anlegen("Pferd_Kat", "Turnierpferde")
                For Each Name In {"Anna Berger", "Sepp Huber"}
                    ' Owners and the farrier are Status 1 contacts, so the selection dialog can
                    ' find them by name.
                    SQL("INSERT INTO Kontakt (Status, Kontakt_ID, Namen) VALUES ('1', 0, @p0)", Name)
                Next
                ' Trainers come from EquusUser rows with Trainer 'J'. Tina is used when creating
                ' the horse and Tom when changing it.
                SQL("INSERT INTO EquusUser (Nachname, Trainer) VALUES ('Tina', 'J'), ('Tom', 'J')")

                Dim ID As Integer = Pferd_anlegen("Fury", "DE 431310001", "Turnierpferde", 1, Besitzer:="Anna Berger", Trainer:="Tina")
                Assert.True(ID > 0)

                Dim Liste As CRM.Pferdeliste = Pferdeliste()
                ' Nodes(0) is the root, and its children are the category nodes, picked here by
                ' their text.
                Dim Knoten As TreeNode = Liste.TreeViewKontakte.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Turnierpferde")
                Liste.TreeViewKontakte.SelectedNode = Knoten
                ' DoEvents lets the selection handler refill the grid before column 0 is read.
                Application.DoEvents()
                Assert.Equal(ID_Kat, CInt(Knoten.Tag))
                Assert.Equal({ID.ToString}, Zeilen(Liste.DataGridKontaktListe, 0))
                ' The same horse must also appear in this node, because it was created with a
                ' trainer.
                Liste.TreeViewKontakte.SelectedNode = Liste.TreeViewKontakte.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Ausbildung und Training")
                Application.DoEvents()
                Assert.Equal({ID.ToString}, Zeilen(Liste.DataGridKontaktListe, 0))

                ' A fragment from inside the life number must still find the horse. Contains only
                ' requires it to be among the hits.
                Liste.TextSuche.Text = "431310"
                Application.DoEvents()
                Assert.Contains(ID.ToString, Zeilen(Liste.DataGridKontaktListe, 0))
                Liste.Close()

                Dim Karte As CRM.Pferde = Karte_öffnen(ID)
                Assert.Equal("Fury", Karte.Text_Pferdenamen.Text)
                Assert.Equal("DE 431310001", Karte.Text_Lebensnummer.Text)
                Assert.Equal("Turnierpferde", Karte.ComboBox_Kategorie.Text)
                Assert.Equal(1, Karte.ComboBox_Geschlecht.SelectedIndex)
                ' Geschlecht index 1 is what makes the mare breeding tab appear on the card.
                Assert.Contains(Karte.TabPage_Zuchtdaten_Stuten, Karte.TabControl1.TabPages.Cast(Of TabPage))
                Assert.Equal({"Anna Berger", "Tina"}, {Karte.ComboBox_Besitzer.Text, Karte.ComboBox_Trainer.Text})
                Assert.True(Karte.CheckBox_Beritt.Checked)

                Karte.Text_Rasse.Text = "Trakehner"
                Karte.RichTextBox_Futter_1.Text = "2 kg Hafer"
                ' The farrier is picked through the same contact selection dialog as the owner.
                Dialoge.Bedienen(Sub() Karte.Button_Auswahl_Schmied.PerformClick(), Kontakt_wählen("Sepp Huber"))
                Karte.ComboBox_Trainer.Text = "Tom"
                ' Saving goes through Ändern. The result is then checked twice: through PferdeInfo
                ' and through a freshly opened card, which covers both storing and reloading.
                Klicken(Karte.ToolStripButton_Ändern)
                Dim Info As New CRM.PferdeInfo
                Assert.Equal("Trakehner", Info.Get_Pferd_Rasse_String(ID))
                ' The first element of the feed plan array holds what was typed into
                ' RichTextBox_Futter_1.
                Assert.Equal("2 kg Hafer", Info.Get_Pferd_Futterplan_Array(CStr(ID))(0))
                Dim Wieder As CRM.Pferde = Karte_öffnen(ID)
                Assert.Equal({"Turnierpferde", "Anna Berger", "Sepp Huber", "Tom"}, {Wieder.ComboBox_Kategorie.Text, Wieder.ComboBox_Besitzer.Text, Wieder.ComboBox_Schmied.Text, Wieder.ComboBox_Trainer.Text})
                Assert.True(Wieder.CheckBox_Beritt.Checked)

                ' The confirmation prompt is answered through Dialoge.Knopf with the labels Ja,
                ' Yes or OK.
                Dim Meldungen = Dialoge.Bedienen(Sub() Karte.ToolStripButton_Löschen.PerformClick(), Dialoge.Knopf("Ja", "Yes", "OK"))
                Assert.Equal(0, CInt(SQL("SELECT count(*) FROM Kontakt WHERE ID_Kontakt = @p0", ID)))
                ' After a delete the card is closed and disposed, not just emptied.
                Assert.True(Karte.IsDisposed)
            Finally
                ' Closes the dock host even when an assertion above fails.
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Impfung_und_Besamung_in_den_Reitern_der_Karte()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                Dim ID As Integer = Pferd_anlegen("Stella", "DE 1", Nothing, 1)
                For Each Termin In {New Object() {"1", "2", "Tetanus", "01.03.2024"}, New Object() {"6", "2", "Besamung", "10.04.2024"}}
                    ' Start and end share one date, and UNIXTime is that date's GetTimestamp as
                    ' text. Terminart 1 appears in the vaccination grid and 6 in the insemination
                    ' grid. Status '2' is the value the Deckliste test uses for completed
                    ' inseminations.
                    SQL("INSERT INTO Termine (Terminart, Status, Betreff, Datum, DatumEnde, UNIXTime, UNIXTimeEnde) VALUES (@p0, @p1, @p2, @p3, @p3, @p4, @p4)", Termin(0), Termin(1), Termin(2), Termin(3), CStr(CRM.Funktionen.GetTimestamp(CDate(Termin(3)))))
                    ' Links the appointment just inserted, found as the highest ID_Termine, to the
                    ' horse.
                    SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt) VALUES ((SELECT max(ID_Termine) FROM Termine), @p0)", ID)
                Next

                Dim Karte As CRM.Pferde = Karte_öffnen(ID)
                Assert.Equal({"Tetanus"}, Zeilen(Karte.DataGridView_Impfungen, 2))
                ' The tab title carries the number of vaccinations in parentheses.
                Assert.Equal("Impfungen (1)", Karte.TabPage_Impfungen.Text)
                Assert.Equal({"Besamung"}, Zeilen(Karte.DataGridView_Besamungen, 2))
                ' The expected foaling date is the insemination date plus 340 days, in the current
                ' culture's short date format.
                Assert.Equal(New Date(2024, 4, 10).AddDays(340).ToShortDateString, Karte.Label_Abfohltermin.Text)
                Karte.Close()
            Finally
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Box_mit_Pferd_im_Stallplan()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                Dim ID As Integer = Pferd_anlegen("Max", "DE 2", Nothing, 2)
                Dim ID_Stall As Integer = Kategorie_anlegen("Boxen_Kat", "Hauptstall")
                ' Stores X 3 and Y 2 on the stable category. The tile created below at X 1 must
                ' later land in grid column 1.
                SQL("UPDATE Boxen_Kat SET X = '3', Y = '2' WHERE ID = @p0", ID_Stall)

                ' Pferde_Boxen is reached as a Shared member of MDI, not created anew.
                Dim Boxen As CRM.Pferde_Boxen = CRM.MDI.Pferde_Boxen
                Zeigen(Boxen)
                SQL("INSERT INTO Boxen (Bezeichnung, Box_Kategorie) VALUES ('Box 7', @p0)", ID_Stall)
                Boxen.id(CInt(SQL("SELECT max(ID_Boxen) FROM Boxen")))
                ' The stay starts three days ago and ends far in the future. Today therefore lies
                ' inside it, and four days ago lies before it.
                Assert.True(Boxen.Pferd_einstellen(ID, Date.Today.AddDays(-3), New Date(2099, 12, 31)))
                Assert.Equal({"Max"}, Zeilen(Boxen.DataGridView_Boxen, 4))

                Dim Info As New CRM.PferdeInfo
                Assert.True(Info.Get_IstImBestand(ID, Date.Today))
                Assert.False(Info.Get_IstImBestand(ID, Date.Today.AddDays(-4)))
                ' The box string joins the stable category and the box name with " - ".
                Assert.Equal("Hauptstall - Box 7", Info.Get_Pferd_Box_String(CStr(ID)))

                ' An edit-mode tile at X 1, Y 0 of the stable. Box_zuordnen places the horse's box
                ' at that spot, which the plan then shows.
                Dim Kachel As New CRM.Stallplan_Control_Box With {.X = 1, .Y = 0, .Boxen_Kat_ID = ID_Stall, .EditMode = True}
                Kachel.Box_zuordnen(Info.Get_Pferd_Box_ID(ID))

                Dim Plan As New CRM.Pferde_Bestand_Grafik
                Zeigen(Plan)
                Dialoge.Bedienen(Sub()
                                     ' Choosing the stable rebuilds the tile panel. The selection
                                     ' runs inside Bedienen so any window raised during the
                                     ' rebuild is handled.
                                     Plan.ComboBox_Auswahl_Kathegorie.SelectedIndex = Plan.ComboBox_Auswahl_Kathegorie.FindStringExact("Hauptstall")
                                     Application.DoEvents()
                                 End Sub)
                Dim Kacheln = Plan.TableLayoutPanel_Belegungen.Controls.OfType(Of CRM.Stallplan_Control_Box).ToList()
                ' Exactly one tile may have a positive Control_ID: the one assigned above. Single
                ' throws on none or on more.
                Dim Belegt = Kacheln.Single(Function(k) k.Control_ID > 0)
                Assert.Equal(1, Plan.TableLayoutPanel_Belegungen.GetColumn(Belegt))
                Assert.Equal("Box 7", Belegt.Label_Box.Text)
                Assert.Equal("Max", Belegt.Label_Pferd.Text)

                ' Der gedruckte Plan (Bild der Tafel) zeigt die Kachel mit ihrer Farbe
                Klicken(Plan.Button_Drucken)
                ' Printing opens a preview whose ReportMaker is a Drucken_Kalender. Its dokument
                ' is the bitmap of the panel.
                Dim Bild As Bitmap = CType(Bericht_in_der_Vorschau().ReportMaker, CRM.Drucken_Kalender).dokument
                ' A pixel two in from the occupied tile's lower-left corner must have the horse
                ' label's back color. This shows the bitmap uses the panel's coordinates.
                Assert.Equal(Belegt.Label_Pferd.BackColor.ToArgb, Bild.GetPixel(Belegt.Left + 2, Belegt.Bottom - 2).ToArgb)
                Plan.Close()
                Boxen.Close()
            Finally
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Pferdekarte_drucken()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                SQL("INSERT INTO Kontakt (Status, Kontakt_ID, Namen, Vorname, Nachname) VALUES ('1', 0, 'Anna Berger', 'Anna', 'Berger')")
                Dim ID As Integer = Pferd_anlegen("Fury", "DE 431310001", Nothing, 1, Besitzer:="Anna Berger")
                ' The remark is written straight into the table, so the printout can only get it
                ' from the database.
                SQL("UPDATE Kontakt SET Bemerkung = 'scheut vor Planen' WHERE ID_Kontakt = @p0", ID)
                Dim Karte As CRM.Pferde = Karte_öffnen(ID)
                ' Der Dialog Drucken_Pferdekarte_Auswahl wählt die Abschnitte (Stammdaten und Bemerkungen sind vorgewählt)
                Dialoge.Bedienen(Sub() Karte.PferdekarteToolStripMenuItem.PerformClick(),
                                 Sub(Fenster)
                                     Dim Auswahl = CType(Fenster, CRM.Drucken_Pferdekarte_Auswahl)
                                     Auswahl.CheckBox_Impfungen.Checked = True
                                     Auswahl.Button_Drucken.PerformClick()
                                 End Sub)
                Dim Dokument As ReportPrinting.ReportDocument = Bericht_in_der_Vorschau()
                Assert.Equal(ID, CType(Dokument.ReportMaker, CRM.Drucken_Pferdekarte).ID_Kontakt)
                ' The chosen sections must fit on a single page.
                Assert.Equal(1, Seiten(Dokument))
                Dim Text As String = Seitentext(Dokument)
                For Each Inhalt In {"Pferdekarte von Fury - DE 431310001", "Allgemeine Daten", "Anna Berger", "scheut vor Planen", "Impfungen"}
                    Assert.Contains(Inhalt, Text)
                Next
                ' Wurmkuren was not chosen in the dialog, so that section must be absent.
                Assert.DoesNotContain("Wurmkuren", Text)

                ' Das Boxenschild aus der Pferdeliste mit den vorgewählten Angaben (Stammdaten, Besitzer)
                Dim Liste As CRM.Pferdeliste = Pferdeliste()
                ' Selecting the root shows every horse. Fury is the only one, so row 0 is its row.
                Liste.TreeViewKontakte.SelectedNode = Liste.TreeViewKontakte.Nodes(0)
                Zeile_klicken(Liste.DataGridKontaktListe, 0)
                Dialoge.Bedienen(Sub() Liste.BoxenschildToolStripMenuItem.PerformClick(), Sub(Fenster) CType(Fenster, CRM.Drucken_Boxenschild_Auswahl).Button_Drucken.PerformClick())
                Dim Schild = CType(Bericht_in_der_Vorschau().ReportMaker, CRM.Drucken_Boxenschild)
                ' Stammdaten and Besitzer are preselected in the Boxenschild dialog, and the test
                ' only presses Drucken.
                Assert.True(Schild.cbstammdaten And Schild.cbbesitzer)
                ' ID_Besitzer is compared as text against the owner's key read back by name.
                Assert.Equal({ID.ToString, SQL("SELECT ID_Kontakt FROM Kontakt WHERE Namen = 'Anna Berger'").ToString}, {Schild.ID_Kontakt.ToString, Schild.ID_Besitzer})

                ' Die Pferdekarte aus der Liste bekommt die Bemerkung der gewählten Zeile; ohne Zeile (Suche ohne
                ' Treffer) öffnet sie ihren Dialog ebenso
                Dim Bemerkungen As New List(Of String)
                ' Reads the remark the dialog was given, then closes it without printing.
                Dim Bemerkung_lesen As Action(Of Form) = Sub(Fenster)
                                                             Bemerkungen.Add(CType(Fenster, CRM.Drucken_Pferdekarte_Auswahl).Pferdebemerkung)
                                                             Fenster.Close()
                                                         End Sub
                Dialoge.Bedienen(Sub() Liste.PferdekarteToolStripMenuItem.PerformClick(), Bemerkung_lesen)
                Liste.TextSuche.Text = "zzz"
                Application.DoEvents()
                ' A search with no hits leaves no current row. The second call checks that the
                ' dialog still opens, then with an empty remark.
                Assert.Null(Liste.DataGridKontaktListe.CurrentRow)
                Dialoge.Bedienen(Sub() Liste.PferdekarteToolStripMenuItem.PerformClick(), Bemerkung_lesen)
                Assert.Equal({"scheut vor Planen", ""}, Bemerkungen)
            Finally
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Deckliste_des_Hengstes_drucken()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                Dim Hengst As Integer = Pferd_anlegen("Donnerhall", "DE 10", Nothing, 0)
                ' Abgeschlossene Besamungen: Stella in diesem Jahr (Zeitraum der Deckliste), Luna vor zwei Jahren
                For Each Deckung In {New Object() {"Stella", Date.Today}, New Object() {"Luna", Date.Today.AddYears(-2)}}
                    ' Every mare gets Geschlecht 1 and the life number "DE 2". Only their names
                    ' keep the lookup in Pferd_anlegen apart.
                    Dim Stute As Integer = Pferd_anlegen(Deckung(0), "DE 2", Nothing, 1)
                    ' The date text uses the current culture's short format, and UNIXTime is the
                    ' timestamp of the same date.
                    SQL("INSERT INTO Termine (Terminart, Status, Betreff, Datum, DatumEnde, UNIXTime, UNIXTimeEnde) VALUES ('6', '2', 'Besamung', @p0, @p0, @p1, @p1)", CDate(Deckung(1)).ToShortDateString, CStr(CRM.Funktionen.GetTimestamp(CDate(Deckung(1)))))
                    ' Stallion and mare are both linked to the same appointment.
                    For Each Pferd In {Hengst, Stute}
                        SQL("INSERT INTO Kontakt_Termine (ID_Termine, ID_Kontakt) VALUES ((SELECT max(ID_Termine) FROM Termine), @p0)", Pferd)
                    Next
                Next

                Klicken(Karte_öffnen(Hengst).DecklisteToolStripMenuItem)
                Dim Text As String = Seitentext(Bericht_in_der_Vorschau())
                Assert.Contains("Stella - DE 2", Text)
                ' Luna's insemination lies two years back, outside this year's period, so she must
                ' not be listed.
                Assert.DoesNotContain("Luna", Text)
            Finally
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Einstellervertrag_aus_Mandant_drucken()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                ' Datei > Mandant verwalten, Textvorlagen > Einstellervertrag; danach lädt das Hauptfenster den Mandanten der Vorlage (ohne Briefkopf)
                Dim Vertrag As String = "[H2]Einstellervertrag#Pferd [Pferdename], Lebensnummer [Lebensnummer]"
                Dialoge.Bedienen(Sub() Testdatenbank.Hauptfenster.MandantVerwaltenToolStripMenuItem.PerformClick(),
                                 Sub(Fenster)
                                     ' Every window other than the Mandant form is handed to
                                     ' MandantTests.Eingabe with the template text.
                                     Dim Firmendaten = TryCast(Fenster, CRM.Mandant)
                                     If Firmendaten Is Nothing Then
                                         MandantTests.Eingabe(Vertrag)(Fenster)
                                         Return
                                     End If
                                     Firmendaten.TabControl1.SelectedTab = Firmendaten.TabPage_Textvorlagen
                                     Firmendaten.Button_Textvorlage_Einstellervertrag.PerformClick()
                                     Firmendaten.Butt_Schließen.PerformClick()
                                 End Sub)
                ' The template is stored in Mandant row 1.
                Assert.Equal(Vertrag, SQL("SELECT einstellervertrag FROM Mandant WHERE ID_Mandant = 1"))

                Dim Karte As CRM.Pferde = Karte_öffnen(Pferd_anlegen("Fury", "DE 431310001", Nothing, 1))
                Klicken(Karte.EinstellervertragToolStripMenuItem)
                Dim Text As String = Seitentext(Bericht_in_der_Vorschau())
                Assert.Contains("Einstellervertrag", Text)
                Assert.Contains("Pferd Fury, Lebensnummer DE 431310001", Text)
                ' Eine Überschrift ohne abschließendes # läuft bis zum Ende des Textes
                Testdatenbank.Hauptfenster.Einstellervertrag = "[H1]Einstellervertrag mit [Pferdename]"
                Klicken(Karte.EinstellervertragToolStripMenuItem)
                Assert.Contains("Einstellervertrag mit Fury", Seitentext(Bericht_in_der_Vorschau()))
            Finally
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Medikation_mit_Pferd_im_Bestandsbuch()
        Using DB = Testdatenbank.SQLite()
            Dim Host As Form = Starten()
            Try
                ' The fifth argument makes the horse bestandsbuchpflichtig, which puts it in the
                ' Medikation selection list.
                Dim ID As Integer = Pferd_anlegen("Luna", "DE 3", Nothing, 1, True)
                Dim Buch As New CRM.Pferde_Bestandsbuch
                Zeigen(Buch)
                Dim Fehler As String = Nothing
                ' Exactly one window, titled "Neue Medikation", may come up during the whole flow.
                Dim Titel = Dialoge.Bedienen(Sub() Buch.Button_Neu.PerformClick(),
                                 Sub(Fenster)
                                     Dim Medi = TryCast(Fenster, CRM.Medikation)
                                     If Medi Is Nothing Then
                                         Fenster.Close()
                                         Return
                                     End If
                                     Try
                                         ' The horse's row is found by its key in column 0. First
                                         ' throws if the row is missing, and the Catch below
                                         ' reports that.
                                         Dim Zeile = Medi.DataGridKontaktListe.Rows.Cast(Of DataGridViewRow).First(Function(z) CInt(z.Cells(0).Value) = ID)
                                         ' The current cell is set inside the horse's row and the
                                         ' row is selected before the user button is pressed.
                                         Medi.DataGridKontaktListe.CurrentCell = Zeile.Cells(1)
                                         Zeile.Selected = True
                                         Medi.ButTerminBenutzerauswählen.PerformClick()
                                         Medi.TextBox_Bezeichnung.Text = "Equimax"
                                         ' Speichern nach dem Timer-Tick, damit seine Meldungen wieder bedient werden
                                         Medi.BeginInvoke(New Action(Sub() Medi.ButKontaktSpeichern.PerformClick()))
                                     Catch ex As Exception
                                         ' An exception inside the handler is collected and the
                                         ' dialog closed. The assertion below then fails with the
                                         ' full exception text.
                                         Fehler &= ex.ToString
                                         Medi.Close()
                                     End Try
                                 End Sub)
                Assert.True(Fehler Is Nothing, Fehler)
                Assert.Equal({"Neue Medikation"}, Titel)
                Dim Zeile_im_Buch = Buch.DataGridView_Bestandsbuch.Rows.Cast(Of DataGridViewRow).Single()
                Assert.Equal("Equimax", Zeile_im_Buch.Cells(3).Value)
                Assert.Equal("Luna", Zeile_im_Buch.Cells(2).Value)
                Assert.Equal(Date.Today.ToShortDateString, Zeile_im_Buch.Cells(1).Value)
                Assert.NotEqual("Equimax", SQL("SELECT Medi_Bezeichnung FROM Medikation"))
                ' The horse's own card lists the same entry in its Bestandsbuch grid, column 2.
                Assert.Equal({"Equimax"}, Zeilen(Karte_öffnen(ID).DataGrid_Bestandsbuch, 2))
                Buch.Close()
            Finally
                Dockbereich_schliessen(Host)
            End Try
        End Using
    End Sub

End Class
