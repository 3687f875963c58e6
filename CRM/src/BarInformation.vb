Imports System.Drawing
Public Class BarInformation
    Private _rowText As String
    ''' <summary>
    ''' Gets / sets the rowtext
    ''' </summary>
    Public Property RowText() As String
        Get
            Return _rowText
        End Get
        Set(value As String)
            _rowText = value
        End Set
    End Property

    Private _titel As String
    ''' <summary>
    ''' Gets / sets the titel
    ''' </summary>
    Public Property Titel() As String
        Get
            Return _titel
        End Get
        Set(value As String)
            _titel = value
        End Set
    End Property
    Private _idtag As String
    ''' <summary>
    ''' Gets / sets the idtag
    ''' </summary>
    Public Property IDTag() As String
        Get
            Return _idtag
        End Get
        Set(value As String)
            _idtag = value
        End Set
    End Property

    Private _fromTime As DateTime
    ''' <summary>
    ''' Gets / sets the time from
    ''' </summary>
    Public Property FromTime() As DateTime
        Get
            Return _fromTime
        End Get
        Set(value As DateTime)
            _fromTime = value
        End Set
    End Property
    ''' <summary>
    ''' Gets / Sets 2nd FromTime()
    ''' </summary>
    Private _fromTime2 As DateTime
    Public Property FromTime2() As DateTime
        Get
            Return _fromTime2
        End Get
        Set(value As DateTime)
            _fromTime2 = value
        End Set
    End Property
    ''' <summary>
    ''' Gets / Sets ToTime()
    ''' </summary>
    Private _toTime As DateTime
    Public Property ToTime() As DateTime
        Get
            Return _toTime
        End Get
        Set(value As DateTime)
            _toTime = value
        End Set
    End Property
    ''' <summary>
    ''' Usercolor or colortag color 
    ''' </summary>
    Private _color As Color
    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(value As Color)
            _color = value
        End Set
    End Property
    ''' <summary>
    ''' for mouse roll over user color is brighter
    ''' </summary>
    Private _hoverColor As Color
    Public Property HoverColor() As Color
        Get
            Return _hoverColor
        End Get
        Set(value As Color)
            _hoverColor = value
        End Set
    End Property

    Private _index As Integer
    ''' <summary>
    ''' insert dayview time cell index where have to start draw
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(value As Integer)
            _index = value
        End Set
    End Property

    ''' <summary>
    ''' fill BarInformation
    ''' </summary>
    Public Sub New(ByVal rowText As String, ByVal fromTime As DateTime, ByVal fromTime2 As DateTime,
            ByVal totime As DateTime, ByVal titel As String, ByVal idtag As String,
            ByVal color As Color, ByVal hoverColor As Color, ByVal index As Integer)
        Me.RowText = rowText
        Me.FromTime = fromTime
        Me.FromTime2 = fromTime2
        Me.ToTime = totime
        Me.Titel = titel
        Me.IDTag = idtag
        Me.Color = color
        Me.HoverColor = hoverColor
        Me.Index = index
    End Sub
End Class
