' Stand-in for the calendar control System.Windows.Forms.Calendar (an outside control library
' that no registry serves). The control shows the appointments in Items for the days from
' ViewStart to ViewEnd (a day, a week or a month), one column a day and one row for each TimeScale
' minutes, and lets a time range be selected with the mouse.
Namespace Global.System.Windows.Forms.Calendar

    ' Minutes of one row.
    Public Enum CalendarTimeScale
        ThirtyMinutes = 30
    End Enum

    Public Interface ICalendarSelectableElement
        ReadOnly Property [Date] As Date
    End Interface

    ' One row of one day; Date is its start.
    Public Class CalendarTimeScaleUnit
        Implements ICalendarSelectableElement

        Friend Sub New(datum As Date)
            Me.Date = datum
        End Sub

        Public ReadOnly Property [Date] As Date Implements ICalendarSelectableElement.Date
    End Class

    ' An appointment from StartDate to EndDate; Tag carries what the form needs to find it again.
    Public Class CalendarItem
        Public Sub New(startDate As Date, endDate As Date, text As String)
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.Text = text
        End Sub

        Public Property StartDate As Date
        Public Property EndDate As Date
        Public Property Text As String
        Public Property Tag As Object
        Public Property BackgroundColor As Color = Color.LightSteelBlue
    End Class

    Public Class CalendarItemEventArgs
        Inherits EventArgs

        Public Sub New(item As CalendarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As CalendarItem
    End Class

    ' The items of a calendar; each change redraws it.
    Public Class CalendarItemCollection
        Inherits ObjectModel.Collection(Of CalendarItem)

        Private ReadOnly Kalender As Calendar

        Friend Sub New(kalender As Calendar)
            Me.Kalender = kalender
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CalendarItem)
            MyBase.InsertItem(index, item)
            Kalender.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As CalendarItem)
            MyBase.SetItem(index, item)
            Kalender.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Kalender.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Kalender.Invalidate()
        End Sub
    End Class

    Public Class Calendar
        Inherits ScrollableControl

        Private Const Kopfhöhe As Integer = 22
        Private Const Zeitspalte As Integer = 48
        Private m_ViewStart As Date = Date.Today
        Private m_ViewEnd As Date = Date.Today
        ''' <summary>
        ''' In this stub the scale is fixed at thirty minutes and TimeScale below is read-only,
        ''' unlike the Calendar control library, whose TimeScale can be set to other scales such as
        ''' sixty or fifteen minutes.
        ''' </summary>
        Private Const m_TimeScale As CalendarTimeScale = CalendarTimeScale.ThirtyMinutes
        ' First and last selected row, in the order they were chosen; Nothing without a selection.
        Private AuswahlAnfang, AuswahlEnde As Date?
        Private Gescrollt As Boolean

        Public Event ItemDoubleClick As EventHandler(Of CalendarItemEventArgs)

        Public Sub New()
            Items = New CalendarItemCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
            AutoScroll = True
            BackColor = Color.White
            Größe()
        End Sub

        Public ReadOnly Property Items As CalendarItemCollection

        ' First day shown.
        Public Property ViewStart As Date
            Get
                Return m_ViewStart
            End Get
            Set(value As Date)
                m_ViewStart = value.Date
                Neu()
            End Set
        End Property

        ' Last day shown.
        Public Property ViewEnd As Date
            Get
                Return m_ViewEnd
            End Get
            Set(value As Date)
                m_ViewEnd = value.Date
                Neu()
            End Set
        End Property

        Public ReadOnly Property TimeScale As CalendarTimeScale
            Get
                Return m_TimeScale
            End Get
        End Property

        ' The first row of the selection, Nothing without a selection.
        Public ReadOnly Property SelectedElementStart As ICalendarSelectableElement
            Get
                If AuswahlAnfang Is Nothing Then Return Nothing
                Return New CalendarTimeScaleUnit(If(AuswahlAnfang.Value < AuswahlEnde.Value, AuswahlAnfang, AuswahlEnde).Value)
            End Get
        End Property

        ' The last row of the selection, Nothing without a selection.
        Public ReadOnly Property SelectedElementEnd As ICalendarSelectableElement
            Get
                If AuswahlAnfang Is Nothing Then Return Nothing
                Return New CalendarTimeScaleUnit(If(AuswahlAnfang.Value < AuswahlEnde.Value, AuswahlEnde, AuswahlAnfang).Value)
            End Get
        End Property

        Private ReadOnly Property Tage As Integer
            Get
                Return Math.Max(1, (m_ViewEnd - m_ViewStart).Days + 1)
            End Get
        End Property

        Private ReadOnly Property Zeilen As Integer
            Get
                Return 1440 \ m_TimeScale
            End Get
        End Property

        Private ReadOnly Property Zeilenhöhe As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        Private ReadOnly Property Spaltenbreite As Integer
            Get
                Return Math.Max(1, (ClientSize.Width - Zeitspalte) \ Tage)
            End Get
        End Property

        Private Function Oben(zeit As Date, tag As Date) As Integer
            Return Kopfhöhe + AutoScrollPosition.Y + CInt((zeit - tag).TotalMinutes * Zeilenhöhe / m_TimeScale)
        End Function

        Private Sub Größe()
            AutoScrollMinSize = New Size(0, Kopfhöhe + Zeilen * Zeilenhöhe)
        End Sub

        Private Sub Neu()
            AuswahlAnfang = Nothing
            AuswahlEnde = Nothing
            Invalidate()
        End Sub

        ' The row under a point of the grid.
        Private Function ZeileBei(p As Point) As Date
            Dim tag As Integer = Math.Min(Tage - 1, Math.Max(0, (p.X - Zeitspalte) \ Spaltenbreite))
            Dim reihe As Integer = Math.Min(Zeilen - 1, Math.Max(0, (p.Y - Kopfhöhe - AutoScrollPosition.Y) \ Zeilenhöhe))
            Return m_ViewStart.AddDays(tag).AddMinutes(reihe * m_TimeScale)
        End Function

        ' Where each item is drawn, day by day; items at the same time share the column.
        Private Function Anordnung() As List(Of KeyValuePair(Of Rectangle, CalendarItem))
            Dim Liste As New List(Of KeyValuePair(Of Rectangle, CalendarItem))
            For t As Integer = 0 To Tage - 1
                Dim tag As Date = m_ViewStart.AddDays(t)
                Dim amTag = Items.Where(Function(i) i.StartDate < tag.AddDays(1) AndAlso (i.EndDate > tag OrElse i.StartDate >= tag)).
                                  OrderBy(Function(i) i.StartDate).ToList()
                Dim Bahnenende As New List(Of Date)
                Dim Bahn As New List(Of Integer)
                For Each i In amTag
                    Dim b As Integer = Bahnenende.FindIndex(Function(e) e <= i.StartDate)
                    If b < 0 Then b = Bahnenende.Count : Bahnenende.Add(Nothing)
                    Bahnenende(b) = If(i.EndDate > i.StartDate, i.EndDate, i.StartDate.AddMinutes(m_TimeScale))
                    Bahn.Add(b)
                Next
                For n As Integer = 0 To amTag.Count - 1
                    Dim i = amTag(n)
                    Dim breite As Integer = Spaltenbreite \ Bahnenende.Count
                    Dim y1 As Integer = Oben(If(i.StartDate > tag, i.StartDate, tag), tag)
                    Dim y2 As Integer = Oben(If(i.EndDate < tag.AddDays(1), i.EndDate, tag.AddDays(1)), tag)
                    Dim r As New Rectangle(Zeitspalte + t * Spaltenbreite + Bahn(n) * breite + 1, y1,
                                           breite - 3, Math.Max(y2 - y1, Zeilenhöhe) - 1)
                    Liste.Add(New KeyValuePair(Of Rectangle, CalendarItem)(r, i))
                Next
            Next
            Return Liste
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim von As ICalendarSelectableElement = SelectedElementStart
            Dim bis As ICalendarSelectableElement = SelectedElementEnd
            For t As Integer = 0 To Tage - 1
                Dim x As Integer = Zeitspalte + t * Spaltenbreite
                For r As Integer = 0 To Zeilen - 1
                    Dim zeit As Date = m_ViewStart.AddDays(t).AddMinutes(r * m_TimeScale)
                    Dim y As Integer = Oben(zeit, m_ViewStart.AddDays(t))
                    If von IsNot Nothing AndAlso zeit >= von.Date AndAlso zeit <= bis.Date Then
                        g.FillRectangle(SystemBrushes.Highlight, x, y, Spaltenbreite, Zeilenhöhe)
                    End If
                    g.DrawLine(If(zeit.Minute = 0, Pens.Silver, Pens.Gainsboro), x, y, x + Spaltenbreite, y)
                    If t = 0 AndAlso zeit.Minute = 0 Then g.DrawString(zeit.ToString("HH:mm"), Font, Brushes.Black, 2, y + 1)
                Next
                g.DrawLine(Pens.Silver, x, 0, x, ClientSize.Height)
            Next
            For Each kv In Anordnung()
                Using Füllung As New SolidBrush(kv.Value.BackgroundColor)
                    g.FillRectangle(Füllung, kv.Key)
                End Using
                g.DrawRectangle(Pens.DimGray, kv.Key)
                g.DrawString(kv.Value.Text, Font, Brushes.Black, kv.Key)
            Next
            g.FillRectangle(SystemBrushes.Control, 0, 0, ClientSize.Width, Kopfhöhe)
            For t As Integer = 0 To Tage - 1
                g.DrawString(m_ViewStart.AddDays(t).ToString("ddd dd.MM.yyyy"), Font, Brushes.Black, Zeitspalte + t * Spaltenbreite + 4, 4)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Y < Kopfhöhe OrElse e.X < Zeitspalte Then Return
            Dim zeit As Date = ZeileBei(e.Location)
            If e.Button = MouseButtons.Left OrElse SelectedElementStart Is Nothing OrElse
               zeit < SelectedElementStart.Date OrElse zeit > SelectedElementEnd.Date Then
                AuswahlAnfang = zeit
                AuswahlEnde = zeit
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left AndAlso AuswahlAnfang.HasValue Then
                Dim zeit As Date = ZeileBei(e.Location)
                If zeit <> AuswahlEnde.Value Then
                    AuswahlEnde = zeit
                    Invalidate()
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            Dim Treffer = Anordnung().FindLast(Function(kv) kv.Key.Contains(e.Location))
            If Treffer.Value IsNot Nothing Then RaiseEvent ItemDoubleClick(Me, New CalendarItemEventArgs(Treffer.Value))
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Größe()
        End Sub

        ' Opens at seven in the morning.
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Not Gescrollt AndAlso IsHandleCreated AndAlso ClientSize.Height > Kopfhöhe Then
                Gescrollt = True
                AutoScrollPosition = New Point(0, (7 * 60 \ m_TimeScale) * Zeilenhöhe)
            End If
        End Sub
    End Class

End Namespace
