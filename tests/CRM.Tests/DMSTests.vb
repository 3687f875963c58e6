Imports System.Reflection
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Dokumente hinter der Lizenzprüfung (Testdatenbank): das Dokumentenfenster aus der Navigation mit Mappen,
''' Seiten aus Bilddateien, Verschieben, Kontakten, Wiedervorlage, Kategorien, Druck und dem Archivieren eines
''' PDF-Anhangs, bedient über die Handler der Fenster im DockPanel des Hauptfensters (in einem Testfenster).
''' </summary>
Public Class DMSTests

    Private ReadOnly Host As New Form With {.Size = New Size(1400, 900)}
    Private Datenbank As Testdatenbank

    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    Private Function Starten(Optional ByVal MariaDB As Boolean = False) As CRM.DMS
        Datenbank = If(MariaDB, Testdatenbank.MariaDB(), Testdatenbank.SQLite())
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
        Host.Controls.Add(Testdatenbank.Hauptfenster.DockPanel_Standardansicht)
        Host.Show()
        Testdatenbank.Hauptfenster.ToolStripButton_Nav_DMS.PerformClick()
        Application.DoEvents()
        Return CRM.My.MyProject.Forms.DMS
    End Function

    Private Sub Beenden()
        For Each Fenster In Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.ToList()
            Fenster.DockHandler.Form.Dispose()
        Next
        Host.Dispose()
        CRM.My.MyProject.Forms.DMS = Nothing
        CRM.My.MyProject.Forms.Kontakt = Nothing
        CRM.My.MyProject.Forms.MDI = Nothing
        Datenbank.Dispose()
    End Sub

    Private Shared Function SQL(ByVal Befehl As String, ByVal ParamArray Werte() As Object) As Object
        Dim DBI As New CRM.DBinterface
        Dim Verbindung = DBI.Connection_1
        Verbindung.ConnectionString = DBI.Datenbankstring
        Verbindung.Open()
        Try
            Dim Kommando = DBI.Command_1
            Kommando.Connection = Verbindung
            Kommando.CommandText = Befehl
            For i As Integer = 0 To Werte.Length - 1
                Kommando.Parameters.AddWithValue("@p" & i, Werte(i))
            Next
            Return Kommando.ExecuteScalar()
        Finally
            Verbindung.Close()
        End Try
    End Function

    Private Shared Function Zahl(ByVal Befehl As String, ByVal ParamArray Werte() As Object) As Long
        Return Convert.ToInt64(SQL(Befehl, Werte))
    End Function

    Private Shared Sub Klicken(ByVal Liste As DataGridView, ByVal Zeile As Integer, Optional ByVal Doppelt As Boolean = False)
        Liste.CurrentCell = Liste.Rows(Zeile).Cells(Liste.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        GetType(DataGridView).GetMethod(If(Doppelt, "OnCellDoubleClick", "OnCellClick"), BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(Liste, {New DataGridViewCellEventArgs(Liste.CurrentCell.ColumnIndex, Zeile)})
        Application.DoEvents()
    End Sub

    Private Shared Function Knoten(ByVal Baum As TreeView, ByVal Text As String) As TreeNode
        Return Baum.Nodes(0).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = Text)
    End Function

    Private Shared Function Titel(ByVal Liste As DataGridView) As String()
        Return Liste.Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(2).Value)).ToArray
    End Function

    Private Shared Sub Wählen(ByVal Liste As ComboBox, ByVal Text As String)
        Liste.SelectedIndex = Enumerable.Range(0, Liste.Items.Count).First(Function(i) Liste.GetItemText(Liste.Items(i)) = Text)
    End Sub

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
        Fenster.TabControl1.SelectedTab = Fenster.TabPage1
        Fenster.ButtonDMS_Neu.PerformClick()
        Fenster.TextDMSTitel.Text = Titel
        Wählen(Fenster.ComboBoxDMS_Kat, Kategorie)
        Fenster.ButtonDMS_Speichern.PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Sub Seite_archivieren(ByVal Fenster As CRM.DMS_alt, ByVal Datei As String)
        Fenster.TabControl1.SelectedTab = Fenster.TabPage1
        Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Doku_Archivieren.PerformClick(), Dialoge.Datei(Datei))
    End Sub

    <Fact>
    Public Sub Dokument_aus_Bild_mit_Miniatur_verschieben_Kontakt_zuweisen_und_löschen()
        Dim Fenster = Starten()
        Dim Bild As String = Testbild(200, 100)
        Try
            SQL("INSERT INTO DMS_Art (Art, Root) VALUES ('Verträge', '0')")
            SQL("INSERT INTO Kontakt (Namen, Nachname, Vorname, Status) VALUES ('Berg, Lena', 'Berg', 'Lena', '1')")
            Dim ID_Kontakt As Integer = CInt(Zahl("SELECT max(ID_Kontakt) FROM Kontakt"))
            SQL("UPDATE Kontakt SET Kontakt_ID = @p0 WHERE ID_Kontakt = @p0", ID_Kontakt)
            Fenster.LadeKategorieBaum()
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Allgemein")
            Assert.Equal(0, Fenster.DataGridDokumentListe.Rows.Count)

            Mappe_anlegen(Fenster, "Rechnung Hufschmied", "Allgemein")
            Assert.Equal({"Rechnung Hufschmied"}, Titel(Fenster.DataGridDokumentListe))
            Assert.Equal("Allgemein", Fenster.DataGridDokumentListe.Rows(0).Cells(3).Value)
            Dim Mappe As Long = Zahl("SELECT ID_DMS FROM DMS WHERE Titel = 'Rechnung Hufschmied'")

            ' Die Seite aus der Bilddatei: als Miniatur (90 Pixel breit) und groß
            Seite_archivieren(Fenster, Bild)
            Assert.Equal(1, Fenster.DataGridDMS_Minis.Rows.Count)
            Dim Miniatur = DirectCast(Fenster.DataGridDMS_Minis.Rows(0).Cells(1).Value, Image)
            Assert.Equal(New Size(90, 45), Miniatur.Size)
            Assert.Equal(New Size(200, 100), Fenster.PictureBoxDokument.Image.Size)
            Assert.Equal("1", Fenster.Label2.Text)
            Assert.Equal(Mappe, Zahl("SELECT ID_DMS FROM Dokument"))

            ' In eine Mappe der Kategorie Verträge verschieben
            Mappe_anlegen(Fenster, "Hufbeschlag Vertrag", "Verträge")
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Allgemein")
            Klicken(Fenster.DataGridDokumentListe, 0)
            Fenster.DataGridDMS_Minis.Rows(0).Selected = True
            Dim Fenstertitel = Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Move.PerformClick(),
                                                Sub(Dialog)
                                                    Dim Verschieben = DirectCast(Dialog, CRM.DMS_Verschieben)
                                                    Assert.Equal(2, Verschieben.DataGridDokumentListe.Rows.Count)
                                                    Verschieben.TreeView_DMS_Kategorie.SelectedNode = Verschieben.TreeView_DMS_Kategorie.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Verträge")
                                                    Klicken(Verschieben.DataGridDokumentListe, 0)
                                                    Verschieben.ButtonDMS_Verschieben.PerformClick()
                                                End Sub)
            Assert.Equal({"Dokument verschieben"}, Fenstertitel)
            Assert.Equal(0, Fenster.DataGridDMS_Minis.Rows.Count)
            Fenster.TreeView_DMS_Kategorie.SelectedNode = Knoten(Fenster.TreeView_DMS_Kategorie, "Verträge")
            Assert.Equal({"Hufbeschlag Vertrag"}, Titel(Fenster.DataGridDokumentListe))
            Klicken(Fenster.DataGridDokumentListe, 0)
            Assert.Equal(1, Fenster.DataGridDMS_Minis.Rows.Count)
            Dim Ziel As Long = Zahl("SELECT ID_DMS FROM DMS WHERE Titel = 'Hufbeschlag Vertrag'")
            Assert.Equal(Ziel, Zahl("SELECT ID_DMS FROM Dokument"))

            ' Dem Kontakt zuweisen: im Reiter Dokumente seiner Karte, von dort als Mappe zu öffnen
            Fenster.TabControl1.SelectedTab = Fenster.TabPage2
            Wählen(Fenster.ComboBoxDMS_Kontakt, "Berg, Lena")
            Fenster.Butt_DMS_Kon_Hinzu.PerformClick()
            Assert.Equal("Berg, Lena", Fenster.DataGridViewDMS_Kontakte.Rows(0).Cells(1).Value)
            Dim Karte = CRM.My.MyProject.Forms.Kontakt
            Karte.Show(Testdatenbank.Hauptfenster.DockPanel_Standardansicht, DockState.Document)
            Karte.id(ID_Kontakt)
            Karte.KontaktDetails()
            Assert.Equal("Dokumente (1)", Karte.TabPage_Dokumente.Text)
            Assert.Equal("Hufbeschlag Vertrag", Karte.DataGridViewKontakte_DMS.Rows(0).Cells(2).Value)
            Klicken(Karte.DataGridViewKontakte_DMS, 0, True)
            Dim Geöffnet = Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.OfType(Of CRM.DMS_Mappe).Single()
            Assert.Equal("Dokumentenmappe Hufbeschlag Vertrag", Geöffnet.Text)
            Assert.True(Geöffnet.SplitContainer2.Panel1Collapsed)
            Assert.Equal(1, Geöffnet.DataGridDMS_Minis.Rows.Count)
            Assert.Equal(New Size(200, 100), Geöffnet.PictureBoxDokument.Image.Size)

            ' Löschen nimmt Seiten und Zuweisungen mit
            Fenster.Activate()
            Fenster.TabControl1.SelectedTab = Fenster.TabPage1
            Assert.Equal({"Löschen"}, Dialoge.Bedienen(Sub() Fenster.ButtonDMS_Löschen.PerformClick(), Dialoge.Knopf("Yes", "Ja")))
            Assert.Equal(0, Fenster.DataGridDokumentListe.Rows.Count)
            Assert.Equal(0L, Zahl("SELECT count(*) FROM DMS WHERE ID_DMS = @p0", Ziel))
            Assert.Equal(0L, Zahl("SELECT count(*) FROM Dokument"))
            Assert.Equal(0L, Zahl("SELECT count(*) FROM DMS_Kontakt"))
            Karte.KontaktDetails()
            Assert.Equal("Dokumente (0)", Karte.TabPage_Dokumente.Text)
        Finally
            IO.File.Delete(Bild)
            Beenden()
        End Try
    End Sub

End Class
