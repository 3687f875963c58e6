''' <summary>
''' Verschiebt die Emails EmailverschienIDS in den gewählten Ordner
''' </summary>
Public Class Email_verschieben

    Public EmailverschienIDS As Integer()

    Private Sub Email_verschieben_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Info As New EmailInfo
        Info.Ordnerbaum(TreeView_Ordner)
    End Sub

    Private Sub Button_Verschieben_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Verschieben.Click, TreeView_Ordner.DoubleClick
        ' Der Knoten "Eigene Ordner" (-4) enthält selbst keine Emails.
        If TreeView_Ordner.SelectedNode Is Nothing OrElse CInt(TreeView_Ordner.SelectedNode.Tag) = -4 Then Exit Sub
        Dim Info As New EmailInfo
        For Each ID_Email As Integer In EmailverschienIDS
            If ID_Email > 0 Then Info.Verschieben(ID_Email, TreeView_Ordner.SelectedNode.Tag)
        Next
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
