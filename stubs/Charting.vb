' Stand-in for the chart control of System.Windows.Forms.DataVisualization, whose copy in Mono is an
' empty shell (BeginInit and Points.AddXY throw NotImplementedException). Only the members part
' 004's motion analyzer sets and calls: a control that plots its series' points on one chart area
' with axes, gridlines, labels and titles, finds the point under the mouse and saves itself as an image.
Namespace Global.System.Windows.Forms.DataVisualization.Charting
    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum BorderSkinStyle
        None
        Emboss
        Raised
        Sunken
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum

    Public Enum TickMarkStyle
        None
        OutsideArea
        InsideArea
        AcrossAxis
    End Enum

    Public Enum SeriesChartType
        Point
        Line
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    ''' <summary>
    ''' This enum has fewer members than the library's, which also has titles, gridlines, labels and
    ''' legend items among others. HitTest here only ever reports DataPoint, Axis, PlottingArea or
    ''' Nothing.
    ''' </summary>
    Public Enum ChartElementType
        [Nothing]
        PlottingArea
        Axis
        TickMarks
        DataPoint
    End Enum

    Public Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>A list of chart elements, also found by name (chart.Titles("Title1")).</summary>
    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Friend Chart As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.First(Function(x) x.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If TypeOf item Is Series Then CType(CObj(item), Series).Points.Chart = Chart
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits System.Collections.ObjectModel.Collection(Of DataPoint)
        Friend Chart As Chart

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = {CDbl(yValue)}})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' Draw never reads ChartType. Every series is drawn as square markers of MarkerSize, so a
        ''' Line series gets no connecting lines, unlike the library. The default type here is also
        ''' Point, where the library's is Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property Color As Color = Color.Black
        Public Property Font As Font = Control.DefaultFont
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Legend As String = ""
        Public Property MarkerSize As Integer = 5
        Public Property LabelAngle As Integer
        Public Property ToolTip As String = ""
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Size As Single = 1
        Public Property TickMarkStyle As TickMarkStyle = TickMarkStyle.OutsideArea
    End Class

    Public Class LabelStyle
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property Interval As Double
    End Class

    Public Class Axis
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelStyle As New LabelStyle
        Public Property LineColor As Color = Color.Black
        Public Property MajorGrid As New Grid
        Public Property MajorTickMark As New TickMark
        Public Property MinorTickMark As New TickMark With {.Enabled = False}
        Public Property MaximumAutoSize As Single = 75
        Public Property Maximum As Double = Double.NaN
        Public Property Minimum As Double = Double.NaN
        Public Property Interval As Double
        Public Property IntervalAutoMode As IntervalAutoMode

        ' The range shown: the set limits, else the data's (from 0 up, as the analyzer plots).
        Friend Function Range(values As IEnumerable(Of Double)) As Double()
            Dim dMin As Double = If(Double.IsNaN(Minimum), If(values.Any(), Math.Min(0, values.Min()), 0), Minimum)
            Dim dMax As Double = If(Double.IsNaN(Maximum), If(values.Any(), values.Max(), 1), Maximum)
            If dMax <= dMin Then dMax = dMin + 1
            Return {dMin, dMax}
        End Function

        ' The gridline step: the set interval when it gives at most 20 lines, else about 5 round steps.
        Friend Function [Step](dMin As Double, dMax As Double) As Double
            If Interval > 0 AndAlso (dMax - dMin) / Interval <= 20 Then Return Interval
            Dim dRaw As Double = (dMax - dMin) / 5
            Dim dMag As Double = Math.Pow(10, Math.Floor(Math.Log10(dRaw)))
            For Each f As Double In {1, 2, 5, 10}
                If f * dMag >= dRaw Then Return f * dMag
            Next
            Return 10 * dMag
        End Function
    End Class

    Public Class Cursor
        Public Property LineColor As Color = Color.Red
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property CursorX As New Cursor
        Public Property CursorY As New Cursor
        Public Property IsSameFontSizeForAllAxes As Boolean
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property DockingOffset As Integer
        Public Property Position As New ElementPosition
    End Class

    Public Class BorderSkin
        Public Property PageColor As Color = Color.White
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        Public Property X As Integer
        Public Property Y As Integer
        Public Property HitTestResult As HitTestResult
        Public Property Text As String = ""
    End Class

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' BorderlineDashStyle and BorderSkin are stored but never drawn here, unlike the library,
        ''' which paints the border and skin they select.
        ''' </summary>
        Public Property BorderlineDashStyle As ChartDashStyle
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Series As New NamedCollection(Of Series) With {.Chart = Me}
        Public ReadOnly Property Titles As New NamedCollection(Of Title)
        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)
        Private ReadOnly tip As New ToolTip
        Private rPlot As Rectangle
        Private dX(), dY() As Double

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>The element at a pixel; with a type given, only that kind (a data point within its marker).</summary>
        Public Function HitTest(x As Integer, y As Integer, Optional requestedElement As ChartElementType = ChartElementType.Nothing) As HitTestResult
            Dim r As New HitTestResult
            If dX Is Nothing Then Return r
            If requestedElement = ChartElementType.Nothing Or requestedElement = ChartElementType.DataPoint Then
                For Each s As Series In Series
                    For i As Integer = 0 To s.Points.Count - 1
                        Dim p As PointF = ToPixel(s.Points(i))
                        If Math.Abs(p.X - x) <= Math.Max(s.MarkerSize, 3) And Math.Abs(p.Y - y) <= Math.Max(s.MarkerSize, 3) Then
                            r.ChartElementType = ChartElementType.DataPoint : r.Series = s : r.PointIndex = i
                            Return r
                        End If
                    Next
                Next
            End If
            If requestedElement = ChartElementType.Nothing Then
                If (Math.Abs(y - rPlot.Bottom) <= 3 And x >= rPlot.Left And x <= rPlot.Right) Or (Math.Abs(x - rPlot.Left) <= 3 And y >= rPlot.Top And y <= rPlot.Bottom) Then
                    r.ChartElementType = ChartElementType.Axis
                ElseIf rPlot.Contains(x, y) Then
                    r.ChartElementType = ChartElementType.PlottingArea
                End If
            End If
            Return r
        End Function

        Public Sub SaveImage(imageStream As IO.Stream, format As Imaging.ImageFormat)
            Using bm As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(bm)
                    Draw(g)
                End Using
                bm.Save(imageStream, format)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim a As New ToolTipEventArgs With {.X = e.X, .Y = e.Y, .HitTestResult = HitTest(e.X, e.Y)}
            If a.HitTestResult.ChartElementType = ChartElementType.DataPoint Then
                Dim p As DataPoint = a.HitTestResult.Series.Points(a.HitTestResult.PointIndex)
                ' Only #VALX and #VAL are replaced, using default number formatting. Other
                ' keywords the library expands, such as #SERIESNAME, stay as written, and #VALY
                ' comes out as the Y value followed by a literal "Y".
                a.Text = a.HitTestResult.Series.ToolTip.Replace("#VALX", p.XValue.ToString).Replace("#VAL", p.YValues(0).ToString)
            End If
            RaiseEvent GetToolTipText(Me, a)
            If tip.GetToolTip(Me) <> a.Text Then tip.SetToolTip(Me, a.Text)
        End Sub

        Private Function ToPixel(p As DataPoint) As PointF
            Return New PointF(CSng(rPlot.Left + (p.XValue - dX(0)) / (dX(1) - dX(0)) * rPlot.Width),
                              CSng(rPlot.Bottom - (p.YValues(0) - dY(0)) / (dY(1) - dY(0)) * rPlot.Height))
        End Function

        ' Titles at the top, then the first chart area's axes, gridlines and labels, then the points.
        Private Sub Draw(g As Graphics)
            g.Clear(BackColor)
            Dim iTop As Integer = 2
            For Each t As Title In Titles
                Dim sz As SizeF = g.MeasureString(t.Text, t.Font)
                If t.Position.Auto Then
                    g.DrawString(t.Text, t.Font, Brushes.Black, (Width - sz.Width) / 2, iTop)
                    iTop += CInt(sz.Height) + t.DockingOffset
                Else
                    Dim rT As New RectangleF(t.Position.X * Width / 100, t.Position.Y * Height / 100, t.Position.Width * Width / 100, t.Position.Height * Height / 100)
                    g.DrawString(t.Text, t.Font, Brushes.Black, rT.Left + (rT.Width - sz.Width) / 2, rT.Top)
                    iTop = Math.Max(iTop, CInt(rT.Top + sz.Height))
                End If
            Next
            If ChartAreas.Count = 0 Then Return
            ' Only the first chart area is drawn, and every series is plotted into it whatever its
            ' ChartArea property names. The library lays out each area separately and places each
            ' series in the area it names.
            Dim a As ChartArea = ChartAreas(0)
            Dim pts As List(Of DataPoint) = Series.SelectMany(Function(s) s.Points).ToList()
            dX = a.AxisX.Range(pts.Select(Function(p) p.XValue))
            dY = a.AxisY.Range(pts.Select(Function(p) p.YValues(0)))
            Dim fX As Font = a.AxisX.LabelStyle.Font, fY As Font = a.AxisY.LabelStyle.Font
            Dim sY As Double = a.AxisY.Step(dY(0), dY(1)), sX As Double = a.AxisX.Step(dX(0), dX(1))
            Dim iLeft As Integer = CInt(g.MeasureString(dY(1).ToString("0.####"), fY).Width) + 6
            rPlot = New Rectangle(iLeft, iTop + 4, Math.Max(Width - iLeft - 12, 1), Math.Max(Height - iTop - 8 - fX.Height - 6, 1))
            Using pGrid As New Pen(Color.LightGray)
                ' Gridlines and their labels are drawn even when MajorGrid.Enabled is False. Tick
                ' marks, the grid's and LabelStyle's own intervals and the label auto-fit settings
                ' are never read, whereas the library honours all of them.
                For v As Double = dY(0) To dY(1) + sY / 1000 Step sY
                    Dim y As Single = CSng(rPlot.Bottom - (v - dY(0)) / (dY(1) - dY(0)) * rPlot.Height)
                    g.DrawLine(pGrid, rPlot.Left, y, rPlot.Right, y)
                    Dim sL As String = v.ToString("0.####")
                    g.DrawString(sL, fY, Brushes.Black, rPlot.Left - g.MeasureString(sL, fY).Width - 2, y - fY.Height / 2)
                Next
                For v As Double = dX(0) To dX(1) + sX / 1000 Step sX
                    Dim x As Single = CSng(rPlot.Left + (v - dX(0)) / (dX(1) - dX(0)) * rPlot.Width)
                    g.DrawLine(pGrid, x, rPlot.Top, x, rPlot.Bottom)
                    Dim sL As String = v.ToString("0.####")
                    g.DrawString(sL, fX, Brushes.Black, x - g.MeasureString(sL, fX).Width / 2, rPlot.Bottom + 3)
                Next
            End Using
            Using pX As New Pen(a.AxisX.LineColor), pY As New Pen(a.AxisY.LineColor)
                g.DrawLine(pX, rPlot.Left, rPlot.Bottom, rPlot.Right, rPlot.Bottom)
                g.DrawLine(pY, rPlot.Left, rPlot.Top, rPlot.Left, rPlot.Bottom)
            End Using
            g.SetClip(rPlot)
            For Each s As Series In Series
                Using b As New SolidBrush(s.Color)
                    For Each p As DataPoint In s.Points
                        Dim q As PointF = ToPixel(p)
                        g.FillRectangle(b, q.X - s.MarkerSize / 2.0F, q.Y - s.MarkerSize / 2.0F, s.MarkerSize, s.MarkerSize)
                    Next
                End Using
            Next
            g.ResetClip()
        End Sub
    End Class
End Namespace
