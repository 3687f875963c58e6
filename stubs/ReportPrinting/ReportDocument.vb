' Stand-in for the report library ReportPrinting, which no registry serves. Written from the
' callers in CRM/src (the Drucken_* report makers and the forms holding ReportDocument
' components): a PrintDocument that has its IReportMaker build the report when printing or a
' preview starts, lays it out into pages and draws them.
' This file: the document, the maker interface, the enums and the layout plumbing.

Public Interface IReportMaker
    Sub MakeDocument(reportDocument As ReportDocument)
End Interface

Public Enum HorizontalAlignment
    Left = 0
    Center = 1
    Right = 2
    Near = Left
    Far = Right
End Enum

Public Enum VerticalAlignment
    Top = 0
    Middle = 1
    Bottom = 2
    Center = Middle
End Enum

Public Enum Direction
    Vertical = 0
    Horizontal = 1
    TopDown = Vertical
    LeftRight = Horizontal
    Across = Horizontal
End Enum

Public Enum PageOrientation
    Portrait
    Landscape
End Enum

''' <summary>
''' The report as a print document. On BeginPrint (print or preview) the ReportMaker builds the
''' sections afresh, they are laid out into pages, and PrintPage draws one page after the other.
''' All lengths the makers give (widths, heights, margins of sections, line lengths, column widths,
''' pen widths) are in DocumentUnit, inches unless set otherwise.
''' </summary>
Public Class ReportDocument
    Inherits PrintDocument

    Private _maker As IReportMaker
    Private _unit As GraphicsUnit = GraphicsUnit.Inch
    Private _normalPen, _thinPen As Pen
    Private pages As List(Of PageLayout)
    Private printIndex As Integer

    Public Sub New()
    End Sub

    Public Sub New(container As System.ComponentModel.IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    Public Property Body As ReportSection
    Public Property PageHeader As ReportSection
    Public Property PageFooter As ReportSection

    Public Property ReportMaker As IReportMaker
        Get
            Return _maker
        End Get
        Set(value As IReportMaker)
            _maker = value
            pages = Nothing
        End Set
    End Property

    Public Property DocumentUnit As GraphicsUnit
        Get
            Return _unit
        End Get
        Set(value As GraphicsUnit)
            _unit = value
            _normalPen = Nothing
            _thinPen = Nothing
        End Set
    End Property

    ''' <summary>A black pen of 1 point, in DocumentUnit.</summary>
    Public Property NormalPen As Pen
        Get
            If _normalPen Is Nothing Then _normalPen = New Pen(Color.Black, ProInch(_unit) / 72)
            Return _normalPen
        End Get
        Set(value As Pen)
            _normalPen = value
        End Set
    End Property

    ''' <summary>A black pen of half a point, in DocumentUnit.</summary>
    Public Property ThinPen As Pen
        Get
            If _thinPen Is Nothing Then _thinPen = New Pen(Color.Black, ProInch(_unit) / 144)
            Return _thinPen
        End Get
        Set(value As Pen)
            _thinPen = value
        End Set
    End Property

    ''' <summary>The number of pages of the last layout; builds and lays out the report if none was made yet.</summary>
    Public ReadOnly Property TotalPages As Integer
        Get
            If pages Is Nothing Then Layout()
            Return pages.Count
        End Get
    End Property

    ''' <summary>
    ''' True while Mono prints to a printer or file (not a preview). CUPS takes one sheet size and
    ''' orientation for the whole job from DefaultPageSettings, so the sheets stay upright and
    ''' landscape pages are drawn turned onto them.
    ''' </summary>
    Private ReadOnly Property MonoDruck As Boolean
        Get
            Return Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not (PrintController IsNot Nothing AndAlso PrintController.IsPreview)
        End Get
    End Property

    ''' <summary>The orientation the maker gave, while a Mono print keeps DefaultPageSettings upright.</summary>
    Private makerQuer As Boolean?

    Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        Layout()
        printIndex = 0
        If MonoDruck Then
            makerQuer = DefaultPageSettings.Landscape
            DefaultPageSettings.Landscape = False
        End If
    End Sub

    Protected Overrides Sub OnQueryPageSettings(e As QueryPageSettingsEventArgs)
        MyBase.OnQueryPageSettings(e)
        If pages Is Nothing OrElse printIndex >= pages.Count OrElse MonoDruck Then Return
        Dim quer = pages(printIndex).Landscape
        If quer AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' Mono's preview keeps the sheet upright for landscape pages; turned paper gives the page its width.
            Dim papier = e.PageSettings.PaperSize
            e.PageSettings.Landscape = False
            If papier.Width < papier.Height Then e.PageSettings.PaperSize = New PaperSize(papier.PaperName, papier.Height, papier.Width)
        Else
            e.PageSettings.Landscape = quer
        End If
    End Sub

    Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        If pages IsNot Nothing AndAlso printIndex < pages.Count Then
            Dim g = e.Graphics
            Dim zustand = g.Save()
            If MonoDruck Then
                ' Mono's printer graphics (72 dpi) places text in points whatever the page unit and
                ' takes font sizes as 96 dpi pixels: the page is drawn in points scaled to hundredths
                ' of an inch, so that text lands where lines do, and text gets fonts sized in world
                ' units (Textsatz.Drucker). A landscape page is turned onto the upright sheet, its
                ' top along the left edge.
                g.PageUnit = GraphicsUnit.Point
                g.ScaleTransform(72 / LayoutContext.Inch, 72 / LayoutContext.Inch)
                If pages(printIndex).Landscape Then
                    g.TranslateTransform(0, Math.Max(e.PageSettings.PaperSize.Width, e.PageSettings.PaperSize.Height))
                    g.RotateTransform(-90)
                End If
                Textsatz.Drucker = g
            Else
                g.PageUnit = GraphicsUnit.Display
            End If
            Try
                pages(printIndex).Draw(g, e.MarginBounds.Left, e.MarginBounds.Top)
            Finally
                Textsatz.Drucker = Nothing
                g.Restore(zustand)
            End Try
        End If
        printIndex += 1
        e.HasMorePages = pages IsNot Nothing AndAlso printIndex < pages.Count
    End Sub

    ''' <summary>Has the maker build the report and splits it into pages.</summary>
    Private Sub Layout()
        pages = New List(Of PageLayout)
        If makerQuer.HasValue Then DefaultPageSettings.Landscape = makerQuer.Value
        makerQuer = Nothing
        If _maker Is Nothing Then Return
        Body = Nothing
        PageHeader = Nothing
        PageFooter = Nothing
        _maker.MakeDocument(Me)

        ' Pages are laid out in hundredths of an inch, the unit the page is drawn in. Text is
        ' measured on a 96 dpi bitmap in pixels, the one unit Mono's MeasureString keeps to.
        Using bild As New Bitmap(1, 1)
            bild.SetResolution(96, 96)
            Using g = Graphics.FromImage(bild)
                g.PageUnit = GraphicsUnit.Pixel
                Dim c As New LayoutContext With {.Graphics = g, .Document = Me, .Faktor = 100 / g.DpiX, .Einheit = 100 / ProInch(_unit)}
                SeitenUmbrechen(c)
            End Using
        End Using
    End Sub

    ''' <summary>Fills pages with header, body and footer until the body is done.</summary>
    Private Sub SeitenUmbrechen(c As LayoutContext)
        Dim quer = DefaultPageSettings.Landscape
        Do
            c.PageNumber = pages.Count + 1
            c.NextOrientation = Nothing
            Dim papier = DefaultPageSettings.PaperSize
            Dim rand = DefaultPageSettings.Margins
            Dim pw As Single = If(quer, papier.Height, papier.Width)
            Dim ph As Single = If(quer, papier.Width, papier.Height)
            Dim w = pw - rand.Left - rand.Right
            Dim h = ph - rand.Top - rand.Bottom

            Dim seite As New PageLayout With {.Landscape = quer}
            Dim kopf = Band(PageHeader, c, w, h)
            Dim fuss = Band(PageFooter, c, w, h)
            Dim inhalt = If(Body Is Nothing, New Piece With {.Done = True},
                            Body.Place(c, w, Math.Max(0, h - kopf.Height - fuss.Height), True))
            seite.Add(kopf, 0, 0)
            seite.Add(inhalt, 0, kopf.Height)
            seite.Add(fuss, 0, h - fuss.Height)
            pages.Add(seite)
            If inhalt.Done OrElse pages.Count >= 5000 Then Exit Do
            If c.NextOrientation.HasValue Then quer = (c.NextOrientation.Value = PageOrientation.Landscape)
        Loop
    End Sub

    ''' <summary>Lays out the page header or footer afresh for the current page.</summary>
    Private Function Band(section As ReportSection, c As LayoutContext, w As Single, h As Single) As Piece
        If section Is Nothing Then Return New Piece With {.Done = True}
        section.Rewind()
        Return section.Place(c, w, h, True)
    End Function

    ''' <summary>Document units per inch.</summary>
    Friend Shared Function ProInch(unit As GraphicsUnit) As Single
        Select Case unit
            Case GraphicsUnit.Millimeter : Return 25.4F
            Case GraphicsUnit.Point : Return 72
            Case GraphicsUnit.Display : Return 100
            Case GraphicsUnit.Document : Return 300
            Case GraphicsUnit.Pixel : Return 96
            Case Else : Return 1
        End Select
    End Function
End Class

''' <summary>What the layout of one page needs to know. Layout lengths are hundredths of an inch.</summary>
Friend Class LayoutContext
    Public Const Inch As Single = 100
    ''' <summary>The graphics text is measured on, in pixels.</summary>
    Public Graphics As Graphics
    ''' <summary>Hundredths of an inch per pixel of Graphics.</summary>
    Public Faktor As Single
    ''' <summary>Hundredths of an inch per DocumentUnit.</summary>
    Public Einheit As Single
    Public Document As ReportDocument
    Public PageNumber As Integer
    Public NextOrientation As PageOrientation?

    ''' <summary>A length the makers give, in layout units.</summary>
    Public Function Laenge(wert As Single) As Single
        Return wert * Einheit
    End Function

    ''' <summary>A pen the makers give (width in DocumentUnit) with its width in layout units.</summary>
    Public Function Stift(pen As Pen) As Pen
        If pen Is Nothing Then Return Nothing
        Dim p = CType(pen.Clone(), Pen)
        p.Width = pen.Width * Einheit
        Return p
    End Function
End Class

''' <summary>
''' The part of a section that goes on the current page: its size, whether the section is
''' finished with it, whether a page break follows, and how to draw it at a position.
''' </summary>
Friend Class Piece
    Public Width As Single
    Public Height As Single
    Public Done As Boolean
    Public BreakPage As Boolean
    Public Draw As Action(Of Graphics, Single, Single)

    ''' <summary>False when nothing of the section fitted and it waits for the next page.</summary>
    Public ReadOnly Property Progress As Boolean
        Get
            Return Done OrElse Draw IsNot Nothing
        End Get
    End Property
End Class

''' <summary>One laid out page: pieces with their positions.</summary>
Friend Class PageLayout
    Public Landscape As Boolean
    Private ReadOnly teile As New List(Of Tuple(Of Piece, Single, Single))

    Public Sub Add(p As Piece, x As Single, y As Single)
        If p.Draw IsNot Nothing Then teile.Add(Tuple.Create(p, x, y))
    End Sub

    Public Sub Draw(g As Graphics, x As Single, y As Single)
        For Each t In teile
            t.Item1.Draw(g, x + t.Item2, y + t.Item3)
        Next
    End Sub
End Class
