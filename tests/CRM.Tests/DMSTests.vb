Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Dokumente hinter der Lizenzprüfung (Testdatenbank): das Dokumentenfenster aus der Navigation mit Mappen,
''' Seiten aus Bilddateien, Verschieben, Kontakten, Wiedervorlage, Kategorien, Druck und dem Archivieren eines
''' PDF-Anhangs, bedient über die Handler der Fenster im DockPanel des Hauptfensters (in einem Testfenster).
''' </summary>
Public Class DMSTests

    ''' <summary>
    ''' Form built by Dockbereich in Starten; Beenden closes it through Dockbereich_schliessen.
    ''' </summary>
    Private Host As Form
    ''' <summary>
    ''' Test database picked in Starten; Beenden disposes it after the dock area is closed.
    ''' </summary>
    Private Datenbank As Testdatenbank

    ''' <summary>
    ''' xUnit creates a new instance of the test class for each test, so Testumgebung.Vorbereiten
    ''' runs once before every test in this class.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>
    ''' Picks SQLite unless MariaDB is asked for, sets the user ID to "1", builds the dock area, and
    ''' opens the documents window through the navigation button. DoEvents lets the queued click
    ''' work finish before the default DMS form instance is handed back to the test.
    ''' </summary>
    Private Function Starten(Optional ByVal MariaDB As Boolean = False) As CRM.DMS
        Datenbank = If(MariaDB, Testdatenbank.MariaDB(), Testdatenbank.SQLite())
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
        Host = Dockbereich()
        Testdatenbank.Hauptfenster.ToolStripButton_Nav_DMS.PerformClick()
        Application.DoEvents()
        Return CRM.My.MyProject.Forms.DMS
    End Function

    ''' <summary>
    ''' Closes the windows first and disposes the database afterwards, so no open window is still
    ''' working against the database when it goes away.
    ''' </summary>
    Private Sub Beenden()
        Dockbereich_schliessen(Host)
        Datenbank.Dispose()
    End Sub

    ''' <summary>
    ''' Convert.ToInt64 turns whatever numeric type the provider returns for count or max into a
    ''' Long, so the assertions compare against 0L or 1L.
    ''' </summary>
    Private Shared Function Zahl(ByVal Befehl As String, ByVal ParamArray Werte() As Object) As Long
        Return Convert.ToInt64(SQL(Befehl, Werte))
    End Function

    ''' <summary>
    ''' Searches only the direct children of the first root node. It returns Nothing when no child
    ''' has that text, so callers can assert NotNull.
    ''' </summary>
    Private Shared Function Knoten(ByVal Baum As TreeView, ByVal Text As String) As TreeNode
        Return Baum.Nodes(0).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = Text)
    End Function

    ''' <summary>
    ''' Column 2 of the document list holds the title. The array keeps row order, so the assertions
    ''' check both the content and the order.
    ''' </summary>
    Private Shared Function Titel(ByVal Liste As DataGridView) As String()
        Return Liste.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(2).Value)).ToArray
    End Function

    ''' <summary>
    ''' Matches the displayed text through GetItemText. First throws when no item matches, so a
    ''' category that has not been loaded fails the test at this point.
    ''' </summary>
    Private Shared Sub Wählen(ByVal Liste As ComboBox, ByVal Text As String)
        Liste.SelectedIndex = Enumerable.Range(0, Liste.Items.Count).First(Function(i) Liste.GetItemText(Liste.Items(i)) = Text)
    End Sub

    ''' <summary>
    ''' The "N" GUID gives a unique temp file name for each call. The left half of the image is blue
    ''' and the right half is red; for example, a 200x100 image gets a blue area 100 pixels wide.
    ''' The caller deletes the file in its Finally block.
    ''' </summary>
    Private Shared Function Testbild(ByVal Breite As Integer, ByVal Höhe As Integer) As String
        Dim Datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "DMS_Test_" & Guid.NewGuid.ToString("N") & ".png")
        Using Bild As New Bitmap(Breite, Höhe)
            Using Zeichnen = Graphics.FromImage(Bild)
                Zeichnen.Clear(Color.Red)
                Zeichnen.FillRectangle(Brushes.Blue, 0, 0, Breite \ 2, Höhe)
            End Using
            Bild.Save(Datei, Imaging.ImageFormat.Png)
        End Using
        Return Datei
    End Function

    ''' <summary>Legt mit Neu/Speichern eine Mappe in der Kategorie an</summary>
    Private Shared Sub Mappe_anlegen(ByVal Fenster As CRM.DMS_alt, ByVal Titel As String, ByVal Kategorie As String)
        ' Title and category are filled in between New and Save. A category used here must already
        ' be loaded, which is why tests insert rows into DMS_Art and call LadeKategorieBaum first.
        Fenster.TabControl1.SelectedTab = Fenster.TabPage1
        Fenster.ButtonDMS_Neu.PerformClick()
        Fenster.TextDMSTitel.Text = Titel
        Wählen(Fenster.ComboBoxDMS_Kat, Kategorie)
        Fenster.ButtonDMS_Speichern.PerformClick()
        ' Lets pending UI messages run before the caller reads the document list.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Dialoge.Bedienen performs the click and answers the file dialog that opens with the given
    ''' path.
    ''' </summary>
    Private Shared Sub Seite_archivieren(ByVal Fenster As CRM.DMS_alt, ByVal Datei As String)
        Fenster.TabControl1.SelectedTab = Fenster.TabPage1
        Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Doku_Archivieren.PerformClick(), Dialoge.Datei(Datei))
    End Sub

    ''' <summary>
    ''' Runs once against SQLite and once against MariaDB.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Dokument_aus_Bild_mit_Miniatur_verschieben_Kontakt_zuweisen_und_löschen(ByVal MariaDB As Boolean)
        Dim Fenster = Starten(MariaDB)
        Dim Bild As String = Testbild(200, 100)
        Try
            ' Parent category '0' puts Verträge at the top level next to Allgemein.
            SQL("INSERT INTO DMS_Art (Art, Root) VALUES ('Verträge', '0')")
            SQL("INSERT INTO Kontakt (Namen, Nachname, Vorname, Status) VALUES ('Berg, Lena', 'Berg', 'Lena', '1')")
            Dim ID_Kontakt As Integer = CInt(Zahl("SELECT max(ID_Kontakt) FROM Kontakt"))
            ' The same parameter @p0 sets Kontakt_ID to the row's own ID_Kontakt.
            SQL("UPDATE Kontakt SET Kontakt_ID = @p0 WHERE ID_Kontakt = @p0", ID_Kontakt)
            ' Reloads the tree so the freshly inserted Verträge node exists.
            Fenster.LadeKategorieBaum()
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Allgemein")
            Assert.Equal(0, Fenster.DataGridDokumentListe.Rows.Count)

            Mappe_anlegen(Fenster, "Rechnung Hufschmied", "Allgemein")
            Assert.Equal({"Rechnung Hufschmied"}, Titel(Fenster.DataGridDokumentListe))
            Assert.Equal("Allgemein", Fenster.DataGridDokumentListe.Rows(0).Cells(3).Value)
            ' Kept so the test can check that the archived page row points to this folder.
            Dim Mappe As Long = Zahl("SELECT ID_DMS FROM DMS WHERE Titel = 'Rechnung Hufschmied'")

            ' Die Seite aus der Bilddatei: als Miniatur (90 Pixel breit) und groß
            Seite_archivieren(Fenster, Bild)
            ' The thumbnail keeps the aspect ratio at a width of 90: 100 × 90 / 200 = 45. The
            ' large picture stays at the full 200x100.
            Assert.Equal(1, Fenster.DataGridDMS_Minis.Rows.Count)
            Dim Miniatur = DirectCast(Fenster.DataGridDMS_Minis.Rows(0).Cells(1).Value, Image)
            Assert.Equal(New Size(90, 45), Miniatur.Size)
            Assert.Equal(New Size(200, 100), Fenster.PictureBoxDokument.Image.Size)
            Assert.Equal("1", Fenster.Label2.Text)
            ' Dokument holds exactly one row here, so a SELECT without WHERE reads that page's
            ' folder ID.
            Assert.Equal(Mappe, Zahl("SELECT ID_DMS FROM Dokument"))

            ' In eine Mappe der Kategorie Verträge verschieben
            Mappe_anlegen(Fenster, "Hufbeschlag Vertrag", "Verträge")
            ' Selecting Allgemein again reloads the list, so row 0 is the source folder and not
            ' the new Verträge folder.
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Allgemein")
            Zeile_klicken(Fenster.DataGridDokumentListe, 0)
            ' The selected thumbnail row marks the page that the move acts on.
            Fenster.DataGridDMS_Minis.Rows(0).Selected = True
            ' Bedienen returns the titles of the dialogs it saw, in order, and passes each dialog
            ' to the callback.
            Dim Fenstertitel = Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Move.PerformClick(),
                                                Sub(Dialog)
                                                    Dim Verschieben = DirectCast(Dialog, CRM.DMS_Verschieben)
                                                    ' Both folders created so far appear in the move
                                                    ' dialog before any filtering.
                                                    Assert.Equal(2, Verschieben.DataGridDokumentListe.Rows.Count)
                                                    ' Eine Suche baut die Liste neu auf: ohne gewählte Zeile kein Verschieben
                                                    Zeile_klicken(Verschieben.DataGridDokumentListe, 0)
                                                    Verschieben.TextDokumentensuche.Text = "Vertrag"
                                                    Assert.False(Verschieben.ButtonDMS_Verschieben.Enabled)
                                                    ' Single throws unless exactly one child node is
                                                    ' called Verträge.
                                                    Verschieben.TreeView_DMS_Kategorie.SelectedNode = Verschieben.TreeView_DMS_Kategorie.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Verträge")
                                                    ' After the search, row 0 is the target folder found
                                                    ' by the search.
                                                    Zeile_klicken(Verschieben.DataGridDokumentListe, 0)
                                                    Verschieben.ButtonDMS_Verschieben.PerformClick()
                                                End Sub)
            Assert.Equal({"Dokument verschieben"}, Fenstertitel)
            ' The source folder has no pages left once the page has moved.
            Assert.Equal(0, Fenster.DataGridDMS_Minis.Rows.Count)
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Verträge")
            Assert.Equal({"Hufbeschlag Vertrag"}, Titel(Fenster.DataGridDokumentListe))
            Zeile_klicken(Fenster.DataGridDokumentListe, 0)
            Assert.Equal(1, Fenster.DataGridDMS_Minis.Rows.Count)
            Dim Ziel As Long = Zahl("SELECT ID_DMS FROM DMS WHERE Titel = 'Hufbeschlag Vertrag'")
            ' The only page row now carries the ID of the target folder.
            Assert.Equal(Ziel, Zahl("SELECT ID_DMS FROM Dokument"))

            ' Dem Kontakt zuweisen: im Reiter Dokumente seiner Karte, von dort als Mappe zu öffnen
            Fenster.TabControl1.SelectedTab = Fenster.TabPage2
            Wählen(Fenster.ComboBoxDMS_Kontakt, "Berg, Lena")
            ' Assigns the chosen contact to the open folder; the contact grid shows the name in
            ' column 1.
            Fenster.Butt_DMS_Kon_Hinzu.PerformClick()
            Assert.Equal("Berg, Lena", Fenster.DataGridViewDMS_Kontakte.Rows(0).Cells(1).Value)
            Dim Karte = CRM.My.MyProject.Forms.Kontakt
            ' The contact card is docked as a document in the main window's dock panel, where the
            ' folder window later opens as well.
            Karte.Show(Testdatenbank.Hauptfenster.DockPanel_Standardansicht, DockState.Document)
            Karte.id(ID_Kontakt)
            Karte.KontaktDetails()
            ' The tab caption carries the number of assigned folders.
            Assert.Equal("Dokumente (1)", Karte.TabPage_Dokumente.Text)
            Assert.Equal("Hufbeschlag Vertrag", Karte.DataGridViewKontakte_DMS.Rows(0).Cells(2).Value)
            Zeile_klicken(Karte.DataGridViewKontakte_DMS, 0, True)
            ' Single also checks that opening from the card created exactly one DMS_Mappe in the
            ' dock panel.
            Dim Geöffnet = Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.OfType(Of CRM.DMS_Mappe).Single()
            Assert.Equal("Dokumentenmappe Hufbeschlag Vertrag", Geöffnet.Text)
            Assert.True(Geöffnet.SplitContainer2.Panel1Collapsed)
            Assert.Equal(1, Geöffnet.DataGridDMS_Minis.Rows.Count)
            Assert.Equal(New Size(200, 100), Geöffnet.PictureBoxDokument.Image.Size)

            ' Löschen nimmt Seiten und Zuweisungen mit
            Fenster.Activate()
            Fenster.TabControl1.SelectedTab = Fenster.TabPage1
            ' Delete asks for confirmation; Dialoge.Knopf is given both the Yes and the Ja caption
            ' for that button.
            Assert.Equal({"Löschen"}, Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Löschen.PerformClick(), Dialoge.Knopf("Yes", "Ja")))
            Assert.Equal(0, Fenster.DataGridDokumentListe.Rows.Count)
            ' One delete removes the folder, its pages and its contact links.
            Assert.Equal(0L, Zahl("SELECT count(*) FROM DMS WHERE ID_DMS = @p0", Ziel))
            Assert.Equal(0L, Zahl("SELECT count(*) FROM Dokument"))
            Assert.Equal(0L, Zahl("SELECT count(*) FROM DMS_Kontakt"))
            ' The card only shows the new count after its details are loaded again.
            Karte.KontaktDetails()
            Assert.Equal("Dokumente (0)", Karte.TabPage_Dokumente.Text)
        Finally
            ' Runs even when an assertion fails, so the temp image and the windows never outlive
            ' the test.
            IO.File.Delete(Bild)
            Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Details_ändern_mit_Wiedervorlage_suchen_und_nach_Datum_filtern()
        ' Only SQLite is used here.
        Dim Fenster = Starten()
        Try
            SQL("INSERT INTO DMS_Art (Art, Root) VALUES ('Verträge', '0')")
            Fenster.LadeKategorieBaum()
            Fenster.ButtonDMS_Neu.PerformClick()
            Fenster.TextDMSTitel.Text = "Hufschmied"
            Fenster.TabControl1.SelectedTab = Fenster.TabPage3
            Fenster.CheckBox_Wiedervorlage.Checked = True
            Fenster.DateTimePicker2.Value = New Date(2024, 3, 8)
            Fenster.TextBox_Grund.Text = "Rechnung prüfen"
            Fenster.ButtonDMS_Speichern.PerformClick()
            Dim ID As Long = Zahl("SELECT max(ID_DMS) FROM DMS")
            ' The reminder row uses WVTyp '2' and keeps the folder ID in WVTyp_ID. Its due date is
            ' stored as text in day.month.year form.
            Assert.Equal(ID, Zahl("SELECT WVTyp_ID FROM WV WHERE WVTyp = '2' AND Titel = 'Hufschmied' AND Grund = 'Rechnung prüfen' AND DatumFaellig = '08.03.2024'"))

            ' Titel, Datum, Kategorie, Richtung und Beschreibung ändern; die Wiedervorlage folgt dem Titel
            Fenster.TabControl1.SelectedTab = Fenster.TabPage1
            Fenster.TextDMSTitel.Text = "Hufschmied März"
            Fenster.DateTimePickerDMS.Value = New Date(2024, 3, 1)
            Wählen(Fenster.ComboBoxDMS_Kat, "Verträge")
            Wählen(Fenster.ComboBoxDMS_Richtung, "Ausgang")
            Fenster.RichTextBoxDMS_Beschreibung.Text = "Beschlag vorne"
            ' Saving the changes also rewrites the title of the reminder row.
            Fenster.ButtonDMS_Ändern.PerformClick()
            Assert.Equal("01.03.2024", SQL("SELECT Datum FROM DMS WHERE ID_DMS = @p0", ID))
            Assert.Equal("Beschlag vorne", SQL("SELECT Beschreibung FROM DMS WHERE ID_DMS = @p0", ID))
            ' There is only one reminder row, so no WHERE is needed.
            Assert.Equal("Hufschmied März", SQL("SELECT Titel FROM WV"))
            ' The folder changed category, so the Allgemein list is now empty and the Verträge
            ' list shows it.
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Allgemein")
            Assert.Empty(Titel(Fenster.DataGridDokumentListe))
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Verträge")
            Assert.Equal({"Hufschmied März"}, Titel(Fenster.DataGridDokumentListe))
            ' Column 4 of the list holds the direction.
            Assert.Equal("Ausgang", Fenster.DataGridDokumentListe.Rows(0).Cells(4).Value)

            ' "vorne" appears only in the description, so the search also looks at the description
            ' and not just the title.
            Fenster.TextDokumentensuche.Text = "vorne"
            Assert.Equal({"Hufschmied März"}, Titel(Fenster.DataGridDokumentListe))
            Fenster.TextDokumentensuche.Text = "hinten"
            Assert.Empty(Titel(Fenster.DataGridDokumentListe))

            ' Der Zeitraum schließt seine beiden Tage ein
            Fenster.DateTimePicker_Filtern_1.Value = New Date(2024, 2, 1)
            Fenster.DateTimePicker_Filtern_2.Value = New Date(2024, 3, 1)
            Fenster.RadioButton_Filtern_Datum.Checked = True
            Assert.False(Fenster.TreeView_DMS_Kategorie.Enabled)
            Assert.Equal({"Hufschmied März"}, Titel(Fenster.DataGridDokumentListe))
            ' With a start one day after the document date, the document drops out.
            Fenster.DateTimePicker_Filtern_1.Value = New Date(2024, 3, 2)
            Fenster.DateTimePicker_Filtern_2.Value = New Date(2024, 4, 30)
            Assert.Empty(Titel(Fenster.DataGridDokumentListe))
            ' Switching back to the category filter lists the Verträge node that is still selected
            ' in the tree.
            Fenster.RadioButton_Filtern_Art.Checked = True
            Assert.Equal({"Hufschmied März"}, Titel(Fenster.DataGridDokumentListe))

            ' Ohne Haken keine Wiedervorlage mehr; ohne das Recht kein Löschen
            Zeile_klicken(Fenster.DataGridDokumentListe, 0)
            Assert.True(Fenster.CheckBox_Wiedervorlage.Checked)
            Fenster.CheckBox_Wiedervorlage.Checked = False
            Fenster.ButtonDMS_Ändern.PerformClick()
            ' Saving with the box unchecked deletes the reminder row.
            Assert.Equal(0L, Zahl("SELECT count(*) FROM WV"))
            ' With "N" at position 77 of the rights string, Delete only shows a notice and the
            ' folder row stays.
            Testdatenbank.Hauptfenster.RechteString(77) = "N"c
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Löschen.PerformClick()))
            Assert.Equal(1L, Zahl("SELECT count(*) FROM DMS"))
        Finally
            Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Neue_Kategorie_erscheint_im_Baum_mit_ihren_Unterkategorien()
        Dim Fenster = Starten()
        Try
            ' The callback handles every dialog that opens: the category dialog is filled in, and
            ' any other dialog is closed.
            Dim Meldungen = Dialoge.Bedienen(Sub() Fenster.NeueDokumentenartHinzufügenToolStripMenuItem.PerformClick(),
                                             Sub(Dialog)
                                                 If TypeOf Dialog Is CRM.DMS_Kat Then
                                                     ' Erst nach dem Takt des Timers klicken: seine Meldung bedient der nächste Takt
                                                     DirectCast(Dialog, CRM.DMS_Kat).TextDMS_Art_Hintzufügen.Text = "Pässe"
                                                     ' BeginInvoke queues the click on the dialog's
                                                     ' message loop, so it runs only after this callback
                                                     ' has returned.
                                                     Dialog.BeginInvoke(New Action(AddressOf DirectCast(Dialog, CRM.DMS_Kat).Button1.PerformClick))
                                                 Else
                                                     Dialog.Close()
                                                 End If
                                             End Sub)
            ' The category dialog opens first, then a message titled CRM.
            Assert.Equal({"Dokumentenkategorie hinzufügen", "CRM"}, Meldungen)
            Dim Pässe = Knoten(Fenster.TreeView_DMS_Kategorie, "Pässe")
            Assert.NotNull(Pässe)
            ' The new category is added to the category combo box as well as to the tree.
            Assert.Contains("Pässe", Fenster.ComboBoxDMS_Kat.Items.Cast(Of Object).Select(Function(k) Fenster.ComboBoxDMS_Kat.GetItemText(k)))

            ' Root nennt die übergeordnete Kategorie
            SQL("INSERT INTO DMS_Art (Art, Root) VALUES ('Equidenpässe', @p0)", CStr(Pässe.Tag))
            Fenster.LadeKategorieBaum()
            Assert.Equal({"Equidenpässe"}, Knoten(Fenster.TreeView_DMS_Kategorie, "Pässe").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Finally
            Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub PDF_Anhang_einer_Email_wird_Seite_für_Seite_archiviert()
        Dim Fenster = Starten()
        ' Eight hex digits of a GUID keep the file name unique.
        Dim PDF As String = IO.Path.Combine(IO.Path.GetTempPath(), "Rechnung_" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".pdf")
        Try
            ' The Kids array lists page object 3 twice with Count 2, so the file reads as two
            ' pages, each with a 200x100 MediaBox, built from one page object.
            IO.File.WriteAllText(PDF, "%PDF-1.4" & vbLf & "1 0 obj <</Type/Catalog/Pages 2 0 R>> endobj" & vbLf &
                                 "2 0 obj <</Type/Pages/Kids[3 0 R 3 0 R]/Count 2>> endobj" & vbLf &
                                 "3 0 obj <</Type/Page/Parent 2 0 R/MediaBox[0 0 200 100]>> endobj" & vbLf &
                                 "trailer <</Root 1 0 R>>" & vbLf & "%%EOF" & vbLf)
            ' The target folder; it is the only row in the archive dialog.
            Mappe_anlegen(Fenster, "Post", "Allgemein")
            Dim Email As New CRM.Email_lesen
            Email.Show()
            ' The attachment list holds just the file name, and selecting it gives the archive
            ' menu an item to act on.
            Email.ListView_Anhang.Items.Add(IO.Path.GetFileName(PDF)).Selected = True
            Assert.Equal(1, Email.ListView_Anhang.SelectedItems.Count)
            Dim Fenstertitel = Dialoge.Bedienen(Sub() Email.PDFArchivierenToolStripMenuItem.PerformClick(),
                                                Sub(Dialog)
                                                    Dim Archiv = DirectCast(Dialog, CRM.DMS_Verschieben)
                                                    Zeile_klicken(Archiv.DataGridDokumentListe, 0)
                                                    Archiv.Button_Auswählen.PerformClick()
                                                End Sub)
            ' The dialog title really ends with a space.
            Assert.Equal({"PDF Anhang archivieren "}, Fenstertitel)
            ' Archiving leaves no DMS_Erweitert window open.
            Assert.Empty(Application.OpenForms.OfType(Of CRM.DMS_Erweitert)())
            ' Each PDF page becomes its own row in Dokument.
            Assert.Equal(2L, Zahl("SELECT count(*) FROM Dokument WHERE ID_DMS = (SELECT ID_DMS FROM DMS WHERE Titel = 'Post')"))
            Zeile_klicken(Fenster.DataGridDokumentListe, 0)
            Assert.Equal(2, Fenster.DataGridDMS_Minis.Rows.Count)
            ' The stored image is 417x208, about 2.08 times the 200x100 point size of the page.
            Assert.Equal(New Size(417, 208), Fenster.PictureBoxDokument.Image.Size)
            Email.Dispose()
        Finally
            IO.File.Delete(PDF)
            Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Seite_und_Mappe_drucken()
        Dim Fenster = Starten()
        ' A portrait image, so the single-page print can be checked against 300x400.
        Dim Bild As String = Testbild(300, 400)
        Try
            Mappe_anlegen(Fenster, "Equidenpass Luna", "Allgemein")
            Seite_archivieren(Fenster, Bild)
            ' Archiving the same file twice gives the folder two pages.
            Seite_archivieren(Fenster, Bild)
            ' Printing the folder gives one report page for each document page.
            Fenster.Button5.PerformClick()
            Dim Dokument = Bericht_in_der_Vorschau()
            Assert.IsType(Of CRM.Drucken_DMS_Mappe)(Dokument.ReportMaker)
            Assert.Equal(2, Dokument.TotalPages)

            ' Printing the shown page uses the folder title as the header and the full-size image,
            ' on one report page.
            Fenster.ToolStripMenuItemDMS_PicBox_Drucken.PerformClick()
            Dokument = Bericht_in_der_Vorschau()
            Dim Seite = DirectCast(Dokument.ReportMaker, CRM.Drucken_DMS_Dokument)
            Assert.Equal("Equidenpass Luna", Seite.DocumentHeaderText)
            Assert.Equal(New Size(300, 400), Seite.dokument.Size)
            Assert.Equal(1, Dokument.TotalPages)
        Finally
            IO.File.Delete(Bild)
            Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Seite_drehen_Info_löschen_und_Scanner_ohne_Quelle()
        Dim Fenster = Starten()
        Dim Bild As String = Testbild(200, 100)
        Try
            ' Ohne Mappe weder Scannen noch Erweitert
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Fenster.ButtonScannen.PerformClick()))
            Assert.Equal({"Hinweis"}, Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Erweitert.PerformClick()))

            Mappe_anlegen(Fenster, "Röntgenbild", "Allgemein")
            Seite_archivieren(Fenster, Bild)
            ' Rotating swaps the sides: 200x100 becomes 100x200. The thumbnail stays 90 wide, so
            ' its height becomes 200 × 90 / 100 = 180.
            Fenster.ButtDMS_Pic_drehen.PerformClick()
            Assert.Equal(New Size(100, 200), Fenster.PictureBoxDokument.Image.Size)
            Assert.Equal(New Size(90, 180), DirectCast(Fenster.DataGridDMS_Minis.Rows(0).Cells(1).Value, Image).Size)
            ' The stored bytes hold the rotated image too, not just the picture box.
            Using Gespeichert = Image.FromStream(New IO.MemoryStream(DirectCast(SQL("SELECT Doku FROM Dokument"), Byte())))
                Assert.Equal(New Size(100, 200), Gespeichert.Size)
            End Using

            Assert.Equal({"Info"}, Dialoge.Bedienen(Sub() Fenster.ToolStripMenuItem3.PerformClick()))

            ' With no scanner source, only a dialog titled Scannen appears and no page is added.
            Assert.Equal({"Scannen"}, Dialoge.Bedienen(Sub() Fenster.ButtonScannen.PerformClick()))
            Assert.Equal(1, Fenster.DataGridDMS_Minis.Rows.Count)

            ' After a Yes to the confirmation, the page row, its thumbnail and the shown picture
            ' are all removed.
            Dialoge.Bedienen(Sub() Fenster.ToolStripMenuItem2.PerformClick(), Dialoge.Knopf("Yes", "Ja"))
            Assert.Equal(0, Fenster.DataGridDMS_Minis.Rows.Count)
            Assert.Equal(0L, Zahl("SELECT count(*) FROM Dokument"))
            Assert.Null(Fenster.PictureBoxDokument.Image)
        Finally
            IO.File.Delete(Bild)
            Beenden()
        End Try
    End Sub

End Class
