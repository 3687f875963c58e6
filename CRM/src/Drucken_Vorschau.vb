''' <summary>
''' Dockable print preview. The opener gives PrintPreviewControl_Vorschau (and mostly also
''' PrintDialog_Vorschau) the document and may set TotalSeiten; without it the page count is taken
''' when the preview has been drawn. The arrows page through the preview, Drucken prints the
''' document on the printer chosen in the print dialog.
''' </summary>
Public Class Drucken_Vorschau

    Private Seiten As Integer
    Private Gezählt As Integer
    Private Dokument As Printing.PrintDocument

    Public Property TotalSeiten As Integer
        Get
            Return Seiten
        End Get
        Set(value As Integer)
            Seiten = value
            SeiteAnzeigen()
        End Set
    End Property

    Private Sub Drucken_Vorschau_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The document belongs to the opening form and may be shown again later, so the handlers
        ' are removed when the preview closes.
        Dokument = PrintPreviewControl_Vorschau.Document
        If Dokument IsNot Nothing Then
            AddHandler Dokument.BeginPrint, AddressOf Dokument_BeginPrint
            AddHandler Dokument.PrintPage, AddressOf Dokument_PrintPage
            AddHandler Dokument.EndPrint, AddressOf Dokument_EndPrint
        End If
        SeiteAnzeigen()
    End Sub

    Private Sub Drucken_Vorschau_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Dokument IsNot Nothing Then
            RemoveHandler Dokument.BeginPrint, AddressOf Dokument_BeginPrint
            RemoveHandler Dokument.PrintPage, AddressOf Dokument_PrintPage
            RemoveHandler Dokument.EndPrint, AddressOf Dokument_EndPrint
        End If
    End Sub

    Private Sub Dokument_BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs)
        Gezählt = 0
    End Sub

    Private Sub Dokument_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Gezählt += 1
    End Sub

    Private Sub Dokument_EndPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs)
        TotalSeiten = Gezählt
    End Sub

    Private Sub SeiteAnzeigen()
        Dim Seite As Integer = PrintPreviewControl_Vorschau.StartPage + 1
        ToolStripLabel_Seite.Text = "Seite " & Seite & If(Seiten > 0, " von " & Seiten, "")
        ToolStripButton_Zurück.Enabled = Seite > 1
        ToolStripButton_Weiter.Enabled = Seiten = 0 Or Seite < Seiten
    End Sub

    Private Sub ToolStripButton_Zurück_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Zurück.Click
        If PrintPreviewControl_Vorschau.StartPage > 0 Then PrintPreviewControl_Vorschau.StartPage -= 1
        SeiteAnzeigen()
    End Sub

    Private Sub ToolStripButton_Weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Weiter.Click
        If Seiten = 0 Or PrintPreviewControl_Vorschau.StartPage < Seiten - 1 Then PrintPreviewControl_Vorschau.StartPage += 1
        SeiteAnzeigen()
    End Sub

    Private Sub ToolStripButton_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Drucken.Click
        ' Some openers give only the preview its document.
        If PrintDialog_Vorschau.Document Is Nothing Then PrintDialog_Vorschau.Document = PrintPreviewControl_Vorschau.Document
        If PrintDialog_Vorschau.Document Is Nothing Then Exit Sub
        ' Mono's preview control leaves its preview controller on the document; print to the printer.
        If PrintDialog_Vorschau.Document.PrintController.IsPreview Then PrintDialog_Vorschau.Document.PrintController = New Printing.StandardPrintController
        If PrintDialog_Vorschau.ShowDialog() = DialogResult.OK Then PrintDialog_Vorschau.Document.Print()
    End Sub
End Class
