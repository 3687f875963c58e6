' Stand-in for the report library ReportPrinting (see ReportDocument.vb).
' This file: text styles and the line breaking and drawing of text.

''' <summary>
''' A text style. What is not set on a style comes from its base style, so a change of a shared
''' style (TextStyle.TableRow.Size = 12) also reaches the styles made from it.
''' </summary>
Public Class TextStyle
    Private ReadOnly basis As TextStyle
    Private _size As Single?
    Private _bold, _underline As Boolean?
    Private _align As StringAlignment?
    Private _brush, _background As Brush
    Private _brushSet, _backgroundSet As Boolean

    Private Shared ReadOnly schriften As New Dictionary(Of String, Font)

    Public Sub New(baseStyle As TextStyle)
        basis = baseStyle
    End Sub

    Public Property Size As Single
        Get
            Return If(_size, If(basis Is Nothing, 10.0F, basis.Size))
        End Get
        Set(value As Single)
            _size = value
        End Set
    End Property

    Public Property Bold As Boolean
        Get
            Return If(_bold, basis IsNot Nothing AndAlso basis.Bold)
        End Get
        Set(value As Boolean)
            _bold = value
        End Set
    End Property

    Friend Property Underline As Boolean
        Get
            Return If(_underline, basis IsNot Nothing AndAlso basis.Underline)
        End Get
        Set(value As Boolean)
            _underline = value
        End Set
    End Property

    Public Property StringAlignment As StringAlignment
        Get
            Return If(_align, If(basis Is Nothing, StringAlignment.Near, basis.StringAlignment))
        End Get
        Set(value As StringAlignment)
            _align = value
        End Set
    End Property

    Public Property Brush As Brush
        Get
            If _brushSet Then Return _brush
            Return If(basis Is Nothing, Brushes.Black, basis.Brush)
        End Get
        Set(value As Brush)
            _brush = value
            _brushSet = True
        End Set
    End Property

    ''' <summary>Fills the area behind the text; Nothing for none.</summary>
    Public Property BackgroundBrush As Brush
        Get
            If _backgroundSet Then Return _background
            Return If(basis Is Nothing, Nothing, basis.BackgroundBrush)
        End Get
        Set(value As Brush)
            _background = value
            _backgroundSet = True
        End Set
    End Property

    Friend Function GetFont() As Font
        Dim art = If(Bold, FontStyle.Bold, FontStyle.Regular) Or If(Underline, FontStyle.Underline, FontStyle.Regular)
        Dim schluessel = Size & "|" & CInt(art)
        SyncLock schriften
            Dim f As Font = Nothing
            If Not schriften.TryGetValue(schluessel, f) Then
                f = New Font("Arial", Math.Max(1, Size), art, GraphicsUnit.Point)
                schriften(schluessel) = f
            End If
            Return f
        End SyncLock
    End Function

    Private Shared _normal, _pageHeader, _pageFooter, _tableHeader, _tableRow, _boldStyle, _underlineStyle As TextStyle

    Shared Sub New()
        ResetStyles()
    End Sub

    ''' <summary>Gives the shared styles their starting values again.</summary>
    Public Shared Sub ResetStyles()
        _normal = New TextStyle(Nothing)
        _pageHeader = New TextStyle(_normal) With {.Size = 12, .Bold = True}
        _pageFooter = New TextStyle(_normal) With {.Size = 8}
        _tableHeader = New TextStyle(_normal) With {.Bold = True}
        _tableRow = New TextStyle(_normal)
        _boldStyle = New TextStyle(_normal) With {.Bold = True}
        _underlineStyle = New TextStyle(_normal) With {.Underline = True}
    End Sub

    Public Shared ReadOnly Property Normal As TextStyle
        Get
            Return _normal
        End Get
    End Property

    Public Shared ReadOnly Property PageHeader As TextStyle
        Get
            Return _pageHeader
        End Get
    End Property

    Public Shared ReadOnly Property PageFooter As TextStyle
        Get
            Return _pageFooter
        End Get
    End Property

    Public Shared ReadOnly Property TableHeader As TextStyle
        Get
            Return _tableHeader
        End Get
    End Property

    Public Shared ReadOnly Property TableRow As TextStyle
        Get
            Return _tableRow
        End Get
    End Property

    Public Shared ReadOnly Property BoldStyle As TextStyle
        Get
            Return _boldStyle
        End Get
    End Property

    Public Shared ReadOnly Property UnderlineStyle As TextStyle
        Get
            Return _underlineStyle
        End Get
    End Property
End Class

''' <summary>Breaks text into lines that fit a width, and draws such lines.</summary>
Friend Module Textsatz

    Private ReadOnly Format As StringFormat = NeuesFormat(StringAlignment.Near)

    Private Function NeuesFormat(ausrichtung As StringAlignment) As StringFormat
        Dim f = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
        f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
        f.Alignment = ausrichtung
        Return f
    End Function

    Friend Function Breite(c As LayoutContext, text As String, font As Font) As Single
        If text.Length = 0 Then Return 0
        Return c.Graphics.MeasureString(text, font, PointF.Empty, Format).Width * c.Faktor
    End Function

    Friend Function Zeilenhoehe(c As LayoutContext, font As Font) As Single
        Return font.GetHeight(c.Graphics) * c.Faktor
    End Function

    ''' <summary>
    ''' Splits at line feeds, then wraps at spaces (the spaces at a break are dropped); a word
    ''' longer than the width is cut.
    ''' </summary>
    Friend Function Umbrechen(c As LayoutContext, text As String, font As Font, breiteMax As Single) As List(Of String)
        Const Toleranz As Single = 0.5
        Dim zeilen As New List(Of String)
        For Each absatz In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
            Dim anfang = zeilen.Count
            Dim zeile As String = Nothing
            For Each wort In absatz.Split(" "c)
                If zeile Is Nothing Then
                    If wort.Length = 0 AndAlso zeilen.Count > anfang Then Continue For
                    zeile = wort
                ElseIf Breite(c, zeile & " " & wort, font) <= breiteMax + Toleranz Then
                    zeile &= " " & wort
                Else
                    If zeile.Trim().Length > 0 Then zeilen.Add(zeile.TrimEnd())
                    zeile = If(wort.Length = 0, Nothing, wort)
                End If
                Do While zeile IsNot Nothing AndAlso zeile.Length > 1 AndAlso Breite(c, zeile, font) > breiteMax + Toleranz
                    Dim n = zeile.Length - 1
                    Do While n > 1 AndAlso Breite(c, zeile.Substring(0, n), font) > breiteMax + Toleranz
                        n -= 1
                    Loop
                    zeilen.Add(zeile.Substring(0, n))
                    zeile = zeile.Substring(n)
                Loop
            Next
            If zeile IsNot Nothing OrElse zeilen.Count = anfang Then zeilen.Add(If(zeile, ""))
        Next
        Return zeilen
    End Function

    Friend Function Breiteste(c As LayoutContext, zeilen As IEnumerable(Of String), font As Font) As Single
        Dim b As Single = 0
        For Each z In zeilen
            b = Math.Max(b, Breite(c, z, font))
        Next
        Return b
    End Function

    ''' <summary>The graphics of the page Mono is printing (see ReportDocument.OnPrintPage), else Nothing.</summary>
    <ThreadStatic> Friend Drucker As Graphics

    ''' <summary>Draws lines one below the other in a box of the given width.</summary>
    Friend Sub ZeilenZeichnen(g As Graphics, zeilen As IList(Of String), font As Font, brush As Brush, x As Single, y As Single, breite As Single, hoehe As Single, ausrichtung As HorizontalAlignment)
        ' On Mono's printer graphics a font in pixels is sized in world units, here hundredths of an inch.
        Dim schrift = If(g Is Drucker, New Font(font.FontFamily, font.SizeInPoints * LayoutContext.Inch / 72, font.Style, GraphicsUnit.Pixel), font)
        Using f = NeuesFormat(CType(ausrichtung, StringAlignment))
            For i = 0 To zeilen.Count - 1
                g.DrawString(zeilen(i), schrift, brush, New RectangleF(x, y + i * hoehe, breite, hoehe), f)
            Next
        End Using
        If schrift IsNot font Then schrift.Dispose()
    End Sub

    ''' <summary>The offset that puts something of width w at the alignment within the space.</summary>
    Friend Function Versatz(ausrichtung As HorizontalAlignment, platz As Single, w As Single) As Single
        Select Case ausrichtung
            Case HorizontalAlignment.Center : Return Math.Max(0, (platz - w) / 2)
            Case HorizontalAlignment.Right : Return Math.Max(0, platz - w)
            Case Else : Return 0
        End Select
    End Function

    Friend Function Versatz(ausrichtung As VerticalAlignment, platz As Single, h As Single) As Single
        Select Case ausrichtung
            Case VerticalAlignment.Middle : Return Math.Max(0, (platz - h) / 2)
            Case VerticalAlignment.Bottom : Return Math.Max(0, platz - h)
            Case Else : Return 0
        End Select
    End Function
End Module
