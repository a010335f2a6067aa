' Part of the Excel stand-in (see Application.vb): embedded charts keep their settings as given.
Public Class ChartObjects
    Friend ReadOnly list As New List(Of ChartObject)

    Public Function Add(Left As Double, Top As Double, Width As Double, Height As Double) As ChartObject
        Dim co As New ChartObject With {.Left = Left, .Top = Top, .Width = Width, .Height = Height}
        list.Add(co)
        Return co
    End Function
End Class

Public Class ChartObject
    Public Property Left As Double
    Public Property Top As Double
    Public Property Width As Double
    Public Property Height As Double
    Public ReadOnly Property Chart As New Chart
End Class

Public Class Chart
    Private ReadOnly series As New SeriesCollection
    Private ReadOnly axisList As New Dictionary(Of (XlAxisType, XlAxisGroup), Axis)

    Public Property ChartType As XlChartType
    Public ReadOnly Property PageSetup As New PageSetup
    Public ReadOnly Property ChartArea As New ChartArea
    Public ReadOnly Property PlotArea As New PlotArea
    Public Property HasLegend As Boolean
    Public Property HasTitle As Boolean

    ''' <summary>
    ''' By columns, as an XY chart takes them: the first column gives X and each further column one
    ''' series; a first row that is not a number names the series.
    ''' </summary>
    Public Sub SetSourceData(Source As Range, Optional PlotBy As Object = Nothing)
        ' PlotBy is ignored, so the data are always split by columns; Excel splits them by rows
        ' when PlotBy is xlRows.
        Dim firstRow As Integer = Source.row1
        series.list.Clear()
        If Not IsNumeric(Source.sheet.GetCell(firstRow, Source.column2)) Then firstRow += 1
        For column As Integer = Source.column1 + 1 To Source.column2
            series.list.Add(New Series With {
                .Name = CStr(Source.sheet.GetCell(Source.row1, column)),
                .XValues = New Range(Source.sheet, firstRow, Source.column1, Source.row2, Source.column1),
                .Values = New Range(Source.sheet, firstRow, column, Source.row2, column)})
        Next
    End Sub

    ''' <summary>
    ''' The whole collection without Index, else the series at Index (from 1).
    ''' </summary>
    Public Function SeriesCollection(Optional Index As Object = Nothing) As Object
        If Index Is Nothing Then Return series
        ' Only a number is taken here, so a series name as Index fails at CInt; Excel also finds a
        ' series by its name.
        Return series(CInt(Index))
    End Function

    Public Function Axes(Type As XlAxisType, AxisGroup As XlAxisGroup) As Object
        If Not axisList.ContainsKey((Type, AxisGroup)) Then axisList((Type, AxisGroup)) = New Axis(Me, Type)
        Return axisList((Type, AxisGroup))
    End Function

    ''' <summary>
    ''' The numbers the series plot on the X (category) or Y (value) axis.
    ''' </summary>
    Friend Iterator Function Plotted(type As XlAxisType) As IEnumerable(Of Double)
        For Each s As Series In series.list
            Dim r As Range = If(type = XlAxisType.xlCategory, s.XValues, s.Values)
            For row As Integer = r.row1 To r.row2
                Dim value As Object = r.sheet.GetCell(row, r.column1)
                If IsNumeric(value) Then Yield CDbl(value)
            Next
        Next
    End Function
End Class

Public Class SeriesCollection
    Friend ReadOnly list As New List(Of Series)

    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Series
        Get
            Return list(Index - 1)
        End Get
    End Property
End Class

Public Class Series
    Friend XValues, Values As Range
    Public Property Name As String
    Public ReadOnly Property Border As New Border
    Public Property MarkerStyle As XlMarkerStyle
End Class

Public Class Axis
    Private ReadOnly chart As Chart
    Private ReadOnly type As XlAxisType
    Private minimum As Double?

    Friend Sub New(chart As Chart, type As XlAxisType)
        Me.chart = chart
        Me.type = type
    End Sub

    Public Property HasTitle As Boolean
    Public ReadOnly Property AxisTitle As New AxisTitle
    Public Property HasMajorGridlines As Boolean
    Public Property MajorTickMark As XlTickMark
    Public Property HasMinorGridlines As Boolean
    Public Property MinorTickMark As XlTickMark
    Public ReadOnly Property MinorGridlines As New Gridlines
    Public Property CrossesAt As Double
    Public Property MaximumScale As Double
    Public Property ScaleType As XlScaleType
    Public ReadOnly Property TickLabels As New TickLabels

    ''' <summary>
    ''' Until set, the smallest number plotted on this axis (0 with none).
    ''' </summary>
    Public Property MinimumScale As Double
        Get
            If minimum.HasValue Then Return minimum.Value
            ' This stub's automatic minimum is the smallest plotted value. Excel picks a rounded
            ' minimum by its own scaling, which can lie below that value.
            Return chart.Plotted(type).DefaultIfEmpty(0).Min()
        End Get
        Set(value As Double)
            minimum = value
        End Set
    End Property
End Class

Public Class AxisTitle
    Public ReadOnly Property Characters As New Characters
End Class

Public Class Characters
    Public Property Text As String
End Class

Public Class TickLabels
    Public Property NumberFormat As Object
End Class

Public Class Gridlines
    Public ReadOnly Property Border As New Border
End Class

Public Class PageSetup
    Public Property ChartSize As XlObjectSize
End Class

Public Class ChartArea
    Public Property AutoScaleFont As Object
    Public ReadOnly Property Font As New Font
    Public ReadOnly Property Border As New Border
End Class

Public Class PlotArea
    Public ReadOnly Property Interior As New Interior
    Public ReadOnly Property Border As New Border
End Class

Public Class Font
    Public Property Size As Object
End Class

Public Class Border
    Public Property LineStyle As Object
    Public Property ColorIndex As Object
    Public Property Weight As Object
End Class

Public Class Interior
    Public Property ColorIndex As Object
End Class
