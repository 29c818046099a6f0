' Stand-in for C1.Win.C1Chart: a control that draws, with GDI+, the pie and bar charts of the series
' the code fills in ChartGroups(0), with a legend, axis value labels and labels attached to data points,
' and exports the picture (SaveImage).
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace C1.Win.C1Chart
    ''' <summary>
    ''' Only Bar and Pie exist here, and any chart type other than Pie is drawn as bars; C1Chart's
    ''' enum also has XYPlot, Area and other two-dimensional types.
    ''' </summary>
    Public Enum Chart2DTypeEnum
        Bar
        Pie
    End Enum
    Public Enum AnnotationMethodEnum
        Values
        ValueLabels
    End Enum
    Public Enum AttachMethodEnum
        Coordinate
        DataIndex
    End Enum
    Public Enum LabelCompassEnum
        North
        South
        East
        West
    End Enum

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        ' Bumped by every change to the chart's data; the control repaints when idle after a change.
        Friend Shared Version As Integer
        Private PaintedVersion As Integer = -1
        Private Shared ReadOnly Palette() As Color = {Color.RoyalBlue, Color.OrangeRed, Color.ForestGreen, Color.Gold, Color.MediumOrchid,
            Color.DarkTurquoise, Color.Chocolate, Color.HotPink, Color.YellowGreen, Color.SlateGray, Color.SteelBlue, Color.Firebrick}

        Public ReadOnly Property ChartGroups As New ChartGroups()
        Public ReadOnly Property ChartArea As New ChartArea()
        Public ReadOnly Property ChartLabels As New ChartLabels()
        ' The designer's serialized layout (absent here): kept, not read.
        Public Property PropBag As String

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            AddHandler Application.Idle, AddressOf OnIdle
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            RemoveHandler Application.Idle, AddressOf OnIdle
            MyBase.Dispose(disposing)
        End Sub

        Private Sub OnIdle(sender As Object, e As EventArgs)
            If PaintedVersion <> Version AndAlso IsHandleCreated Then Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Public Sub SaveImage(fileName As String, format As ImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g = Graphics.FromImage(bmp)
                    Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                Using fs As New IO.FileStream(fileName, IO.FileMode.Create)
                    bmp.Save(fs, format)
                End Using
            End Using
        End Sub

        Private Shared Function Num(v As Object, ByRef d As Double) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse Not IsNumeric(v) Then Return False
            d = CDbl(v)
            Return True
        End Function

        Private Shared Function Nice(range As Double) As Double
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(range / 5)))
            For Each m In {1, 2, 5, 10}
                If range / (m * p) <= 6 Then Return m * p
            Next
            Return 10 * p
        End Function

        Private Sub Draw(g As Graphics, area As Rectangle)
            PaintedVersion = Version
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Only the series of group 0 are drawn. Series filled into ChartGroups(1), which
            ' C1Chart plots against its second Y axis, never appear in this stub.
            Dim series = ChartGroups(0).ChartData.SeriesList
            Dim fh = Font.GetHeight(g)
            Dim ink As New SolidBrush(ForeColor)
            ' Legend on the right: one swatch and label per series.
            Dim legendW = 0.0F
            For Each s In series
                legendW = Math.Max(legendW, g.MeasureString(s.Label, Font).Width + 30)
            Next
            Dim ly = area.Top + (area.Height - series.Count * (fh + 4)) / 2
            For i = 0 To series.Count - 1
                Dim y = ly + i * (fh + 4)
                g.FillRectangle(New SolidBrush(Palette(i Mod Palette.Length)), area.Right - legendW, y + (fh - 10) / 2, 10, 10)
                g.DrawString(series(i).Label, Font, ink, area.Right - legendW + 16, y)
            Next
            Dim plot As New RectangleF(area.Left + 10, area.Top + 10, area.Width - legendW - 30, area.Height - 20)
            If plot.Width < 20 OrElse plot.Height < 20 Then Return
            ' Pixel position of each data point, for the labels attached to it.
            Dim anchors As New Dictionary(Of String, PointF)
            If ChartGroups(0).ChartType = Chart2DTypeEnum.Pie Then
                DrawPies(g, plot, series, anchors)
            Else
                DrawBars(g, plot, series, anchors, ink, fh)
            End If
            For Each lb In ChartLabels.LabelsCollection
                Dim pt As PointF
                ' Only visible labels attached by data index to group 0 are placed here. A label
                ' with AttachMethod Coordinate, which C1Chart draws at its given pixel position,
                ' is silently skipped, as is one whose point has no drawn bar or slice.
                If Not lb.Visible OrElse lb.AttachMethod <> AttachMethodEnum.DataIndex OrElse lb.AttachMethodData.GroupIndex <> 0 OrElse
                   Not anchors.TryGetValue(lb.AttachMethodData.SeriesIndex & "," & lb.AttachMethodData.PointIndex, pt) Then Continue For
                Dim sz = g.MeasureString(lb.Text, Font)
                Dim x = pt.X - sz.Width / 2, y = pt.Y - sz.Height / 2
                Select Case lb.Compass
                    Case LabelCompassEnum.East : x = pt.X + lb.Offset
                    Case LabelCompassEnum.West : x = pt.X - lb.Offset - sz.Width
                    Case LabelCompassEnum.North : y = pt.Y - lb.Offset - sz.Height
                    Case LabelCompassEnum.South : y = pt.Y + lb.Offset
                End Select
                g.DrawString(lb.Text, Font, ink, x, y)
            Next
        End Sub

        ' One pie per point index; the slices are the series.
        Private Sub DrawPies(g As Graphics, plot As RectangleF, series As ChartDataSeriesCollection, anchors As Dictionary(Of String, PointF))
            Dim pies = 0
            For Each s In series
                pies = Math.Max(pies, s.Y.Length)
            Next
            For p = 0 To pies - 1
                Dim total = 0.0, v As Double
                For Each s In series
                    If p < s.Y.Length AndAlso Num(s.Y(p), v) AndAlso v > 0 Then total += v
                Next
                If total <= 0 Then Continue For
                Dim slot = plot.Width / pies
                Dim d = Math.Min(slot, plot.Height) * 0.75F
                Dim r As New RectangleF(plot.Left + slot * p + (slot - d) / 2, plot.Top + (plot.Height - d) / 2, d, d)
                Dim start = -90.0F
                For i = 0 To series.Count - 1
                    If p >= series(i).Y.Length OrElse Not Num(series(i).Y(p), v) OrElse v <= 0 Then Continue For
                    Dim sweep = CSng(v / total * 360)
                    g.FillPie(New SolidBrush(Palette(i Mod Palette.Length)), r.X, r.Y, r.Width, r.Height, start, sweep)
                    g.DrawPie(Pens.White, r.X, r.Y, r.Width, r.Height, start, sweep)
                    Dim a = (start + sweep / 2) * Math.PI / 180
                    anchors(i & "," & p) = New PointF(CSng(r.X + d / 2 + Math.Cos(a) * d / 2), CSng(r.Y + d / 2 + Math.Sin(a) * d / 2))
                    start += sweep
                Next
            Next
        End Sub

        ' Clustered bars at each X; Inverted turns the X axis upright and the bars sideways.
        Private Sub DrawBars(g As Graphics, plot As RectangleF, series As ChartDataSeriesCollection, anchors As Dictionary(Of String, PointF), ink As Brush, fh As Single)
            Dim pts As New List(Of Tuple(Of Integer, Integer, Double, Double))
            Dim x, y As Double
            For i = 0 To series.Count - 1
                For j = 0 To series(i).Y.Length - 1
                    If Not Num(series(i).Y(j), y) Then Continue For
                    If j >= series(i).X.Length OrElse Not Num(series(i).X(j), x) Then x = j
                    pts.Add(Tuple.Create(i, j, x, y))
                Next
            Next
            If pts.Count = 0 Then Return
            Dim ax = ChartArea.AxisX, inv = ChartArea.Inverted
            Dim x0 = If(Double.IsNaN(ax.Min), Math.Floor(pts.Min(Function(t) t.Item3)) - 1, ax.Min)
            Dim x1 = If(Double.IsNaN(ax.Max), Math.Ceiling(pts.Max(Function(t) t.Item3)) + 1, ax.Max)
            If x1 <= x0 Then x1 = x0 + 1
            ' The value axis always scales itself from the data and includes zero here. ChartArea
            ' in this stub has no AxisY, so its minimum, maximum and labels cannot be set as they
            ' can on C1Chart's AxisY.
            Dim y0 = Math.Min(0, pts.Min(Function(t) t.Item4)), y1 = Math.Max(0, pts.Max(Function(t) t.Item4))
            If y1 <= y0 Then y1 = y0 + 1
            Dim stp = Nice(y1 - y0)
            y0 = Math.Floor(y0 / stp) * stp : y1 = Math.Ceiling(y1 / stp) * stp
            ' Annotations of both axes, then room for them.
            Dim catLabels As New List(Of Tuple(Of Double, String))
            If ax.AnnoMethod = AnnotationMethodEnum.ValueLabels Then
                For Each vl In ax.ValueLabels
                    catLabels.Add(Tuple.Create(vl.NumericValue, vl.Text))
                Next
            Else
                For k = Math.Ceiling(x0) To Math.Floor(x1)
                    catLabels.Add(Tuple.Create(k, k.ToString()))
                Next
            End If
            Dim valLabels As New List(Of Tuple(Of Double, String))
            For k = 0 To CInt(Math.Round((y1 - y0) / stp))
                valLabels.Add(Tuple.Create(y0 + k * stp, (y0 + k * stp).ToString("G6")))
            Next
            Dim leftTexts = If(inv, catLabels, valLabels)
            Dim lw = If(leftTexts.Count = 0, 0, leftTexts.Max(Function(t) g.MeasureString(t.Item2, Font).Width)) + 6
            plot = New RectangleF(plot.Left + lw, plot.Top, plot.Width - lw, plot.Height - fh - 6)
            Dim pr = plot
            Dim cat = Function(v As Double) CSng(If(inv, pr.Bottom - (v - x0) / (x1 - x0) * pr.Height, pr.Left + (v - x0) / (x1 - x0) * pr.Width))
            Dim val = Function(v As Double) CSng(If(inv, pr.Left + (v - y0) / (y1 - y0) * pr.Width, pr.Bottom - (v - y0) / (y1 - y0) * pr.Height))
            Dim pt = Function(c As Single, v As Single) If(inv, New PointF(v, c), New PointF(c, v))
            For Each t In valLabels
                Dim p = pt(If(inv, pr.Bottom, pr.Left), val(t.Item1))
                g.DrawLine(Pens.Gainsboro, p, pt(If(inv, pr.Top, pr.Right), val(t.Item1)))
                Dim sz = g.MeasureString(t.Item2, Font)
                If inv Then g.DrawString(t.Item2, Font, ink, p.X - sz.Width / 2, p.Y + 3) Else g.DrawString(t.Item2, Font, ink, p.X - sz.Width - 3, p.Y - sz.Height / 2)
            Next
            For Each t In catLabels
                If t.Item1 < x0 OrElse t.Item1 > x1 Then Continue For
                Dim sz = g.MeasureString(t.Item2, Font)
                If inv Then g.DrawString(t.Item2, Font, ink, pr.Left - sz.Width - 3, cat(t.Item1) - sz.Height / 2) Else g.DrawString(t.Item2, Font, ink, cat(t.Item1) - sz.Width / 2, pr.Bottom + 3)
            Next
            Dim unit = Math.Abs(cat(1) - cat(0))
            Dim bw = unit * 0.8F / series.Count
            For Each t In pts
                Dim c = cat(t.Item3) + If(inv, 1, -1) * unit * 0.4F + If(inv, -1, 1) * bw * t.Item1
                Dim a = pt(c, val(Math.Max(0, t.Item4))), b = pt(c + If(inv, -bw, bw), val(Math.Min(0, t.Item4)))
                Dim rc = RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
                g.FillRectangle(New SolidBrush(Palette(t.Item1 Mod Palette.Length)), rc)
                anchors(t.Item1 & "," & t.Item2) = pt(c + If(inv, -bw, bw) / 2, val(t.Item4))
            Next
            g.DrawLine(Pens.Black, pt(cat(x0), val(0)), pt(cat(x1), val(0)))
            g.DrawLine(Pens.Black, pr.Left, pr.Bottom, If(inv, pr.Right, pr.Left), If(inv, pr.Bottom, pr.Top))
        End Sub
    End Class

    Public Class ChartGroups
        Private ReadOnly Groups() As ChartGroup = {New ChartGroup(), New ChartGroup()}
        Default Public ReadOnly Property Item(index As Integer) As ChartGroup
            Get
                Return Groups(index)
            End Get
        End Property
    End Class

    Public Class ChartGroup
        Private mType As Chart2DTypeEnum
        Public ReadOnly Property ChartData As New ChartData()
        Public Property ChartType As Chart2DTypeEnum
            Get
                Return mType
            End Get
            Set(value As Chart2DTypeEnum)
                mType = value : C1Chart.Version += 1
            End Set
        End Property
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As New ChartDataSeriesCollection()
    End Class

    Public Class ChartDataSeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of ChartDataSeries)
        Public Function AddNewSeries() As ChartDataSeries
            Dim s As New ChartDataSeries()
            Add(s)
            Return s
        End Function
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : C1Chart.Version += 1
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As ChartDataSeries)
            MyBase.InsertItem(index, item) : C1Chart.Version += 1
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : C1Chart.Version += 1
        End Sub
    End Class

    Public Class ChartDataSeries
        Private mLabel As String = ""
        Public ReadOnly Property X As New ChartDataArray()
        Public ReadOnly Property Y As New ChartDataArray()
        ' Its Length sizes X and Y together.
        Public ReadOnly Property PointData As ChartDataArray
        Public Sub New()
            PointData = New ChartDataArray(X, Y)
        End Sub
        Public Property Label As String
            Get
                Return mLabel
            End Get
            Set(value As String)
                mLabel = value : C1Chart.Version += 1
            End Set
        End Property
    End Class

    Public Class ChartDataArray
        Private ReadOnly Values As New List(Of Object)
        Private ReadOnly Linked() As ChartDataArray
        Friend Sub New(ParamArray linked() As ChartDataArray)
            Me.Linked = linked
        End Sub
        Public Property Length As Integer
            Get
                Return If(Linked.Length > 0, Linked(0).Length, Values.Count)
            End Get
            Set(value As Integer)
                For Each a In Linked
                    a.Length = value
                Next
                While Values.Count > value : Values.RemoveAt(Values.Count - 1) : End While
                While Values.Count < value : Values.Add(Nothing) : End While
                C1Chart.Version += 1
            End Set
        End Property
        ' Unset points are holes and are not drawn.
        Default Public Property Item(index As Integer) As Object
            Get
                Return Values(index)
            End Get
            Set(value As Object)
                Values(index) = value : C1Chart.Version += 1
            End Set
        End Property
    End Class

    Public Class ChartArea
        Private mInverted As Boolean
        Public ReadOnly Property AxisX As New Axis()
        Public Property Inverted As Boolean
            Get
                Return mInverted
            End Get
            Set(value As Boolean)
                mInverted = value : C1Chart.Version += 1
            End Set
        End Property
    End Class

    Public Class Axis
        Public Property AnnoMethod As AnnotationMethodEnum
        ' NaN = automatic.
        Public Property Min As Double = Double.NaN
        Public Property Max As Double = Double.NaN
        Public ReadOnly Property ValueLabels As New ValueLabelsCollection()
    End Class

    Public Class ValueLabel
        Public Property NumericValue As Double
        Public Property Text As String = ""
    End Class

    Public Class ValueLabelsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueLabel)
    End Class

    Public Class ChartLabels
        Public ReadOnly Property LabelsCollection As New LabelsCollection()
    End Class

    Public Class LabelsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Label)
        Public Function AddNewLabel() As Label
            Dim l As New Label()
            Add(l)
            C1Chart.Version += 1
            Return l
        End Function
    End Class

    Public Class Label
        Public Property AttachMethod As AttachMethodEnum
        Public ReadOnly Property AttachMethodData As New AttachMethodData()
        Public Property Compass As LabelCompassEnum
        Public Property Offset As Integer
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
    End Class

    Public Class AttachMethodData
        Public Property GroupIndex As Integer
        Public Property SeriesIndex As Integer
        Public Property PointIndex As Integer
    End Class
End Namespace
