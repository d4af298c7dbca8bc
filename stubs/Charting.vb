' STAND-IN for the Windows Forms chart control (System.Windows.Forms.DataVisualization.Charting).
' Mono ships only a skeleton of that library, whose members throw, and no package serves it. This
' file holds just the types and members that TrendViewer uses, keeps their values with the
' library's documented defaults, draws them plainly and answers the mouse as the library does.
' It is not a renderer.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only two of the library's chart types exist here, so their numeric values are not the
    ''' library's. In this stub, an area that holds any Doughnut series is drawn as a doughnut for
    ''' all its series.
    ''' </summary>
    Public Enum SeriesChartType
        Line
        Doughnut
    End Enum

    ''' <summary>
    ''' Only None and Circle exist here, and every marker is drawn as a filled circle. The library
    ''' also draws squares, diamonds and other shapes.
    ''' </summary>
    Public Enum MarkerStyle
        None
        Circle
    End Enum

    Public Enum ChartColorPalette
        None
        BrightPastel
    End Enum

    <Flags()> Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        DecreaseFont = 2
        WordWrap = 4
    End Enum

    ''' <summary>A part of a chart; a change to it repaints the chart that holds it.</summary>
    Public MustInherit Class ChartElement
        Friend Parent As ChartElement
        Friend Owner As Chart

        Friend Sub Changed()
            Dim element As ChartElement = Me
            While element.Parent IsNot Nothing
                element = element.Parent
            End While
            If element.Owner IsNot Nothing Then element.Owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Inherits ChartElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Elements found by index or by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits ObjectModel.Collection(Of T)
        Private ReadOnly Chart As Chart

        Friend Sub New(chart As Chart)
            Me.Chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element named " & name)
            End Get
        End Property

        ''' <summary>
        ''' This stub adds an element whose name is already in the collection, and the name indexer
        ''' then returns the first match. The library throws ArgumentException for such a duplicate.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = Chart
            MyBase.InsertItem(index, item)
            Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>A position in percent of the chart (or, for an inner plot, of its area).</summary>
    Public Class ElementPosition
        Inherits ChartElement
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        Friend Function ToRectangle(outer As RectangleF) As RectangleF
            If Auto Then Return outer
            Return New RectangleF(outer.X + outer.Width * X / 100, outer.Y + outer.Height * Y / 100,
                                  outer.Width * Width / 100, outer.Height * Height / 100)
        End Function
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Font As Font = New Font(FontFamily.GenericSansSerif, 8)
        Public Property ForeColor As Color = Color.Black
        Public ReadOnly Property Position As New ElementPosition With {.Parent = Me}
    End Class

    ''' <summary>
    ''' Enabled is only stored, as are Series.Legend and IsVisibleInLegend. This stub paints no
    ''' legend, unlike the library, which draws each enabled legend.
    ''' </summary>
    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        ''' <summary>
        ''' The format is never read: tick labels are always drawn with "0.###" here. The library
        ''' formats axis labels with this string.
        ''' </summary>
        Public Property Format As String = ""
    End Class

    ''' <summary>
    ''' The size is stored, but this stub draws no scroll bar, even after a drag has zoomed the
    ''' axis. The library shows one on a zoomed axis.
    ''' </summary>
    Public Class AxisScrollBar
        Public Property Size As Double = 14
    End Class

    ''' <summary>The visible part of an axis; NaN position and size show the whole range.</summary>
    Public Class AxisScaleView
        Inherits ChartElement
        Private _Position As Double = Double.NaN
        Private _Size As Double = Double.NaN
        Public Property SmallScrollSize As Double = Double.NaN
        Public Property SmallScrollMinSize As Double = 1

        Public Property Position As Double
            Get
                Return _Position
            End Get
            Set(value As Double)
                _Position = value
                Changed()
            End Set
        End Property

        Public Property Size As Double
            Get
                Return _Size
            End Get
            Set(value As Double)
                _Size = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Axis
        Inherits ChartElement
        Private _Minimum As Double = Double.NaN
        Private _Maximum As Double = Double.NaN
        Private _Title As String = ""
        Friend ReadOnly AxisName As String
        ''' <summary>
        ''' This stub stores TitleAlignment, IsMarginVisible and LabelAutoFitStyle, but its drawing
        ''' code never reads them. The X title is always centred, no margin is added and labels are
        ''' never fitted, unlike the library, which applies all three.
        ''' </summary>
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property IsMarginVisible As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public ReadOnly Property ScaleView As New AxisScaleView With {.Parent = Me}

        Friend Sub New(name As String)
            AxisName = name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return AxisName
            End Get
        End Property

        Public Property Title As String
            Get
                Return _Title
            End Get
            Set(value As String)
                _Title = value
                Changed()
            End Set
        End Property

        Public Property Minimum As Double
            Get
                Return _Minimum
            End Get
            Set(value As Double)
                _Minimum = value
                Changed()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _Maximum
            End Get
            Set(value As Double)
                _Maximum = value
                Changed()
            End Set
        End Property
    End Class

    ''' <summary>A cursor line with its selection; only the mouse raises events.</summary>
    Public Class Cursor
        Inherits ChartElement
        Private _Position As Double = Double.NaN
        Friend Axis As Axis
        Public Property LineColor As Color = Color.Red
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property Interval As Double = 1
        Public Property SelectionStart As Double = Double.NaN
        Public Property SelectionEnd As Double = Double.NaN

        Public Property Position As Double
            Get
                Return _Position
            End Get
            Set(value As Double)
                _Position = value
                Changed()
            End Set
        End Property

        Friend Function Snap(value As Double) As Double
            If Interval > 0 Then Return Math.Round(value / Interval) * Interval
            Return value
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Private _CursorX As Cursor
        Private _CursorY As Cursor
        Public ReadOnly Property AxisX As New Axis("X axis") With {.Parent = Me}
        Public ReadOnly Property AxisY As New Axis("Y axis") With {.Parent = Me}
        Public ReadOnly Property Position As New ElementPosition With {.Parent = Me}
        Public ReadOnly Property InnerPlotPosition As New ElementPosition With {.Parent = Me}
        Public Property BackColor As Color = Color.Empty

        Public Sub New()
            CursorX = New Cursor
            CursorY = New Cursor
        End Sub

        Public Property CursorX As Cursor
            Get
                Return _CursorX
            End Get
            Set(value As Cursor)
                _CursorX = value
                value.Parent = Me
                value.Axis = AxisX
                Changed()
            End Set
        End Property

        Public Property CursorY As Cursor
            Get
                Return _CursorY
            End Get
            Set(value As Cursor)
                _CursorY = value
                value.Parent = Me
                value.Axis = AxisY
                Changed()
            End Set
        End Property
    End Class

    Public Class DataPoint
        Friend HasX As Boolean
        Friend OwnMarkerSize As Integer
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property MarkerColor As Color = Color.Empty

        Public Property MarkerSize As Integer
            Get
                Return If(OwnMarkerSize > 0, OwnMarkerSize, 5)
            End Get
            Set(value As Integer)
                OwnMarkerSize = value
            End Set
        End Property
    End Class

    Public Class DataPointCollection
        Private ReadOnly Series As Series
        Friend ReadOnly List As New List(Of DataPoint)

        Friend Sub New(series As Series)
            Me.Series = series
        End Sub

        ''' <summary>A point with no X of its own: it is drawn at its index + 1.</summary>
        Public Function Add(y As Double) As DataPoint
            Dim point As New DataPoint With {.YValues = {y}}
            List.Add(point)
            Series.Changed()
            Return point
        End Function

        Public Function AddXY(x As Double, y As Double) As Integer
            List.Add(New DataPoint With {.XValue = x, .HasX = True, .YValues = {y}})
            Series.Changed()
            Return List.Count - 1
        End Function

        Public Sub Clear()
            List.Clear()
            Series.Changed()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As DataPoint
            Get
                Return List(index)
            End Get
        End Property

        Friend Function X(index As Integer) As Double
            Return If(List(index).HasX, List(index).XValue, index + 1)
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Private _Enabled As Boolean = True
        Private _Color As Color = Color.Empty
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property IsVisibleInLegend As Boolean = True
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public Property BorderWidth As Integer = 1
        Public Property BorderColor As Color = Color.Empty
        ''' <summary>
        ''' This stub never parses CustomProperties, so doughnut settings have no effect. The hole
        ''' is always inset by a quarter of the ring's side on each edge, leaving half the side. The
        ''' library reads these settings.
        ''' </summary>
        Public Property CustomProperties As String = ""
        Public Property Legend As String = ""
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                _Enabled = value
                Changed()
            End Set
        End Property

        Public Property Color As Color
            Get
                Return _Color
            End Get
            Set(value As Color)
                _Color = value
                Changed()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Unlike the library's ViewEventArgs, this class carries only the axis and area, with no new
    ''' position or size. A handler reads them from Axis.ScaleView instead.
    ''' </summary>
    Public Class ViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Axis As Axis
        Public ReadOnly Property ChartArea As ChartArea

        Public Sub New(axis As Axis, area As ChartArea)
            Me.Axis = axis
            ChartArea = area
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the library's CursorEventArgs, this class has no NewPosition, NewSelectionStart or
    ''' NewSelectionEnd, and a handler cannot cancel or alter the change. During
    ''' CursorPositionChanging the cursor still holds its old position, while SelectionRangeChanging
    ''' is raised after the selection is already set.
    ''' </summary>
    Public Class CursorEventArgs
        Inherits ViewEventArgs

        Public Sub New(axis As Axis, area As ChartArea)
            MyBase.New(axis, area)
        End Sub
    End Class

    ''' <summary>The chart control: titles, chart areas and series, drawn plainly.</summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly DefaultColors As Color() = {Color.RoyalBlue, Color.Orange, Color.ForestGreen,
            Color.Crimson, Color.MediumPurple, Color.SaddleBrown, Color.HotPink, Color.Gray, Color.Olive,
            Color.DarkCyan, Color.Gold, Color.Navy, Color.LimeGreen, Color.Tomato, Color.SteelBlue, Color.Sienna}
        Private DragStart As PointF
        Private DragArea As ChartArea
        Private Dragging As Boolean

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Public Property PaletteCustomColors As Color() = {}
        Public Property BorderlineColor As Color = Color.Empty

        Public Event AxisViewChanged As EventHandler(Of ViewEventArgs)
        Public Event CursorPositionChanging As EventHandler(Of CursorEventArgs)
        Public Event CursorPositionChanged As EventHandler(Of CursorEventArgs)
        Public Event SelectionRangeChanging As EventHandler(Of CursorEventArgs)
        Public Event SelectionRangeChanged As EventHandler(Of CursorEventArgs)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Function PaletteColors() As Color()
            If Palette = ChartColorPalette.None Then Return PaletteCustomColors
            ' Any palette but None gives this fixed list of sixteen named colours. These are not
            ' the library's BrightPastel colours.
            Return DefaultColors
        End Function

        ''' <summary>Gives each series without a colour the next colour of the palette.</summary>
        Public Sub ApplyPaletteColors()
            Dim colors As Color() = PaletteColors()
            If colors.Length = 0 Then Return
            For i As Integer = 0 To Series.Count - 1
                If Series(i).Color.IsEmpty Then Series(i).Color = colors(i Mod colors.Length)
            Next
        End Sub

#Region "Layout"
        Private Function AreaRectangle(area As ChartArea) As RectangleF
            Return area.Position.ToRectangle(New RectangleF(0, 0, Width, Height))
        End Function

        Private Function PlotRectangle(area As ChartArea) As RectangleF
            Dim outer As RectangleF = AreaRectangle(area)
            If Not area.InnerPlotPosition.Auto Then Return area.InnerPlotPosition.ToRectangle(outer)
            Return New RectangleF(outer.X + 50, outer.Y + 10, Math.Max(outer.Width - 60, 1), Math.Max(outer.Height - 45, 1))
        End Function

        Private Function AreaSeries(area As ChartArea) As IEnumerable(Of Series)
            Return Series.Where(Function(s) s.Enabled AndAlso (s.ChartArea = area.Name OrElse s.ChartArea = ""))
        End Function

        ''' <summary>The scale view when it is set, else Minimum/Maximum, else the data.</summary>
        Private Function XRange(area As ChartArea) As Double()
            Dim view As AxisScaleView = area.AxisX.ScaleView
            If Not Double.IsNaN(view.Size) AndAlso Not Double.IsNaN(view.Position) Then
                Return {view.Position, view.Position + view.Size}
            End If
            Dim low As Double = Double.MaxValue, high As Double = Double.MinValue
            For Each s As Series In AreaSeries(area)
                For i As Integer = 0 To s.Points.Count - 1
                    low = Math.Min(low, s.Points.X(i))
                    high = Math.Max(high, s.Points.X(i))
                Next
            Next
            Return FitRange(area.AxisX, low, high)
        End Function

        Private Function YRange(area As ChartArea, x As Double()) As Double()
            Dim low As Double = Double.MaxValue, high As Double = Double.MinValue
            For Each s As Series In AreaSeries(area)
                For i As Integer = 0 To s.Points.Count - 1
                    Dim px As Double = s.Points.X(i)
                    If px >= x(0) AndAlso px <= x(1) Then
                        low = Math.Min(low, s.Points(i).YValues(0))
                        high = Math.Max(high, s.Points(i).YValues(0))
                    End If
                Next
            Next
            Return FitRange(area.AxisY, low, high)
        End Function

        Private Shared Function FitRange(axis As Axis, low As Double, high As Double) As Double()
            If low > high Then low = 0 : high = 1
            If low = high Then low -= 1 : high += 1
            If Not Double.IsNaN(axis.Minimum) Then low = axis.Minimum
            If Not Double.IsNaN(axis.Maximum) Then high = axis.Maximum
            If high <= low Then high = low + 1
            Return {low, high}
        End Function

        Private Shared Function ToPixel(value As Double, range As Double(), start As Single, length As Single) As Single
            Return CSng(start + (value - range(0)) / (range(1) - range(0)) * length)
        End Function
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Each paint here writes palette colours into every series that has no colour of its
            ' own, so after the first paint Series.Color reads as a real colour. The library
            ' leaves Series.Color empty until ApplyPaletteColors is called.
            ApplyPaletteColors()
            For Each area As ChartArea In ChartAreas
                If AreaSeries(area).Any(Function(s) s.ChartType = SeriesChartType.Doughnut) Then
                    DrawDoughnut(g, area)
                Else
                    DrawLineArea(g, area)
                End If
            Next
            Dim top As Single = 2
            For Each t As Title In Titles
                If t.Visible AndAlso t.Text <> "" Then
                    Dim box As RectangleF
                    If t.Position.Auto Then
                        box = New RectangleF(0, top, Width, t.Font.GetHeight(g) + 2)
                        top += box.Height
                    Else
                        box = t.Position.ToRectangle(New RectangleF(0, 0, Width, Height))
                    End If
                    Using brush As New SolidBrush(t.ForeColor),
                          format As New StringFormat With {.Alignment = StringAlignment.Center}
                        g.DrawString(t.Text, t.Font, brush, box, format)
                    End Using
                End If
            Next
        End Sub

        Private Sub DrawLineArea(g As Graphics, area As ChartArea)
            Dim plot As RectangleF = PlotRectangle(area)
            Dim x As Double() = XRange(area)
            Dim y As Double() = YRange(area, x)
            If Not area.BackColor.IsEmpty Then
                Using brush As New SolidBrush(area.BackColor)
                    g.FillRectangle(brush, AreaRectangle(area))
                End Using
            End If
            Dim cursorX As Cursor = area.CursorX
            If Not Double.IsNaN(cursorX.SelectionStart) AndAlso cursorX.SelectionStart <> cursorX.SelectionEnd Then
                Dim a As Single = ToPixel(Math.Min(cursorX.SelectionStart, cursorX.SelectionEnd), x, plot.X, plot.Width)
                Dim b As Single = ToPixel(Math.Max(cursorX.SelectionStart, cursorX.SelectionEnd), x, plot.X, plot.Width)
                g.FillRectangle(Brushes.LightGray, Math.Max(a, plot.Left), plot.Top, Math.Min(b, plot.Right) - Math.Max(a, plot.Left), plot.Height)
            End If
            Using font As New Font(FontFamily.GenericSansSerif, 7)
                g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
                For i As Integer = 0 To 4
                    Dim vx As Double = x(0) + (x(1) - x(0)) * i / 4
                    Dim vy As Double = y(0) + (y(1) - y(0)) * i / 4
                    Dim px As Single = plot.Left + plot.Width * i / 4
                    Dim py As Single = plot.Bottom - plot.Height * i / 4
                    g.DrawLine(Pens.Gainsboro, plot.Left, py, plot.Right, py)
                    g.DrawString(vx.ToString("0.###"), font, Brushes.Black, px - 10, plot.Bottom + 2)
                    Dim label As String = vy.ToString("0.###")
                    g.DrawString(label, font, Brushes.Black, plot.Left - g.MeasureString(label, font).Width - 2, py - 6)
                Next
                Using format As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(area.AxisX.Title, font, Brushes.Black, New RectangleF(plot.Left, plot.Bottom + 13, plot.Width, 14), format)
                End Using
                g.DrawString(area.AxisY.Title, font, Brushes.Black, AreaRectangle(area).Left, plot.Top - 14)
            End Using
            Dim state As GraphicsState = g.Save()
            g.SetClip(RectangleF.Inflate(plot, 3, 3))
            For Each s As Series In AreaSeries(area)
                Dim pixels As New List(Of PointF)
                For i As Integer = 0 To s.Points.Count - 1
                    pixels.Add(New PointF(ToPixel(s.Points.X(i), x, plot.X, plot.Width),
                                          ToPixel(s.Points(i).YValues(0), y, plot.Bottom, -plot.Height)))
                Next
                Dim color As Color = If(s.Color.IsEmpty, Color.Black, s.Color)
                If pixels.Count > 1 Then
                    Using pen As New Pen(color, s.BorderWidth)
                        g.DrawLines(pen, pixels.ToArray())
                    End Using
                End If
                For i As Integer = 0 To pixels.Count - 1
                    Dim size As Integer = If(s.Points(i).OwnMarkerSize > 0, s.Points(i).OwnMarkerSize,
                                             If(s.MarkerStyle = MarkerStyle.None OrElse pixels.Count = 1, 0, s.MarkerSize))
                    If pixels.Count = 1 AndAlso size = 0 Then size = 3
                    If size > 1 Then
                        Using brush As New SolidBrush(If(s.Points(i).MarkerColor.IsEmpty, color, s.Points(i).MarkerColor))
                            g.FillEllipse(brush, pixels(i).X - size / 2.0F, pixels(i).Y - size / 2.0F, size, size)
                        End Using
                    End If
                Next
            Next
            g.Restore(state)
            If Not Double.IsNaN(cursorX.Position) AndAlso cursorX.Position >= x(0) AndAlso cursorX.Position <= x(1) Then
                Dim px As Single = ToPixel(cursorX.Position, x, plot.X, plot.Width)
                Using pen As New Pen(cursorX.LineColor)
                    g.DrawLine(pen, px, plot.Top, px, plot.Bottom)
                End Using
            End If
            Dim cursorY As Cursor = area.CursorY
            If Not Double.IsNaN(cursorY.Position) AndAlso cursorY.Position >= y(0) AndAlso cursorY.Position <= y(1) Then
                Dim py As Single = ToPixel(cursorY.Position, y, plot.Bottom, -plot.Height)
                Using pen As New Pen(cursorY.LineColor)
                    g.DrawLine(pen, plot.Left, py, plot.Right, py)
                End Using
            End If
        End Sub

        ''' <summary>A ring starting at the top; each point takes the next palette colour.</summary>
        Private Sub DrawDoughnut(g As Graphics, area As ChartArea)
            Dim box As RectangleF = AreaRectangle(area)
            Dim side As Single = Math.Min(box.Width, box.Height) * 0.8F
            Dim ring As New RectangleF(box.X + (box.Width - side) / 2, box.Y + (box.Height - side) / 2 + 8, side, side)
            Dim colors As Color() = PaletteColors()
            For Each s As Series In AreaSeries(area)
                Dim total As Double = s.Points.List.Sum(Function(p) Math.Max(p.YValues(0), 0))
                If total <= 0 OrElse side <= 0 Then Continue For
                Dim angle As Single = -90
                For i As Integer = 0 To s.Points.Count - 1
                    Dim sweep As Single = CSng(Math.Max(s.Points(i).YValues(0), 0) / total * 360)
                    Dim color As Color = If(colors.Length > 0, colors(i Mod colors.Length), DefaultColors(i Mod DefaultColors.Length))
                    If sweep > 0 Then
                        Using brush As New SolidBrush(color)
                            g.FillPie(brush, ring.X, ring.Y, ring.Width, ring.Height, angle, sweep)
                        End Using
                    End If
                    angle += sweep
                Next
                Dim hole As RectangleF = RectangleF.Inflate(ring, -side * 0.25F, -side * 0.25F)
                Using brush As New SolidBrush(If(Parent IsNot Nothing, Parent.BackColor, Color.White))
                    g.FillEllipse(brush, hole)
                End Using
            Next
        End Sub
#End Region

#Region "Mouse"
        Private Function AreaAt(location As PointF) As ChartArea
            For Each area As ChartArea In ChartAreas
                If PlotRectangle(area).Contains(location) Then Return area
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            DragArea = AreaAt(e.Location)
            DragStart = e.Location
            Dragging = False
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If DragArea Is Nothing OrElse e.Button <> MouseButtons.Left OrElse Math.Abs(e.X - DragStart.X) < 4 Then Return
            ' Only the X cursor takes a drag selection here, and the Y cursor's
            ' IsUserSelectionEnabled is never read. The library also lets the user select along Y.
            Dim cursor As Cursor = DragArea.CursorX
            If Not cursor.IsUserSelectionEnabled Then Return
            Dragging = True
            Dim x As Double() = XRange(DragArea)
            Dim plot As RectangleF = PlotRectangle(DragArea)
            cursor.SelectionStart = cursor.Snap(ToValue(DragStart.X, x, plot.X, plot.Width))
            cursor.SelectionEnd = cursor.Snap(ToValue(e.X, x, plot.X, plot.Width))
            RaiseEvent SelectionRangeChanging(Me, New CursorEventArgs(DragArea.AxisX, DragArea))
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim area As ChartArea = DragArea
            DragArea = Nothing
            If area Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim plot As RectangleF = PlotRectangle(area)
            Dim x As Double() = XRange(area)
            If Dragging Then
                Dragging = False
                Dim cursor As Cursor = area.CursorX
                RaiseEvent SelectionRangeChanged(Me, New CursorEventArgs(area.AxisX, area))
                Dim low As Double = Math.Min(cursor.SelectionStart, cursor.SelectionEnd)
                Dim high As Double = Math.Max(cursor.SelectionStart, cursor.SelectionEnd)
                If high > low Then
                    area.AxisX.ScaleView.Position = low
                    area.AxisX.ScaleView.Size = high - low
                    RaiseEvent AxisViewChanged(Me, New ViewEventArgs(area.AxisX, area))
                End If
                cursor.SelectionStart = Double.NaN
                cursor.SelectionEnd = Double.NaN
                Return
            End If
            Dim y As Double() = YRange(area, x)
            ClickCursor(area, area.CursorX, ToValue(e.X, x, plot.X, plot.Width))
            ClickCursor(area, area.CursorY, ToValue(e.Y, y, plot.Bottom, -plot.Height))
        End Sub

        Private Sub ClickCursor(area As ChartArea, cursor As Cursor, value As Double)
            If Not cursor.IsUserEnabled Then Return
            value = cursor.Snap(value)
            Dim args As New CursorEventArgs(cursor.Axis, area)
            RaiseEvent CursorPositionChanging(Me, args)
            cursor.Position = value
            cursor.SelectionStart = value
            cursor.SelectionEnd = value
            RaiseEvent CursorPositionChanged(Me, args)
        End Sub

        Private Shared Function ToValue(pixel As Single, range As Double(), start As Single, length As Single) As Double
            Return range(0) + (pixel - start) / length * (range(1) - range(0))
        End Function
#End Region
    End Class

End Namespace
