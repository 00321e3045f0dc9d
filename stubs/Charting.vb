' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build throws from
' Chart.BeginInit. Only the types and members the program's forms use. Each chart area is drawn
' plainly: its series inside the axis range (FastLine as lines, the default type as columns, an
' indexed series by point number); an axis limit left unset follows the data. The style members
' are kept but only the colours of the background, axes, series and legend are drawn.
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    Public Enum ChartValueType
        Auto
        UInt32
        Time
    End Enum

    Public Enum SeriesChartType
        Column
        FastLine
    End Enum

    Public Enum Docking
        Top
        Bottom
    End Enum

    Public Class LineStyle
        Public Property LineColor As Color
        Public Property LineDashStyle As ChartDashStyle
        Public Property ForeColor As Color
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class BorderSkin
        Public Property BackColor As Color
        Public Property BackSecondaryColor As Color
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property TitleForeColor As Color
        Public ReadOnly Property LabelStyle As New LineStyle With {.ForeColor = Color.Black}
        Public ReadOnly Property MajorGrid As New LineStyle
        Public ReadOnly Property MinorGrid As New LineStyle
        Public ReadOnly Property MajorTickMark As New LineStyle
        Public ReadOnly Property MinorTickMark As New LineStyle
        Public ReadOnly Property ScaleBreakStyle As New LineStyle

        ' The range drawn: a set limit, else the data's, widened when the data has no span.
        Friend Function Range(low As Double, high As Double) As Double()
            Dim a = If(Double.IsNaN(Minimum), low, Minimum)
            Dim b = If(Double.IsNaN(Maximum), high, Maximum)
            If Double.IsInfinity(a) Then a = If(Double.IsInfinity(b), 0, Math.Min(0, b))
            If Double.IsInfinity(b) Then b = a + 1
            If b <= a Then
                If Double.IsNaN(Minimum) Then a = b - 1 Else b = a + 1
            End If
            Return {a, b}
        End Function
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property BackColor As Color = Color.White
        Public Property BackSecondaryColor As Color
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property CursorX As New LineStyle
        Public ReadOnly Property Position As New ElementPosition
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Alignment As StringAlignment
        Public Property BackColor As Color = Color.White
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font = SystemFonts.DefaultFont
        Public Property Docking As Docking
        Public Property IsTextAutoFit As Boolean = True
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class ElementCollection(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ElementCollection(Of DataPoint)

        ''' <summary>A Date X is stored as its OLE automation value, as the framework does.</summary>
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Dim x As Double = If(TypeOf xValue Is Date, CDate(xValue).ToOADate(), Convert.ToDouble(xValue))
            Add(New DataPoint With {.XValue = x, .YValues = {Convert.ToDouble(yValue)}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property LegendText As String
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property BackSecondaryColor As Color
        Public Property BackImageTransparentColor As Color
        Public Property LabelBackColor As Color
        Public Property LabelForeColor As Color
        Public Property ChartType As SeriesChartType
        Public Property IsXValueIndexed As Boolean
        Public Property XValueType As ChartValueType
        Public ReadOnly Property Points As New DataPointCollection

        Friend Function X(index As Integer) As Double
            Return If(IsXValueIndexed, index + 1, Points(index).XValue)
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property BackSecondaryColor As Color
        Public Property BackImageTransparentColor As Color
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public ReadOnly Property ChartAreas As New ElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ElementCollection(Of Legend)
        Public ReadOnly Property Series As New ElementCollection(Of Series)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            ChartAreas.Changed = AddressOf Invalidate
            Legends.Changed = AddressOf Invalidate
            Series.Changed = Sub()
                                 For Each s In Series
                                     s.Points.Changed = AddressOf Invalidate
                                 Next
                                 Invalidate()
                             End Sub
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim bounds = ClientRectangle
            ' Only the first legend is drawn, and it lists every series whatever its Legend
            ' property names; the framework's chart draws each legend with just the series
            ' assigned to it.
            If Legends.Count > 0 Then
                Dim lg = Legends(0)
                Dim h = lg.Font.Height + 6
                Dim box = New Rectangle(0, If(lg.Docking = Docking.Bottom, bounds.Bottom - h, 0), bounds.Width, h)
                DrawLegend(g, lg, box)
                bounds = New Rectangle(0, If(lg.Docking = Docking.Bottom, 0, h), bounds.Width, bounds.Height - h)
            End If
            If ChartAreas.Count = 0 Then Return
            ' Areas get equal horizontal slices stacked top to bottom, and Position and
            ' InnerPlotPosition are never read; the framework's chart places an area by its
            ' Position when Auto is False.
            Dim slice = bounds.Height \ ChartAreas.Count
            For i = 0 To ChartAreas.Count - 1
                DrawArea(g, ChartAreas(i), New Rectangle(bounds.X, bounds.Y + i * slice, bounds.Width, slice))
            Next
        End Sub

        Private Sub DrawLegend(g As Graphics, lg As Legend, box As Rectangle)
            Using back As New SolidBrush(lg.BackColor), fore As New SolidBrush(lg.ForeColor)
                g.FillRectangle(back, box)
                Dim x = box.X + 6
                For Each s In Series
                    Dim text = If(s.LegendText, s.Name)
                    Using swatch As New SolidBrush(SeriesColor(s))
                        g.FillRectangle(swatch, x, box.Y + 4, 10, box.Height - 8)
                    End Using
                    g.DrawString(text, lg.Font, fore, x + 12, box.Y + 3)
                    x += 24 + CInt(g.MeasureString(text, lg.Font).Width)
                Next
            End Using
        End Sub

        Private Function SeriesColor(s As Series) As Color
            Return If(s.Color.IsEmpty, Color.SteelBlue, s.Color)
        End Function

        Private Sub DrawArea(g As Graphics, area As ChartArea, box As Rectangle)
            Dim shown = Series.Where(Function(s) s.ChartArea = area.Name OrElse (ChartAreas.IndexOf(area) = 0 AndAlso Not ChartAreas.Any(Function(a) a.Name = s.ChartArea))).ToList()
            Dim xs As New List(Of Double), ys As New List(Of Double)
            For Each s In shown
                For i = 0 To s.Points.Count - 1
                    xs.Add(s.X(i))
                    ys.Add(s.Points(i).YValues(0))
                Next
            Next
            Dim columns = shown.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
            Dim xr = area.AxisX.Range(If(xs.Count = 0, 0, xs.Min() - If(columns.Count > 0, 1, 0)), If(xs.Count = 0, 1, xs.Max() + If(columns.Count > 0, 1, 0)))
            Dim yr = area.AxisY.Range(If(ys.Count = 0, 0, Math.Min(0, ys.Min())), If(ys.Count = 0, 1, ys.Max()))
            Dim plot = New Rectangle(box.X + 48, box.Y + 6, Math.Max(1, box.Width - 56), Math.Max(1, box.Height - 24))
            Dim px = Function(v As Double) CSng(plot.Left + (v - xr(0)) / (xr(1) - xr(0)) * plot.Width)
            Dim py = Function(v As Double) CSng(plot.Bottom - (v - yr(0)) / (yr(1) - yr(0)) * plot.Height)

            ' Both axes take AxisY's LineColor and label colour and AxisX's are never read,
            ' whereas the framework's chart colours each axis from its own settings.
            Using back As New SolidBrush(area.BackColor), axisPen As New Pen(area.AxisY.LineColor), label As New SolidBrush(area.AxisY.LabelStyle.ForeColor)
                g.FillRectangle(back, plot)
                g.DrawRectangle(axisPen, plot)
                ' Each axis is labelled only at the two ends of its range, where the framework's
                ' chart labels it at intervals along its length.
                g.DrawString(yr(1).ToString("0.###"), Font, label, box.X + 2, plot.Top - 2)
                g.DrawString(yr(0).ToString("0.###"), Font, label, box.X + 2, plot.Bottom - Font.Height)
                g.DrawString(AxisText(xr(0), shown), Font, label, plot.Left, plot.Bottom + 2)
                Dim right = AxisText(xr(1), shown)
                g.DrawString(right, Font, label, plot.Right - g.MeasureString(right, Font).Width, plot.Bottom + 2)
            End Using

            Dim clip = g.Clip
            g.SetClip(Rectangle.Inflate(plot, 2, 2))
            Dim slot = plot.Width / (xr(1) - xr(0)) * 0.8F / Math.Max(1, columns.Count)
            For Each s In shown
                Using pen As New Pen(SeriesColor(s), Math.Max(1, s.BorderWidth)), brush As New SolidBrush(SeriesColor(s))
                    If s.ChartType = SeriesChartType.FastLine Then
                        If s.Points.Count = 1 Then g.FillRectangle(brush, px(s.X(0)) - 2, py(s.Points(0).YValues(0)) - 2, 5, 5)
                        For i = 1 To s.Points.Count - 1
                            g.DrawLine(pen, px(s.X(i - 1)), py(s.Points(i - 1).YValues(0)), px(s.X(i)), py(s.Points(i).YValues(0)))
                        Next
                    Else
                        Dim offset = (columns.IndexOf(s) - columns.Count / 2.0F) * slot
                        Dim zero = py(Math.Max(yr(0), Math.Min(yr(1), 0)))
                        For i = 0 To s.Points.Count - 1
                            Dim top = py(s.Points(i).YValues(0))
                            g.FillRectangle(brush, CSng(px(s.X(i)) + offset), Math.Min(top, zero), CSng(Math.Max(1, slot)), Math.Max(1, Math.Abs(zero - top)))
                        Next
                    End If
                End Using
            Next
            g.Clip = clip
        End Sub

        Private Function AxisText(v As Double, shown As List(Of Series)) As String
            If shown.Any(Function(s) s.XValueType = ChartValueType.Time AndAlso Not s.IsXValueIndexed) Then
                Return Date.FromOADate(v).ToString("HH:mm:ss")
            End If
            Return v.ToString("0.###")
        End Function
    End Class

End Namespace
