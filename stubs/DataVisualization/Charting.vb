' Stand-in for the framework's chart library (System.Windows.Forms.DataVisualization), which Mono
' lacks: its Chart throws NotImplementedException. Only the members that the graph windows use: a
' chart that paints its titles, a plot area with axes, each series' points joined by a line with
' square markers and their values as labels, and a legend. Built in place of the framework's
' library off Windows (src/WindowsApplication1.vbproj).
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum MarkerStyle
        Square
    End Enum

    Public Enum Docking
        Top
        Bottom
        Left
    End Enum

    Public Enum TextOrientation
        Auto
        Horizontal
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String
        Friend Chart As Chart
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly _chart As Chart

        Friend Sub New(ByVal chart As Chart)
            _chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named " & name & ".")
            End Get
        End Property

        ''' <summary>
        ''' Names are not checked here, so an element whose name is already in use is still added,
        ''' and the name indexer then finds the first one; the framework's collection throws
        ''' ArgumentException for a duplicate name.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Chart = _chart
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub
    End Class

    Public Class Cursor
        ''' <summary>
        ''' LineColor is only stored, because this stub draws no cursor line; the framework's chart
        ''' draws a shown cursor in this colour.
        ''' </summary>
        Public Property LineColor As Color
    End Class

    Public Class Axis
        ''' <summary>
        ''' This starts False here, whereas the framework's axis starts True. OnPaint reads it from
        ''' the first chart area only. When it is True, x runs from 0 to count + 1, so the end
        ''' points sit one step in from the axes.
        ''' </summary>
        Public Property IsMarginVisible As Boolean
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property AxisX As New Axis
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String
        Public Property Font As Font = Control.DefaultFont
        Public Property Docking As Docking
        Public Property TextOrientation As TextOrientation
    End Class

    ''' <summary>
    ''' Points hold bare Doubles, so Points(i) gives a Double and AddY returns nothing; the
    ''' framework's collection holds DataPoint objects, and its AddY returns the new point's index.
    ''' </summary>
    Public Class DataPointCollection
        Inherits Collection(Of Double)

        Private ReadOnly _series As Series

        Friend Sub New(ByVal series As Series)
            _series = series
        End Sub

        Public Sub AddY(ByVal y As Double)
            Add(y)
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Double)
            MyBase.InsertItem(index, item)
            Repaint()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Repaint()
        End Sub

        Private Sub Repaint()
            If _series.Chart IsNot Nothing Then _series.Chart.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        ''' <summary>
        ''' ChartArea and Legend are stored but never read, so OnPaint draws every series in the one
        ''' plot and lists it in the legend; the framework's chart places a series by these names.
        ''' </summary>
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerImageTransparentColor As Color
        Public Property IsValueShownAsLabel As Boolean
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Every series line and marker is painted in this one colour, whereas the framework's
        ''' chart gives successive series different palette colours.
        ''' </summary>
        Private Shared ReadOnly SeriesColor As Color = Color.FromArgb(65, 140, 240)

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim area As New RectangleF(0, 0, ClientSize.Width, ClientSize.Height)
            area.Inflate(-5, -5)

            ' Titles take bands off the sides they are docked at, in the order they were added.
            Dim centre As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            For Each t As Title In Titles
                Dim size As SizeF = g.MeasureString(t.Text, t.Font)
                Select Case t.Docking
                    Case Docking.Top
                        g.DrawString(t.Text, t.Font, Brushes.Black, New RectangleF(area.X, area.Y, area.Width, size.Height), centre)
                        area = RectangleF.FromLTRB(area.Left, area.Top + size.Height, area.Right, area.Bottom)
                    Case Docking.Bottom
                        g.DrawString(t.Text, t.Font, Brushes.Black, New RectangleF(area.X, area.Bottom - size.Height, area.Width, size.Height), centre)
                        area = RectangleF.FromLTRB(area.Left, area.Top, area.Right, area.Bottom - size.Height)
                    Case Docking.Left
                        If t.TextOrientation = TextOrientation.Horizontal Then
                            g.DrawString(t.Text, t.Font, Brushes.Black, New RectangleF(area.X, area.Y, size.Width, area.Height), centre)
                            area = RectangleF.FromLTRB(area.Left + size.Width, area.Top, area.Right, area.Bottom)
                        Else
                            Dim state = g.Save()
                            g.TranslateTransform(area.X + size.Height / 2, area.Y + area.Height / 2)
                            g.RotateTransform(-90)
                            g.DrawString(t.Text, t.Font, Brushes.Black, 0, 0, centre)
                            g.Restore(state)
                            area = RectangleF.FromLTRB(area.Left + size.Height, area.Top, area.Right, area.Bottom)
                        End If
                End Select
            Next

            ' The legend stands at the right: a marker and the name of each series.
            Dim rowHeight As Single = Font.Height + 4
            If Legends.Count > 0 AndAlso Series.Count > 0 Then
                Dim legendWidth As Single = 0
                For Each s As Series In Series
                    legendWidth = Math.Max(legendWidth, g.MeasureString(s.Name, Font).Width + 30)
                Next
                Dim box As New RectangleF(area.Right - legendWidth, area.Y + area.Height / 2 - rowHeight * Series.Count / 2, legendWidth, rowHeight * Series.Count)
                For i As Integer = 0 To Series.Count - 1
                    Dim y As Single = box.Y + rowHeight * i + rowHeight / 2
                    Using pen As New Pen(SeriesColor, 2)
                        g.DrawLine(pen, box.X + 2, y, box.X + 22, y)
                    End Using
                    DrawMarker(g, Series(i), box.X + 12, y)
                    g.DrawString(Series(i).Name, Font, Brushes.Black, box.X + 26, y - Font.Height / 2)
                Next
                area = RectangleF.FromLTRB(area.Left, area.Top, box.Left - 5, area.Bottom)
            End If

            ' The plot area, with room at the left and bottom for the axis labels.
            Dim count As Integer = 0
            Dim top As Double = 0
            For Each s As Series In Series
                count = Math.Max(count, s.Points.Count)
                For Each y As Double In s.Points
                    top = Math.Max(top, y)
                Next
            Next
            Dim stepY As Double = AxisStep(top)
            top = Math.Max(stepY, Math.Ceiling(top / stepY) * stepY)
            Dim labelWidth As Single = g.MeasureString(top.ToString(), Font).Width + 4
            Dim plot As RectangleF = RectangleF.FromLTRB(area.Left + labelWidth, area.Top + rowHeight, area.Right - 10, area.Bottom - rowHeight)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return

            Dim margin As Boolean = ChartAreas.Count > 0 AndAlso ChartAreas(0).AxisX.IsMarginVisible
            Dim firstX As Double = If(margin, 0, 1)
            Dim lastX As Double = Math.Max(firstX + 1, If(margin, count + 1, count))
            Dim px = Function(x As Double) CSng(plot.Left + (x - firstX) / (lastX - firstX) * plot.Width)
            Dim py = Function(y As Double) CSng(plot.Bottom - y / top * plot.Height)

            Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            Dim under As New StringFormat With {.Alignment = StringAlignment.Center}
            For y As Double = 0 To top + stepY / 2 Step stepY
                g.DrawLine(Pens.LightGray, plot.Left, py(y), plot.Right, py(y))
                g.DrawString(y.ToString(), Font, Brushes.Black, plot.Left - 2, py(y), right)
            Next
            For x As Integer = 1 To count
                g.DrawLine(Pens.Black, px(x), plot.Bottom, px(x), plot.Bottom + 4)
                g.DrawString(x.ToString(), Font, Brushes.Black, px(x), plot.Bottom + 4, under)
            Next
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)

            For Each s As Series In Series
                Using pen As New Pen(SeriesColor, 2)
                    For i As Integer = 1 To s.Points.Count - 1
                        g.DrawLine(pen, px(i), py(s.Points(i - 1)), px(i + 1), py(s.Points(i)))
                    Next
                End Using
                For i As Integer = 0 To s.Points.Count - 1
                    DrawMarker(g, s, px(i + 1), py(s.Points(i)))
                    If s.IsValueShownAsLabel Then
                        Dim text As String = s.Points(i).ToString()
                        Dim size As SizeF = g.MeasureString(text, Font)
                        g.DrawString(text, Font, Brushes.Black, px(i + 1) - size.Width / 2, py(s.Points(i)) - s.MarkerSize / 2 - size.Height)
                    End If
                Next
            Next
        End Sub

        Private Shared Sub DrawMarker(ByVal g As Graphics, ByVal s As Series, ByVal x As Single, ByVal y As Single)
            Using brush As New SolidBrush(SeriesColor)
                g.FillRectangle(brush, x - s.MarkerSize / 2.0F, y - s.MarkerSize / 2.0F, s.MarkerSize, s.MarkerSize)
            End Using
        End Sub

        ' A step of 1, 2 or 5 times a power of ten that cuts 0 to top into at most ten parts.
        Private Shared Function AxisStep(ByVal top As Double) As Double
            If top <= 0 Then Return 1
            Dim power As Double = Math.Pow(10, Math.Floor(Math.Log10(top / 10)))
            For Each factor As Double In {1, 2, 5, 10}
                If top / (factor * power) <= 10 Then Return factor * power
            Next
            Return 10 * power
        End Function
    End Class

End Namespace
