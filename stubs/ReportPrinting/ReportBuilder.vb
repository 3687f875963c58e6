' Stand-in for the report library ReportPrinting (see ReportDocument.vb).
' This file: the builder the report makers use to put a report together.

''' <summary>
''' Builds the body, page header and page footer of a ReportDocument. Sections go into the layout
''' last started (Start...Layout / Finish...Layout); the body itself lays them out one below the
''' other. Layouts left open are closed with the document.
''' </summary>
Public Class ReportBuilder
    Private ReadOnly dokument As ReportDocument
    Private ReadOnly kopf, fuss As PageBand
    Private ReadOnly offen As New Stack(Of LayoutSection)
    Private _table As SectionTable
    Private _column As ReportDataColumn
    Private _section As ReportSection

    Public Sub New(reportDocument As ReportDocument)
        dokument = reportDocument
        Dim koerper As New LinearLayout(Direction.Vertical)
        offen.Push(koerper)
        kopf = New PageBand(False)
        fuss = New PageBand(True)
        dokument.Body = koerper
        dokument.PageHeader = kopf
        dokument.PageFooter = fuss
        DefaultTablePen = dokument.ThinPen
    End Sub

    ''' <summary>The pen a new table gets for all its lines; Nothing for none.</summary>
    Public Property DefaultTablePen As Pen

    Public ReadOnly Property PageHeader As LayoutSection
        Get
            Return kopf
        End Get
    End Property

    Public ReadOnly Property PageFooter As LayoutSection
        Get
            Return fuss
        End Get
    End Property

    ''' <summary>The section added last.</summary>
    Public ReadOnly Property CurrentSection As ReportSection
        Get
            Return _section
        End Get
    End Property

    ''' <summary>The table added last.</summary>
    Public ReadOnly Property Table As SectionTable
        Get
            Return _table
        End Get
    End Property

    ''' <summary>The column added last.</summary>
    Public ReadOnly Property CurrentColumn As ReportDataColumn
        Get
            Return _column
        End Get
    End Property

    Public Sub AddSection(section As ReportSection)
        offen.Peek().AddSection(section)
        _section = section
    End Sub

    Public Function AddTextSection(text As String, Optional textStyle As TextStyle = Nothing) As SectionText
        Dim s As New SectionText(text, If(textStyle, TextStyle.Normal))
        AddSection(s)
        Return s
    End Function

    Public Function AddText(text As String) As SectionText
        Return AddTextSection(text)
    End Function

    Public Sub AddHorizontalLine()
        AddSection(New SectionLine(Direction.Horizontal, dokument.NormalPen, 0))
    End Sub

    Public Sub AddPageBreak()
        AddSection(New PageBreak(Nothing))
    End Sub

    Public Sub AddPageBreak(orientation As PageOrientation)
        AddSection(New PageBreak(orientation))
    End Sub

    Public Function AddTable(dataView As DataView, repeatHeaderRow As Boolean, Optional widthPercent As Single = 0) As SectionTable
        _table = New SectionTable(dataView, repeatHeaderRow, widthPercent, DefaultTablePen)
        _column = Nothing
        AddSection(_table)
        Return _table
    End Function

    Public Function AddColumn(dataField As String, headerText As String, maxWidth As Single,
                              Optional sizeWidthToHeader As Boolean = False, Optional sizeWidthToContents As Boolean = False,
                              Optional alignment As HorizontalAlignment = HorizontalAlignment.Left) As ReportDataColumn
        _column = New ReportDataColumn With {.Field = dataField, .HeaderText = headerText, .MaxWidth = maxWidth,
            .SizeToHeader = sizeWidthToHeader, .SizeToContents = sizeWidthToContents, .Alignment = alignment}
        _table.Columns.Add(_column)
        Return _column
    End Function

    ''' <summary>One column for every column of the table's DataView, headed by the column name.</summary>
    Public Sub AddAllColumns(maxWidth As Single, sizeWidthToHeader As Boolean, sizeWidthToContents As Boolean)
        Dim daten = _table.DataView
        If daten Is Nothing Then Return
        For Each spalte As DataColumn In daten.Table.Columns
            AddColumn(spalte.ColumnName, spalte.ColumnName, maxWidth, sizeWidthToHeader, sizeWidthToContents)
        Next
    End Sub

    Public Sub AddPageHeader(text As String, Optional alignment As HorizontalAlignment = HorizontalAlignment.Left)
        Dim t = {"", "", ""}
        t(CInt(alignment)) = text
        AddPageHeader(t(0), t(1), t(2))
    End Sub

    Public Sub AddPageHeader(leftText As String, centerText As String, rightText As String)
        kopf.AddSection(New PageTexts(leftText, centerText, rightText, TextStyle.PageHeader, 0))
    End Sub

    ''' <summary>Texts for the first page, then texts for the following pages.</summary>
    Public Sub AddPageHeader(firstLeft As String, firstCenter As String, firstRight As String,
                             left As String, center As String, right As String)
        kopf.AddSection(New PageTexts(firstLeft, firstCenter, firstRight, TextStyle.PageHeader, 1))
        kopf.AddSection(New PageTexts(left, center, right, TextStyle.PageHeader, 2))
    End Sub

    Public Sub AddPageFooter(leftText As String, centerText As String, Optional rightText As String = "")
        fuss.AddSection(New PageTexts(leftText, centerText, rightText, TextStyle.PageFooter, 0))
    End Sub

    Public Sub AddPageHeaderLine()
        kopf.Line = True
    End Sub

    Public Sub AddPageFooterLine()
        fuss.Line = True
    End Sub

    Private Sub Beginnen(layout As LayoutSection)
        AddSection(layout)
        offen.Push(layout)
    End Sub

    Private Sub Beenden()
        If offen.Count > 1 Then offen.Pop()
    End Sub

    Public Sub StartLinearLayout(direction As Direction)
        Beginnen(New LinearLayout(direction))
    End Sub

    Public Sub FinishLinearLayout()
        Beenden()
    End Sub

    Public Sub StartLayeredLayout()
        Beginnen(New LayoutSection())
    End Sub

    Public Sub FinishLayeredLayout()
        Beenden()
    End Sub

    Public Sub StartColumnLayout(columns As Integer, spacing As Single)
        Beginnen(New ColumnLayout(columns, spacing))
    End Sub

    Public Sub FinishColumnLayout()
        Beenden()
    End Sub
End Class
