''' <summary>
''' Gives a RichTextBox a context menu with undo, cut, copy, paste and delete. AddContextMenu builds
''' the menu and wires two handlers to it. The Opening handler enables entries by their position,
''' and the click handler dispatches on each entry's Tag string.
''' </summary>
Module KontextMenu

    ' Benutzerdefiniertes Kontextmenü einfügen
    Public Sub AddContextMenu(ByVal rtb As System.Windows.Forms.RichTextBox)
        Dim menu As New System.Windows.Forms.ContextMenuStrip()

        ' The item order matters: index 0 is undo, index 1 is the separator, and indexes 2 to 5
        ' are cut, copy, paste and delete. ContextMenuOpening refers to these by index.
        menu.Items.Add("Rückgängig").Tag = "Undo"
        menu.Items.Add("-")
        menu.Items.Add("Ausschneiden").Tag = "Cut"
        menu.Items.Add("Kopieren").Tag = "Copy"
        menu.Items.Add("Einfügen").Tag = "Paste"
        menu.Items.Add("Löschen").Tag = "Del"

        ' Eventhandler zuordnen
        AddHandler menu.Opening, AddressOf ContextMenuOpening
        AddHandler menu.ItemClicked, AddressOf ContextMenuItemClicked

        ' Erstelltes Menü dem Steuerelement zuordnen
        rtb.ContextMenuStrip = menu
    End Sub

    ' Kontextmenüeinträge je nach Textmarkierung aktivieren/deaktivieren 
    Private Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim cms As ContextMenuStrip = sender
        ' SourceControl is the RichTextBox that opened this menu, so one handler serves every box
        ' given a menu.
        Dim rtb As RichTextBox = cms.SourceControl

        cms.Items.Item(0).Enabled = rtb.CanUndo
        ' Cut, copy and delete need a selected range. Paste is enabled only when the clipboard
        ' holds text.
        cms.Items.Item(2).Enabled = (rtb.SelectionLength > 0)
        cms.Items.Item(3).Enabled = (rtb.SelectionLength > 0)
        cms.Items.Item(4).Enabled = Clipboard.ContainsText
        cms.Items.Item(5).Enabled = (rtb.SelectionLength > 0)
    End Sub

    ' Funktion hinter den Kontextmenüeinträgen befüllen
    Private Sub ContextMenuItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim rtb As System.Windows.Forms.RichTextBox = sender.SourceControl

        ' The separator has no Tag, so a click on it matches no case.
        Select Case e.ClickedItem.Tag
            Case "Undo"
                rtb.Undo()

            Case "Cut"
                rtb.Cut()

            Case "Copy"
                rtb.Copy()

            Case "Paste"
                rtb.Paste()

            Case "Del"
                ' Replacing the selection with an empty string removes it without touching the
                ' clipboard, unlike Cut.
                rtb.SelectedText = ""

        End Select
    End Sub
End Module
