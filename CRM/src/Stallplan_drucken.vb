''' <summary>
''' Hält die Tafel (TableLayoutPanel1), die Stallplan und Boards als Bild drucken: die Aufrufer setzen
''' ihre Tafel ein, zeichnen sie mit DrawToBitmap und schließen das Formular wieder.
''' </summary>
Public Class Stallplan_drucken

    ''' <summary>
    ''' DrawToBitmap zeichnet unter Mono nur die Tafel selbst, nicht die Kacheln darauf. Solange die
    ''' Tafel eingesetzt ist, malt sie ihre Kacheln (mit deren Inhalt) darum in ihren Hintergrund; die
    ''' Kacheln selbst liegen darüber, am Bildschirm ändert sich nichts.
    ''' </summary>
    Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint
        For Each Kachel As Control In TableLayoutPanel1.Controls
            Zeichnen(e.Graphics, Kachel, Kachel.Location)
        Next
    End Sub

    Private Shared Sub Zeichnen(g As Graphics, Element As Control, Ort As Point)
        If Not Element.Visible OrElse Element.Width <= 0 OrElse Element.Height <= 0 Then Exit Sub
        Using Bild As New Bitmap(Element.Width, Element.Height)
            Element.DrawToBitmap(Bild, New Rectangle(Point.Empty, Element.Size))
            g.DrawImage(Bild, Ort)
        End Using
        For Each Teil As Control In Element.Controls
            Zeichnen(g, Teil, New Point(Ort.X + Teil.Left, Ort.Y + Teil.Top))
        Next
    End Sub

    ''' <summary>Close gibt die eingesetzte Tafel wieder frei.</summary>
    Private Sub Stallplan_drucken_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        TableLayoutPanel1 = Nothing
    End Sub

End Class
