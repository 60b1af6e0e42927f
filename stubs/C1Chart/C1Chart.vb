' Stand-in for ComponentOne Chart, which is not to be had here: keeps the series and draws each point as a plain bar.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace C1.Win.C1Chart

    ''' <summary>
    ''' Only the Y axis draws grid lines in this stub; the X axis' GridMajor is never read.
    ''' ComponentOne's chart also draws vertical grid lines for the X axis when its GridMajor is
    ''' Visible.
    ''' </summary>
    Public Enum LinePatternEnum
        Solid
        Dash
    End Enum

    ' A part of the chart whose changes redraw it.
    Public MustInherit Class ChartPart
        Friend Owner As Control
        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class C1Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartGroups As New ChartGroups(Me)
        Public ReadOnly Property ChartArea As New ChartArea(Me)
        ' The designer's settings, kept as given.
        Public Property PropBag As String

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' Steps of a scale from its unit, widened so that no more than 20 marks are drawn.
        Private Shared Function MarkStep(ByVal Unit As Double, ByVal Range As Double) As Double
            If Unit <= 0 Then Unit = Range / 10
            Do While Range / Unit > 20
                Unit *= 2
            Loop
            Return Unit
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim ax As Axis = ChartArea.Axes("X"), ay As Axis = ChartArea.Axes("Y")
            Dim Plot As New Rectangle(60, 10, Width - 80, Height - 40)
            If Plot.Width <= 0 OrElse Plot.Height <= 0 OrElse ax.Max <= ax.Min OrElse ay.Max <= ay.Min Then Return
            Dim px = Function(v As Double) CSng(Plot.Left + (v - ax.Min) / (ax.Max - ax.Min) * Plot.Width)
            Dim py = Function(v As Double) CSng(Plot.Bottom - (v - ay.Min) / (ay.Max - ay.Min) * Plot.Height)
            g.FillRectangle(Brushes.White, Plot)

            ' The Y scale with its grid lines, and the X scale.
            Dim s As Double = MarkStep(If(ay.GridMajor.Spacing > 0, ay.GridMajor.Spacing, ay.UnitMajor), ay.Max - ay.Min)
            Using GridPen As New Pen(Color.Gray)
                If ay.GridMajor.Pattern = LinePatternEnum.Dash Then GridPen.DashStyle = DashStyle.Dash
                For v As Double = ay.Min To ay.Max + s / 1000 Step s
                    If ay.GridMajor.Visible Then g.DrawLine(GridPen, Plot.Left, py(v), Plot.Right, py(v))
                    Dim t As String = Math.Round(v, 6).ToString
                    g.DrawString(t, Font, Brushes.Black, Plot.Left - 4 - g.MeasureString(t, Font).Width, py(v) - Font.Height / 2)
                Next
            End Using
            s = MarkStep(ax.UnitMajor, ax.Max - ax.Min)
            For v As Double = ax.Min To ax.Max + s / 1000 Step s
                Dim t As String = Math.Round(v, 6).ToString
                g.DrawString(t, Font, Brushes.Black, px(v) - g.MeasureString(t, Font).Width / 2, Plot.Bottom + 4)
            Next

            ' Each point a bar from the Y axis' Min, as wide as ClusterWidth percent of the gap between points.
            g.SetClip(Plot)
            For Each Series As ChartDataSeries In ChartGroups(0).ChartData.SeriesList
                Dim Gap As Double = 0
                For i As Integer = 1 To Series.PointData.Length - 1
                    Dim d As Double = Math.Abs(Series.X(i) - Series.X(i - 1))
                    If d > 0 AndAlso (Gap = 0 OrElse d < Gap) Then Gap = d
                Next
                If Gap = 0 Then Gap = If(ax.UnitMajor > 0, ax.UnitMajor, (ax.Max - ax.Min) / 10)
                Dim w As Single = CSng(Gap / (ax.Max - ax.Min) * Plot.Width * ChartGroups(0).Bar.ClusterWidth / 100)
                Using Fill As New SolidBrush(Series.FillStyle.Color1)
                    For i As Integer = 0 To Series.PointData.Length - 1
                        Dim Top As Single = py(Math.Min(Series.Y(i), ay.Max)), Bottom As Single = py(ay.Min)
                        If Bottom - Top <= 0 Then Continue For
                        g.FillRectangle(Fill, px(Series.X(i)) - w / 2, Top, w, Bottom - Top)
                        g.DrawRectangle(Pens.Black, px(Series.X(i)) - w / 2, Top, w, Bottom - Top)
                    Next
                End Using
            Next
            g.ResetClip()
            g.DrawRectangle(Pens.Black, Plot)
        End Sub
    End Class

    Public Class ChartGroups
        Public ReadOnly Property Group0 As ChartGroup

        Friend Sub New(ByVal Owner As Control)
            Group0 = New ChartGroup(Owner)
        End Sub

        ' Only the first group is used.
        Default Public ReadOnly Property Item(ByVal Index As Integer) As ChartGroup
            Get
                ' Index 1 throws here. ComponentOne's chart also holds a second group, Group1, for
                ' the Y2 axis, so ChartGroups(1) is valid there.
                If Index <> 0 Then Throw New ArgumentOutOfRangeException("Index")
                Return Group0
            End Get
        End Property
    End Class

    Public Class ChartGroup
        Public ReadOnly Property Bar As New BarProperties
        Public ReadOnly Property ChartData As ChartData

        Friend Sub New(ByVal Owner As Control)
            ChartData = New ChartData(Owner)
        End Sub
    End Class

    Public Class BarProperties
        ' Width of a bar in percent of the gap between points.
        Public Property ClusterWidth As Integer = 50
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As ChartDataSeriesCollection

        Friend Sub New(ByVal Owner As Control)
            SeriesList = New ChartDataSeriesCollection With {.Owner = Owner}
        End Sub
    End Class

    Public Class ChartDataSeriesCollection
        Inherits ChartPart
        Implements IEnumerable

        Private ReadOnly List As New List(Of ChartDataSeries)

        Public Sub Clear()
            List.Clear()
            Changed()
        End Sub

        Public Function AddNewSeries() As ChartDataSeries
            Dim Series As New ChartDataSeries With {.Owner = Owner}
            Series.PointData.Owner = Owner
            List.Add(Series)
            Changed()
            Return Series
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Integer) As ChartDataSeries
            Get
                Return List(Index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator
        End Function
    End Class

    Public Class ChartDataSeries
        Inherits ChartPart

        Public ReadOnly Property FillStyle As New ChartFillStyle
        Public ReadOnly Property PointData As New PointData

        Public Property X(ByVal Index As Integer) As Double
            Get
                Return PointData.Xs(Index)
            End Get
            Set(ByVal v As Double)
                PointData.Xs(Index) = v
                Changed()
            End Set
        End Property

        Public Property Y(ByVal Index As Integer) As Double
            Get
                Return PointData.Ys(Index)
            End Get
            Set(ByVal v As Double)
                PointData.Ys(Index) = v
                Changed()
            End Set
        End Property
    End Class

    Public Class ChartFillStyle
        Public Property Color1 As Color = Color.Blue
    End Class

    ' The points' values; a new length keeps the values of the points that remain.
    Public Class PointData
        Inherits ChartPart

        Friend Xs(-1) As Double, Ys(-1) As Double

        Public Property Length As Integer
            Get
                Return Xs.Length
            End Get
            Set(ByVal v As Integer)
                ReDim Preserve Xs(v - 1)
                ReDim Preserve Ys(v - 1)
                Changed()
            End Set
        End Property
    End Class

    Public Class ChartArea
        Public ReadOnly Property Axes As AxisCollection

        Friend Sub New(ByVal Owner As Control)
            Axes = New AxisCollection(Owner)
        End Sub
    End Class

    Public Class AxisCollection
        Private ReadOnly List As New Dictionary(Of String, Axis)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal Owner As Control)
            For Each Name As String In {"X", "Y", "Y2"}
                List(Name) = New Axis With {.Owner = Owner}
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal Name As String) As Axis
            Get
                Return List(Name)
            End Get
        End Property
    End Class

    Public Class Axis
        Inherits ChartPart

        ''' <summary>
        ''' Max and Min stay 10 and 0 until they are set, because this stub never scales an axis to
        ''' the data. ComponentOne's chart axes scale to the data by default.
        ''' </summary>
        Private m_Max As Double = 10, m_Min As Double = 0

        Public Property Max As Double
            Get
                Return m_Max
            End Get
            Set(ByVal v As Double)
                m_Max = v
                Changed()
            End Set
        End Property

        Public Property Min As Double
            Get
                Return m_Min
            End Get
            Set(ByVal v As Double)
                m_Min = v
                Changed()
            End Set
        End Property

        Public Property UnitMajor As Double
        Public Property UnitMinor As Double
        Public ReadOnly Property GridMajor As New ChartGridStyle
    End Class

    Public Class ChartGridStyle
        Public Property Visible As Boolean
        Public Property Pattern As LinePatternEnum
        Public Property Spacing As Double
    End Class

End Namespace
