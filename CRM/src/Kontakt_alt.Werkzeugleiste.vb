' Event handlers for the contact form's toolbar, menus and grids. A new-contact entry is started
' after a rights check, the splitter position is saved, a follow-up is created for the current
' contact, four report previews are opened, and loan appointments are opened from a grid. The
' handlers share the form's contact ID fields and report documents. Every print handler sets a
' layout on a report document, hands that same document to a new preview window and docks the
' window in the main view.
Imports MySql.Data.MySqlClient
Imports System.Data.SQLite
Partial Public Class Kontakt_alt
    Inherits Kontakt_Basis

    Private Sub ButtHinzufügenKontakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtHinzufügenKontakt.Click

        ' The rights entry at position 18 holds "N" when the user may not add contacts; in that
        ' case the form is left as it was.
        If MDI.RechteString(18) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The first tab is shown so the cleared fields below are visible.
        TabControl1.SelectedIndex = 0

        TextKontaktnummer.Text = Kontakt_ID

        KontaktStatusFlag = False 'Kontakt existiert nicht
        ' Change is swapped for Save, matching the flag that marks the contact as not yet stored.
        ToolStripButton_Ändern.Visible = False
        ToolStripSeparator2.Visible = False

        ToolStripButton_Speichern.Visible = True
        ToolStripSeparator1.Visible = True

        ToolStripButton_Speichern.Enabled = True
        ' New memos are disabled while the contact is unsaved.
        ToolStripButton_Memo_neu.Enabled = False

        CheckBoxPersonen.Checked = False
        CheckBoxPersonen.Enabled = False

        ' The company, address and category fields are disabled but not cleared, so they keep the
        ' text of the contact shown before.
        TextFirma1.Enabled = False
        TextFirma2.Enabled = False

        TextStrasse.Enabled = False
        TextPLZ.Enabled = False
        TextOrt.Enabled = False

        ComboBox_Kontakt_Kategorie.Enabled = False

        ' Only the personal and contact fields are emptied, and they stay editable for the new
        ' entry.
        TextNachname.Text = String.Empty
        TextVorname.Text = String.Empty
        TextTelefon.Text = String.Empty
        TextTelefon2.Text = String.Empty
        TextHandy.Text = String.Empty

        TextEmail.Text = String.Empty
        TextEmail2.Text = String.Empty
        TextEmail3.Text = String.Empty
        TextHomepage.Text = String.Empty

        TextGeburtstag.Text = String.Empty

        RichTextKontaktBemerkung.Text = String.Empty

        TextNachname.Focus()

    End Sub

    Private Sub SplitContainer2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        ' This runs once the drag has set the new position, so the value saved is the final
        ' SplitterDistance.
        My.Settings.Kontakt_Splitter = SplitContainer2.SplitterDistance
        ' Saving on every move means the position is kept even if the settings are not saved
        ' elsewhere.
        My.Settings.Save()
    End Sub


    Private Sub RadioButton_Offene_Posten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Offene_Posten.CheckedChanged
        ' CheckedChanged fires when the button is turned on and again when it is turned off, so
        ' the list reloads both times.
        KontaktePosten()

    End Sub

    Private Sub RadioButton_Alle_Posten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripButton_Widervorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Widervorlage.Click

        Dim DB = New Wiedervorlage_Neu

        DB.DBconnect() 'verbindet mit der DB
        ' The connection is opened and NeueWV is called before the title, type and contact ID are
        ' set on the entry.
        Call DB.NeueWV

        DB.WV_Titel = TextVorname.Text & " " & TextNachname.Text
        DB.WVTyp = 1  'Kontakte
        DB.WVTyp_ID = ID_Kontakt
        DB.Text = "Neue Wiedervorlage von " & TextVorname.Text & " " & TextNachname.Text

        ' ShowDialog blocks until the follow-up window closes, so the overview reload afterwards
        ' includes any entry saved there.
        DB.ShowDialog()

        Übersicht_Wiedervorlage.LadeWiedevorlageÜbersicht()


    End Sub

    Private Sub OffenePostenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffenePostenToolStripMenuItem.Click
        Dim Drucklayout = New Drucken_Kontakte_offene_Posten

        ' The contact ID limits the report to this contact.
        Drucklayout.ID_Kontakt = ID_Kontakt
        ReportDocument_offene_Posten.ReportMaker = Drucklayout

        Dim Vorschau = New Drucken_Vorschau
        ' The dialog and the preview get the same document, so printing from the preview uses the
        ' same layout.
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_offene_Posten
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_offene_Posten
        ' The preview opens as a tabbed document in the main window's dock panel.
        Vorschau.Show(MDI.DockPanel_Standardansicht, Global.WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ErledigtePostenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErledigtePostenToolStripMenuItem.Click
        Dim Drucklayout = New Drucken_Kontakte_erledigte_Posten

        Drucklayout.ID_Kontakt = ID_Kontakt
        ReportDocument_erledigte_Posten.ReportMaker = Drucklayout

        Dim Vorschau = New Drucken_Vorschau
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_erledigte_Posten
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_erledigte_Posten
        Vorschau.Show(MDI.DockPanel_Standardansicht, Global.WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub KontaktkarteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KontaktkarteToolStripMenuItem.Click

        ' No contact ID is handed to this layout, unlike the two item reports.
        Dim Drucklayout = New Drucken_Kontaktkarte
        ReportDocument_Kontaktkarte.ReportMaker = Drucklayout

        Dim Vorschau = New Drucken_Vorschau
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_Kontaktkarte
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Kontaktkarte
        Vorschau.Show(MDI.DockPanel_Standardansicht, Global.WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub TelefonlisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelefonlisteToolStripMenuItem.Click
        Dim Drucklayout = New Drucken_Kontakt_Telefonliste
        ReportDocument_Telefonliste.ReportMaker = Drucklayout

        Dim Vorschau = New Drucken_Vorschau
        Vorschau.PrintDialog_Vorschau.Document = ReportDocument_Telefonliste
        Vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Telefonliste
        Vorschau.Show(MDI.DockPanel_Standardansicht, Global.WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub Kontakt_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


    End Sub

    Private Sub DataGridView_Leihpferde_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Leihpferde.CellDoubleClick
        Dim LeihTNR As Integer
        Try
            ' The loan number is read from the first cell. An empty cell makes ToString or CInt
            ' throw, so LeihTNR stays 0 and the catch exits. For example, "17" continues, while an
            ' empty cell or 0 stops here.
            LeihTNR = CInt(DataGridView_Leihpferde.CurrentRow.Cells(0).Value.ToString)
            If LeihTNR = 0 Then
                Exit Sub
            End If
        Catch
            If LeihTNR = 0 Then
                Exit Sub
            End If
        End Try

        Dim Leihtermin = New Termine_Pferde_Verleih
        ' The fourth cell's value becomes the window title.
        Leihtermin.Text = (DataGridView_Leihpferde.CurrentRow.Cells(3).Value)
        Leihtermin.Dock = Windows.Forms.DockStyle.None
        Leihtermin.BringToFront()
        Leihtermin.Show()
        ' The details are loaded after the window is shown, using the number read above.
        Leihtermin.LadeTermindetails(LeihTNR)
        Me.DataGridView_Leihpferde.ClearSelection()
    End Sub
End Class
