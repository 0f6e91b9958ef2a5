' Stand-in for DevExpress XtraCharts series and chart elements (Series, ViewType, ChartTitle, series labels,
' crosshair options): settings holders that ChartControl reads when it draws the bound rows.

Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Bar
        Area
        Area3D
        Bar3D
        Bubble
        CandleStick
        Doughnut
        Doughnut3D
        FullStackedArea
        FullStackedArea3D
        FullStackedBar
        FullStackedBar3D
        FullStackedLine
        FullStackedLine3D
        Funnel
        Funnel3D
        Gantt
        Line
        Line3D
        ManhattanBar
        Pie
        Pie3D
        Point
        PolarArea
        PolarLine
        PolarPoint
        RadarArea
        RadarLine
        RadarPoint
        RangeArea
        RangeArea3D
        RangeBar
        ScatterLine
        SideBySideFullStackedBar
        SideBySideFullStackedBar3D
        SideBySideGantt
        SideBySideRangeBar
        SideBySideStackedBar
        SideBySideStackedBar3D
        Spline
        Spline3D
        SplineArea
        SplineArea3D
        StackedArea
        StackedArea3D
        StackedBar
        StackedBar3D
        StackedLine
        StackedLine3D
        StackedSplineArea
        StackedSplineArea3D
        StepArea
        StepArea3D
        StepLine
        StepLine3D
        Stock
        SwiftPlot
    End Enum

    Public Enum ChartTitleDockStyle
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum CrosshairLabelMode
        ShowCommonForAllSeries
        ShowForEachSeries
        ShowForNearestSeries
    End Enum

    Public Class CrosshairOptions
        Public Property CrosshairLabelMode As CrosshairLabelMode = CrosshairLabelMode.ShowCommonForAllSeries
    End Class

    Public Class SmallChartText
        Public Property Text As String = ""
    End Class

    Public Class SeriesLabelBase
        Implements ISupportInitialize
        Public Property Antialiasing As Boolean
        Public Property Font As Font
        Public Property LineVisible As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    ''' <summary>Settings new series start from (only the label is kept).</summary>
    Public Class SeriesTemplate
        Public Property Label As SeriesLabelBase
    End Class

    Public Class ChartTitle
        Public Property Text As String = ""
        Public Property WordWrap As Boolean
        Public Property MaxLineCount As Integer
        Public Property Alignment As StringAlignment = StringAlignment.Center
        Public Property Dock As ChartTitleDockStyle = ChartTitleDockStyle.Top
        Public Property Antialiasing As Boolean = True
        Public Property Font As Font = New Font("Tahoma", 14)
        Public Property TextColor As Color = Color.Black
        Public Property Indent As Integer = 5
    End Class

    Public Class ChartTitleCollection
        Inherits System.Collections.ObjectModel.Collection(Of ChartTitle)
        Friend Owner As Control
        Public Sub AddRange(titles As ChartTitle())
            For Each t In titles
                Add(t)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As ChartTitle)
            MyBase.InsertItem(index, item) : Owner?.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : Owner?.Invalidate()
        End Sub
    End Class

    ''' <summary>Names of the value columns; index 0 is the value the chart draws.</summary>
    Public Class ValueDataMemberCollection
        Private ReadOnly _Items As New List(Of String) From {""}
        Friend Owner As Series
        Default Public Property Item(index As Integer) As String
            Get
                Return _Items(index)
            End Get
            Set(value As String)
                While _Items.Count <= index
                    _Items.Add("")
                End While
                _Items(index) = If(value, "") : Owner.Changed()
            End Set
        End Property
    End Class

    Public Class Series
        Private _Name As String = ""
        Private _Arg As String = ""
        Private _DataSource As Object
        Private _View As ViewType = ViewType.Bar
        Private _Labels As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Private _Crosshair As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Friend Owner As ChartControl
        Public ReadOnly Property ValueDataMembers As New ValueDataMemberCollection With {.Owner = Me}

        Friend Sub Changed()
            Owner?.Invalidate()
        End Sub

        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(value As String)
                _Name = If(value, "") : Changed()
            End Set
        End Property
        Public Property ArgumentDataMember As String
            Get
                Return _Arg
            End Get
            Set(value As String)
                _Arg = If(value, "") : Changed()
            End Set
        End Property
        ''' <summary>The rows to draw; the chart's DataSource when not set.</summary>
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value : Changed()
            End Set
        End Property
        Public Property LabelsVisibility As DevExpress.Utils.DefaultBoolean
            Get
                Return _Labels
            End Get
            Set(value As DevExpress.Utils.DefaultBoolean)
                _Labels = value : Changed()
            End Set
        End Property
        Public Property CrosshairEnabled As DevExpress.Utils.DefaultBoolean
            Get
                Return _Crosshair
            End Get
            Set(value As DevExpress.Utils.DefaultBoolean)
                _Crosshair = value : Changed()
            End Set
        End Property
        ''' <summary>The series' chart type.</summary>
        Friend Property ViewType As ViewType
            Get
                Return _View
            End Get
            Set(value As ViewType)
                _View = value : Changed()
            End Set
        End Property
        ''' <summary>
        ''' This stub only records the chosen type. In DevExpress, ChangeView replaces the series'
        ''' View with a new view object of that type, so view settings made before the call are not
        ''' carried over.
        ''' </summary>
        Public Sub ChangeView(viewType As ViewType)
            Me.ViewType = viewType
        End Sub
        Public Overrides Function ToString() As String
            Return _Name
        End Function
    End Class

    Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)
        Friend Owner As ChartControl
        Public Sub AddRange(series As Series())
            For Each s In series
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Owner = Owner
            MyBase.InsertItem(index, item) : Owner?.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index) : Owner?.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each s In Me
                s.Owner = Nothing
            Next
            MyBase.ClearItems() : Owner?.Invalidate()
        End Sub
    End Class

End Namespace
