' Handles the invoice document form's events for client switching, splitting invoice items among
' the persons of a contact, and opening an item in a dialog. Switching the client or activating
' the form reloads the client variables in MDI. The BG button saves the document, copies each
' invoice item once per person of the contact with that person's single share, and then sets the
' invoice status. A double-click on an item checks a user right, opens the item dialog and then
' reloads the assigned items.
Partial Public Class Rechnung_Beleg
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub ComboBox_Mandant_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Mandant.SelectedIndexChanged
        ' Ändern der variablen der Formulare in MDI
        MDI.LadeMandantVariablen(ComboBox_Mandant.SelectedValue)
        ' Clicking the refresh button after reloading the client variables rebuilds the positions
        ' for the newly selected client.
        Button_Pos_aktualisieren.PerformClick()
    End Sub

    Private Sub Rechnung_Beleg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Ändern der variablen der Formulare in MDI
        MDI.LadeMandantVariablen(ComboBox_Mandant.SelectedValue)
    End Sub
    Private Sub Button_BG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BG.Click
        ' The save handler runs before the item IDs for ID_Rechnung are read below.
        ToolStripButton_Beleg_speichern.PerformClick()

        Dim KontaktInfos As New KontaktInfo
        Dim Anzahl As Integer = KontaktInfos.Get_Personen_Anzahl(Button_Kontakt.Tag)
        Dim Personen_IDs() As String = KontaktInfos.Get_Personen_IDs(Button_Kontakt.Tag)
        Dim i, ii As Integer
        Dim Summe As Double
        Dim PostenInfos As New PostenInfo

        Dim Posten_IDs() As String = PostenInfos.Get_Rechnung_Posten_IDs(ID_Rechnung) ' Array mit allen Posten für aufgerufenen Copy-Point
        ' This holds the last index, not the count: with 3 items the inner loop runs ii = 2, 1, 0.
        Dim Anzahl_Posten As Integer = PostenInfos.Get_Anzahl_Posten_Rechnung(ID_Rechnung) - 1 ' Anzahl der Posten für aufgerufenen Copy-Point
        Dim RechnungInfos As RechnungInfo
        ' Every person is paired with every item, so 2 persons and 3 items give 6 copy attempts.
        ' Each attempt has its own Try, so a failure shows a message and the loop goes on.
        For i = Anzahl - 1 To 0 Step -1
            For ii = Anzahl_Posten To 0 Step -1
                Try
                    Dim Posten_ID As Integer = Posten_IDs(ii)
                    If PostenInfos.Is_BG_gebucht(Posten_ID, Personen_IDs(i)) = False Then
                        ' The amount comes from the person's single share, not from the item.
                        Summe = KontaktInfos.Get_Personen_Einzelanteil(Personen_IDs(i))
                        PostenInfos.Kopiere_Posten(Posten_ID, Personen_IDs(i), Summe, False)
                    Else
                        MessageBox.Show("Posten wurde schon einmal kopiert!", "Aufteilung!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler beim kopieren der Posten!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Next
        Next
        RechnungInfos = New RechnungInfo
        ' Status auf "Fertig gestellt" setzen
        RechnungInfos.Set_RechnungsStatus_und_PostenStatus(ID_Rechnung, 4, 4, 2, DateTime.Today, 1)

    End Sub

    ' Doppelklick auf posten in Übersicht Rechnung!
    Private Sub DataGrid_Positionen_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Positionen.CellDoubleClick

        ' Character 70 of the rights string set to "N" blocks editing.
        If MDI.RechteString(70) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Posten_ID As String
        ' The first cell holds the item ID, which CInt converts below.
        Posten_ID = DataGrid_Positionen.CurrentRow.Cells(0).Value.ToString
        ' MultiUse-Buchung
        Dim NeuerPosten As New Posten_neu
        'Neuer Posten, UseCase einstellen, Combos laden
        NeuerPosten.DBconnect()
        NeuerPosten.BindCombo_MWST()
        NeuerPosten.BindCombo_Kontakte()
        NeuerPosten.ComboBox_Kontakt.SelectedIndex = 0
        NeuerPosten.ComboBox_Buchungsart.SelectedIndex = 0
        NeuerPosten.ComboBox_Fälligkeit.SelectedIndex = 0
        'Auto-Check Posten abwählen und sperren
        'ToolStripButton_Buchen verstecken
        'ToolStripSeparator1 verstecken
        NeuerPosten.CheckBox_Auto_Posten.Enabled = False
        NeuerPosten.ToolStripButton_Buchen.Visible = False
        NeuerPosten.ToolStripSeparator1.Visible = False
        ' The details load after the combos are bound and set to their first entry.
        NeuerPosten.LadePostenDetails(CInt(Posten_ID), 1)
        ' Setting this again after the load overrides whatever state the load left.
        NeuerPosten.CheckBox_Auto_Posten.Checked = False
        NeuerPosten.CheckBox_Auto_Posten.Enabled = False
        NeuerPosten.ShowDialog()
        NeuerPosten.Dispose()
        ' The dialog is modal, so the assigned items reload only after it closes and is disposed.
        Zeige_zugewiesene_Posten()
    End Sub

End Class
