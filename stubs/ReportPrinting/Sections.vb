' Stand-in for the report library ReportPrinting (see ReportDocument.vb).
' This file: the sections a report is made of and the layouts that place them on pages.

''' <summary>
''' A part of the report. Each page asks the section for the piece that fits the space left
''' (Fit); a section that does not fit as a whole either splits (text, table, layouts) or waits for
''' the next page. Width/Height give a fixed size, WidthPercent/HeightPercent a share of the space,
''' MarginLeft/MarginTop an offset; the alignments place it in the space of its layout.
''' </summary>
Public MustInherit Class ReportSection
    Public Property Width As Single
    Public Property Height As Single
    Public Property WidthPercent As Single
    Public Property HeightPercent As Single
    Public Property MarginLeft As Single
    Public Property MarginTop As Single
    Public Property HorizontalAlignment As HorizontalAlignment
    Public Property VerticalAlignment As VerticalAlignment

    Private begonnen As Boolean

    ''' <summary>The next piece within maxW x maxH. force: the top of a page, something must be placed.</summary>
    Friend MustOverride Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece

    ''' <summary>The width the section takes when laid side by side.</summary>
    Friend Overridable Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        Return maxW
    End Function

    ''' <summary>Starts the section from its beginning again (page header and footer on every page).</summary>
    Friend Overridable Sub Rewind()
        begonnen = False
    End Sub

    Friend ReadOnly Property FixedHeight As Boolean
        Get
            Return Height > 0 OrElse HeightPercent > 0
        End Get
    End Property

    Private Shared Function Groesse(fest As Single, prozent As Single, ganz As Single, frei As Single) As Single
        If fest > 0 Then Return Math.Min(fest, frei)
        If prozent > 0 Then Return Math.Min(ganz * prozent / 100, frei)
        Return -1
    End Function

    ''' <summary>Fit with the margins and the fixed or percent size applied.</summary>
    Friend Function Place(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        Dim oben = If(begonnen, 0, c.Laenge(MarginTop))
        Dim links = c.Laenge(MarginLeft)
        Dim w = Math.Max(0, maxW - links)
        Dim h = Math.Max(0, maxH - oben)
        Dim festW = Groesse(c.Laenge(Width), WidthPercent, maxW, w)
        Dim festH = Groesse(c.Laenge(Height), HeightPercent, maxH, h)
        If festW >= 0 Then w = festW
        If festH >= 0 Then
            If c.Laenge(Height) > h AndAlso Not force Then Return New Piece
            h = festH
        End If
        Dim p = Fit(c, w, h, force)
        If Not p.Progress Then Return p
        begonnen = True
        If festW >= 0 Then p.Width = festW
        If festH >= 0 AndAlso p.Draw IsNot Nothing Then p.Height = festH
        Dim innen = p.Draw
        Return New Piece With {.Width = p.Width + links, .Height = p.Height + oben, .Done = p.Done, .BreakPage = p.BreakPage,
            .Draw = If(innen Is Nothing, Nothing, Sub(g, x, y) innen(g, x + links, y + oben))}
    End Function

    Friend Function PlaceWidth(c As LayoutContext, maxW As Single) As Single
        Dim links = c.Laenge(MarginLeft)
        If Width > 0 Then Return Math.Min(maxW, c.Laenge(Width) + links)
        If WidthPercent > 0 Then Return Math.Min(maxW, maxW * WidthPercent / 100 + links)
        Return Math.Min(maxW, NaturalWidth(c, Math.Max(0, maxW - links)) + links)
    End Function
End Class

''' <summary>
''' Sections laid over each other in the same space (layered layout; also the page header and
''' footer). Each is placed by its own alignment and margins and runs on over pages by itself.
''' </summary>
Public Class LayoutSection
    Inherits ReportSection

    Friend ReadOnly Sections As New List(Of ReportSection)
    Private ReadOnly fertig As New HashSet(Of ReportSection)

    Public Sub AddSection(section As ReportSection)
        Sections.Add(section)
    End Sub

    ''' <summary>True when the section's own alignment places its contents (SectionBox).</summary>
    Friend Overridable ReadOnly Property AlignsContents As Boolean
        Get
            Return False
        End Get
    End Property

    Friend Overrides Sub Rewind()
        MyBase.Rewind()
        fertig.Clear()
        For Each s In Sections
            s.Rewind()
        Next
    End Sub

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        Dim w As Single = 0
        For Each s In Sections
            w = Math.Max(w, s.PlaceWidth(c, maxW))
        Next
        Return w
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        Dim teile As New List(Of Tuple(Of ReportSection, Piece))
        Dim w, h As Single
        Dim alle = True, etwas = False, breit = False
        For Each s In Sections
            If fertig.Contains(s) Then Continue For
            Dim p = s.Place(c, maxW, maxH, force)
            If p.Done Then fertig.Add(s) Else alle = False
            If p.Progress Then etwas = True
            If p.Draw Is Nothing Then Continue For
            teile.Add(Tuple.Create(s, p))
            w = Math.Max(w, p.Width)
            h = Math.Max(h, p.Height)
            If If(AlignsContents, HorizontalAlignment, s.HorizontalAlignment) <> HorizontalAlignment.Left Then breit = True
        Next
        If Not etwas Then Return New Piece With {.Done = alle}
        Dim flaecheH = If(FixedHeight, maxH, h)
        Return New Piece With {.Width = If(breit, maxW, w), .Height = flaecheH, .Done = alle,
            .Draw = Sub(g, x, y)
                        For Each t In teile
                            Dim ha = If(AlignsContents, HorizontalAlignment, t.Item1.HorizontalAlignment)
                            Dim va = If(AlignsContents, VerticalAlignment, t.Item1.VerticalAlignment)
                            t.Item2.Draw(g, x + Versatz(ha, maxW, t.Item2.Width), y + Versatz(va, flaecheH, t.Item2.Height))
                        Next
                    End Sub}
    End Function
End Class

''' <summary>A box of fixed or percent size; its alignment places its contents inside it.</summary>
Public Class SectionBox
    Inherits LayoutSection

    Friend Overrides ReadOnly Property AlignsContents As Boolean
        Get
            Return True
        End Get
    End Property
End Class

''' <summary>
''' Sections one below the other (vertical), or side by side (horizontal); side by side they wrap
''' to a new row when the next one no longer fits the width. A vertical line laid side by side
''' stretches to the height of its row.
''' </summary>
Friend Class LinearLayout
    Inherits LayoutSection

    Private ReadOnly waagrecht As Boolean
    Private index As Integer
    Private reiheEnde As Integer = -1
    Private ReadOnly reiheBreiten As New List(Of Single)
    Private ReadOnly reiheFertig As New HashSet(Of ReportSection)

    Public Sub New(richtung As Direction)
        waagrecht = (richtung = Direction.Horizontal)
    End Sub

    Friend Overrides Sub Rewind()
        MyBase.Rewind()
        index = 0
        reiheEnde = -1
        reiheFertig.Clear()
    End Sub

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        Return If(waagrecht, maxW, MyBase.NaturalWidth(c, maxW))
    End Function

    Private Function IstTrenner(s As ReportSection) As Boolean
        Dim linie = TryCast(s, SectionLine)
        Return waagrecht AndAlso linie IsNot Nothing AndAlso linie.Richtung = Direction.Vertical
    End Function

    Private Sub NeueReihe(c As LayoutContext, maxW As Single)
        reiheBreiten.Clear()
        reiheFertig.Clear()
        reiheEnde = index
        Dim belegt As Single = 0
        Do While reiheEnde < Sections.Count
            Dim s = Sections(reiheEnde)
            Dim b = If(waagrecht, s.PlaceWidth(c, maxW), maxW)
            If reiheEnde > index AndAlso belegt + b > maxW * 1.0001F Then Exit Do
            reiheBreiten.Add(b)
            belegt += b
            reiheEnde += 1
            If Not waagrecht OrElse TypeOf s Is PageBreak Then Exit Do
        Loop
    End Sub

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        Dim teile As New List(Of Tuple(Of Piece, Single, Single))
        Dim y, w As Single
        Dim umbruch = False
        Do While index < Sections.Count AndAlso Not umbruch
            If reiheEnde < 0 Then NeueReihe(c, maxW)
            Dim zwang = force AndAlso teile.Count = 0
            Dim reihe As New List(Of Tuple(Of ReportSection, Piece, Single, Single))
            Dim reiheH As Single = 0, x As Single = 0
            Dim alle = True
            For i = index To reiheEnde - 1
                Dim s = Sections(i)
                Dim b = reiheBreiten(i - index)
                If Not reiheFertig.Contains(s) AndAlso Not IstTrenner(s) Then
                    Dim p = s.Place(c, b, maxH - y, zwang)
                    If p.Done Then reiheFertig.Add(s) Else alle = False
                    If p.BreakPage Then umbruch = True
                    reihe.Add(Tuple.Create(s, p, x, b))
                    reiheH = Math.Max(reiheH, p.Height)
                End If
                x += b
            Next
            ' vertical lines between the sections of a row take the height of the row
            For i = index To reiheEnde - 1
                Dim s = Sections(i)
                If IstTrenner(s) AndAlso Not reiheFertig.Contains(s) Then
                    Dim p = DirectCast(s, SectionLine).Strecken(c, reiheH)
                    reiheFertig.Add(s)
                    Dim links As Single = 0
                    For k = index To i - 1
                        links += reiheBreiten(k - index)
                    Next
                    reihe.Add(Tuple.Create(s, p, links, reiheBreiten(i - index)))
                End If
            Next
            If reihe.All(Function(t) Not t.Item2.Progress) AndAlso Not alle Then Exit Do
            For Each t In reihe
                If t.Item2.Draw Is Nothing Then Continue For
                Dim dx = If(waagrecht, t.Item3, Versatz(t.Item1.HorizontalAlignment, maxW, t.Item2.Width))
                Dim dy = If(waagrecht, Versatz(t.Item1.VerticalAlignment, reiheH, t.Item2.Height), 0)
                teile.Add(Tuple.Create(t.Item2, dx, y + dy))
                w = Math.Max(w, dx + t.Item2.Width)
            Next
            y += reiheH
            If Not alle Then Exit Do
            index = reiheEnde
            reiheEnde = -1
        Loop
        If teile.Count = 0 AndAlso index < Sections.Count AndAlso Not umbruch Then Return New Piece
        Return New Piece With {.Width = w, .Height = y, .Done = index >= Sections.Count,
            .BreakPage = umbruch AndAlso index < Sections.Count,
            .Draw = Sub(g, px, py)
                        For Each t In teile
                            t.Item1.Draw(g, px + t.Item2, py + t.Item3)
                        Next
                    End Sub}
    End Function
End Class

''' <summary>Sections one below the other, flowing through the given number of columns per page.</summary>
Friend Class ColumnLayout
    Inherits LayoutSection

    Private ReadOnly spalten As Integer
    Private ReadOnly abstand As Single
    Private fluss As LinearLayout

    Public Sub New(columns As Integer, spacing As Single)
        spalten = Math.Max(1, columns)
        abstand = spacing
    End Sub

    Friend Overrides Sub Rewind()
        MyBase.Rewind()
        fluss = Nothing
    End Sub

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        Return maxW
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        If fluss Is Nothing Then
            fluss = New LinearLayout(Direction.Vertical)
            fluss.Sections.AddRange(Sections)
        End If
        Dim luecke = c.Laenge(abstand)
        Dim b = Math.Max(0, (maxW - luecke * (spalten - 1)) / spalten)
        Dim teile As New List(Of Tuple(Of Piece, Single))
        Dim h As Single = 0
        Dim letztes As Piece = Nothing
        For i = 0 To spalten - 1
            letztes = fluss.Fit(c, b, maxH, force OrElse i > 0)
            If Not letztes.Progress Then Exit For
            teile.Add(Tuple.Create(letztes, i * (b + luecke)))
            h = Math.Max(h, letztes.Height)
            If letztes.Done OrElse letztes.BreakPage Then Exit For
        Next
        If teile.Count = 0 Then Return New Piece
        Return New Piece With {.Width = maxW, .Height = h, .Done = letztes.Done, .BreakPage = letztes.BreakPage,
            .Draw = Sub(g, x, y)
                        For Each t In teile
                            If t.Item1.Draw IsNot Nothing Then t.Item1.Draw(g, x + t.Item2, y)
                        Next
                    End Sub}
    End Function
End Class

''' <summary>The page header (line below) or footer (line above): a layered layout with an optional line.</summary>
Friend Class PageBand
    Inherits LayoutSection

    Friend Line As Boolean
    Private ReadOnly unten As Boolean

    Public Sub New(footer As Boolean)
        unten = footer
    End Sub

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        Dim inhalt = MyBase.Fit(c, maxW, maxH, True)
        If inhalt.Draw Is Nothing AndAlso Not Line Then Return New Piece With {.Done = True}
        Dim luft = 0.08F * LayoutContext.Inch
        Dim stift = c.Stift(c.Document.NormalPen)
        Dim linieH = If(Line, stift.Width + luft, 0)
        Dim innenH = If(inhalt.Draw Is Nothing, 0, inhalt.Height)
        Return New Piece With {.Width = maxW, .Height = innenH + linieH + luft, .Done = True,
            .Draw = Sub(g, x, y)
                        Dim textY = If(unten, y + luft + linieH, y)
                        If inhalt.Draw IsNot Nothing Then inhalt.Draw(g, x, textY)
                        If Line Then
                            Dim ly = If(unten, y + luft + stift.Width / 2, y + innenH + luft / 2 + stift.Width / 2)
                            g.DrawLine(stift, x, ly, x + maxW, ly)
                        End If
                    End Sub}
    End Function
End Class

''' <summary>Left, centre and right texts of a page header or footer, on all, the first or the following pages.</summary>
Friend Class PageTexts
    Inherits LayoutSection

    ''' <summary>0 all pages, 1 the first page only, 2 the following pages only.</summary>
    Private ReadOnly seiten As Integer

    Public Sub New(links As String, mitte As String, rechts As String, style As TextStyle, seiten As Integer)
        Me.seiten = seiten
        Dim texte = {links, mitte, rechts}
        Dim lagen = {HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Right}
        For i = 0 To 2
            If Not String.IsNullOrEmpty(texte(i)) Then AddSection(New SectionText(texte(i), style) With {.HorizontalAlignment = lagen(i)})
        Next
    End Sub

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        If (seiten = 1 AndAlso c.PageNumber > 1) OrElse (seiten = 2 AndAlso c.PageNumber = 1) Then Return New Piece With {.Done = True}
        Return MyBase.Fit(c, maxW, maxH, force)
    End Function
End Class

''' <summary>A text; "%p" stands for the page number. Long texts run on over pages line by line.</summary>
Public Class SectionText
    Inherits ReportSection

    Friend ReadOnly Text As String
    Friend ReadOnly Style As TextStyle
    Private zeile As Integer

    Public Sub New(text As String, textStyle As TextStyle)
        Me.Text = If(text, "")
        Style = If(textStyle, TextStyle.Normal)
    End Sub

    Friend Overrides Sub Rewind()
        MyBase.Rewind()
        zeile = 0
    End Sub

    ''' <summary>Centred or right aligned text takes the whole width.</summary>
    Private ReadOnly Property Ausrichtung As HorizontalAlignment
        Get
            Return If(HorizontalAlignment <> HorizontalAlignment.Left, HorizontalAlignment, CType(Style.StringAlignment, HorizontalAlignment))
        End Get
    End Property

    Private Function Zeilen(c As LayoutContext, breite As Single) As List(Of String)
        Return Umbrechen(c, Text.Replace("%p", c.PageNumber.ToString()), Style.GetFont(), breite)
    End Function

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        If Ausrichtung <> HorizontalAlignment.Left Then Return maxW
        Return Math.Min(maxW, Breiteste(c, Zeilen(c, maxW), Style.GetFont()))
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        Dim font = Style.GetFont()
        Dim alle = Zeilen(c, maxW)
        If zeile >= alle.Count Then Return New Piece With {.Done = True}
        Dim hoehe = Zeilenhoehe(c, font)
        Dim anzahl = Math.Min(CInt(Math.Floor(maxH / hoehe + 0.001)), alle.Count - zeile)
        If anzahl <= 0 Then
            If Not force Then Return New Piece
            anzahl = 1
        End If
        Dim teil = alle.GetRange(zeile, anzahl)
        zeile += anzahl
        Dim lage = Ausrichtung
        Dim w = If(lage = HorizontalAlignment.Left, Breiteste(c, teil, font), maxW)
        Dim brush = Style.Brush
        Dim hintergrund = Style.BackgroundBrush
        Return New Piece With {.Width = w, .Height = anzahl * hoehe, .Done = zeile >= alle.Count,
            .Draw = Sub(g, x, y)
                        If hintergrund IsNot Nothing Then g.FillRectangle(hintergrund, x, y, w, anzahl * hoehe)
                        ZeilenZeichnen(g, teil, font, brush, x, y, w, hoehe, lage)
                    End Sub}
    End Function
End Class

''' <summary>A line of the given length (0: the whole space); a pen of Nothing draws with the document's NormalPen.</summary>
Public Class SectionLine
    Inherits ReportSection

    Friend ReadOnly Richtung As Direction
    Private ReadOnly stift As Pen
    Private ReadOnly laenge As Single

    Public Sub New(direction As Direction, length As Single)
        Me.New(direction, Nothing, length)
    End Sub

    Public Sub New(direction As Direction, pen As Pen, length As Single)
        Richtung = direction
        stift = pen
        laenge = length
    End Sub

    Private Function LinienStift(c As LayoutContext) As Pen
        Return c.Stift(If(stift, c.Document.NormalPen))
    End Function

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        If Richtung = Direction.Vertical Then Return Math.Min(maxW, LinienStift(c).Width)
        Return If(laenge > 0, Math.Min(c.Laenge(laenge), maxW), maxW)
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        Dim p = LinienStift(c)
        If Richtung = Direction.Vertical Then Return Strecken(c, maxH)
        If p.Width > maxH AndAlso Not force Then Return New Piece
        Dim l = If(laenge > 0, Math.Min(c.Laenge(laenge), maxW), maxW)
        Return New Piece With {.Width = l, .Height = p.Width, .Done = True,
            .Draw = Sub(g, x, y) g.DrawLine(p, x, y + p.Width / 2, x + l, y + p.Width / 2)}
    End Function

    ''' <summary>A vertical line of its length, at most the given height.</summary>
    Friend Function Strecken(c As LayoutContext, hoehe As Single) As Piece
        Dim p = LinienStift(c)
        Dim l = If(laenge > 0, Math.Min(c.Laenge(laenge), hoehe), hoehe)
        Return New Piece With {.Width = p.Width, .Height = l, .Done = True,
            .Draw = Sub(g, x, y) g.DrawLine(p, x + p.Width / 2, y, x + p.Width / 2, y + l)}
    End Function
End Class

''' <summary>An image, scaled to fit the space keeping its proportions; Transparency in percent.</summary>
Public Class SectionImage
    Inherits ReportSection

    Public Property Image As Image
    Public Property Transparency As Integer

    Public Sub New(image As Image)
        Me.Image = image
    End Sub

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        If Image Is Nothing Then Return 0
        Return Math.Min(maxW, Image.Width / If(Image.HorizontalResolution > 0, Image.HorizontalResolution, 96) * LayoutContext.Inch)
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        If Image Is Nothing OrElse Image.Width = 0 OrElse Image.Height = 0 Then Return New Piece With {.Done = True}
        Dim bild = Image
        Dim iw = bild.Width / If(bild.HorizontalResolution > 0, bild.HorizontalResolution, 96)
        Dim ih = bild.Height / If(bild.VerticalResolution > 0, bild.VerticalResolution, 96)
        Dim f = Math.Min(maxW / iw, maxH / ih)
        Dim w = iw * f, h = ih * f
        Dim deckung = 1 - Math.Min(100, Math.Max(0, Transparency)) / 100.0F
        Return New Piece With {.Width = w, .Height = h, .Done = True,
            .Draw = Sub(g, x, y)
                        Using attribute As New Imaging.ImageAttributes()
                            attribute.SetColorMatrix(New Imaging.ColorMatrix With {.Matrix33 = deckung})
                            g.DrawImage(bild, {New PointF(x, y), New PointF(x + w, y), New PointF(x, y + h)},
                                        New RectangleF(0, 0, bild.Width, bild.Height), GraphicsUnit.Pixel, attribute)
                        End Using
                    End Sub}
    End Function
End Class

''' <summary>Ends the page (not at the top of a page); the following pages get the orientation if one is given.</summary>
Friend Class PageBreak
    Inherits ReportSection

    Private ReadOnly lage As PageOrientation?

    Public Sub New(orientation As PageOrientation?)
        lage = orientation
    End Sub

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        Return 0
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        If force Then Return New Piece With {.Done = True}
        c.NextOrientation = lage
        Return New Piece With {.Done = True, .BreakPage = True}
    End Function
End Class
