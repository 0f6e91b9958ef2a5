' Stand-in for DevExpress XtraCharts ChartControl: keeps its series (argument and value members, data
' source, view type), draws them plainly with GDI+ (bars, lines, points, areas, pie/doughnut slices or
' funnel steps from the bound rows, value labels when asked, legend, titles, a crosshair tooltip),
' exports that drawing as an image, previews it as a printed page (PagePreview.vb) and saves/loads its
' settings (series, members, view types, labels, titles) as XML text.

Namespace DevExpress.XtraCharts

    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Private Enum Kind
            Bar
            Line
            Area
            Point
            Pie
            Funnel
        End Enum

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89),
            Color.FromArgb(128, 100, 162), Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70), Color.FromArgb(44, 77, 117),
            Color.FromArgb(119, 44, 42), Color.FromArgb(95, 117, 48), Color.FromArgb(182, 87, 8)}
        Private _DataSource As Object
        Private ReadOnly _Tip As New ToolTip
        Private _TipIndex As Integer = -1
        ' Layout of the last drawing, for the crosshair tooltip.
        Private _Plot As Rectangle
        Private ReadOnly _Cats As New List(Of String)
        Private ReadOnly _Drawn As New List(Of KeyValuePair(Of Series, List(Of KeyValuePair(Of String, Double))))

        Public ReadOnly Property Series As New SeriesCollection With {.Owner = Me}
        Public ReadOnly Property Titles As New ChartTitleCollection With {.Owner = Me}
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public ReadOnly Property SmallChartText As New SmallChartText
        Public ReadOnly Property SeriesTemplate As New SeriesTemplate
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property RuntimeSelection As Boolean

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Size = New Size(400, 300)
        End Sub

        ''' <summary>Rows for series that have no DataSource of their own.</summary>
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value : Invalidate()
            End Set
        End Property

        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                If value IsNot Nothing Then Series.AddRange(value)
            End Set
        End Property

        ''' <summary>
        ''' BeginInit does nothing in this stub, while the real ChartControl holds back layout and
        ''' redraw between BeginInit and EndInit; here EndInit only asks for a repaint.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Reads the bound rows again and redraws.</summary>
        Public Sub RefreshData()
            Invalidate()
        End Sub

#Region "Data"
        Private Shared Function KindOf(v As ViewType) As Kind
            Dim n = v.ToString()
            If n.StartsWith("Pie") OrElse n.StartsWith("Doughnut") Then Return Kind.Pie
            If n.StartsWith("Funnel") Then Return Kind.Funnel
            ' Candlestick and stock views, which in DevExpress take several value members (low,
            ' high, open, close), are drawn here as plain bars from the first value member only,
            ' and bubble views are drawn as points with no size value.
            If n.Contains("Bar") OrElse n.Contains("Gantt") OrElse v = ViewType.CandleStick OrElse v = ViewType.Stock Then Return Kind.Bar
            If n.Contains("Area") Then Return Kind.Area
            If n.Contains("Point") OrElse v = ViewType.Bubble Then Return Kind.Point
            Return Kind.Line
        End Function

        Private Shared Function Fmt(v As Double) As String
            Return v.ToString("#,##0.##")
        End Function

        ''' <summary>(argument, value) of each bound row whose value is a number, in row order.</summary>
        Private Function PointsOf(s As Series) As List(Of KeyValuePair(Of String, Double))
            Dim r As New List(Of KeyValuePair(Of String, Double))
            Dim src = If(s.DataSource, _DataSource)
            If src Is Nothing Then Return r
            Dim list = TryCast(ListBindingHelper.GetList(src), IList)
            If list Is Nothing Then Return r
            Dim props = ListBindingHelper.GetListItemProperties(list)
            Dim ap = If(s.ArgumentDataMember = "", Nothing, props.Find(s.ArgumentDataMember, True))
            Dim vp = If(s.ValueDataMembers(0) = "", Nothing, props.Find(s.ValueDataMembers(0), True))
            If vp Is Nothing Then Return r
            For i = 0 To list.Count - 1
                Dim v = vp.GetValue(list(i)), d As Double
                ' DateTime and Boolean values are dropped here, though DevExpress can plot
                ' DateTime values on a date-time value scale.
                If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is DateTime OrElse TypeOf v Is Boolean Then Continue For
                If TypeOf v Is String Then
                    If Not Double.TryParse(CStr(v), d) Then Continue For
                ElseIf TypeOf v Is IConvertible Then
                    Try
                        d = Convert.ToDouble(v)
                    Catch
                        Continue For
                    End Try
                Else
                    Continue For
                End If
                If Double.IsNaN(d) OrElse Double.IsInfinity(d) Then Continue For
                ' Every argument becomes a string and takes a category slot in the order it is
                ' first seen, so numeric or date arguments are not laid out on a numeric or time
                ' scale as DevExpress does with its automatic argument scale.
                Dim a = If(ap Is Nothing, (i + 1).ToString(), ap.GetValue(list(i)))
                r.Add(New KeyValuePair(Of String, Double)(If(a Is Nothing OrElse TypeOf a Is DBNull, "", Convert.ToString(a)), d))
            Next
            Return r
        End Function
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Try
                DrawChart(e.Graphics, ClientRectangle)
            Catch
            End Try
        End Sub

        ''' <summary>Draws titles, legend and the series into bounds.</summary>
        Friend Sub DrawChart(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using bg As New SolidBrush(BackColor)
                g.FillRectangle(bg, bounds)
            End Using
            Dim r = Rectangle.Inflate(bounds, -8, -8)
            For Each t In Titles
                If t.Text = "" Then Continue For
                Dim h = CInt(Math.Ceiling(g.MeasureString(t.Text, t.Font, If(t.WordWrap, r.Width, 100000)).Height))
                Dim tr = If(t.Dock = ChartTitleDockStyle.Bottom, New Rectangle(r.Left, r.Bottom - h, r.Width, h), New Rectangle(r.Left, r.Top, r.Width, h))
                Using b As New SolidBrush(t.TextColor), sf As New StringFormat With {.Alignment = t.Alignment}
                    If Not t.WordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    g.DrawString(t.Text, t.Font, b, tr, sf)
                End Using
                If t.Dock <> ChartTitleDockStyle.Bottom Then r.Y += h + t.Indent
                r.Height -= h + t.Indent
            Next
            _Cats.Clear() : _Drawn.Clear() : _Plot = Rectangle.Empty
            Dim data = Series.Select(Function(s) New KeyValuePair(Of Series, List(Of KeyValuePair(Of String, Double)))(s, PointsOf(s))).Where(Function(p) p.Value.Count > 0).ToList()
            If data.Count = 0 OrElse r.Width < 40 OrElse r.Height < 40 Then Return
            Dim lf = If(SeriesTemplate.Label IsNot Nothing AndAlso SeriesTemplate.Label.Font IsNot Nothing, SeriesTemplate.Label.Font, Font)
            Dim round = KindOf(data(0).Key.ViewType) >= Kind.Pie
            ' Legend: series names, or the arguments of a pie/funnel.
            Dim names = If(round, data.SelectMany(Function(p) p.Value.Select(Function(x) x.Key)).Distinct().ToList(), data.Select(Function(p) p.Key.Name).ToList())
            Dim lw = CInt(names.Select(Function(n) g.MeasureString(n, Font).Width).DefaultIfEmpty(0).Max()) + 24
            If lw < r.Width \ 3 Then
                For i = 0 To names.Count - 1
                    Dim y = r.Top + i * (Font.Height + 4)
                    If y + Font.Height > r.Bottom Then Exit For
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillRectangle(b, r.Right - lw + 4, y + 2, 10, 10)
                    End Using
                    g.DrawString(names(i), Font, Brushes.Black, r.Right - lw + 18, y)
                Next
                r.Width -= lw
            End If
            If round Then DrawRound(g, r, data, names, lf) Else DrawXY(g, r, data, lf)
        End Sub

        Private Sub DrawRound(g As Graphics, r As Rectangle, data As List(Of KeyValuePair(Of Series, List(Of KeyValuePair(Of String, Double)))), names As List(Of String), lf As Font)
            Dim cw = r.Width / data.Count
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                For k = 0 To data.Count - 1
                    Dim s = data(k).Key, pts = data(k).Value.Where(Function(p) p.Value > 0).ToList()
                    Dim total = pts.Sum(Function(p) p.Value), labels = s.LabelsVisibility = DefaultBoolean.True
                    Dim cell As New RectangleF(r.Left + k * cw, r.Top, cw, r.Height - If(data.Count > 1, Font.Height + 4, 0))
                    Dim d = Math.Min(cell.Width, cell.Height) - If(labels, 4 * lf.Height, 8)
                    If d < 10 OrElse total <= 0 Then Continue For
                    Dim pr As New RectangleF(cell.Left + (cell.Width - d) / 2, cell.Top + (cell.Height - d) / 2, d, d)
                    If data.Count > 1 Then g.DrawString(s.Name, Font, Brushes.Black, New RectangleF(cell.Left, cell.Bottom, cell.Width, Font.Height + 4), sf)
                    If KindOf(s.ViewType) = Kind.Funnel Then
                        Dim mx = pts.Max(Function(p) p.Value), h = pr.Height / pts.Count
                        For i = 0 To pts.Count - 1
                            Dim w = CSng(pr.Width * pts(i).Value / mx), rc As New RectangleF(pr.Left + (pr.Width - w) / 2, pr.Top + i * h, w, h - 2)
                            Using b As New SolidBrush(Palette(Math.Max(0, names.IndexOf(pts(i).Key)) Mod Palette.Length))
                                g.FillRectangle(b, rc)
                            End Using
                            If labels Then g.DrawString(pts(i).Key & ": " & Fmt(pts(i).Value), lf, Brushes.Black, New RectangleF(pr.Left, rc.Top, pr.Width, h), sf)
                        Next
                    Else
                        Dim a As Single = -90
                        For Each p In pts
                            Dim sweep = CSng(360 * p.Value / total)
                            Using b As New SolidBrush(Palette(Math.Max(0, names.IndexOf(p.Key)) Mod Palette.Length))
                                g.FillPie(b, pr.X, pr.Y, pr.Width, pr.Height, a, sweep)
                            End Using
                            g.DrawPie(Pens.White, pr.X, pr.Y, pr.Width, pr.Height, a, sweep)
                            If labels Then
                                Dim m = (a + sweep / 2) * Math.PI / 180, rad = d / 2 + lf.Height
                                Dim c As New PointF(CSng(pr.Left + d / 2 + rad * Math.Cos(m)), CSng(pr.Top + d / 2 + rad * Math.Sin(m)))
                                g.DrawString(p.Key & ": " & Fmt(p.Value), lf, Brushes.Black, c, sf)
                            End If
                            a += sweep
                        Next
                        If s.ViewType.ToString().StartsWith("Doughnut") Then
                            Using b As New SolidBrush(BackColor)
                                g.FillEllipse(b, RectangleF.Inflate(pr, -d / 4, -d / 4))
                            End Using
                        End If
                    End If
                Next
            End Using
        End Sub

        Private Sub DrawXY(g As Graphics, r As Rectangle, data As List(Of KeyValuePair(Of Series, List(Of KeyValuePair(Of String, Double)))), lf As Font)
            For Each p In data
                For Each pt In p.Value
                    If Not _Cats.Contains(pt.Key) Then _Cats.Add(pt.Key)
                Next
            Next
            _Drawn.AddRange(data)
            Dim nc = _Cats.Count
            ' Bottom (y0) and top (y1) of each point; stacked types sit on the series before them,
            ' full-stacked types are shares of 100.
            Dim tot As New Dictionary(Of String, Double()), base As New Dictionary(Of String, Double())
            Dim geo As New List(Of List(Of Double()))
            For Each p In data
                Dim vn = p.Key.ViewType.ToString(), key = KindOf(p.Key.ViewType).ToString()
                If vn.Contains("FullStacked") Then
                    If Not tot.ContainsKey(key) Then tot(key) = New Double(nc - 1) {}
                    For Each pt In p.Value
                        tot(key)(_Cats.IndexOf(pt.Key)) += Math.Abs(pt.Value)
                    Next
                End If
            Next
            For Each p In data
                Dim vn = p.Key.ViewType.ToString(), key = KindOf(p.Key.ViewType).ToString(), l As New List(Of Double())
                If Not base.ContainsKey(key) Then base(key) = New Double(nc - 1) {}
                For Each pt In p.Value
                    Dim ci = _Cats.IndexOf(pt.Key), v = pt.Value
                    If vn.Contains("FullStacked") AndAlso tot(key)(ci) > 0 Then v = v / tot(key)(ci) * 100
                    If vn.Contains("Stacked") Then
                        l.Add({ci, base(key)(ci), base(key)(ci) + v}) : base(key)(ci) += v
                    Else
                        l.Add({ci, 0, v})
                    End If
                Next
                geo.Add(l)
            Next
            Dim all = geo.SelectMany(Function(l) l.SelectMany(Function(x) {x(1), x(2)})).ToList()
            Dim ymin = Math.Min(0, all.Min()), ymax = Math.Max(0, all.Max())
            If ymax - ymin < 0.000000001 Then ymax = ymin + 1
            Dim raw = (ymax - ymin) / 5, mag = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim stp = {1.0, 2.0, 5.0, 10.0}.Select(Function(f) f * mag).First(Function(f) f >= raw)
            ymin = Math.Floor(ymin / stp) * stp : ymax = Math.Ceiling(ymax / stp) * stp
            Dim nt = CInt(Math.Round((ymax - ymin) / stp))
            Dim ylw = CInt(Enumerable.Range(0, nt + 1).Max(Function(i) g.MeasureString(Fmt(ymin + i * stp), Font).Width)) + 6
            Dim fh = Font.Height
            Dim plot As New Rectangle(r.Left + ylw, r.Top + fh \ 2, r.Width - ylw - 4, r.Height - fh - 10 - fh \ 2)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            _Plot = plot
            Dim YAt = Function(v As Double) CSng(plot.Bottom - (v - ymin) / (ymax - ymin) * plot.Height)
            Dim slot = plot.Width / nc
            Dim XAt = Function(ci As Double) CSng(plot.Left + (ci + 0.5) * slot)
            Using sfR As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center},
                  sfC As New StringFormat With {.Alignment = StringAlignment.Center}
                For i = 0 To nt
                    Dim yy = YAt(ymin + i * stp)
                    g.DrawLine(Pens.Gainsboro, plot.Left, yy, plot.Right, yy)
                    g.DrawString(Fmt(ymin + i * stp), Font, Brushes.Black, New RectangleF(r.Left, yy - fh, ylw - 4, 2 * fh), sfR)
                Next
                g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(Pens.Gray, plot.Left, YAt(0), plot.Right, YAt(0))
                Dim every = Math.Max(1, CInt(Math.Ceiling((_Cats.Max(Function(c) g.MeasureString(c, Font).Width) + 6) / slot)))
                For ci = 0 To nc - 1 Step every
                    g.DrawString(_Cats(ci), Font, Brushes.Black, New RectangleF(XAt(ci) - slot * every / 2, plot.Bottom + 4, slot * every, fh + 2), sfC)
                Next
                ' Bars: one slot share per unstacked bar series, one shared by all stacked bar series.
                Dim bars = data.Select(Function(p, i) i).Where(Function(i) KindOf(data(i).Key.ViewType) = Kind.Bar).ToList()
                Dim stackedBars = bars.Where(Function(i) data(i).Key.ViewType.ToString().Contains("Stacked")).ToList()
                Dim groups = bars.Count - stackedBars.Count + If(stackedBars.Count > 0, 1, 0)
                For si = 0 To data.Count - 1
                    Dim s = data(si).Key, l = geo(si), col = Palette(si Mod Palette.Length), vn = s.ViewType.ToString()
                    Using pen As New Pen(col, 2), br As New SolidBrush(col), ab As New SolidBrush(Color.FromArgb(150, col))
                        Select Case KindOf(s.ViewType)
                            Case Kind.Bar
                                Dim grp = If(stackedBars.Contains(si), bars.Count - stackedBars.Count, bars.Where(Function(i) Not stackedBars.Contains(i)).ToList().IndexOf(si))
                                Dim bw = CSng(slot * 0.8 / groups)
                                For Each x In l
                                    Dim y0 = YAt(x(1)), y1 = YAt(x(2))
                                    g.FillRectangle(br, CSng(plot.Left + x(0) * slot + slot * 0.1 + grp * bw), Math.Min(y0, y1), Math.Max(1, bw - 1), Math.Abs(y0 - y1))
                                Next
                            Case Kind.Point
                                Dim rad = If(s.ViewType = ViewType.Bubble, 7, 4)
                                For Each x In l
                                    g.FillEllipse(br, XAt(x(0)) - rad, YAt(x(2)) - rad, 2 * rad, 2 * rad)
                                Next
                            Case Else
                                Dim top = l.Select(Function(x) New PointF(XAt(x(0)), YAt(x(2)))).ToList()
                                If vn.Contains("Step") Then
                                    Dim st As New List(Of PointF)
                                    For i = 0 To top.Count - 1
                                        If i > 0 Then st.Add(New PointF(top(i).X, top(i - 1).Y))
                                        st.Add(top(i))
                                    Next
                                    top = st
                                End If
                                If KindOf(s.ViewType) = Kind.Area AndAlso top.Count > 1 Then
                                    Dim poly As New List(Of PointF)(top)
                                    For i = l.Count - 1 To 0 Step -1
                                        poly.Add(New PointF(XAt(l(i)(0)), YAt(l(i)(1))))
                                    Next
                                    g.FillPolygon(ab, poly.ToArray())
                                End If
                                If top.Count = 1 Then
                                    g.FillEllipse(br, top(0).X - 3, top(0).Y - 3, 6, 6)
                                ElseIf vn.Contains("Spline") Then
                                    g.DrawCurve(pen, top.ToArray())
                                Else
                                    g.DrawLines(pen, top.ToArray())
                                End If
                        End Select
                    End Using
                    If s.LabelsVisibility = DefaultBoolean.True Then
                        For i = 0 To l.Count - 1
                            g.DrawString(Fmt(data(si).Value(i).Value), lf, Brushes.Black, New RectangleF(XAt(l(i)(0)) - slot / 2 - 20, YAt(l(i)(2)) - lf.Height - 2, slot + 40, lf.Height + 2), sfC)
                        Next
                    End If
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _Cats.Count = 0 OrElse Not _Plot.Contains(e.Location) Then
                If _TipIndex >= 0 Then _Tip.SetToolTip(Me, Nothing)
                _TipIndex = -1 : Return
            End If
            Dim i = Math.Min(_Cats.Count - 1, CInt(Math.Floor((e.X - _Plot.Left) / (_Plot.Width / _Cats.Count))))
            If i = _TipIndex Then Return
            _TipIndex = i
            Dim lines = _Drawn.Where(Function(d) d.Key.CrosshairEnabled <> DefaultBoolean.False).SelectMany(
                Function(d) d.Value.Where(Function(p) p.Key = _Cats(i)).Select(Function(p) d.Key.Name & ": " & Fmt(p.Value))).ToList()
            ' Mono's ToolTip.Show(text, window, x, y) throws NullReferenceException; the hover tip is used instead.
            _Tip.SetToolTip(Me, If(lines.Count > 0, _Cats(i) & vbCrLf & String.Join(vbCrLf, lines), Nothing))
        End Sub
        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _Tip.SetToolTip(Me, Nothing) : _TipIndex = -1
        End Sub
#End Region

#Region "Export, print, layout"
        Private Function DrawSize() As Size
            Return If(Width >= 50 AndAlso Height >= 50, Size, New Size(800, 600))
        End Function

        ''' <summary>Writes the chart's drawing as an image (MemoryBmp is written as BMP) and rewinds the stream.</summary>
        Public Sub ExportToImage(stream As Stream, format As ImageFormat)
            Dim sz = DrawSize()
            Using bmp As New Bitmap(sz.Width, sz.Height)
                Using g = Graphics.FromImage(bmp)
                    DrawChart(g, New Rectangle(Point.Empty, sz))
                End Using
                bmp.Save(stream, If(format Is Nothing OrElse format.Guid = ImageFormat.MemoryBmp.Guid, ImageFormat.Bmp, format))
            End Using
            If stream.CanSeek Then stream.Position = 0
        End Sub

        ''' <summary>Shows a print preview of the drawing, scaled to the page.</summary>
        Public Sub ShowRibbonPrintPreview()
            DevExpress.StandIn.PagePreview.Show(Me, "Chart",
                Function(g, m)
                    Dim sz = DrawSize(), sc = CSng(Math.Min(m.Width / sz.Width, m.Height / sz.Height))
                    Dim st = g.Save()
                    g.TranslateTransform(m.Left, m.Top)
                    g.ScaleTransform(sc, sc)
                    DrawChart(g, New Rectangle(Point.Empty, sz))
                    g.Restore(st)
                    Return False
                End Function, Nothing)
        End Sub

        ''' <summary>Writes the chart's settings (series, members, view types, labels, titles) as XML.</summary>
        Public Sub SaveToFile(path As String)
            ' Only the listed settings are written, in an XML layout of this class's own rather
            ' than the full chart layout DevExpress saves, so LoadFromFile here reads back only
            ' files written by this SaveToFile.
            Dim fc = TypeDescriptor.GetConverter(GetType(Font))
            Dim x As New XElement("ChartControl",
                New XAttribute("RuntimeSelection", RuntimeSelection), New XAttribute("SmallChartText", SmallChartText.Text),
                New XAttribute("CrosshairLabelMode", CrosshairOptions.CrosshairLabelMode),
                Titles.Select(Function(t) New XElement("Title", New XAttribute("Text", t.Text), New XAttribute("Dock", t.Dock),
                    New XAttribute("Alignment", t.Alignment), New XAttribute("Font", fc.ConvertToInvariantString(t.Font)),
                    New XAttribute("TextColor", ColorTranslator.ToHtml(t.TextColor)), New XAttribute("WordWrap", t.WordWrap),
                    New XAttribute("MaxLineCount", t.MaxLineCount), New XAttribute("Indent", t.Indent))),
                Series.Select(Function(s) New XElement("Series", New XAttribute("Name", s.Name), New XAttribute("ViewType", s.ViewType),
                    New XAttribute("ArgumentDataMember", s.ArgumentDataMember), New XAttribute("ValueDataMember", s.ValueDataMembers(0)),
                    New XAttribute("LabelsVisibility", s.LabelsVisibility), New XAttribute("CrosshairEnabled", s.CrosshairEnabled))))
            File.WriteAllText(path, x.ToString())
        End Sub

        Private Shared Function ev(Of T)(a As XAttribute, d As T) As T
            Return If(a Is Nothing, d, CType([Enum].Parse(GetType(T), a.Value), T))
        End Function

        ''' <summary>Restores settings written by SaveToFile; loaded series keep drawing the rows the chart showed.</summary>
        Public Sub LoadFromFile(path As String)
            Dim text = File.ReadAllText(path)
            If text.Trim() = "" Then Return
            Dim x = XElement.Parse(text)
            Dim src = Series.Select(Function(s) s.DataSource).FirstOrDefault(Function(d) d IsNot Nothing)
            Dim fc = TypeDescriptor.GetConverter(GetType(Font))
            RuntimeSelection = CStr(x.@RuntimeSelection) = "true"
            SmallChartText.Text = If(x.@SmallChartText, "")
            CrosshairOptions.CrosshairLabelMode = ev(x.Attribute("CrosshairLabelMode"), CrosshairLabelMode.ShowCommonForAllSeries)
            Titles.Clear()
            For Each t In x.Elements("Title")
                Titles.Add(New ChartTitle With {.Text = t.@Text, .Dock = ev(t.Attribute("Dock"), ChartTitleDockStyle.Top),
                    .Alignment = ev(t.Attribute("Alignment"), StringAlignment.Center), .Font = CType(fc.ConvertFromInvariantString(t.@Font), Font),
                    .TextColor = ColorTranslator.FromHtml(t.@TextColor), .WordWrap = t.@WordWrap = "true", .MaxLineCount = CInt(t.@MaxLineCount), .Indent = CInt(t.@Indent)})
            Next
            Series.Clear()
            For Each e In x.Elements("Series")
                Dim s As New Series With {.Name = e.@Name, .ArgumentDataMember = e.@ArgumentDataMember, .DataSource = src,
                    .LabelsVisibility = ev(e.Attribute("LabelsVisibility"), DefaultBoolean.Default), .CrosshairEnabled = ev(e.Attribute("CrosshairEnabled"), DefaultBoolean.Default)}
                s.ValueDataMembers(0) = e.@ValueDataMember
                s.ChangeView(ev(e.Attribute("ViewType"), ViewType.Bar))
                Series.Add(s)
            Next
        End Sub
#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _Tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
