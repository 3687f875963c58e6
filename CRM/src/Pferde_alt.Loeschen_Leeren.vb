' Deletes a horse category chosen in the category tree and resets the horse form to an empty entry
' state. The delete handler checks user rights, reads the category ID from the selected node's
' Tag, and asks for confirmation. It then runs the delete on the shared conn and cmd objects and
' afterwards always reloads the category tree and the horse list. Clear_Pferde resets the tabs and
' toolbar, enables the key fields and blanks every input.
Partial Public Class Pferde_alt
    Inherits Pferde


    Private Sub LöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LöschenToolStripMenuItem.Click

        Dim AnzahlDS As Integer


        'Rechteüberprüfung 
        If MDI.RechteString(50) = "N" Then
            System.Windows.Forms.MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", _
                                                 Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If


        Dim Auswahl As Integer

        ' If no node is selected, or its Tag cannot become an Integer, the exception is swallowed
        ' and Auswahl keeps its default 0, so the catch exits the same way a Tag of 0 does.
        Try
            Auswahl = TreeViewKontakte.SelectedNode.Tag

            If Auswahl = 0 Then Exit Sub

        Catch

            If Auswahl = 0 Then
                Exit Sub
            End If
        End Try

        If MsgBox("Kategorie wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub


        ' The ID is concatenated straight into the SQL text, so Auswahl must already be a plain
        ' Integer here.
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            cmd.CommandText = "delete from Pferd_Kat where ID = " & Auswahl

            AnzahlDS = cmd.ExecuteNonQuery

            If AnzahlDS > 0 Then

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Pferdekategorie löschen", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            conn.Close()

        End Try

        ' The reload runs whether or not a row was removed, so the tree and list always reflect
        ' the database state after the attempt.
        LadeKategorieBaum()
        LadePferdeListe(Kontaktkategorie)
    End Sub

    ''' <summary>
    ''' Declared without a return type and with no Return, so any caller receives Nothing.
    ''' </summary>
    Function Clear_Pferde()

        ' The breeding-data tabs for stallions and mares are taken out, so an empty form shows
        ' neither.
        TabControl1.Enabled = True
        TabControl2.Enabled = True
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        TabControl3.SelectedIndex = 0
        TabControl4.SelectedIndex = 0
        TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Hengst)
        TabControl1.TabPages.Remove(TabPage_Zuchtdaten_Stuten)


        KontaktStatusFlag = True


        ' The toolbar is left in save-only mode. Edit is hidden, and delete, appointment,
        ' follow-up, print and new memo are disabled.
        ToolStripButton_Ändern.Visible = False
        ToolStripSeparator2.Visible = False

        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Speichern.Visible = True
        ToolStripSeparator1.Visible = True

        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_neu_Termin.Enabled = False
        ToolStripButton_Wiedervorlage.Enabled = False
        ToolStripDropDownButton_Drucken.Enabled = False
        ToolStripButton_Memo_neu.Enabled = False

        ' Horse name and life number are made editable again because a new record needs them
        ' filled in.
        Text_Pferdenamen.Enabled = True
        Text_Lebensnummer.Enabled = True


        ComboBox_Geschlecht.SelectedIndex = 0
        ComboBox_Kategorie.Text = String.Empty
        ComboBox_Besitzer.Text = String.Empty
        ComboBox_Schmied.Text = String.Empty
        ComboBox_TA.Text = String.Empty
        TextKontaktnummer.Text = String.Empty
        Text_Pferdenamen.Text = String.Empty
        Text_Lebensnummer.Text = String.Empty
        Text_Rasse.Text = String.Empty
        Text_Zuchtverband.Text = String.Empty
        Text_Stockmass.Text = String.Empty
        TextGeburtstag.Text = String.Empty
        TextBox_Farbe.Text = String.Empty
        TextBox_Chipnummer.Text = String.Empty
        RichTextKontaktBemerkung.Text = String.Empty
        RichTextBox_Gesonderte_Bemerkung.Text = String.Empty

        ' ComboBox_Kategorie is blanked a second time here, which has no further effect.
        ComboBox_Kategorie.Text = String.Empty
        ComboBoxSB_1.Text = String.Empty
        ComboBoxSB_2.Text = String.Empty


        TextBox_SB_3.Text = String.Empty
        TextBox_SB_4.Text = String.Empty
        TextBox_SB_5.Text = String.Empty
        TextBox_SB_6.Text = String.Empty
        TextBox_SB_7.Text = String.Empty
        TextBox_SB_8.Text = String.Empty
        TextBox_SB_9.Text = String.Empty
        TextBox_SB_10.Text = String.Empty
        TextBox_SB_11.Text = String.Empty
        TextBox_SB_12.Text = String.Empty
        TextBox_SB_13.Text = String.Empty
        TextBox_SB_14.Text = String.Empty
        TextBox_SB_15.Text = String.Empty
        TextBox_SB_16.Text = String.Empty
        TextBox_SB_17.Text = String.Empty
        TextBox_SB_18.Text = String.Empty
        TextBox_SB_19.Text = String.Empty
        TextBox_SB_20.Text = String.Empty
        TextBox_SB_21.Text = String.Empty
        TextBox_SB_22.Text = String.Empty
        TextBox_SB_23.Text = String.Empty
        TextBox_SB_24.Text = String.Empty
        TextBox_SB_25.Text = String.Empty
        TextBox_SB_26.Text = String.Empty
        TextBox_SB_27.Text = String.Empty
        TextBox_SB_28.Text = String.Empty
        TextBox_SB_29.Text = String.Empty
        TextBox_SB_30.Text = String.Empty

        ' All four flags are reset to unchecked, so a new horse starts with none of them set.
        CheckBox_Bestandsbuchpflichtig.Checked = False
        CheckBox_Schulpferd.Checked = False
        CheckBox_Pensionspferd.Checked = False
        CheckBox_Trächtig.Checked = False

    End Function


End Class
