''' <summary>
''' Andockbare Navigation (Ansicht > Navigation einblenden): zeigt die Einträge der
''' Navigationsleiste des Hauptfensters, die der angemeldete Benutzer nach seinen Rechten sieht,
''' die Untermenüs als Unterpunkte; ein Klick auf einen Eintrag wirkt wie der Klick in der Leiste.
''' Abmelden schließt sie, die gespeicherte Fensteranordnung stellt sie wieder her.
''' </summary>
Public Class Navigation

    Private Sub Navigation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LadeNavigation()
    End Sub

    Private Sub LadeNavigation()
        TreeView_Navigation.Nodes.Clear()
        For Each Eintrag As ToolStripItem In MDI.ToolStrip_Navigation.Items
            If TypeOf Eintrag Is ToolStripSeparator OrElse Not Eintrag.Available Then Continue For
            Dim Knoten As TreeNode = TreeView_Navigation.Nodes.Add(Eintrag.Text)
            Knoten.Tag = Eintrag
            If TypeOf Eintrag Is ToolStripDropDownItem Then
                For Each Unterpunkt As ToolStripItem In CType(Eintrag, ToolStripDropDownItem).DropDownItems
                    If TypeOf Unterpunkt Is ToolStripMenuItem AndAlso Unterpunkt.Available Then
                        Knoten.Nodes.Add(Unterpunkt.Text).Tag = Unterpunkt
                    End If
                Next
            End If
        Next
        TreeView_Navigation.ExpandAll()
    End Sub

    Private Sub TreeView_Navigation_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeView_Navigation.NodeMouseClick
        If e.Button = MouseButtons.Left AndAlso e.Node.Tag IsNot Nothing Then
            CType(e.Node.Tag, ToolStripItem).PerformClick()
        End If
    End Sub

End Class
