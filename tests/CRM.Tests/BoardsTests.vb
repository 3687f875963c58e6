''' <summary>
''' Issue 15: Reitstunden- und Trainingsboard, die Listen der Reitstunden und der Ausbildung und
''' die Ausbildungskarten.
''' </summary>
Public Class BoardsTests
    Implements IDisposable

    Private ReadOnly DB As Testdatenbank

    Public Sub New()
        DB = Testdatenbank.SQLite()
        Testdatenbank.Hauptfenster.Benutzer_ID = "1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Fenster IsNot Testdatenbank.Hauptfenster Then Fenster.Dispose()
        Next
        DB.Dispose()
    End Sub

    ''' <summary>SQL mit den Werten als Parametern @p0, @p1, ...; gibt den ersten Wert zurück</summary>
    Private Shared Function SQL(ByVal Text As String, ByVal ParamArray Werte() As Object) As Object
        Dim Schnittstelle As New CRM.DBinterface
        Dim Verbindung = Schnittstelle.Connection_1()
        Dim Befehl = Schnittstelle.Command_1()
        Verbindung.ConnectionString = Schnittstelle.Datenbankstring()
        Verbindung.Open()
        Try
            Befehl.Connection = Verbindung
            Befehl.CommandText = Text
            For i As Integer = 0 To Werte.Length - 1
                Befehl.Parameters.AddWithValue("@p" & i, Werte(i))
            Next
            Return Befehl.ExecuteScalar()
        Finally
            Verbindung.Close()
        End Try
    End Function

    Private Shared Function Neue_ID(ByVal Tabelle As String, ByVal Spalte As String) As Integer
        Return CInt(SQL("SELECT MAX(" & Spalte & ") FROM " & Tabelle))
    End Function

    Private Shared Function Kontakt_anlegen(ByVal Namen As String, ByVal Status As String, Optional ByVal Favorit As String = "N", Optional ByVal Besitzer As String = "") As Integer
        SQL("INSERT INTO Kontakt (Namen, Status, Favorit, Handy, Kategorie) VALUES (@p0, @p1, @p2, @p3, '1')", Namen, Status, Favorit, Besitzer)
        Return Neue_ID("Kontakt", "ID_Kontakt")
    End Function

    Private Shared Function Benutzer_anlegen(ByVal Nachname As String, ByVal Vorname As String, ByVal RL As String, ByVal Trainer As String) As Integer
        SQL("INSERT INTO EquusUser (Nachname, Vorname, RL, Trainer) VALUES (@p0, @p1, @p2, @p3)", Nachname, Vorname, RL, Trainer)
        Return Neue_ID("EquusUser", "ID_User")
    End Function

    Private Shared Function Termin_anlegen(ByVal Betreff As String, ByVal Terminart As String, ByVal Benutzer As Integer, ByVal Tag As Date, Optional ByVal Lot As String = "1", Optional ByVal Trainer As Integer = 0) As Integer
        SQL("INSERT INTO Termine (Terminart, Status, Datum, Zeit, DatumEnde, ZeitEnde, UNIXTime, UNIXTimeEnde, Betreff, Ort, EquusUser, Lot, ID_Trainer, R, G, B, AZ) VALUES (@p0, '0', @p1, '10:00', @p1, '11:00', @p2, @p2, @p3, 'Reithalle', @p4, @p5, @p6, 255, 255, 255, '2')",
            Terminart, Tag.ToShortDateString, CStr(CRM.Funktionen.GetTimestamp(Tag)), Betreff, CStr(Benutzer), Lot, Trainer)
        Return Neue_ID("Termine", "ID_Termine")
    End Function

    ''' <summary>Bucht eine Paarung im offenen Terminfenster über den Zuweisungsdialog</summary>
    Private Shared Sub Paarung_buchen(ByVal Knopf As Button, ByVal Reiter As Integer, ByVal Pferd As Integer)
        Dialoge.Bedienen(Sub() Knopf.PerformClick(),
                         Sub(Fenster)
                             Dim Zuweisung = TryCast(Fenster, CRM.Reitstunden_Paarung_Zuweisung)
                             If Zuweisung Is Nothing Then
                                 Fenster.Close()
                                 Return
                             End If
                             If Zuweisung.ComboBox_Reitschüler.Enabled Then Zuweisung.ComboBox_Reitschüler.SelectedValue = Reiter
                             Zuweisung.ComboBox_Pferd.SelectedValue = Pferd
                             Zuweisung.TextBox_Betrag.Text = "30"
                             Zuweisung.Button_Buchen.PerformClick()
                         End Sub)
    End Sub

    Private Shared Function Karten(ByVal Tafel As TableLayoutPanel) As List(Of CRM.Training_Board_Control)
        Return Tafel.Controls.OfType(Of CRM.Training_Board_Control)().ToList()
    End Function

    ''' <summary>Ein Ablegen mit der Maus: DragDrop der Zielkarte mit der gezogenen Karte als Daten</summary>
    Private Shared Sub Ablegen(ByVal Quelle As Control, ByVal Ziel As Control)
        Dim Daten As New DataObject(Quelle)
        Dim Ereignis As New DragEventArgs(Daten, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ziel, {Ereignis})
    End Sub

    ''' <summary>Die Seiten eines Berichts, wie die Vorschau sie erzeugt</summary>
    Private Shared Function Seiten(ByVal Dokument As Printing.PrintDocument) As Integer
        Dim Vorschau As New Printing.PreviewPrintController
        Dokument.PrintController = Vorschau
        Dokument.Print()
        Return Vorschau.GetPreviewPageInfo().Length
    End Function

    Private Shared Function Letzte_Vorschau() As CRM.Drucken_Vorschau
        Return Testdatenbank.Hauptfenster.DockPanel_Standardansicht.Contents.OfType(Of CRM.Drucken_Vorschau)().Last()
    End Function

    <Fact>
    Public Sub Ausbildungstermin_und_Reitstunde_aus_den_Terminfenstern_stehen_auf_ihren_Boards()
        Dim Ben As Integer = Benutzer_anlegen("Bereiter", "Ben", "J", "N")
        Dim Tina As Integer = Benutzer_anlegen("Trainerin", "Tina", "N", "J")
        Dim Eva As Integer = Kontakt_anlegen("Eva Stein", "0")
        Dim Fuego As Integer = Kontakt_anlegen("Fuego", "2", Besitzer:=CStr(Eva))
        SQL("UPDATE Kontakt SET Briefanrede = 'J', ID_Trainer = @p0 WHERE ID_Kontakt = @p1", Tina, Fuego)
        Dim Anna As Integer = Kontakt_anlegen("Anna Berg", "0")
        Dim Comet As Integer = Kontakt_anlegen("Comet", "2", Favorit:="J")

        ' Ausbildung am Mittwoch, 04.06.2025: Ben reitet Fuego im Lot 2 für Trainerin Tina
        Dim Beritt As New CRM.Termine_Beritt
        Beritt.Show()
        Beritt.NeuerTermin()
        Dim Training As Integer = Neue_ID("Termine", "ID_Termine")
        Beritt.ComboBox_Betreff.Text = "Dressurarbeit"
        Beritt.DateTermin.Value = New Date(2025, 6, 4)
        Beritt.ComboBox_Ausbilder.SelectedValue = Ben
        Beritt.ComboBox_Trainer.SelectedValue = Tina
        Beritt.ComboBox_Lot.Text = "2"
        Beritt.TabControl1.SelectedTab = Beritt.TabPage_Reitstunde
        Paarung_buchen(Beritt.Button_BP_Hinzufügen, Eva, Fuego)
        Beritt.ToolStripButton_Speichern.PerformClick()

        ' Reitstunde am Donnerstag, 05.06.2025: Anna auf Comet
        Dim Stunde As New CRM.Termine_Reitstunden
        Stunde.Show()
        Stunde.NeuerTermin()
        Dim Reitstunde As Integer = Neue_ID("Termine", "ID_Termine")
        Stunde.ComboBox_Betreff.Text = "Springstunde"
        Stunde.DateTermin.Value = New Date(2025, 6, 5)
        Stunde.NumericUpDown_Anzahl_Reiter.Value = 2
        Stunde.TabControl1.SelectedTab = Stunde.TabPage_Reitstunde
        Paarung_buchen(Stunde.Button_RS_Hinzufügen, Anna, Comet)
        Stunde.ToolStripButton_Speichern.PerformClick()

        Dim Board As New CRM.Pferde_Training_Lot_Board
        Dim Meldungen = Dialoge.Bedienen(Sub()
                                             Board.Show()
                                             Board.ComboBox_Trainer.SelectedValue = Tina
                                             Board.DateTimePicker1.Value = New Date(2025, 6, 4)
                                         End Sub)
        Assert.Empty(Meldungen)
        Dim Karte = Karten(Board.TableLayoutPanel_Belegungen).Single(Function(k) k.PferdID = Fuego)
        Assert.Equal(Training, Karte.Termin)
        Assert.Equal(2, Karte.LotNummer)
        Assert.Equal(Ben, Karte.ReiterID)
        ' Spalte 2 ist Lot 2; Zeile 1 der Administrator, Zeile 2 der zweite Reiter Ben
        Assert.Equal(2, Board.TableLayoutPanel_Belegungen.GetColumn(Karte))
        Assert.Equal(2, Board.TableLayoutPanel_Belegungen.GetRow(Karte))
        ' Am Tag davor steht Fuego nicht auf dem Board.
        Board.Button3.PerformClick()
        Assert.Empty(Karten(Board.TableLayoutPanel_Belegungen).Where(Function(k) k.PferdID = Fuego))

        Dim Wochenboard As New CRM.Reitstunden_Board
        Meldungen = Dialoge.Bedienen(Sub()
                                         Wochenboard.Show()
                                         Wochenboard.ComboBox_Trainer.SelectedIndex = 0
                                         Wochenboard.DateTimePicker1.Value = New Date(2025, 6, 3)
                                     End Sub)
        Assert.Empty(Meldungen)
        Dim Tafel = Wochenboard.TableLayoutPanel_Belegungen
        Dim Stundenfeld = Tafel.Controls.OfType(Of CRM.Reitstunden_Board_Control)().Single()
        Assert.Equal(Reitstunde, Stundenfeld.Termin)
        ' Donnerstag ist Spalte 3, deren Kopf den 05.06.2025 zeigt
        Assert.Equal(3, Tafel.GetColumn(Stundenfeld))
        Dim Kopf = Karten(Tafel).Single(Function(k) Tafel.GetColumn(k) = 3 And Tafel.GetRow(k) = 0)
        Assert.Equal("Donnerstag", Kopf.Pferdename)
        Assert.Equal("05.06.2025", Kopf.Bemerkung)
        Dim Belegung = Stundenfeld.TableLayoutPanel_Reitstunde.Controls.OfType(Of CRM.Reitstunden_Belegung_Control)().Single()
        Dim Felder = Belegung.TableLayoutPanel_Reitstunde_Belegung.Controls.OfType(Of CRM.Reitstunden_Label_Control)().ToList()
        Assert.Contains(Felder, Function(f) f.Status = 0 And f.PferdID = Anna)
        Assert.Contains(Felder, Function(f) f.Status = 2 And f.PferdID = Comet)
    End Sub

End Class
