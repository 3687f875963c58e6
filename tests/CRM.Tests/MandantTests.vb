''' <summary>
''' Datei > Mandant verwalten: die Firmendaten samt Briefkopf werden gespeichert und nach dem Dialog
''' ins Hauptfenster geladen; die Auswahllisten bekommen Einträge, die sich umbenennen und löschen lassen.
''' </summary>
Public Class MandantTests

    ''' <summary>
    ''' Testumgebung.Vorbereiten runs before each test of this class.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>Antwort für eine Eingabe (InputBox): trägt den Text ein und bestätigt</summary>
    Friend Shared Function Eingabe(ByVal Text As String) As Action(Of Form)
        ' Answers an input prompt by writing into the first TextBox of the window and then
        ' pressing OK.
        Return Sub(Fenster)
                   Fenster.Controls.OfType(Of TextBox).First().Text = Text
                   Dialoge.Knopf("OK")(Fenster)
               End Sub
    End Function

    ''' <summary>Füllt den Dialog aus, wählt den Briefkopf, speichert und schließt</summary>
    Private Shared Sub Ausfüllen(ByVal Firmendaten As CRM.Mandant, ByVal Briefkopf As String)
        Firmendaten.TextBox_Firma.Text = "Reitstall Sonnenhof"
        Firmendaten.Text_Ort.Text = "Celle"
        Firmendaten.TextBox_IBAN.Text = "DE02120300000000202051"
        Firmendaten.NumericUpDown_Email_Intervall.Value = 7
        Firmendaten.NumericUpDown_Netto_Tage.Value = 30
        Firmendaten.CheckBox_OnlineUpdate.Checked = True
        Firmendaten.ComboBox_RK_MwSt.Text = "7"
        Firmendaten.TextBox_Preis_Reitstunde.Text = "12,5"
        Firmendaten.TextBox_SK_Ausbildung.Text = "8400"
        ' The header button sits on the graphics tab. The file dialog it opens is answered by the
        ' caller's handler, and the chosen image is stored when ButÄndern saves.
        Firmendaten.TabControl1.SelectedTab = Firmendaten.TabPage_Vorlagen_Grafik
        Firmendaten.Button_Dokument_Header.PerformClick()
        Firmendaten.ButÄndern.PerformClick()
        Firmendaten.Butt_Schließen.PerformClick()
    End Sub

    <Fact>
    Public Sub Firmendaten_werden_gespeichert_und_ins_Hauptfenster_geladen()
        ' A 40 × 10 PNG with a unique name is created in the temp folder. Its width of 40 is
        ' checked later in the main window and in the reopened dialog, and the file is deleted in
        ' Finally.
        Dim Briefkopf As String = IO.Path.Combine(IO.Path.GetTempPath(), "Briefkopf_" & Guid.NewGuid.ToString("N") & ".png")
        Using Bild As New Bitmap(40, 10)
            Bild.Save(Briefkopf, Imaging.ImageFormat.Png)
        End Using
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            Try
                ' Der Menüeintrag zeigt den Dialog und lädt danach die Firmendaten ins Hauptfenster
                Dim Titel = Dialoge.Bedienen(Sub() Hauptfenster.MandantVerwaltenToolStripMenuItem.PerformClick(),
                    Sub(Fenster)
                        Dim Firmendaten = TryCast(Fenster, CRM.Mandant)
                        If Firmendaten Is Nothing Then
                            ' Any window that is not a Mandant, here the file dialog, receives the
                            ' image path.
                            Dialoge.Datei(Briefkopf)(Fenster)
                            Return
                        End If
                        Ausfüllen(Firmendaten, Briefkopf)
                    End Sub)
                ' The windows appear in this order: the company-data dialog first, then the file
                ' dialog, then a window titled "Mandant".
                Assert.Equal({"Firmendaten konfigurieren", "Open", "Mandant"}, Titel)

                Assert.Equal("Reitstall Sonnenhof", Hauptfenster.Firma)
                Assert.Equal("Celle", Hauptfenster.Ort)
                Assert.Equal("DE02120300000000202051", Hauptfenster.IBAN)
                ' The e-mail interval is set in minutes and stored as a timer interval in
                ' milliseconds: 7 × 60000.
                Assert.Equal(7 * 60000, Hauptfenster.tEmail.Interval)
                Assert.Equal("30", Hauptfenster.Netto_Tage)
                Assert.Equal("J", Hauptfenster.Onlineupdate)
                Assert.Equal("7", Hauptfenster.MWST_RK)
                ' The lesson price "12,5" is loaded with two decimals as "12,50".
                Assert.Equal("12,50", Hauptfenster.Preis_RS)
                Assert.Equal("8400", Hauptfenster.SK_Ausbildung)
                Assert.Equal(40, New CRM.Drucken_Grafiken().LadeBild_Header().Width)

                ' Wieder geöffnet zeigt der Dialog die gespeicherten Werte
                Using Firmendaten As New CRM.Mandant
                    Firmendaten.Show()
                    Assert.Equal("Reitstall Sonnenhof", Firmendaten.TextBox_Firma.Text)
                    Assert.Equal(7D, Firmendaten.NumericUpDown_Email_Intervall.Value)
                    Assert.True(Firmendaten.CheckBox_OnlineUpdate.Checked)
                    Assert.False(Firmendaten.CheckBox_Blanko_Print_Header.Checked)
                    Assert.Equal("7", Firmendaten.ComboBox_RK_MwSt.Text)
                    Assert.Equal(40, Firmendaten.PictureBox_header.Image.Width)
                    ' Without Multimandant the tenant selector stays hidden.
                    Assert.False(Firmendaten.ComboBox_Mandant.Visible)
                End Using
            Finally
                AnmeldungTests.Schliessen(Hauptfenster)
                IO.File.Delete(Briefkopf)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Auswahlliste_Eintrag_neu_umbenennen_loeschen()
        Using DB = Testdatenbank.SQLite()
            Using Firmendaten As New CRM.Mandant
                Firmendaten.Show()
                ' Choosing "Zahlarten" lists the Rechnung_Zahlart entries. The new entry is
                ' appended at index Anzahl, the row count before adding.
                Firmendaten.ComboBox_Auswahl.SelectedItem = "Zahlarten"
                Dim Liste As DataGridView = Firmendaten.DataGridView_Auswahl
                Dim Anzahl As Integer = Liste.Rows.Count

                Dialoge.Bedienen(Sub() Firmendaten.NeuToolStripMenuItem.PerformClick(), Eingabe("Ratenzahlung"))
                Assert.Equal(Anzahl + 1, Liste.Rows.Count)
                Assert.Equal("Ratenzahlung", Liste.Rows(Anzahl).Cells(1).Value)

                Liste.CurrentCell = Liste.Rows(Anzahl).Cells(1)
                ' Renaming is checked in the database as well, so the count of 1 shows the row was
                ' renamed in place.
                Dialoge.Bedienen(Sub() Firmendaten.UmbenennenToolStripMenuItem.PerformClick(), Eingabe("Teilzahlung"))
                Assert.Equal("Teilzahlung", Liste.Rows(Anzahl).Cells(1).Value)
                Assert.Equal(1L, SQL("SELECT count(*) FROM Rechnung_Zahlart WHERE Zahlart = 'Teilzahlung'"))

                Liste.CurrentCell = Liste.Rows(Anzahl).Cells(1)
                Dialoge.Bedienen(Sub() Firmendaten.LöschenToolStripMenuItem.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
                Assert.Equal(Anzahl, Liste.Rows.Count)
                Assert.Equal(0L, SQL("SELECT count(*) FROM Rechnung_Zahlart WHERE Zahlart = 'Teilzahlung'"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Mit_mehreren_Mandanten_wird_ein_zweiter_angelegt_und_getrennt_gespeichert()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            ' Wie MDI_Load mit dem Plugin 902
            Hauptfenster.Multimandant = True
            Try
                Using Firmendaten As New CRM.Mandant
                    Firmendaten.Show()
                    Assert.True(Firmendaten.ComboBox_Mandant.Visible)
                    ' A second tenant is added with the default name "Neuer Mandant". Its company
                    ' name is changed and then saved.
                    Firmendaten.Button_M_neu.PerformClick()
                    Assert.Equal(2, Firmendaten.ComboBox_Mandant.Items.Count)
                    Assert.Equal("Neuer Mandant", Firmendaten.TextBox_Firma.Text)
                    Firmendaten.TextBox_Firma.Text = "Reitschule Sonnenhof"
                    Dialoge.Bedienen(Sub() Firmendaten.ButÄndern.PerformClick())
                End Using
                ' Loading tenant 2 shows the new name, while tenant 1 still has an empty company
                ' name, so the save reached only tenant 2.
                Hauptfenster.LadeMandantVariablen(2)
                Assert.Equal("Reitschule Sonnenhof", Hauptfenster.Firma)
                Hauptfenster.LadeMandantVariablen(1)
                Assert.Equal("", Hauptfenster.Firma)
            Finally
                AnmeldungTests.Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

End Class
