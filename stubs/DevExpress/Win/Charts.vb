' Stand-in for DevExpress DevExpress.XtraCharts: a chart control drawing its series (lines, areas) from its data source with GDI+.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts

    Public Enum FillMode
        Empty
        Solid
    End Enum

    Public Enum MarkerKind
        Circle
        Plus
        Cross
    End Enum

    Public Enum SortingMode
        None
        Ascending
        Descending
    End Enum

    ''' <summary>Base of the chart's small setting objects (stored only).</summary>
    Partial Public Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class FillStyle
        Public Property FillMode As FillMode
    End Class

    Partial Public Class MarkerOptions
        Public Property Kind As MarkerKind = MarkerKind.Circle
        Public ReadOnly Property FillStyle As New FillStyle
    End Class

    Partial Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property LineVisible As Boolean
        Public Property Visible As Boolean
    End Class

    Partial Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Partial Public Class SeriesViewBase
        Inherits ChartElement
        Public Property Color As Color = Color.Empty
    End Class

    ''' <summary>Draws a series as a line with markers.</summary>
    Partial Public Class LineSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions
    End Class

    ''' <summary>Draws a series as a filled area (Transparency 0–255).</summary>
    Partial Public Class AreaSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property MarkerOptions As New MarkerOptions
        Public Property Transparency As Byte
    End Class

    Partial Public Class SeriesBase
        Inherits ChartElement
        Public Property Label As SeriesLabelBase = New PointSeriesLabel
        Public Property View As SeriesViewBase = New LineSeriesView
        Public Property ArgumentDataMember As String = ""
        ''' <summary>The value property path (the first of a ';' list is drawn).</summary>
        Public Property ValueDataMembersSerializable As String = ""
        Public Property SeriesPointsSorting As SortingMode
        Public Property LegendText As String = ""
        Public Property Visible As Boolean = True
    End Class

    Partial Public Class Series
        Inherits SeriesBase
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Name As String = ""
    End Class

    Partial Public Class SeriesCollection
        Inherits Collection(Of Series)
        Public Sub AddRange(series As Series())
            For Each s In series
                Add(s)
            Next
        End Sub
    End Class

    Partial Public Class ChartTitle
        Inherits ChartElement
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Tahoma", 12)
        Public Property TextColor As Color = Color.Empty
        Public Property Visible As Boolean = True
    End Class

    Partial Public Class ChartTitleCollection
        Inherits Collection(Of ChartTitle)
        Public Sub AddRange(titles As ChartTitle())
            For Each t In titles
                Add(t)
            Next
        End Sub
    End Class

    Partial Public Class ScrollingRange
        Public Property SideMarginsEnabled As Boolean
    End Class

    Partial Public Class AxisRange
        Public Property SideMarginsEnabled As Boolean
        Public ReadOnly Property ScrollingRange As New ScrollingRange
    End Class

    Partial Public Class AxisLabel
        Public Property Staggered As Boolean
    End Class

    Partial Public Class Axis
        Public ReadOnly Property Label As New AxisLabel
        Public ReadOnly Property Range As New AxisRange
        Public Property VisibleInPanesSerializable As String = ""
    End Class

    Partial Public Class Diagram
        Inherits ChartElement
    End Class

    Partial Public Class XYDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    ''' <summary>
    ''' A chart: the arguments (ArgumentDataMember) of the rows of DataSource are the categories along X; each series draws its
    ''' value (ValueDataMembersSerializable) per row, as a line (LineSeriesView) or a filled area (AreaSeriesView); legend and titles.
    ''' </summary>
    Partial Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(155, 187, 89), Color.FromArgb(192, 80, 77),
                                                      Color.FromArgb(128, 100, 162), Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70)}
        Private _dataSource As Object

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New ChartTitleCollection
        Public ReadOnly Property SeriesTemplate As New SeriesBase
        Public Property Diagram As Diagram = New XYDiagram

        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                If value IsNot Nothing Then Series.AddRange(value)
                Invalidate()
            End Set
        End Property

        ''' <summary>The rows: an IList or IListSource (GetList), re-read at every drawing.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Reads the data source again and redraws.</summary>
        Public Sub RefreshData()
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Shared Function ToDouble(v As Object) As Double?
            If v Is Nothing Then Return Nothing
            Try
                Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException
                Return Nothing
            End Try
        End Function

        Private Shared Function ArgText(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Date Then Return CDate(v).ToString("d", CultureInfo.CurrentCulture)
            Return v.ToString()
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim area = ClientRectangle
            area.Inflate(-8, -6)
            ' Titles
            For Each t In Titles.Where(Function(x) x.Visible AndAlso x.Text <> "")
                Dim sz = g.MeasureString(t.Text, t.Font)
                Using br As New SolidBrush(If(t.TextColor.IsEmpty, ForeColor, t.TextColor))
                    g.DrawString(t.Text, t.Font, br, area.Left + (area.Width - sz.Width) / 2, area.Top)
                End Using
                area = New Rectangle(area.Left, area.Top + CInt(sz.Height) + 4, area.Width, area.Height - CInt(sz.Height) - 4)
            Next
            Dim shown = Series.Where(Function(s) s.Visible).ToList()
            ' Data: categories in order of the rows (sorted when a series asks), values per series.
            Dim items = ListHelper.GetItems(_dataSource).Cast(Of Object)().ToList()
            Dim args As New List(Of Object)
            Dim keys As New List(Of String)
            For Each s In shown
                For Each it In items
                    Dim a = ListHelper.GetPathValue(it, s.ArgumentDataMember)
                    If Not keys.Contains(ArgText(a)) Then keys.Add(ArgText(a)) : args.Add(a)
                Next
            Next
            If shown.Any(Function(s) s.SeriesPointsSorting <> SortingMode.None) AndAlso args.All(Function(a) TypeOf a Is IComparable) Then
                Dim order = Enumerable.Range(0, args.Count).OrderBy(Function(i) args(i)).ToList()
                ' Only the first series with a sorting mode picks the direction here, and that
                ' order applies to the shared categories of every series. In DevExpress,
                ' SeriesPointsSorting orders the points of its own series alone.
                If shown.First(Function(s) s.SeriesPointsSorting <> SortingMode.None).SeriesPointsSorting = SortingMode.Descending Then order.Reverse()
                keys = order.Select(Function(i) keys(i)).ToList()
            End If
            Dim values As New List(Of Double?())
            For Each s In shown
                Dim vals(keys.Count - 1) As Double?
                Dim member = s.ValueDataMembersSerializable.Split(";"c)(0).Trim()
                For Each it In items
                    Dim i = keys.IndexOf(ArgText(ListHelper.GetPathValue(it, s.ArgumentDataMember)))
                    Dim v = ToDouble(ListHelper.GetPathValue(it, member))
                    If i >= 0 AndAlso v.HasValue Then vals(i) = If(vals(i), 0) + v.Value
                Next
                values.Add(vals)
            Next
            ' Legend on the right.
            Dim legendW = 0
            For Each s In shown
                legendW = Math.Max(legendW, CInt(g.MeasureString(LegendOf(s), Font).Width) + 24)
            Next
            If shown.Count > 0 Then
                Dim ly = area.Top + 4
                For i = 0 To shown.Count - 1
                    Using br As New SolidBrush(ColorOf(shown(i), i))
                        g.FillRectangle(br, area.Right - legendW + 2, ly + 3, 12, 10)
                    End Using
                    g.DrawString(LegendOf(shown(i)), Font, Brushes.Black, area.Right - legendW + 18, ly)
                    ly += Font.Height + 4
                Next
                area.Width -= legendW + 6
            End If
            ' Value range.
            Dim all = values.SelectMany(Function(v) v).Where(Function(v) v.HasValue).Select(Function(v) v.Value).ToList()
            Dim minV = Math.Min(0, If(all.Count = 0, 0, all.Min()))
            Dim maxV = Math.Max(0, If(all.Count = 0, 1, all.Max()))
            If maxV = minV Then maxV = minV + 1
            Dim stepV = NiceStep((maxV - minV) / 5)
            minV = Math.Floor(minV / stepV) * stepV
            maxV = Math.Ceiling(maxV / stepV) * stepV
            Dim labelW = 0
            For v = minV To maxV + stepV / 2 Step stepV
                labelW = Math.Max(labelW, CInt(g.MeasureString(v.ToString("N0"), Font).Width))
            Next
            Dim plot As New Rectangle(area.Left + labelW + 6, area.Top + 4, area.Width - labelW - 6, area.Height - Font.Height - 10)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - minV) / (maxV - minV) * plot.Height)
            ' Grid lines and Y labels.
            For v = minV To maxV + stepV / 2 Step stepV
                Dim y = yOf(v)
                g.DrawLine(Pens.Gainsboro, plot.Left, y, plot.Right, y)
                Dim s = v.ToString("N0")
                g.DrawString(s, Font, Brushes.DimGray, plot.Left - g.MeasureString(s, Font).Width - 2, y - Font.Height / 2.0F)
            Next
            g.DrawRectangle(Pens.Gray, plot)
            If keys.Count = 0 Then Return
            Dim stepX = plot.Width / keys.Count
            Dim xOf = Function(i As Integer) CSng(plot.Left + stepX * (i + 0.5))
            ' X labels (skip some when crowded).
            Dim every = Math.Max(1, CInt(Math.Ceiling(keys.Max(Function(k) g.MeasureString(k, Font).Width + 6) / Math.Max(1, stepX))))
            For i = 0 To keys.Count - 1 Step every
                Dim w = g.MeasureString(keys(i), Font).Width
                g.DrawString(keys(i), Font, Brushes.DimGray, xOf(i) - w / 2, plot.Bottom + 3)
            Next
            ' Series: areas first, then lines.
            Dim order2 = Enumerable.Range(0, shown.Count).OrderBy(Function(i) If(TypeOf shown(i).View Is AreaSeriesView, 0, 1)).ToList()
            For Each si In order2
                Dim s = shown(si)
                Dim col = ColorOf(s, si)
                Dim pts = Enumerable.Range(0, keys.Count).Where(Function(i) values(si)(i).HasValue).Select(Function(i) New PointF(xOf(i), yOf(values(si)(i).Value))).ToArray()
                If pts.Length = 0 Then Continue For
                Dim area2 = TryCast(s.View, AreaSeriesView)
                If area2 IsNot Nothing Then
                    Dim poly As New List(Of PointF) From {New PointF(pts(0).X, yOf(0))}
                    poly.AddRange(pts)
                    poly.Add(New PointF(pts(pts.Length - 1).X, yOf(0)))
                    Using br As New SolidBrush(Color.FromArgb(255 - area2.Transparency, col))
                        g.FillPolygon(br, poly.ToArray())
                    End Using
                End If
                Using pen As New Pen(col, 2)
                    If pts.Length > 1 Then g.DrawLines(pen, pts)
                    Dim kind = If(area2 IsNot Nothing, area2.MarkerOptions.Kind, If(TypeOf s.View Is LineSeriesView, CType(s.View, LineSeriesView).LineMarkerOptions.Kind, MarkerKind.Circle))
                    For Each p In pts
                        DrawMarker(g, pen, kind, p)
                    Next
                End Using
            Next
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, pen As Pen, kind As MarkerKind, p As PointF)
            Const r = 3.5F
            Select Case kind
                Case MarkerKind.Plus
                    g.DrawLine(pen, p.X - r, p.Y, p.X + r, p.Y) : g.DrawLine(pen, p.X, p.Y - r, p.X, p.Y + r)
                Case MarkerKind.Cross
                    g.DrawLine(pen, p.X - r, p.Y - r, p.X + r, p.Y + r) : g.DrawLine(pen, p.X - r, p.Y + r, p.X + r, p.Y - r)
                Case Else
                    Using br As New SolidBrush(pen.Color)
                        g.FillEllipse(br, p.X - r, p.Y - r, 2 * r, 2 * r)
                    End Using
            End Select
        End Sub

        Private Shared Function NiceStep(raw As Double) As Double
            If raw <= 0 Then Return 1
            Dim mag = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each m In {1.0, 2.0, 2.5, 5.0, 10.0}
                If raw <= m * mag Then Return m * mag
            Next
            Return 10 * mag
        End Function

        Private Shared Function LegendOf(s As Series) As String
            Return If(String.IsNullOrEmpty(s.LegendText), s.Name, s.LegendText)
        End Function

        Private Shared Function ColorOf(s As Series, index As Integer) As Color
            Return If(s.View IsNot Nothing AndAlso Not s.View.Color.IsEmpty, s.View.Color, Palette(index Mod Palette.Length))
        End Function
    End Class

End Namespace
