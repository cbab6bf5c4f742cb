' Stand-in for System.Windows.Forms.DataVisualization.Charting: Mono's own assembly is an empty shell
' (ChartAreas.Add throws NotImplementedException). Only the members that the program and its
' InitializeComponent call are here. The Chart draws the points of each series in its visible areas
' as plain lines, one area under the other, with the grids that are enabled.
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Imitates the charting library's Chart control: areas and series sit in name-indexed
    ''' collections that hand each member its chart, and each change to an axis range, interval,
    ''' grid, area visibility or point list invalidates that chart. OnPaint gives every visible area
    ''' an equal share of the height; DrawArea fills NaN limits from the data, draws grids and
    ''' labels, then clips the series lines to the plot box.
    ''' </summary>
    Public Enum IntervalAutoMode
        FixedCount = 0
        VariableCount = 1
    End Enum

    Public Enum ScrollBarButtonStyles
        None = 0
        ResetZoom = 1
        SmallScroll = 2
        All = 3
    End Enum

    Public Enum SeriesChartType
        Point = 0
        Line = 3
    End Enum

    Public Class Grid
        Friend Owner As Axis
        Private _enabled As Boolean = True

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If Owner IsNot Nothing Then Owner.Repaint()
            End Set
        End Property
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Public Class AxisScrollBar
        ''' <summary>
        ''' The button style is only stored: this stub never draws an axis scroll bar, unlike the
        ''' library, whose chart shows one when zooming is used.
        ''' </summary>
        Public Property ButtonStyle As ScrollBarButtonStyles = ScrollBarButtonStyles.All
    End Class

    Public Class Cursor
        ''' <summary>
        ''' Both flags are only stored here, so no cursor line appears and no range can be selected
        ''' with the mouse, whereas the library turns these on for the user.
        ''' </summary>
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    ''' <summary>An axis of a chart area; a change to its range, interval or grids repaints the chart.</summary>
    Public Class Axis
        Friend Owner As ChartArea
        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN
        Private _interval As Double
        ''' <summary>
        ''' Ignored by this stub's drawing, which spaces grid lines by Interval alone.
        ''' </summary>
        Public Property IntervalAutoMode As IntervalAutoMode
        Public ReadOnly Property MajorGrid As New Grid With {.Owner = Me}
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False, .Owner = Me}
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property ScrollBar As New AxisScrollBar

        ''' <summary>NaN lets the range follow the points.</summary>
        Public Property Minimum As Double
            Get
                Return _minimum
            End Get
            Set(value As Double)
                _minimum = value
                Repaint()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _maximum
            End Get
            Set(value As Double)
                _maximum = value
                Repaint()
            End Set
        End Property

        ''' <summary>0 divides the range into five steps.</summary>
        Public Property Interval As Double
            Get
                Return _interval
            End Get
            Set(value As Double)
                _interval = value
                Repaint()
            End Set
        End Property

        Friend Sub Repaint()
            If Owner IsNot Nothing AndAlso Owner.Owner IsNot Nothing Then Owner.Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>What the chart's collections hold: a named part that repaints its chart.</summary>
    Public MustInherit Class ChartNamedElement
        Friend Owner As Chart
        Public Property Name As String
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Private _visible As Boolean = True
        Public ReadOnly Property AxisX As New Axis With {.Owner = Me}
        Public ReadOnly Property AxisY As New Axis With {.Owner = Me}
        Public ReadOnly Property CursorX As New Cursor

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collections.ObjectModel.Collection(Of DataPoint)
        Friend Owner As Series

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = {CDbl(yValue)}})
            If Owner IsNot Nothing AndAlso Owner.Owner IsNot Nothing Then Owner.Owner.Invalidate()
            Return Count - 1
        End Function

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing AndAlso Owner.Owner IsNot Nothing Then Owner.Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String
        ''' <summary>
        ''' The chart type is only stored: DrawArea joins the points of every series with lines, so
        ''' a Point series is drawn as a line too, unlike the library, which draws it as markers.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Empty
        ''' <summary>
        ''' The tooltip is only stored; this stub shows nothing when the mouse hovers over a series,
        ''' as the library would.
        ''' </summary>
        Public Property ToolTip As String
        Public ReadOnly Property Points As New DataPointCollection With {.Owner = Me}

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>Items looked up by position or by name, as the chart's collections are.</summary>
    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits Collections.ObjectModel.Collection(Of T)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each entry In Me
                    If entry.Name = name Then Return entry
                Next
                Throw New ArgumentException("No item named '" & name & "' in the chart.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = _chart
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control

        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.OrangeRed, Color.SeaGreen, Color.DarkViolet, Color.Goldenrod, Color.Teal, Color.Crimson, Color.SaddleBrown}

        Public ReadOnly Property ChartAreas As NamedCollection(Of ChartArea)
        Public ReadOnly Property Series As NamedCollection(Of Series)

        Public Sub New()
            ChartAreas = New NamedCollection(Of ChartArea)(Me)
            Series = New NamedCollection(Of Series)(Me)
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim areas = ChartAreas.Where(Function(a) a.Visible).ToList()
            If areas.Count = 0 Then Return
            Dim height = ClientSize.Height \ areas.Count
            For k = 0 To areas.Count - 1
                DrawArea(e.Graphics, areas(k), New Rectangle(50, k * height + 8, ClientSize.Width - 60, height - 28))
            Next
        End Sub

        Private Sub DrawArea(g As Graphics, area As ChartArea, box As Rectangle)
            If box.Width < 10 OrElse box.Height < 10 Then Return
            Dim shown = Series.Where(Function(s) s.ChartArea = area.Name).ToList()
            Dim points = shown.SelectMany(Function(s) s.Points).ToList()
            Dim xMin = area.AxisX.Minimum, xMax = area.AxisX.Maximum
            Dim yMin = area.AxisY.Minimum, yMax = area.AxisY.Maximum
            If Double.IsNaN(xMin) Then xMin = If(points.Count > 0, points.Min(Function(p) p.XValue), 0)
            If Double.IsNaN(xMax) Then xMax = If(points.Count > 0, points.Max(Function(p) p.XValue), 1)
            If Double.IsNaN(yMin) Then yMin = If(points.Count > 0, points.Min(Function(p) p.YValues(0)), 0)
            If Double.IsNaN(yMax) Then yMax = If(points.Count > 0, points.Max(Function(p) p.YValues(0)), 1)
            If xMax <= xMin Then xMax = xMin + 1
            If yMax <= yMin Then yMax = yMin + 1

            Dim toX = Function(x As Double) CSng(box.Left + (x - xMin) / (xMax - xMin) * box.Width)
            Dim toY = Function(y As Double) CSng(box.Bottom - (y - yMin) / (yMax - yMin) * box.Height)
            DrawGrid(g, area.AxisX, xMin, xMax, box, True, toX)
            DrawGrid(g, area.AxisY, yMin, yMax, box, False, toY)
            g.DrawRectangle(Pens.Black, box)

            Dim oldClip = g.Clip
            g.SetClip(box)
            For Each s In shown
                Dim colour = If(s.Color.IsEmpty, Palette(Series.IndexOf(s) Mod Palette.Length), s.Color)
                Using pen As New Pen(colour, 1.5F)
                    For j = 1 To s.Points.Count - 1
                        g.DrawLine(pen, toX(s.Points(j - 1).XValue), toY(s.Points(j - 1).YValues(0)), toX(s.Points(j).XValue), toY(s.Points(j).YValues(0)))
                    Next
                End Using
            Next
            g.Clip = oldClip
        End Sub

        Private Sub DrawGrid(g As Graphics, axis As Axis, low As Double, high As Double, box As Rectangle, vertical As Boolean, toScreen As Func(Of Double, Single))
            Dim major = If(axis.Interval > 0, axis.Interval, (high - low) / 5)
            If (high - low) / major > 200 Then major = (high - low) / 5
            Dim steps = {New With {.Grid = axis.MinorGrid, .Spacing = major / 5, .Pen = Pens.Gainsboro},
                         New With {.Grid = axis.MajorGrid, .Spacing = major, .Pen = Pens.DarkGray}}
            For Each kind In steps
                If Not kind.Grid.Enabled Then Continue For
                For v = low To high + kind.Spacing / 1000 Step kind.Spacing
                    Dim at = toScreen(v)
                    If vertical Then g.DrawLine(kind.Pen, at, box.Top, at, box.Bottom) Else g.DrawLine(kind.Pen, box.Left, at, box.Right, at)
                Next
            Next
            If Not axis.LabelStyle.Enabled Then Return
            For v = low To high + major / 1000 Step major
                Dim text = Math.Round(v, 2).ToString()
                If vertical Then
                    g.DrawString(text, Font, Brushes.Black, toScreen(v) - 10, box.Bottom + 2)
                Else
                    g.DrawString(text, Font, Brushes.Black, 2, toScreen(v) - 6)
                End If
            Next
        End Sub
    End Class

End Namespace
