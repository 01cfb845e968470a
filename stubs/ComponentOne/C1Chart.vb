' Stand-in for the ComponentOne chart control (C1.Win.C1Chart): holds X/Y series and draws them with GDI+.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace C1.Win.C1Chart

    Public Enum CompassEnum
        North = 0
        East = 1
        South = 2
        West = 3
    End Enum

    Public Class ShowTooltipEventArgs
        Inherits EventArgs
        Public Property TooltipText As String
    End Class

    Public Class Rounding
        Public Property All As Integer
    End Class

    Public Class Border
        Public Property BorderStyle As Integer
        Public ReadOnly Property Rounding As New Rounding
    End Class

    Public Class Style
        Public ReadOnly Property Border As New Border
        Public Property BackColor As Color = Color.Transparent
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
    End Class

    Public Class GridLines
        Public Property Color As Color = Color.LightGray
    End Class

    Public Class Axis
        Private ReadOnly ch As C1Chart
        Private _text As String = "", _compass As CompassEnum
        Friend _min As Double, AutoMin As Boolean = True
        Friend Sub New(chart As C1Chart, compass As CompassEnum)
            ch = chart : _compass = compass
        End Sub
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : ch.Invalidate()
            End Set
        End Property
        Public Property Min As Double
            Get
                Return _min
            End Get
            Set(value As Double)
                _min = value : AutoMin = False : ch.Invalidate()
            End Set
        End Property
        Public Property Compass As CompassEnum
            Get
                Return _compass
            End Get
            Set(value As CompassEnum)
                _compass = value : ch.Invalidate()
            End Set
        End Property
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property Thickness As Integer = 1
        ''' <summary>
        ''' Draw never reads TickMajor, TickMinor, TickLabels or AnnoFormat, so tick marks and label
        ''' formats set here change nothing in this stub. In the real chart these settings control
        ''' the ticks and how axis labels are formatted.
        ''' </summary>
        Public Property TickMajor As Integer
        Public Property TickMinor As Integer
        Public Property TickLabels As Integer
        Public Property AnnoFormat As Integer
        Public ReadOnly Property GridMajor As New GridLines
    End Class

    Public Class Margins
        Friend L, T, R, B As Integer
        Public Sub SetMargins(left As Integer, top As Integer, right As Integer, bottom As Integer)
            L = left : T = top : R = right : B = bottom
        End Sub
    End Class

    Public Class PlotArea
        Public Property BackColor As Color = Color.Transparent
        Public Property Boxed As Boolean
        ''' <summary>
        ''' Zones added to this list are never drawn in this stub, whereas the real chart shades its
        ''' alarm zones inside the plot area.
        ''' </summary>
        Public ReadOnly Property AlarmZones As New List(Of Object)
    End Class

    Public Class Area
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property PlotArea As New PlotArea
        Public ReadOnly Property Margins As New Margins
        Public ReadOnly Property Style As New Style
        Friend Sub New(ch As C1Chart)
            AxisX = New Axis(ch, CompassEnum.South) : AxisY = New Axis(ch, CompassEnum.West)
        End Sub
    End Class

    Public Class Legend
        Private ReadOnly ch As C1Chart
        Private _visible As Boolean = True
        Friend Sub New(chart As C1Chart)
            ch = chart
        End Sub
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : ch.Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' The legend in this stub is always placed to the right of the plot, whatever Compass
        ''' holds. The real chart positions its legend by this setting.
        ''' </summary>
        Public Property Compass As CompassEnum
        Public ReadOnly Property Style As New Style
    End Class

    Public Class Title
        Public Property Text As String = ""
    End Class

    ''' <summary>
    ''' These interaction settings are only stored: nothing in this stub reads them, so turning them
    ''' on adds no mouse zooming, scrolling or rotating, unlike the real chart control.
    ''' </summary>
    Public Class Interaction
        Public Property Enabled As Boolean
        Public Property RotateData As String
        Public Property ScaleData As String
        Public Property TranslationData As String
        Public Property ZoomData As String
    End Class

    Public Class ChartToolTip
        Public Property AutoPopDelay As Integer = 5000
        Public Property Enabled As Boolean = True
    End Class

    Public Class LineStyle
        Friend Color As Color
        Public Property Thickness As Integer = 1
        Public Property Pattern As DashStyle = DashStyle.Solid
    End Class

    Public Class SymbolStyle
        Public Property Size As Integer
        Public Property OutlineWidth As Integer = 1
    End Class

    ''' <summary>One coordinate of a series; values are kept as Double (NaN where a value is not a number).</summary>
    Public Class ChartDataArray
        Private ReadOnly ch As C1Chart
        Private ReadOnly vals As New List(Of Double)
        Friend Sub New(chart As C1Chart)
            ch = chart
        End Sub
        Private Shared Function ToNum(v As Object) As Double
            If v Is Nothing OrElse IsDBNull(v) Then Return Double.NaN
            Try
                Return Convert.ToDouble(v)
            Catch ex As Exception
                Return Double.NaN
            End Try
        End Function
        Public Sub Add(value As Object)
            vals.Add(ToNum(value)) : ch.Invalidate()
        End Sub
        Public Sub Clear()
            vals.Clear() : ch.Invalidate()
        End Sub
        Public ReadOnly Property Length As Integer
            Get
                Return vals.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Double
            Get
                Return vals(index)
            End Get
        End Property
    End Class

    Public Class ChartDataSeries
        Private ReadOnly ch As C1Chart
        Private _label As String
        Public ReadOnly Property X As ChartDataArray
        Public ReadOnly Property Y As ChartDataArray
        Public ReadOnly Property LineStyle As New LineStyle
        Public ReadOnly Property SymbolStyle As New SymbolStyle
        Public ReadOnly Property Group As ChartGroup
        Public Property TooltipText As String = ""
        Friend Sub New(chart As C1Chart, grp As ChartGroup, label As String, color As Color)
            ch = chart : Group = grp : _label = label : LineStyle.Color = color
            X = New ChartDataArray(chart) : Y = New ChartDataArray(chart)
        End Sub
        Public Property Label As String
            Get
                Return _label
            End Get
            Set(value As String)
                _label = value : ch.Invalidate()
            End Set
        End Property
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As New List(Of ChartDataSeries)
        Default Public ReadOnly Property Item(index As Integer) As ChartDataSeries
            Get
                Return SeriesList(index)
            End Get
        End Property
    End Class

    Public Class ChartGroup
        Private ReadOnly ch As C1Chart
        Public ReadOnly Property ChartData As New ChartData
        Friend Sub New(chart As C1Chart)
            ch = chart
        End Sub
        ''' <summary>Turns a point in the chart's client coordinates into axis values; False outside the plot.</summary>
        Public Function CoordToDataCoord(x As Integer, y As Integer, ByRef dataX As Double, ByRef dataY As Double) As Boolean
            Dim L = ch.ScreenLayout()
            dataX = L.XMin + (x - L.Plot.Left) * (L.XMax - L.XMin) / L.Plot.Width
            dataY = L.YMin + (L.Plot.Bottom - y) * (L.YMax - L.YMin) / L.Plot.Height
            Return L.Plot.Contains(x, y)
        End Function
    End Class

    Friend Class ChartLayout
        Public Plot As RectangleF
        Public XMin, XMax, XStep, YMin, YMax, YStep As Double
        Public Function PX(v As Double) As Single
            Return CSng(Plot.Left + (v - XMin) / (XMax - XMin) * Plot.Width)
        End Function
        Public Function PY(v As Double) As Single
            Return CSng(Plot.Bottom - (v - YMin) / (YMax - YMin) * Plot.Height)
        End Function
    End Class

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.Blue, Color.Red, Color.Green, Color.DarkOrange, Color.Purple, Color.Brown, Color.Teal, Color.Magenta}
        Private _propBag As String = ""
        Private tip As System.Windows.Forms.ToolTip, tipSeries As ChartDataSeries, tipIndex As Integer = -1

        Public ReadOnly Property ChartGroups As ChartGroup()
        Public ReadOnly Property ChartArea As Area
        Public ReadOnly Property Legend As Legend
        ''' <summary>
        ''' Draw never paints the header text in this stub, whereas the real chart shows its header
        ''' above the plot.
        ''' </summary>
        Public ReadOnly Property Header As New Title
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property Interaction As New Interaction
        Public ReadOnly Property ToolTip As New ChartToolTip
        Public Property BorderStyle As BorderStyle = System.Windows.Forms.BorderStyle.None
        Public Property UseAntiAliasedText As Boolean
        Public Property UseAntiAliasedGraphics As Boolean

        Public Event ShowTooltip(sender As Object, e As ShowTooltipEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            ChartGroups = {New ChartGroup(Me), New ChartGroup(Me)}
            ChartArea = New Area(Me)
            Legend = New Legend(Me)
        End Sub

        ''' <summary>"labels of group 0 split by |;labels of group 1[#X title|Y title]": builds the starting series.</summary>
        Public Property PropBag As String
            Get
                Return _propBag
            End Get
            Set(value As String)
                _propBag = If(value, "")
                Dim parts = _propBag.Split("#"c), groups = parts(0).Split(";"c), n As Integer = 0
                For g = 0 To 1
                    ChartGroups(g).ChartData.SeriesList.Clear()
                    If g < groups.Length AndAlso groups(g) <> "" Then
                        For Each lbl In groups(g).Split("|"c)
                            ChartGroups(g).ChartData.SeriesList.Add(New ChartDataSeries(Me, ChartGroups(g), lbl, Palette(n Mod Palette.Length)))
                            n += 1
                        Next
                    End If
                Next
                If parts.Length > 1 Then
                    Dim t = parts(1).Split("|"c)
                    ChartArea.AxisX.Text = t(0)
                    If t.Length > 1 Then ChartArea.AxisY.Text = t(1)
                End If
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Iterator Function AllSeries() As IEnumerable(Of ChartDataSeries)
            For Each grp In ChartGroups
                For Each s In grp.ChartData.SeriesList
                    Yield s
                Next
            Next
        End Function

        Private Shared Function Points(s As ChartDataSeries) As IEnumerable(Of Integer)
            Return Enumerable.Range(0, Math.Min(s.X.Length, s.Y.Length)).Where(Function(i) Not Double.IsNaN(s.X(i)) AndAlso Not Double.IsNaN(s.Y(i)))
        End Function

        ''' <summary>Range of one axis: from the fixed Min where set, otherwise the data's extent rounded to the tick step.</summary>
        Private Shared Sub Range(ax As Axis, values As IEnumerable(Of Double), ByRef lo As Double, ByRef hi As Double, ByRef stp As Double)
            Dim has = values.Any()
            lo = If(ax.AutoMin, If(has, values.Min(), 0), ax._min)
            hi = If(has, values.Max(), 1)
            If hi <= lo Then hi = lo + If(lo = 0, 1, Math.Abs(lo) * 0.1)
            Dim raw = (hi - lo) / 6, mag = Math.Pow(10, Math.Floor(Math.Log10(raw))), f = raw / mag
            stp = If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10))) * mag
            If ax.AutoMin Then lo = Math.Floor(lo / stp + 0.000000001) * stp
            hi = Math.Ceiling(hi / stp - 0.000000001) * stp
        End Sub

        Private Function AxisFont(ax As Axis) As Font
            Return If(ax.Font, Font)
        End Function

        Private Shared Function Anno(v As Double) As String
            Return Math.Round(v, 10).ToString("G8")
        End Function

        Private Function MakeLayout(g As Graphics, r As Rectangle) As ChartLayout
            Dim L As New ChartLayout, m = ChartArea.Margins
            Dim xs = AllSeries().SelectMany(Function(s) Points(s).Select(Function(i) s.X(i))).ToList()
            Dim ys = AllSeries().SelectMany(Function(s) Points(s).Select(Function(i) s.Y(i))).ToList()
            Range(ChartArea.AxisX, xs, L.XMin, L.XMax, L.XStep)
            Range(ChartArea.AxisY, ys, L.YMin, L.YMax, L.YStep)
            Dim fx = AxisFont(ChartArea.AxisX), fy = AxisFont(ChartArea.AxisY)
            Dim hx = g.MeasureString("0", fx).Height, hy = g.MeasureString("0", fy).Height
            Dim area As New RectangleF(r.Left + 6 + m.L, r.Top + 6 + m.T, r.Width - 12 - m.L - m.R, r.Height - 12 - m.T - m.B)
            Dim lw = LegendWidth(g)
            If lw > 0 Then area.Width -= lw + 6
            Dim yl As Single = 0
            For v = L.YMin To L.YMax + L.YStep / 1000 Step L.YStep
                yl = Math.Max(yl, g.MeasureString(Anno(v), fy).Width)
            Next
            Dim left = area.Left + If(ChartArea.AxisY.Text <> "", hy, 0) + yl + 4
            Dim right = area.Right - g.MeasureString(Anno(L.XMax), fx).Width / 2
            Dim band = hx + 4 + If(ChartArea.AxisX.Text <> "", hx, 0)
            Dim top = area.Top + hy / 2, bottom = area.Bottom - hy / 2
            If ChartArea.AxisX.Compass = CompassEnum.North Then top = area.Top + band Else bottom = area.Bottom - band
            L.Plot = New RectangleF(left, top, Math.Max(1, right - left), Math.Max(1, bottom - top))
            Return L
        End Function

        Private Function LegendWidth(g As Graphics) As Single
            If Not Legend.Visible OrElse Not AllSeries().Any() Then Return 0
            Return AllSeries().Max(Function(s) g.MeasureString(s.Label, If(Legend.Style.Font, Font)).Width) + 30
        End Function

        ''' <summary>Layout of the chart as painted on screen now.</summary>
        Friend Function ScreenLayout() As ChartLayout
            Using g = CreateGraphics()
                Return MakeLayout(g, ClientRectangle)
            End Using
        End Function

        Private Sub Draw(g As Graphics, r As Rectangle, back As Color)
            g.SmoothingMode = If(UseAntiAliasedGraphics, SmoothingMode.AntiAlias, SmoothingMode.Default)
            g.TextRenderingHint = If(UseAntiAliasedText, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SystemDefault)
            If back.A > 0 Then g.Clear(back)
            Dim L = MakeLayout(g, r)
            Dim p = L.Plot, ax = ChartArea.AxisX, ay = ChartArea.AxisY, fx = AxisFont(ax), fy = AxisFont(ay)
            Using b As New SolidBrush(ChartArea.PlotArea.BackColor)
                If b.Color.A > 0 Then g.FillRectangle(b, p)
            End Using
            Dim north = ax.Compass = CompassEnum.North, ay0 = If(north, p.Top, p.Bottom)
            Using gx As New Pen(ax.GridMajor.Color), gy As New Pen(ay.GridMajor.Color), bx As New SolidBrush(ax.ForeColor), by As New SolidBrush(ay.ForeColor)
                For v = L.XMin To L.XMax + L.XStep / 1000 Step L.XStep
                    Dim x = L.PX(v), sz = g.MeasureString(Anno(v), fx)
                    g.DrawLine(gx, x, p.Top, x, p.Bottom)
                    g.DrawString(Anno(v), fx, bx, x - sz.Width / 2, If(north, p.Top - sz.Height - 2, p.Bottom + 2))
                Next
                For v = L.YMin To L.YMax + L.YStep / 1000 Step L.YStep
                    Dim y = L.PY(v), sz = g.MeasureString(Anno(v), fy)
                    g.DrawLine(gy, p.Left, y, p.Right, y)
                    g.DrawString(Anno(v), fy, by, p.Left - sz.Width - 2, y - sz.Height / 2)
                Next
                If ax.Text <> "" Then
                    Dim sz = g.MeasureString(ax.Text, fx)
                    g.DrawString(ax.Text, fx, bx, p.Left + (p.Width - sz.Width) / 2, If(north, p.Top - 2 * sz.Height - 4, p.Bottom + sz.Height + 4))
                End If
                If ay.Text <> "" Then
                    Dim sz = g.MeasureString(ay.Text, fy), st = g.Save()
                    g.TranslateTransform(r.Left + 6 + ChartArea.Margins.L, p.Top + (p.Height + sz.Width) / 2)
                    g.RotateTransform(-90)
                    g.DrawString(ay.Text, fy, by, 0, 0)
                    g.Restore(st)
                End If
            End Using
            Using px As New Pen(ax.ForeColor, ax.Thickness), py As New Pen(ay.ForeColor, ay.Thickness)
                g.DrawLine(px, p.Left, ay0, p.Right, ay0)
                g.DrawLine(py, p.Left, p.Top, p.Left, p.Bottom)
                If ChartArea.PlotArea.Boxed Then g.DrawRectangle(px, p.X, p.Y, p.Width, p.Height)
            End Using
            Dim clip = g.Clip
            g.SetClip(RectangleF.Inflate(p, 2, 2))
            For Each s In AllSeries()
                Dim pts = Points(s).Select(Function(i) New PointF(L.PX(s.X(i)), L.PY(s.Y(i)))).ToArray()
                Using pen As New Pen(s.LineStyle.Color, Math.Max(1, s.LineStyle.Thickness)), b As New SolidBrush(s.LineStyle.Color)
                    pen.DashStyle = s.LineStyle.Pattern
                    If pts.Length > 1 Then g.DrawLines(pen, pts)
                    If s.SymbolStyle.Size > 0 Then
                        For Each pt In pts
                            g.FillRectangle(b, pt.X - s.SymbolStyle.Size / 2.0F, pt.Y - s.SymbolStyle.Size / 2.0F, s.SymbolStyle.Size, s.SymbolStyle.Size)
                        Next
                    End If
                End Using
            Next
            g.Clip = clip
            Dim lw = LegendWidth(g)
            If lw > 0 Then
                Dim lf = If(Legend.Style.Font, Font), lh = g.MeasureString("0", lf).Height + 2, n = AllSeries().Count()
                Dim lx = p.Right + 6 + g.MeasureString(Anno(L.XMax), fx).Width / 2
                Dim ly = p.Top + (p.Height - n * lh) / 2
                Using tb As New SolidBrush(Legend.Style.ForeColor)
                    For Each s In AllSeries()
                        Using pen As New Pen(s.LineStyle.Color, Math.Max(1, s.LineStyle.Thickness))
                            pen.DashStyle = s.LineStyle.Pattern
                            g.DrawLine(pen, lx, ly + lh / 2, lx + 22, ly + lh / 2)
                        End Using
                        g.DrawString(s.Label, lf, tb, lx + 26, ly)
                        ly += lh
                    Next
                End Using
            End If
            If BorderStyle <> System.Windows.Forms.BorderStyle.None OrElse Style.Border.BorderStyle <> 0 Then g.DrawRectangle(Pens.Gray, r.Left, r.Top, r.Width - 1, r.Height - 1)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle, Color.Empty)
        End Sub

        ''' <summary>Draws the chart at the given size into an image encoded in the given format.</summary>
        Public Function GetImage(format As ImageFormat, size As Size) As Image
            Dim ms As New IO.MemoryStream
            Using bmp As New Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height))
                Using g = Graphics.FromImage(bmp)
                    Draw(g, New Rectangle(Point.Empty, bmp.Size), If(BackColor.A = 255, BackColor, Color.White))
                End Using
                bmp.Save(ms, format)
            End Using
            ms.Position = 0
            Return Image.FromStream(ms)
        End Function

        Public Sub ShowProperties()
            Using f As New Form With {.Text = Name, .Size = New Size(420, 560), .StartPosition = FormStartPosition.CenterParent}
                f.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Me})
                f.ShowDialog()
            End Using
            Invalidate()
        End Sub

        ''' <summary>Hovering within a few pixels of a point raises ShowTooltip (sender = the series) and shows the text.</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not ToolTip.Enabled Then Return
            Dim L = ScreenLayout(), best As ChartDataSeries = Nothing, bi = -1, bd As Double = 8
            For Each s In AllSeries()
                For Each i In Points(s)
                    Dim d = Math.Sqrt((L.PX(s.X(i)) - e.X) ^ 2 + (L.PY(s.Y(i)) - e.Y) ^ 2)
                    If d <= bd Then bd = d : best = s : bi = i
                Next
            Next
            If best Is tipSeries AndAlso bi = tipIndex Then Return
            tipSeries = best : tipIndex = bi
            If tip Is Nothing Then tip = New System.Windows.Forms.ToolTip
            tip.Hide(Me)
            If best Is Nothing Then Return
            Dim args As New ShowTooltipEventArgs With {.TooltipText = If(best.TooltipText <> "", best.TooltipText, best.Label)}
            RaiseEvent ShowTooltip(best, args)
            If args.TooltipText <> "" Then tip.Show(args.TooltipText, Me, e.X + 12, e.Y + 12, ToolTip.AutoPopDelay)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            If tip IsNot Nothing Then tip.Hide(Me)
            tipSeries = Nothing : tipIndex = -1
        End Sub
    End Class
End Namespace
