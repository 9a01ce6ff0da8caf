' Stand-in for the chart control of System.Windows.Forms.DataVisualization.Charting. Under Mono
' that assembly is a shell (Chart.BeginInit throws NotImplementedException), and no package served
' here has this API for net48. It holds only the members that Form1 and Form2 use, keeps what the
' code puts in, and paints each series' points joined by a plain line in its colour: no legend,
' labels or chart types.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Spline
        StepLine
        Column
        Area
    End Enum

    Public Enum Docking
        Top
    End Enum

    Public Enum IntervalAutoMode
        VariableCount
    End Enum

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        ''' <summary>
        ''' Mono gives an undocked control its earlier bounds without moving its window, so the
        ''' chart would still cover the form; a change of width and back moves the window there.
        ''' </summary>
        Protected Overrides Sub OnDockChanged(ByVal e As EventArgs)
            MyBase.OnDockChanged(e)
            If Dock = DockStyle.None Then
                Width += 1
                Width -= 1
            End If
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' A point's X is its value where that is a number, else its index in the series (text
        ''' keys such as "14").
        ''' </summary>
        Private Shared Function WartoscX(ByVal punkt As DataPoint, ByVal indeks As Integer) As Double
            If TypeOf punkt.XValue Is String OrElse punkt.XValue Is Nothing Then
                Return indeks
            End If
            Return Convert.ToDouble(punkt.XValue)
        End Function

        Private Shared Function Skonczona(ByVal wartosc As Double) As Boolean
            Return Not (Double.IsNaN(wartosc) OrElse Double.IsInfinity(wartosc))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim xMin As Double = Double.MaxValue
            Dim xMax As Double = Double.MinValue
            Dim yMin As Double = Double.MaxValue
            Dim yMax As Double = Double.MinValue
            Dim wartosci As New List(Of List(Of Double()))
            For Each seria As Series In Series
                Dim punkty As New List(Of Double())
                For i As Integer = 0 To seria.Points.Count - 1
                    Dim x As Double = WartoscX(seria.Points(i), i)
                    Dim y As Double = seria.Points(i).YValues(0)
                    If Skonczona(x) AndAlso Skonczona(y) Then
                        punkty.Add(New Double() {x, y})
                        xMin = Math.Min(xMin, x)
                        xMax = Math.Max(xMax, x)
                        yMin = Math.Min(yMin, y)
                        yMax = Math.Max(yMax, y)
                    End If
                Next
                wartosci.Add(punkty)
            Next
            If ChartAreas.Count > 0 Then
                If Skonczona(ChartAreas(0).AxisY.Minimum) Then yMin = ChartAreas(0).AxisY.Minimum
                If Skonczona(ChartAreas(0).AxisY.Maximum) Then yMax = ChartAreas(0).AxisY.Maximum
            End If
            If xMax <= xMin Then xMax = xMin + 1
            If yMax <= yMin Then yMax = yMin + 1
            For s As Integer = 0 To Series.Count - 1
                If wartosci(s).Count > 1 Then
                    Dim punkty As New List(Of PointF)
                    For Each p As Double() In wartosci(s)
                        punkty.Add(New PointF(CSng((p(0) - xMin) / (xMax - xMin) * (Width - 1)), CSng((yMax - p(1)) / (yMax - yMin) * (Height - 1))))
                    Next
                    Using pioro As New Pen(Series(s).Color, Series(s).BorderWidth)
                        e.Graphics.DrawLines(pioro, punkty.ToArray)
                    End Using
                End If
            Next
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
    End Class

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class LabelStyle
        Public Property Format As String
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Docking As Docking
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    ''' <summary>
    ''' Every added series repaints the chart, so a redrawn set of series shows once the caller
    ''' has filled it.
    ''' </summary>
    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly wykres As Chart

        Friend Sub New(ByVal wykres As Chart)
            Me.wykres = wykres
        End Sub

        Public Overloads Function Add(ByVal name As String) As Series
            Dim seria As New Series
            seria.Name = name
            Add(seria)
            Return seria
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            wykres.Invalidate()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint(xValue, Convert.ToDouble(yValue)))
            Return Count - 1
        End Function
    End Class

    Public Class DataPoint
        Friend ReadOnly XValue As Object
        Public ReadOnly Property YValues As Double()

        Friend Sub New(ByVal xValue As Object, ByVal yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub
    End Class

End Namespace
