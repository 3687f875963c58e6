' Stand-in for the report library ReportPrinting (see ReportDocument.vb).
' This file: tables from a DataView.

''' <summary>A column of a table: the field of the DataView it shows and its header.</summary>
Public Class ReportDataColumn
    Friend Field As String
    Friend HeaderText As String
    Friend MaxWidth As Single
    Friend SizeToHeader As Boolean
    Friend SizeToContents As Boolean
    Friend Alignment As HorizontalAlignment

    ''' <summary>The style of the header cell; Nothing for TextStyle.TableHeader.</summary>
    Public Property HeaderTextStyle As TextStyle
End Class

''' <summary>
''' A table of the rows of a DataView. Each column is MaxWidth wide, or as wide as its header or
''' contents if asked (up to MaxWidth); a width percent stretches the columns to that share of the
''' space, and a table too wide for the space is narrowed. Cell texts wrap. Rows that do not fit go
''' to the next page, with the header row again if repeatHeaderRow was given.
''' </summary>
Public Class SectionTable
    Inherits ReportSection

    Friend ReadOnly Columns As New List(Of ReportDataColumn)
    Private ReadOnly daten As DataView
    Private ReadOnly kopfWiederholen As Boolean
    Private ReadOnly prozent As Single
    Private naechsteZeile As Integer
    Private begonnen As Boolean
    Private spaltenBreiten As Single()
    Private breitenFuer As Single = -1

    Public Property InnerPenHeaderBottom As Pen
    Public Property InnerPenRow As Pen
    Friend InnerPenColumn As Pen
    Public Property OuterPenBottom As Pen
    Friend OuterPenTop, OuterPenLeft, OuterPenRight As Pen
    Public Property SuppressHeaderRow As Boolean

    ''' <summary>Sets the pens of all four outer edges.</summary>
    Public Property OuterPens As Pen
        Get
            Return OuterPenTop
        End Get
        Set(value As Pen)
            OuterPenTop = value
            OuterPenLeft = value
            OuterPenRight = value
            OuterPenBottom = value
        End Set
    End Property

    Friend Sub New(dataView As DataView, repeatHeaderRow As Boolean, widthPercent As Single, pen As Pen)
        daten = dataView
        kopfWiederholen = repeatHeaderRow
        prozent = widthPercent
        OuterPens = pen
        InnerPenHeaderBottom = pen
        InnerPenRow = pen
        InnerPenColumn = pen
    End Sub

    Friend ReadOnly Property DataView As DataView
        Get
            Return daten
        End Get
    End Property

    Private ReadOnly Property Anzahl As Integer
        Get
            Return If(daten Is Nothing, 0, daten.Count)
        End Get
    End Property

    Private Function Zelle(zeile As Integer, spalte As ReportDataColumn) As String
        If spalte.Field Is Nothing OrElse Not daten.Table.Columns.Contains(spalte.Field) Then Return ""
        Return Convert.ToString(daten(zeile)(spalte.Field))
    End Function

    Private Function KopfStil(spalte As ReportDataColumn) As TextStyle
        Return If(spalte.HeaderTextStyle, TextStyle.TableHeader)
    End Function

    Friend Overrides Sub Rewind()
        MyBase.Rewind()
        naechsteZeile = 0
        begonnen = False
    End Sub

    Private Function Breiten(c As LayoutContext, maxW As Single) As Single()
        If breitenFuer = maxW Then Return spaltenBreiten
        Dim rand = 0.08F * LayoutContext.Inch
        Dim b(Columns.Count - 1) As Single
        Dim summe As Single = 0
        For i = 0 To Columns.Count - 1
            Dim s = Columns(i)
            Dim hoechstens = c.Laenge(s.MaxWidth)
            b(i) = hoechstens
            If s.SizeToHeader OrElse s.SizeToContents Then
                ' at least as wide as the longest word of the header, or the whole header if asked
                Dim kopf = KopfStil(s).GetFont()
                Dim m = Breiteste(c, If(s.HeaderText, "").Split(" "c, CChar(vbLf)), kopf)
                If s.SizeToHeader Then m = Breiteste(c, Umbrechen(c, s.HeaderText, kopf, Single.MaxValue), kopf)
                If s.SizeToContents Then
                    Dim font = TextStyle.TableRow.GetFont()
                    For z = 0 To Anzahl - 1
                        m = Math.Max(m, Breiteste(c, Umbrechen(c, Zelle(z, s), font, Single.MaxValue), font))
                    Next
                End If
                b(i) = If(hoechstens > 0, Math.Min(hoechstens, m + rand), m + rand)
            End If
            summe += b(i)
        Next
        Dim ziel = If(prozent > 0, maxW * Math.Min(prozent, 100) / 100, Math.Min(summe, maxW))
        If summe > 0 Then
            For i = 0 To b.Length - 1
                b(i) *= ziel / summe
            Next
        End If
        spaltenBreiten = b
        breitenFuer = maxW
        Return b
    End Function

    Friend Overrides Function NaturalWidth(c As LayoutContext, maxW As Single) As Single
        Return Breiten(c, maxW).Sum()
    End Function

    ''' <summary>The wrapped lines of each cell of a row (-1: the header row) and the row height.</summary>
    Private Function Reihe(c As LayoutContext, zeile As Integer, b As Single(), ByRef hoehe As Single) As List(Of String)()
        Dim randX = 0.04F * LayoutContext.Inch, randY = 0.02F * LayoutContext.Inch
        Dim zellen(Columns.Count - 1) As List(Of String)
        hoehe = 0
        For i = 0 To Columns.Count - 1
            Dim font = If(zeile < 0, KopfStil(Columns(i)), TextStyle.TableRow).GetFont()
            zellen(i) = Umbrechen(c, If(zeile < 0, Columns(i).HeaderText, Zelle(zeile, Columns(i))), font, Math.Max(0, b(i) - 2 * randX))
            hoehe = Math.Max(hoehe, zellen(i).Count * Zeilenhoehe(c, font) + 2 * randY)
        Next
        Return zellen
    End Function

    Friend Overrides Function Fit(c As LayoutContext, maxW As Single, maxH As Single, force As Boolean) As Piece
        If Columns.Count = 0 Then Return New Piece With {.Done = True}
        Dim b = Breiten(c, maxW)
        Dim teile As New List(Of Tuple(Of List(Of String)(), Single, Single, Boolean))
        Dim y As Single = 0
        If Not SuppressHeaderRow AndAlso (Not begonnen OrElse kopfWiederholen) Then
            Dim h As Single
            Dim kopf = Reihe(c, -1, b, h)
            teile.Add(Tuple.Create(kopf, y, h, True))
            y += h
        End If
        Dim zeilenDa = 0
        Do While naechsteZeile < Anzahl
            Dim h As Single
            Dim zellen = Reihe(c, naechsteZeile, b, h)
            If y + h > maxH AndAlso Not (force AndAlso zeilenDa = 0) Then Exit Do
            teile.Add(Tuple.Create(zellen, y, h, False))
            y += h
            zeilenDa += 1
            naechsteZeile += 1
        Loop
        If zeilenDa = 0 AndAlso naechsteZeile < Anzahl Then Return New Piece
        If y > maxH AndAlso Not force Then Return New Piece
        begonnen = True
        Dim breite = b.Sum()
        Dim hoehe = y
        ' styles, line heights and pens as they are now, in layout units
        Dim kopfStile = Columns.Select(Function(s) KopfStil(s)).ToArray()
        Dim kopfZeile = kopfStile.Select(Function(s) Zeilenhoehe(c, s.GetFont())).ToArray()
        Dim zeilenStil = TextStyle.TableRow
        Dim zeilenAbstand = Zeilenhoehe(c, zeilenStil.GetFont())
        Dim kopfLinie = c.Stift(InnerPenHeaderBottom), zeilenLinie = c.Stift(InnerPenRow), spaltenLinie = c.Stift(InnerPenColumn)
        Dim oben = c.Stift(OuterPenTop), unten = c.Stift(OuterPenBottom), links = c.Stift(OuterPenLeft), rechts = c.Stift(OuterPenRight)
        Dim randX = 0.04F * LayoutContext.Inch, randY = 0.02F * LayoutContext.Inch
        Return New Piece With {.Width = breite, .Height = hoehe, .Done = naechsteZeile >= Anzahl,
            .Draw = Sub(g, x, y0)
                        For n = 0 To teile.Count - 1
                            Dim t = teile(n)
                            Dim ty = y0 + t.Item2
                            Dim sx = x
                            For i = 0 To Columns.Count - 1
                                Dim stil = If(t.Item4, kopfStile(i), zeilenStil)
                                If stil.BackgroundBrush IsNot Nothing Then g.FillRectangle(stil.BackgroundBrush, sx, ty, b(i), t.Item3)
                                ZeilenZeichnen(g, t.Item1(i), stil.GetFont(), stil.Brush, sx + randX, ty + randY, Math.Max(0, b(i) - 2 * randX),
                                               If(t.Item4, kopfZeile(i), zeilenAbstand), Columns(i).Alignment)
                                sx += b(i)
                            Next
                            Dim linie = If(t.Item4, kopfLinie, If(n < teile.Count - 1, zeilenLinie, Nothing))
                            If linie IsNot Nothing Then g.DrawLine(linie, x, ty + t.Item3, x + breite, ty + t.Item3)
                        Next
                        If spaltenLinie IsNot Nothing Then
                            Dim sx = x
                            For i = 0 To b.Length - 2
                                sx += b(i)
                                g.DrawLine(spaltenLinie, sx, y0, sx, y0 + hoehe)
                            Next
                        End If
                        If oben IsNot Nothing Then g.DrawLine(oben, x, y0, x + breite, y0)
                        If unten IsNot Nothing Then g.DrawLine(unten, x, y0 + hoehe, x + breite, y0 + hoehe)
                        If links IsNot Nothing Then g.DrawLine(links, x, y0, x, y0 + hoehe)
                        If rechts IsNot Nothing Then g.DrawLine(rechts, x + breite, y0, x + breite, y0 + hoehe)
                    End Sub}
    End Function
End Class
