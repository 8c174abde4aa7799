' STAND-IN for the chart control System.Windows.Forms.DataVisualization.Charting.
' Mono does not implement that assembly (Chart.BeginInit, AddXY, SaveImage and the name indexers
' throw NotImplementedException) and no package serves it, so this plain replacement holds only
' the members that SpecTSA calls. It draws each chart area in its own band of the control, in the
' order added: the points of each series scaled to the area's axis limits (or to the data where a
' limit is NaN), the axis titles, the lowest and highest value of each axis and the visible titles.
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        FastLine
        Line
        Spline
    End Enum

    Public Enum MarkerStyle
        Circle
    End Enum

    Public Enum IntervalAutoMode
        VariableCount
    End Enum

    Public MustInherit Class ChartNamedElement
        Friend Owner As Chart
        Public Property Name As String

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Private ReadOnly Chart As Chart

        Friend Sub New(owner As Chart)
            Chart = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = Chart
            MyBase.InsertItem(index, item)
            Chart.Invalidate()
        End Sub
    End Class

    Public Class Axis
        Friend Area As ChartArea
        Private _Title As String = ""
        Private _Minimum As Double = Double.NaN
        Private _Maximum As Double = Double.NaN
        Public Property LabelAutoFitMaxFontSize As Integer
        ''' <summary>
        ''' Only stored, as are LabelAutoFitMaxFontSize, IntervalAutoMode and LogarithmBase: the
        ''' automatic limits here are the data's own lowest and highest values, whereas the library
        ''' widens an automatic scale to take in zero when this is set.
        ''' </summary>
        Public Property IsStartedFromZero As Boolean
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property LogarithmBase As Double

        Public Property Title As String
            Get
                Return _Title
            End Get
            Set(value As String)
                _Title = value
                Area.Changed()
            End Set
        End Property

        ''' <summary>NaN means automatic: the lowest value of the data.</summary>
        Public Property Minimum As Double
            Get
                Return _Minimum
            End Get
            Set(value As Double)
                _Minimum = value
                Area.Changed()
            End Set
        End Property

        ''' <summary>NaN means automatic: the highest value of the data.</summary>
        Public Property Maximum As Double
            Get
                Return _Maximum
            End Get
            Set(value As Double)
                _Maximum = value
                Area.Changed()
            End Set
        End Property
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis With {.Area = Me}
        Public ReadOnly Property AxisY As New Axis With {.Area = Me}
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly Series As Series

        Friend Sub New(owner As Series)
            Series = owner
        End Sub

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Series.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Series.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property MarkerStyle As MarkerStyle
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Private _Visible As Boolean = True
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property DockedToChartArea As String = ""
        Public Property IsDockedInsideChartArea As Boolean

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Writes the chart, drawn as on the screen, to an image file.</summary>
        Public Sub SaveImage(imageFileName As String, format As ImageFormat)
            Using bild As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(bild)
                    g.Clear(BackColor)
                    Zeichnen(g, New Rectangle(0, 0, bild.Width, bild.Height))
                End Using
                bild.Save(imageFileName, format)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Zeichnen(e.Graphics, ClientRectangle)
        End Sub

        Private Sub Zeichnen(g As Graphics, r As Rectangle)
            Dim oben As Integer = r.Top
            For Each t As Title In Titles
                If t.Visible AndAlso String.IsNullOrEmpty(t.DockedToChartArea) Then oben += TitelZeichnen(g, t, r.Left, r.Width, oben)
            Next
            If ChartAreas.Count = 0 Then Return
            Dim band As Integer = (r.Bottom - oben) \ ChartAreas.Count
            For i As Integer = 0 To ChartAreas.Count - 1
                BereichZeichnen(g, ChartAreas(i), New Rectangle(r.Left, oben + i * band, r.Width, band))
            Next
        End Sub

        Private Function TitelZeichnen(g As Graphics, t As Title, links As Integer, breite As Integer, oben As Integer) As Integer
            Dim schrift As Font = If(t.Font, Font)
            Dim groesse As SizeF = g.MeasureString(t.Text, schrift)
            g.DrawString(t.Text, schrift, Brushes.Black, links + (breite - groesse.Width) / 2, oben)
            Return CInt(groesse.Height) + 2
        End Function

        Private Sub BereichZeichnen(g As Graphics, a As ChartArea, b As Rectangle)
            Dim oben As Integer = b.Top
            For Each t As Title In Titles
                If t.Visible AndAlso t.DockedToChartArea = a.Name Then oben += TitelZeichnen(g, t, b.Left, b.Width, oben)
            Next
            Dim zeile As Integer = Font.Height
            Dim plot As New Rectangle(b.Left + 2 * zeile + 75, oben + zeile \ 2, b.Width - 2 * zeile - 95, b.Bottom - oben - 3 * zeile - 4)
            If plot.Width < 2 OrElse plot.Height < 2 Then Return

            ' Data limits of the area's series; a set axis limit replaces the automatic one.
            Dim xmin As Double = Double.PositiveInfinity, xmax As Double = Double.NegativeInfinity
            Dim ymin As Double = Double.PositiveInfinity, ymax As Double = Double.NegativeInfinity
            For Each s As Series In Series
                If s.ChartArea <> a.Name Then Continue For
                For Each p As DataPoint In s.Points
                    If Double.IsNaN(p.XValue) OrElse Double.IsInfinity(p.XValue) OrElse Double.IsNaN(p.YValues(0)) OrElse Double.IsInfinity(p.YValues(0)) Then Continue For
                    xmin = Math.Min(xmin, p.XValue) : xmax = Math.Max(xmax, p.XValue)
                    ymin = Math.Min(ymin, p.YValues(0)) : ymax = Math.Max(ymax, p.YValues(0))
                Next
            Next
            Grenzen(a.AxisX, xmin, xmax)
            Grenzen(a.AxisY, ymin, ymax)

            g.DrawRectangle(Pens.Black, plot)
            g.DrawString(Format(xmin), Font, Brushes.Black, plot.Left, plot.Bottom + 2)
            Dim text As String = Format(xmax)
            g.DrawString(text, Font, Brushes.Black, plot.Right - g.MeasureString(text, Font).Width, plot.Bottom + 2)
            text = Format(ymax)
            g.DrawString(text, Font, Brushes.Black, plot.Left - g.MeasureString(text, Font).Width - 2, plot.Top)
            text = Format(ymin)
            g.DrawString(text, Font, Brushes.Black, plot.Left - g.MeasureString(text, Font).Width - 2, plot.Bottom - zeile)
            text = a.AxisX.Title
            g.DrawString(text, Font, Brushes.Black, plot.Left + (plot.Width - g.MeasureString(text, Font).Width) / 2, plot.Bottom + zeile + 4)
            text = a.AxisY.Title
            Dim zustand As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(b.Left + 2, plot.Top + (plot.Height + g.MeasureString(text, Font).Width) / 2)
            g.RotateTransform(-90)
            g.DrawString(text, Font, Brushes.Black, 0, 0)
            g.Restore(zustand)

            g.SetClip(plot)
            For Each s As Series In Series
                If s.ChartArea <> a.Name Then Continue For
                ' A series with no colour set is drawn black here, whereas the library gives it
                ' the next colour of the chart's palette.
                Dim farbe As Color = If(s.Color.IsEmpty, Color.Black, s.Color)
                Dim punkte As New List(Of PointF)
                For Each p As DataPoint In s.Points
                    Dim px As Double = plot.Left + (p.XValue - xmin) / (xmax - xmin) * plot.Width
                    Dim py As Double = plot.Bottom - (p.YValues(0) - ymin) / (ymax - ymin) * plot.Height
                    If Double.IsNaN(px) OrElse Double.IsNaN(py) Then Continue For
                    punkte.Add(New PointF(CSng(Math.Max(-100000.0, Math.Min(100000.0, px))), CSng(Math.Max(-100000.0, Math.Min(100000.0, py)))))
                Next
                If s.ChartType = SeriesChartType.Point Then
                    Using pinsel As New SolidBrush(farbe)
                        For Each q As PointF In punkte
                            g.FillEllipse(pinsel, q.X - 2.5F, q.Y - 2.5F, 5, 5)
                        Next
                    End Using
                ElseIf punkte.Count > 1 Then
                    Using stift As New Pen(farbe)
                        g.DrawLines(stift, punkte.ToArray())
                    End Using
                End If
            Next
            g.ResetClip()
        End Sub

        ''' <summary>Sets min and max from the axis limits where set, else keeps the data limits.</summary>
        Private Shared Sub Grenzen(achse As Axis, ByRef min As Double, ByRef max As Double)
            If Not Double.IsNaN(achse.Minimum) Then min = achse.Minimum
            If Not Double.IsNaN(achse.Maximum) Then max = achse.Maximum
            If Double.IsInfinity(min) OrElse Double.IsInfinity(max) Then min = 0 : max = 1
            If max <= min Then max = min + 1
        End Sub

        Private Shared Function Format(wert As Double) As String
            Return wert.ToString("G10")
        End Function
    End Class

End Namespace
