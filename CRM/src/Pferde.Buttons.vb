' Handlers for a horse record form's toolbar buttons, buttons, grid double-clicks and menu items.
' Each one reads the form's ID_Kontakt and Kontakt_ID fields or control values, then does one of
' three things. It deletes the Kontakt row through the shared conn and cmd fields, opens another
' window (the single MDI-held contact, stall and calendar windows, or new appointment, medication,
' memo and reminder windows), or hands a report maker to a ReportDocument shown in a
' Drucken_Vorschau window. New appointments follow one order: Show, NeuerTermin, fill the fields,
' link the appointment to the horse through Kontakt_Zuweisung with NeuTermin.Get_ID(), then call
' TerminKontakte. The breeding tabs depend on the Pensionspferd field and the gender combo index.
Imports MySql.Data.MySqlClient
Imports ReportPrinting

Partial Public Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    '###############################################

    Private Sub ToolStripButton_Löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click

        ' Character 43 of the rights string gates deleting; "N" denies, and any other value lets
        ' the user go on.
        If MDI.RechteString(43) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' conn and cmd are shared form fields, so the connection string and binding are set
            ' again before each use; answering No to the prompt leaves them set but unopened.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            '-------------------------------------
            If MsgBox("Wollen Sie den ausgewählten Datensatz wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Try
                conn.Open()
                cmd.CommandText = "delete from Kontakt where ID_Kontakt = @ID_Kontakt"
                ' Clearing is needed because the shared command may still carry parameters from an
                ' earlier query, which would otherwise stay on it next to @ID_Kontakt.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
                ' ExecuteNonQuery returns the affected row count, despite the variable name; 0
                ' means no row had that ID, and then no message is shown.
                Dim ErrCode As Integer = cmd.ExecuteNonQuery()
                If ErrCode > 0 Then
                    MsgBox("Datensatz wurde gelöscht")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: LöschenKontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                ' The connection is closed whether the delete succeeded or threw, and the list
                ' reload below runs in both cases.
                conn.Close()
            End Try
            '-------------------------------------
            LadePferdeListe(0)
        End If

    End Sub

    '###############################################

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Memo_neu.Click

        ' Character 44 of the rights string gates creating a memo.
        If MDI.RechteString(44) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The notes tab is selected first, so the memo list reloaded after the dialog is the
            ' one in view.
            TabControl2.SelectedTab = TabPage_Notizen
            Dim Memo As New Memos
            Memo.ID_Kontakt = ID_Kontakt
            Memo.Kontakt_ID = Kontakt_ID
            ' ShowDialog blocks, so LoadMemo on the next line runs only after the memo dialog is
            ' closed, with the current Memoauswahl filter.
            Memo.ShowDialog()
            LoadMemo(CInt(ID_Kontakt), CInt(Kontakt_ID), Memoauswahl)
        End If

    End Sub

    '###############################################

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The label's Tag carries the stall ID; a Tag that is not above 0 opens nothing.
        If Label_Boxenname.Tag > 0 Then
            ' The stall window is a single MDI-held instance, so it receives the ID before it is
            ' shown in this form's dock panel.
            MDI.Pferde_Boxen.id(CInt(Label_Boxenname.Tag))
            MDI.Pferde_Boxen.Show(Me.DockPanel)
        End If
    End Sub

    '###############################################

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The smith's ID is read before the Text check; an empty combo text exits before the ID is
        ' used. The call order below (id, Show, KontaktDetails) is the same in all four contact
        ' buttons.
        ID_Kontakt1 = CStr(ComboBox_Schmied.SelectedValue)
        If ComboBox_Schmied.Text = String.Empty Then
            Exit Sub
        Else
            MDI.Kontakt.id(CInt(ID_Kontakt1))
            MDI.Kontakt.Show(DockPanel)
            MDI.Kontakt.KontaktDetails()
        End If
    End Sub

    '###############################################

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Same sequence as the smith button, using ComboBox_TA.
        ID_Kontakt1 = CStr(ComboBox_TA.SelectedValue)
        If ComboBox_TA.Text = String.Empty Then
            Exit Sub
        Else
            MDI.Kontakt.id(CInt(ID_Kontakt1))
            MDI.Kontakt.Show(DockPanel)
            MDI.Kontakt.KontaktDetails()
        End If
    End Sub

    '###############################################

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same sequence, using the owner combo.
        ID_Kontakt1 = CStr(ComboBox_Besitzer.SelectedValue)
        If ComboBox_Besitzer.Text = String.Empty Then
            Exit Sub
        Else
            MDI.Kontakt.id(CInt(ID_Kontakt1))
            MDI.Kontakt.Show(DockPanel)
            MDI.Kontakt.KontaktDetails()
        End If
    End Sub

    '###############################################

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Same sequence, using the breeder combo.
        ID_Kontakt1 = CStr(ComboBox_Zuechter.SelectedValue)
        If ComboBox_Zuechter.Text = String.Empty Then
            Exit Sub
        Else
            MDI.Kontakt.id(CInt(ID_Kontakt1))
            MDI.Kontakt.Show(DockPanel)
            MDI.Kontakt.KontaktDetails()
        End If
    End Sub

    '###############################################

    Private Sub DataGridView_Medikation_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Bestandsbuch.CellDoubleClick

        ' The ID starts at 0. A failed conversion in the Try leaves it at 0, so the Catch also
        ' exits. A cell value "17" opens record 17, while an empty cell makes CInt("") throw and
        ' the handler returns.
        Dim MedikationsID As Integer

        Try
            MedikationsID = CInt(DataGrid_Bestandsbuch.CurrentRow.Cells(0).Value.ToString)
            If MedikationsID = 0 Then
                Exit Sub
            End If
        Catch
            If MedikationsID = 0 Then
                Exit Sub
            End If
        End Try

        ' DBconnect is called before id and LadeMediDetails. The dialog is then shaped into a
        ' narrower view: the save button ends up hidden, panel 1 is collapsed, the width is 595
        ' and the splitter is at 142.
        Dim Medi As New Medikation
        Medi.DBconnect()
        Medi.id(MedikationsID)
        Medi.ButKontaktSpeichern.Enabled = True
        Medi.LadeMediDetails(MedikationsID)
        Medi.SplitContainer2.Panel1Collapsed = True
        Medi.ButKontaktSpeichern.Visible = False
        Medi.Width = 595
        Medi.SplitContainer1.SplitterDistance = 142
        ' The title takes column 2 of the clicked row, while the ID comes from column 0.
        Medi.Text = "Medikation - " & DataGrid_Bestandsbuch.CurrentRow.Cells(2).Value.ToString
        Medi.ShowDialog()

    End Sub

    '###############################################

    Private Sub ComboBox_Geschlecht_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Geschlecht.SelectedIndexChanged
        ' Every gender change re-evaluates which breeding tabs are shown.
        SetPferdeTabs()
    End Sub


    '###############################################

    Private Function SetPferdeTabs()

        ' When Pensionspferd is "J", both breeding tabs are removed whatever the gender, and the
        ' Deckliste menu item keeps its current enabled state.
        If Pensionspferd = "J" Then
            TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Hengst)
            TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Stuten)
        Else
            ' Index 0 shows the Hengst tab and enables the Deckliste menu. Index 1 shows the
            ' Stuten tab instead. Index 2 removes both. Any other index, such as -1 with nothing
            ' selected, changes nothing.
            Select Case ComboBox_Geschlecht.SelectedIndex
                Case 0
                    TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Stuten)
                    ' Insert at 1 places the breeding tab right after the first tab page.
                    TabControl1.TabPages.Insert(1, TabPage_Zuchtdaten_Hengst)
                    DecklisteToolStripMenuItem.Enabled = True
                Case 1
                    TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Hengst)
                    TabControl1.TabPages.Insert(1, TabPage_Zuchtdaten_Stuten)
                    DecklisteToolStripMenuItem.Enabled = False
                Case 2
                    TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Hengst)
                    TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Stuten)
                    DecklisteToolStripMenuItem.Enabled = False
            End Select
        End If

    End Function

    '###############################################

    Private Sub CheckBox_Trächtig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Trächtig.CheckedChanged

        ' Both branches call Pferd_Rosse and then Pferd_Besamen; only the enabled state differs:
        ' checked enables the Trächtig box and disables the nächste Rosse box, unchecked the
        ' reverse.
        If CheckBox_Trächtig.Checked = True Then
            GroupBox_Trächtig.Enabled = True
            GroupBox_nächste_Rosse.Enabled = False
            Pferd_Rosse()
            Pferd_Besamen()
        Else
            GroupBox_Trächtig.Enabled = False
            GroupBox_nächste_Rosse.Enabled = True
            Pferd_Rosse()
            Pferd_Besamen()
        End If

    End Sub

    '###############################################

    Private Sub Button_Impfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Impfen.Click

        ' The next vaccination appointment's ID sits in the label's Tag. A Tag of Nothing converts
        ' to 0 and exits, and a non-numeric Tag throws, leaving 0, so the Catch exits too.
        Dim ImpfTerminID As Integer
        Dim NeuTermin As Termine

        Try
            ImpfTerminID = CInt(Label_nächster_Impftermin.Tag)
            If ImpfTerminID = 0 Then
                Exit Sub
            End If
        Catch
            If ImpfTerminID = 0 Then
                Exit Sub
            End If
        End Try

        ' Each click creates a new undocked, non-modal Termine window; the details are loaded
        ' after Show.
        NeuTermin = New Termine
        NeuTermin.Dock = DockStyle.None
        NeuTermin.BringToFront()
        NeuTermin.Show()
        NeuTermin.LadeTermindetails(ImpfTerminID)

    End Sub

    '###############################################

    Private Sub Button_Wurmkur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Wurmkur.Click

        ' Same ID check as the vaccination button, reading Label_nächste_Wurmkur.Tag.
        Dim WurmTerminID As Integer
        Dim NeuTermin As Termine

        Try
            WurmTerminID = CInt(Label_nächste_Wurmkur.Tag)
            If WurmTerminID = 0 Then Exit Sub
        Catch
            If WurmTerminID = 0 Then
                Exit Sub
            End If
        End Try

        NeuTermin = New Termine
        NeuTermin.Dock = DockStyle.None
        NeuTermin.BringToFront()
        NeuTermin.Show()
        NeuTermin.LadeTermindetails(WurmTerminID)

    End Sub

    '###############################################

    Private Sub Button_Schmied_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Schmied.Click

        ' Same ID check, reading Label_nächster_Schmiedtermin.Tag.
        Dim SchmiedTerminID As Integer
        Dim NeuTermin As Termine

        Try
            SchmiedTerminID = CInt(Label_nächster_Schmiedtermin.Tag)
            If SchmiedTerminID = 0 Then Exit Sub
        Catch
            If SchmiedTerminID = 0 Then
                Exit Sub
            End If
        End Try

        NeuTermin = New Termine
        NeuTermin.Dock = DockStyle.None
        NeuTermin.BringToFront()
        NeuTermin.Show()
        NeuTermin.LadeTermindetails(SchmiedTerminID)

    End Sub

    '###############################################

    Private Sub Button_Neuer_Abfohltermin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Neuer_Abfohltermin.Click

        'Neuer Abfohltermin
        Try
            ' CDate on Label_Abfohltermin.Text throws when the label holds no date, which sends
            ' control to the Catch and its today-based fallback.
            MDI.Kalender.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
            MDI.Kalender.Lade_Termine(MDI.Kalender.Calendar_View)
            MDI.Kalender.MonthCalendar_Auswahl.SetSelectionRange(CDate(Label_Abfohltermin.Text), CDate(Label_Abfohltermin.Text))

            ' The subject, date, all-day flag and type are set only after NeuerTermin has run, and
            ' Get_ID is read after that for the link.
            Dim NeuTermin As New Termine
            NeuTermin.Text = "Möglicher Abfohltermin von " & Text_Pferdenamen.Text
            NeuTermin.Dock = DockStyle.None
            NeuTermin.BringToFront()
            NeuTermin.Show()
            NeuTermin.NeuerTermin()
            NeuTermin.TextTerminBetreff.Text = "Möglicher Abfohltermin von " & Text_Pferdenamen.Text
            NeuTermin.DateTermin.Value = CDate(Label_Abfohltermin.Text)
            NeuTermin.CheckBoxGanztags.Checked = True
            ' This path presets type value 5; the fallback path leaves the type unset.
            NeuTermin.ComboBox_Terminart.SelectedValue = 5

            ' Linking order: DBconnect, then Kontakttabelle with the appointment tables and the
            ' new ID, then Zuweisung with this horse's ID_Kontakt.
            Dim Zuweisung As New Kontakt_Zuweisung
            Zuweisung.DBconnect()
            Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", NeuTermin.Get_ID())
            Zuweisung.Zuweisung(CInt(ID_Kontakt))
            NeuTermin.TerminKontakte()
        Catch ex As Exception
            ' Any exception in the Try lands here, not only a missing date. The fallback repeats
            ' the same steps with today's date instead of the label date.
            MessageBox.Show("Das Abfohldatum konnte wegen des fehlenden Besamungstermins nicht automatisch ermittelt werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                MDI.Kalender.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
                MDI.Kalender.Lade_Termine(MDI.Kalender.Calendar_View)
                MDI.Kalender.MonthCalendar_Auswahl.SetSelectionRange(Date.Today, Date.Today)
                Dim NeuTermin As New Termine
                NeuTermin.Text = "Möglicher Abfohltermin von " & Text_Pferdenamen.Text
                NeuTermin.Dock = DockStyle.None
                NeuTermin.BringToFront()
                NeuTermin.Show()
                NeuTermin.NeuerTermin()
                NeuTermin.TextTerminBetreff.Text = "Möglicher Abfohltermin von " & Text_Pferdenamen.Text
                ' Today's date passes through its short string form and back, giving today at
                ' midnight.
                NeuTermin.DateTermin.Value = CDate(Date.Today.ToShortDateString)
                NeuTermin.CheckBoxGanztags.Checked = True
                Dim Zuweisung As New Kontakt_Zuweisung
                Zuweisung.DBconnect()
                Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", NeuTermin.Get_ID())
                Zuweisung.Zuweisung(CInt(ID_Kontakt))
                NeuTermin.TerminKontakte()
            Catch ex1 As Exception
                ' Reached only when the fallback itself fails.
                MessageBox.Show(ex1.Message, "Fehler: Pferde_Eintragung_Abfohltermin_ohne_Besamung  ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End Try

    End Sub

    '###############################################

    Private Sub Button_Neue_Rosse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Neue_Rosse.Click

        'Neue Rosse
        Try

            ' Same flow as the foaling button, using Label_nächste_Rosse; an unparsable label text
            ' jumps to the Catch.
            MDI.Kalender.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
            MDI.Kalender.Lade_Termine(MDI.Kalender.Calendar_View)
            MDI.Kalender.MonthCalendar_Auswahl.SetSelectionRange(CDate(Label_nächste_Rosse.Text), CDate(Label_nächste_Rosse.Text))

            Dim NeuTermin As New Termine
            NeuTermin.Text = "Möglicher Rossetermin von " & Text_Pferdenamen.Text
            NeuTermin.Dock = DockStyle.None
            NeuTermin.BringToFront()
            NeuTermin.Show()
            NeuTermin.NeuerTermin()
            NeuTermin.TextTerminBetreff.Text = "Möglicher Rossetermin von " & Text_Pferdenamen.Text
            NeuTermin.DateTermin.Value = CDate(Label_nächste_Rosse.Text)
            ' AddDays(0) makes the end date equal the start, so the appointment covers one day.
            NeuTermin.DateTerminEnde.Value = CDate(Label_nächste_Rosse.Text).AddDays(0)
            NeuTermin.CheckBoxGanztags.Checked = True
            ' Heat appointments use type value 4 in both this path and the fallback.
            NeuTermin.ComboBox_Terminart.SelectedValue = 4

            Dim Zuweisung As New Kontakt_Zuweisung
            ' This path calls Kontakttabelle without a preceding DBconnect on the
            ' Kontakt_Zuweisung.
            Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", NeuTermin.Get_ID())
            Zuweisung.Zuweisung(CInt(ID_Kontakt))
            NeuTermin.TerminKontakte()

        Catch ex As Exception
            ' Any exception routes here. The fallback neither shows nor moves the calendar; it
            ' creates a today-dated type-4 appointment.
            MessageBox.Show("Dies ist der erste Rossetermin für diese Stute!", "EquusCRM - Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                Dim Termin As New Termine
                Termin.Text = "Möglicher Rossetermin von " & Text_Pferdenamen.Text
                Termin.Dock = DockStyle.None
                Termin.BringToFront()
                Termin.Show()
                Termin.NeuerTermin()
                Termin.TextTerminBetreff.Text = "Möglicher Rossetermin von " & Text_Pferdenamen.Text
                Termin.DateTermin.Value = Date.Today
                Termin.DateTerminEnde.Value = Date.Today.AddDays(0)
                Termin.CheckBoxGanztags.Checked = True
                Termin.ComboBox_Terminart.SelectedValue = 4

                Dim Zuweisung As New Kontakt_Zuweisung
                Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", Termin.Get_ID())
                Zuweisung.Zuweisung(CInt(ID_Kontakt))
                Termin.TerminKontakte()

            Catch ex1 As Exception
                ' Shown only when the fallback itself throws.
                MessageBox.Show(ex1.Message, "Fehler: Pferde_Eintragung_erster_Rossetermin  ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End Try

    End Sub

    '###############################################

    Private Sub Button_Anzeigen_Deckliste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Anzeigen_Deckliste.Click
        ' Display goes through Pferd_Deckliste, while printing reads the date pickers directly.
        Pferd_Deckliste()
    End Sub

    '###############################################

    Private Sub Button_Deckliste_drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Deckliste_drucken.Click

        ' Deckliste ausdrucken
        Dim Drucker_Deckliste As New Drucken_Deckliste
        ' The report maker gets the horse ID and the picker dates with their time part dropped by
        ' .Date. It is then attached to ReportDocument_Deckliste, which both the print dialog and
        ' the preview use.
        Drucker_Deckliste.ID_Kontakt = CInt(ID_Kontakt)
        Drucker_Deckliste.Datum_Anfang = DateTimePicker_Von_Deckliste.Value.Date
        Drucker_Deckliste.Datum_Ende = DateTimePicker_Bis_Deckliste.Value.Date
        ReportDocument_Deckliste.ReportMaker = Drucker_Deckliste

        ' The preview opens as a document in the main dock panel; print dialog and preview control
        ' share one document object.
        Dim frm As New Drucken_Vorschau
        frm.PrintDialog_Vorschau.Document = ReportDocument_Deckliste
        frm.PrintPreviewControl_Vorschau.Document = ReportDocument_Deckliste
        frm.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

    End Sub

    '###############################################

    Private Sub PferdekarteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PferdekarteToolStripMenuItem.Click

        ' Pferdekarte ausdrucken: der Dialog wählt die Abschnitte und zeigt die Vorschau
        Dim Drucker_Karte As New Drucken_Pferdekarte_Auswahl
        ' The selection dialog receives the owner and breeder IDs via Auswahl_ID as strings and
        ' the gender index as text, so index 1 becomes "1". Pensionspferd here comes from the
        ' checkbox as a Boolean, not from the "J" field.
        Drucker_Karte.ID_Kontakt = CInt(ID_Kontakt)
        Drucker_Karte.ID_Besitzer = CStr(Auswahl_ID(ComboBox_Besitzer))
        Drucker_Karte.ID_Züchter = CStr(Auswahl_ID(ComboBox_Zuechter))
        Drucker_Karte.PferdGeschlecht = CStr(ComboBox_Geschlecht.SelectedIndex)
        Drucker_Karte.Pferdebemerkung = RichTextKontaktBemerkung.Text
        Drucker_Karte.Pensionspferd = CheckBox_Pensionspferd.Checked
        Drucker_Karte.ShowDialog()

    End Sub

    '###############################################

    Private Sub MedikationenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedikationenToolStripMenuItem.Click

        ' Medikation ausdrucken
        Dim Drucker_Medi As New Drucken_Medikation_Pferd
        ' Only the horse ID is passed to the medication report.
        Drucker_Medi.ID_Kontakt = CInt(ID_Kontakt)
        ReportDocument_Medikationen.ReportMaker = Drucker_Medi

        Dim frm As New Drucken_Vorschau
        frm.PrintDialog_Vorschau.Document = ReportDocument_Medikationen
        frm.PrintPreviewControl_Vorschau.Document = ReportDocument_Medikationen
        frm.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

    End Sub

    '###############################################

    Private Sub ToolStripButton_Wiedervorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Wiedervorlage.Click

        ' With ID_Kontakt at 0, no reminder is created.
        If ID_Kontakt = 0 Then Exit Sub
        Dim WVdlg As New Wiedervorlage_Neu
        WVdlg.DBconnect()
        ' DBconnect and NeueWV run before the title and type are set. The title joins name and
        ' life number, as "Name - Number". WVTyp 4 and the horse ID tie the reminder to this
        ' record.
        WVdlg.NeueWV()
        WVdlg.WV_Titel = Text_Pferdenamen.Text & " - " & Text_Lebensnummer.Text
        WVdlg.WVTyp = 4
        WVdlg.WVTyp_ID = CInt(ID_Kontakt)
        WVdlg.Text = "Neue Wiedervorlage von " & Text_Pferdenamen.Text & " - " & Text_Lebensnummer.Text
        WVdlg.ShowDialog()
        ' After the modal dialog closes, the MDI-held reminder overview reloads.
        MDI.Übersicht_Wiedervorlage.LadeWiedevorlageÜbersicht()

    End Sub

    '###############################################

    Private Sub AlleTrächtigenStutenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleTrächtigenStutenToolStripMenuItem.Click

        'Tage bis Abfohltermin
        Dim Drucker_Tr_Stuten As New Drucken_Tr_Stuten
        ' Unlike the other reports, no horse ID or date range is passed to this report maker.
        ReportDocument_Tr_Stuten.ReportMaker = Drucker_Tr_Stuten

        Dim frm As New Drucken_Vorschau
        frm.PrintDialog_Vorschau.Document = ReportDocument_Tr_Stuten
        frm.PrintPreviewControl_Vorschau.Document = ReportDocument_Tr_Stuten
        frm.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

    End Sub

    '###############################################

    Private Sub DecklisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecklisteToolStripMenuItem.Click

        ' Deckliste ausdrucken
        Dim Drucker_Deckliste As New Drucken_Deckliste
        ' Same steps as Button_Deckliste_drucken_Click, using the same date pickers.
        Drucker_Deckliste.ID_Kontakt = CInt(ID_Kontakt)
        Drucker_Deckliste.Datum_Anfang = DateTimePicker_Von_Deckliste.Value.Date
        Drucker_Deckliste.Datum_Ende = DateTimePicker_Bis_Deckliste.Value.Date
        ReportDocument_Deckliste.ReportMaker = Drucker_Deckliste

        Dim frm As New Drucken_Vorschau
        frm.PrintDialog_Vorschau.Document = ReportDocument_Deckliste
        frm.PrintPreviewControl_Vorschau.Document = ReportDocument_Deckliste
        frm.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

    End Sub

    '###############################################

    Private Sub DataGridView_Besamungen_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Besamungen.CellDoubleClick

        ' The same zero-or-failure exit as the medication grid, but the ID comes from column 0 of
        ' the insemination grid.
        Dim MedikationsID As Integer
        Dim Medi As Termine_Besamung

        Try
            MedikationsID = CInt(DataGridView_Besamungen.CurrentRow.Cells(0).Value.ToString)
            If MedikationsID = 0 Then Exit Sub
        Catch
            If MedikationsID = 0 Then
                Exit Sub
            End If
        End Try

        ' A new non-modal Termine_Besamung window loads its details after Show, and the grid
        ' selection is then cleared.
        Medi = New Termine_Besamung
        Medi.Dock = DockStyle.None
        Medi.BringToFront()
        Medi.Show()
        Medi.LadeBesamungsdetails(MedikationsID)
        DataGridView_Besamungen.ClearSelection()

    End Sub

    '###############################################

    Private Sub BoxenschildToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxenschildToolStripMenuItem.Click

        ' Boxenschild: der Dialog wählt die Angaben und zeigt die Vorschau
        Dim Drucker_Karte As New Drucken_Boxenschild_Auswahl
        ' The dialog receives the owner, smith and TA IDs as strings from their combos.
        Drucker_Karte.ID_Kontakt = CInt(ID_Kontakt)
        Drucker_Karte.ID_Besitzer = CStr(Auswahl_ID(ComboBox_Besitzer))
        Drucker_Karte.ID_Schmied = CStr(Auswahl_ID(ComboBox_Schmied))
        Drucker_Karte.ID_TA = CStr(Auswahl_ID(ComboBox_TA))
        Drucker_Karte.ShowDialog()

    End Sub

    '###############################################

    Private Sub ToolStripButton_neu_Termin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_neu_Termin.Click

        ' A plain appointment: no date, type or subject is preset, but it is linked to the horse
        ' in the same way as the others.
        Dim NeuTermin As New Termine
        NeuTermin.Text = "Neur Termin für " & Text_Pferdenamen.Text & ""
        NeuTermin.Dock = DockStyle.None
        NeuTermin.BringToFront()
        NeuTermin.Show()
        NeuTermin.NeuerTermin()

        Dim Zuweisung As New Kontakt_Zuweisung
        Zuweisung.DBconnect()
        Zuweisung.Kontakttabelle("Termine", "Kontakt_Termine", "ID_Termine", "ID_Termine", NeuTermin.Get_ID())
        Zuweisung.Zuweisung(CInt(ID_Kontakt))
        NeuTermin.TerminKontakte()

    End Sub

    '###############################################

End Class    ' Form
