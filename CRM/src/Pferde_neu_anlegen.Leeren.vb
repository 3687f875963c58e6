' Resets the form for entering a new horse, switches the pedigree tab on and off with the
' boarding-horse checkbox, and saves the entry. Clear_Pferde empties every input, re-enables the
' name and life-number fields and shows the save button again. The checkbox handler keeps the
' Pensionspferd field in step with the pedigree tab, storing "J" or "N". Saving refreshes the
' horse list and then closes the form.
Imports System.Windows.Forms
Partial Public Class Pferde_neu_anlegen
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Has no return type, so callers get Nothing. Setting the gender box to index 0 needs that
    ''' list to hold at least one item, or WinForms throws.
    ''' </summary>
    Function Clear_Pferde()

        TabControl1.Enabled = True
        TabControl1.SelectedIndex = 0
        KontaktStatusFlag = True
        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Speichern.Visible = True
        ToolStripSeparator1.Visible = True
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
        ' Clearing these checkboxes raises CheckedChanged only if one was checked. For the
        ' boarding-horse box, that puts the pedigree tab back and sets Pensionspferd to "N".
        CheckBox_Bestandsbuchpflichtig.Checked = False
        CheckBox_Schulpferd.Checked = False
        CheckBox_Pensionspferd.Checked = False
    End Function

    Private Sub CheckBox_Pensionspferd_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Pensionspferd.CheckedChanged
        ' The pedigree tab is removed for a boarding horse and put back when the box is cleared.
        ' Checked only raises this event when its value changes, so each removal is followed by at
        ' most one Insert.
        If CheckBox_Pensionspferd.Checked = True Then
            TabControl1.TabPages.Remove(TabPage_Stammbaum)
            Pensionspferd = "J"
        Else
            ' Index 1 puts the tab back in second place. Insert needs the control to already hold
            ' at least one page.
            TabControl1.TabPages.Insert(1, TabPage_Stammbaum)
            Pensionspferd = "N"
        End If
    End Sub

    ''' <summary>
    ''' The list is reloaded only after the save, so the new horse appears in it. The save button
    ''' and its separator are hidden before the form closes.
    ''' </summary>
    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        Save_New_Pferde()
        ToolStripButton_Speichern.Visible = False
        ToolStripSeparator1.Visible = False
        Pferdeliste.LadePferdeListe(Pferdeliste.Kontaktkategorie)
        Me.Close()
    End Sub

End Class
