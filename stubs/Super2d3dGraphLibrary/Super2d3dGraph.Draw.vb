' Replaces the drawing of the Super2d3dGraph control of the outside chart library Super2d3dGraphLibrary:
' GDI+ drawing of a gauge, two-axis points, one bar per value and a 3-D surface.
Namespace Super2d3dGraphLibrary

    Partial Public Class Super2d3dGraph

        Private Const Deg As Double = Math.PI / 180

        ''' <summary>Draws the whole chart on g in a w x h area and lists the hot spots with their tooltips.</summary>
        Private Sub Draw(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer, ByVal found As List(Of KeyValuePair(Of RectangleF, String)))
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Fonts shrink on small controls so the text still fits.
            Dim k As Single = CSng(Math.Max(0.5, Math.Min(1.0, Math.Min(w, h) / 320.0)))
            If BackStyle = STYLEBACKGROUND.GRADIENT Then
                Using b As New LinearGradientBrush(New Rectangle(0, 0, w, h), Color.White, Color.LightSteelBlue, 90.0!)
                    g.FillRectangle(b, 0, 0, w, h)
                End Using
            Else
                g.Clear(BackColor)
            End If
            Dim top As Single = MarginTop
            If Title <> "" Then
                Using f As Font = Scaled(TitleFont, k), b As New SolidBrush(TitleColor)
                    Dim sz As SizeF = g.MeasureString(Title, f, w)
                    g.DrawString(Title, f, b, New RectangleF(0, top, w, sz.Height), Centered)
                    top += sz.Height
                End Using
            End If
            Dim r As New RectangleF(MarginLeft, top, w - MarginLeft - MarginRight, h - top - MarginBottom)
            If r.Width > 4 AndAlso r.Height > 4 Then
                Select Case Style
                    Case STYLE2D3D.STYLE_2DAXISVALUES : DrawGauge(g, r, k)
                    Case STYLE2D3D.STYLE_2DFLAT_XYZ : DrawPoints(g, r, k)
                    Case STYLE2D3D.SURFACE : DrawSurface(g, r, k, found)
                    Case Else : DrawBars(g, r, k, found)
                End Select
            End If
            If BorderStyle <> System.Windows.Forms.BorderStyle.None Then
                Using p As New Pen(BorderColor)
                    g.DrawRectangle(p, 0, 0, w - 1, h - 1)
                End Using
            End If
        End Sub

        Private Shared Function Centered() As StringFormat
            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            Return sf
        End Function

        Private Shared Function Scaled(ByVal f As Font, ByVal k As Single) As Font
            If f Is Nothing Then f = New Font("Arial", 11.0!)
            Return New Font(f.FontFamily, Math.Max(6.0!, f.Size * k), f.Style, f.Unit)
        End Function

        Private Shared Function Fmt(ByVal v As Double, ByVal format As String) As String
            Return v.ToString(If(format, ""))
        End Function

        Private Function SeriesColorAt(ByVal i As Integer, ByVal otherwise As Color) As Color
            If SeriesColor Is Nothing OrElse SeriesColor.Length = 0 Then Return otherwise
            Return SeriesColor(i Mod SeriesColor.Length)
        End Function

        Private Shared Function First(Of T As Class)(ByVal items As T(), ByVal otherwise As T) As T
            If items Is Nothing OrElse items.Length = 0 OrElse items(0) Is Nothing Then Return otherwise
            Return items(0)
        End Function

        ' The minimum and maximum of an axis: the fixed range when a fixed mode gives one, else from the data.
        Private Shared Function AxisRange(ByVal mode As SCALEMODE, ByVal mn As Single, ByVal mx As Single, ByVal data As IEnumerable(Of Single)) As Single()
            If mode <> SCALEMODE.AUTOMATIC AndAlso mode <> SCALEMODE.SCALECALCULATE AndAlso mx > mn Then Return New Single() {mn, mx}
            Dim lo As Single = 0, hi As Single = 0
            For Each v As Single In data
                lo = Math.Min(lo, v) : hi = Math.Max(hi, v)
            Next
            If hi <= lo Then hi = lo + 1
            Return New Single() {lo, hi}
        End Function

        ' Axis title under the area and Y axis title turned up at its left; returns the area left inside.
        Private Function AxisTitles(ByVal g As Graphics, ByVal r As RectangleF, ByVal k As Single) As RectangleF
            If XAxisTitle <> "" Then
                Using f As Font = Scaled(XAxisTitleFont, k), b As New SolidBrush(XAxisColor)
                    Dim hgt As Single = f.GetHeight(g)
                    g.DrawString(XAxisTitle, f, b, New RectangleF(r.X, r.Bottom - hgt, r.Width, hgt), Centered)
                    r.Height -= hgt
                End Using
            End If
            If YAxisTitle <> "" Then
                Using f As Font = Scaled(YAxisTitleFont, k), b As New SolidBrush(YAxisColor)
                    Dim hgt As Single = f.GetHeight(g)
                    Dim state As GraphicsState = g.Save()
                    g.TranslateTransform(r.X, r.Y + r.Height / 2)
                    g.RotateTransform(-90)
                    g.DrawString(YAxisTitle, f, b, New RectangleF(-r.Height / 2, 0, r.Height, hgt), Centered)
                    g.Restore(state)
                    r.X += hgt : r.Width -= hgt
                End Using
            End If
            Return r
        End Function

        ' Y axis labels and grid lines at n divisions of lo..hi over the plot area p.
        Private Sub YGrid(ByVal g As Graphics, ByVal p As RectangleF, ByVal lo As Single, ByVal hi As Single, ByVal n As Integer, ByVal f As Font)
            Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            Using b As New SolidBrush(YAxisColor)
                For i As Integer = 0 To n
                    Dim y As Single = p.Bottom - p.Height * i / n
                    g.DrawLine(Pens.Gainsboro, p.X, y, p.Right, y)
                    g.DrawString(Fmt(lo + (hi - lo) * i / n, YAxisNumericFormat), f, b, p.X - 3, y, right)
                Next
            End Using
        End Sub

        ' Gauge: the first value on a 270 degree dial from YAxisScaleMinimum to YAxisScaleMaximum.
        Private Sub DrawGauge(ByVal g As Graphics, ByVal r As RectangleF, ByVal k As Single)
            Dim v As Single = 0
            If Series IsNot Nothing AndAlso Series.Values.Count > 0 Then v = Series.Values(0)
            Dim mn As Single = YAxisScaleMinimum, mx As Single = YAxisScaleMaximum
            If mx <= mn Then mx = mn + 1
            Dim rad As Single = Math.Min(r.Width, r.Height) / 2 * (1 - Math.Min(Math.Max(GaugeMarginFactor, 0), 0.9!))
            Dim cx As Single = r.X + r.Width / 2, cy As Single = r.Y + r.Height / 2
            Dim colour As Color = SeriesColorAt(0, Color.Black)
            g.FillEllipse(First(GaugeBackStyle, Brushes.White), cx - rad, cy - rad, 2 * rad, 2 * rad)
            g.DrawEllipse(First(GaugeBorderStyle, Pens.Black), cx - rad, cy - rad, 2 * rad, 2 * rad)
            Dim n As Integer = CInt(If(YAxisDividersCount > 0, YAxisDividersCount, 8))
            Using small As New Pen(colour, 1), big As New Pen(colour, 3), f As Font = Scaled(YAxisValuesFont, k * 0.8!), b As New SolidBrush(YAxisColor)
                For i As Integer = 0 To n * 5
                    Dim a As Double = (135 + 270.0 * i / (n * 5)) * Deg
                    Dim isBig As Boolean = (i Mod 5 = 0)
                    Dim r1 As Single = rad * If(isBig, 0.78!, 0.86!), r2 As Single = rad * 0.93!
                    g.DrawLine(If(isBig, First(GaugeBigTickStyle, big), First(GaugeSmallTickStyle, small)), CSng(cx + r1 * Math.Cos(a)), CSng(cy + r1 * Math.Sin(a)), CSng(cx + r2 * Math.Cos(a)), CSng(cy + r2 * Math.Sin(a)))
                    If isBig Then g.DrawString(Fmt(mn + (mx - mn) * i / (n * 5), YAxisNumericFormat), f, b, CSng(cx + rad * 0.6 * Math.Cos(a)), CSng(cy + rad * 0.6 * Math.Sin(a)), Centered)
                Next
            End Using
            Dim frac As Double = Math.Min(Math.Max((v - mn) / (mx - mn), 0), 1)
            Dim na As Double = (135 + 270 * frac) * Deg
            Using needle As New Pen(colour, 3)
                Dim p As Pen = First(GaugeNeedleStyle, needle)
                Dim oldCap As LineCap = p.EndCap
                p.EndCap = LineCap.Round
                g.DrawLine(p, cx, cy, CSng(cx + rad * 0.85 * Math.Cos(na)), CSng(cy + rad * 0.85 * Math.Sin(na)))
                p.EndCap = oldCap
            End Using
            Dim cr As Single = rad * 0.1!
            If GaugeCentralCircleRadius IsNot Nothing AndAlso GaugeCentralCircleRadius.Length > 0 Then cr = rad * GaugeCentralCircleRadius(0)
            Using cb As New SolidBrush(colour)
                g.FillEllipse(First(GaugeCentralCircleBackStyle, cb), cx - cr, cy - cr, 2 * cr, 2 * cr)
                g.DrawEllipse(First(GaugeCentralCircleBorderStyle, Pens.Black), cx - cr, cy - cr, 2 * cr, 2 * cr)
            End Using
            If ShowValues Then
                Using f As Font = Scaled(ValuesFont, k), b As New SolidBrush(ValuesColor)
                    g.DrawString(Fmt(v, YAxisNumericFormat), f, b, cx, cy + rad * 0.72!, Centered)
                End Using
            End If
        End Sub

        ' Two-axis points: each (x, y) of AddPoint as a marker of PointSize in the series colour.
        Private Sub DrawPoints(ByVal g As Graphics, ByVal r As RectangleF, ByVal k As Single)
            Dim p As RectangleF = AxisTitles(g, r, k)
            Dim xs As List(Of Single) = If(Series Is Nothing, New List(Of Single), Series.Xs)
            Dim ys As List(Of Single) = If(Series Is Nothing, New List(Of Single), Series.Ys)
            Dim xr As Single() = AxisRange(XAxisScaleMode, XAxisScaleMinimum, XAxisScaleMaximum, xs)
            Dim yr As Single() = AxisRange(YAxisScaleMode, YAxisScaleMinimum, YAxisScaleMaximum, ys)
            If ShowYAxis Then
                Using f As Font = Scaled(YAxisValuesFont, k * 0.8!)
                    Dim lw As Single = g.MeasureString(Fmt(yr(1), YAxisNumericFormat), f).Width + 4
                    p = New RectangleF(p.X + lw, p.Y, p.Width - lw, p.Height)
                    YGrid(g, p, yr(0), yr(1), CInt(If(YAxisDividersCount > 0, YAxisDividersCount, 4)), f)
                End Using
            End If
            g.DrawLine(Pens.Silver, p.X + p.Width / 2, p.Y, p.X + p.Width / 2, p.Bottom)
            g.DrawLine(Pens.Silver, p.X, p.Y + p.Height / 2, p.Right, p.Y + p.Height / 2)
            g.DrawRectangle(Pens.Gray, p.X, p.Y, p.Width, p.Height)
            Dim state As GraphicsState = g.Save()
            g.SetClip(p)
            For i As Integer = 0 To Math.Min(xs.Count, ys.Count) - 1
                Dim px As Single = p.X + (xs(i) - xr(0)) / (xr(1) - xr(0)) * p.Width
                Dim py As Single = p.Bottom - (ys(i) - yr(0)) / (yr(1) - yr(0)) * p.Height
                Marker(g, px, py, PointSize, SeriesColorAt(0, Color.Black))
            Next
            g.Restore(state)
        End Sub

        Private Sub Marker(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal size As Single, ByVal c As Color)
            Dim hs As Single = size / 2
            Using b As New SolidBrush(c), pn As New Pen(c, 2)
                Select Case PointStyle
                    Case STYLEPOINT.CIRCLE : g.FillEllipse(b, x - hs, y - hs, size, size)
                    Case STYLEPOINT.RHUMBUSEMPTY : g.DrawPolygon(pn, New PointF() {New PointF(x, y - hs), New PointF(x + hs, y), New PointF(x, y + hs), New PointF(x - hs, y)})
                    Case Else : g.FillRectangle(b, x - hs, y - hs, size, size)
                End Select
            End Using
        End Sub

        ' One bar per AddValue; captions above; X labels are the date part of each tooltip ("<date> <value>").
        Private Sub DrawBars(ByVal g As Graphics, ByVal r As RectangleF, ByVal k As Single, ByVal found As List(Of KeyValuePair(Of RectangleF, String)))
            Dim vals As List(Of Single) = If(Series Is Nothing, New List(Of Single), Series.Values)
            Dim tips As List(Of String) = If(Series Is Nothing, New List(Of String), Series.ToolTips)
            Dim yr As Single() = AxisRange(YAxisScaleMode, YAxisScaleMinimum, YAxisScaleMaximum, vals)
            Dim labels As New List(Of String)
            For i As Integer = 0 To vals.Count - 1
                Dim s As String = (i + 1).ToString()
                If i < tips.Count AndAlso tips(i) IsNot Nothing AndAlso tips(i).LastIndexOf(" "c) > 0 Then
                    s = tips(i).Substring(0, tips(i).LastIndexOf(" "c))
                    If IsDate(s) Then s = CDate(s).ToString(If(XAxisNumericFormat = "" OrElse XAxisNumericFormat = "N", "d", XAxisNumericFormat))
                End If
                labels.Add(s)
            Next
            Dim p As RectangleF = AxisTitles(g, r, k)
            Using xf As Font = Scaled(XAxisValuesFont, k * 0.8!), yf As Font = Scaled(YAxisValuesFont, k * 0.8!), vf As Font = Scaled(ValuesFont, k * 0.8!), xb As New SolidBrush(XAxisColor), vb As New SolidBrush(ValuesColor)
                Dim lw As Single = g.MeasureString(Fmt(yr(1), YAxisNumericFormat), yf).Width + 4
                Dim longest As Single = 0
                For Each s As String In labels
                    longest = Math.Max(longest, g.MeasureString(s, xf).Width)
                Next
                Dim slot As Single = (p.Width - lw) / Math.Max(vals.Count, 1)
                Dim vertical As Boolean = longest > slot
                Dim lh As Single = If(vertical, longest, xf.GetHeight(g)) + 4
                Dim capH As Single = If(ShowValues, vf.GetHeight(g), 0)
                p = New RectangleF(p.X + lw, p.Y + capH, p.Width - lw, p.Height - lh - capH)
                If p.Height < 4 Then Return
                YGrid(g, p, yr(0), yr(1), CInt(If(YAxisDividersCount > 0, YAxisDividersCount, 5)), yf)
                g.DrawRectangle(Pens.Gray, p.X, p.Y, p.Width, p.Height)
                Dim lf As New StringFormat With {.Alignment = If(vertical, StringAlignment.Near, StringAlignment.Center)}
                If vertical Then lf.FormatFlags = StringFormatFlags.DirectionVertical
                Using bb As New SolidBrush(SeriesColorAt(0, Color.SteelBlue))
                    For i As Integer = 0 To vals.Count - 1
                        Dim frac As Single = Math.Min(Math.Max((vals(i) - yr(0)) / (yr(1) - yr(0)), 0), 1)
                        Dim bw As Single = slot * (1 - Math.Min(Math.Max(SeriesGap, 0), 0.9!))
                        Dim bar As New RectangleF(p.X + slot * i + (slot - bw) / 2, p.Bottom - frac * p.Height, bw, frac * p.Height)
                        g.FillRectangle(bb, bar)
                        g.DrawRectangle(Pens.DimGray, bar.X, bar.Y, bar.Width, bar.Height)
                        Dim cxm As Single = p.X + slot * (i + 0.5!)
                        If ShowValues Then g.DrawString(Fmt(vals(i), ValuesFormat), vf, vb, cxm, bar.Y - capH / 2, Centered)
                        g.DrawString(labels(i), xf, xb, cxm - If(vertical, xf.GetHeight(g) / 2, 0), p.Bottom + 3, lf)
                        found.Add(New KeyValuePair(Of RectangleF, String)(New RectangleF(bar.X, Math.Min(bar.Y, p.Bottom - 8), bar.Width, Math.Max(bar.Height, 8)), If(i < tips.Count, tips(i), labels(i) & " " & Fmt(vals(i), ValuesFormat))))
                    Next
                End Using
            End Using
        End Sub

        ' 3-D surface over the AddPoints grid: X (hole delay) runs right and down by XAxisAngle, Z (row
        ' delay) right and up by YAxisAngle, Y (the value) straight up; each cell is coloured by its height.
        Private Sub DrawSurface(ByVal g As Graphics, ByVal r As RectangleF, ByVal k As Single, ByVal found As List(Of KeyValuePair(Of RectangleF, String)))
            Dim sd As SeriesFactory = Series
            Dim nx As Integer = If(sd Is Nothing, 0, sd.GridX.Count), nz As Integer = If(sd Is Nothing, 0, sd.GridZ.Count)
            Dim all As New List(Of Single)
            For ix As Integer = 0 To nx - 1
                For iz As Integer = 0 To nz - 1
                    all.Add(sd.Grid(ix, iz))
                Next
            Next
            Dim yr As Single() = AxisRange(YAxisScaleMode, YAxisScaleMinimum, YAxisScaleMaximum, all)
            ' Unit directions of the three axes on the screen and the size that fits the area.
            Dim ex As New PointF(CSng(Math.Cos(XAxisAngle)), CSng(Math.Sin(XAxisAngle)))
            Dim ez As New PointF(CSng(0.7 * Math.Cos(YAxisAngle)), CSng(-0.7 * Math.Sin(YAxisAngle)))
            Dim ey As Single = 0.7!
            Dim spanW As Single = ex.X + ez.X, spanH As Single = ex.Y - ez.Y + ey
            Using vf As Font = Scaled(XAxisValuesFont, k * 0.75!), tf As Font = Scaled(XAxisTitleFont, k * 0.8!)
                Dim pad As Single = vf.GetHeight(g) * 2.5!
                Dim size As Single = Math.Max(1, Math.Min((r.Width - 2 * pad) / spanW, (r.Height - 2 * pad) / spanH))
                Dim ox As Single = r.X + (r.Width - spanW * size) / 2, oy As Single = r.Y + (r.Height - spanH * size) / 2 + (ey - ez.Y) * size
                ' u, t in 0..1 along X and Z, v in 0..1 up.
                Dim P As Func(Of Single, Single, Single, PointF) = Function(a, c, d) New PointF(ox + (a * ex.X + c * ez.X) * size, oy + (a * ex.Y + c * ez.Y - d * ey) * size)
                Dim U As Func(Of Integer, Single) = Function(i) If(nx > 1, CSng(i / (nx - 1)), 0.5!)
                Dim T As Func(Of Integer, Single) = Function(i) If(nz > 1, CSng(i / (nz - 1)), 0.5!)
                Dim V As Func(Of Single, Single) = Function(y) Math.Min(Math.Max((y - yr(0)) / (yr(1) - yr(0)), 0), 1)
                ' Floor, back walls and the value axis.
                g.FillPolygon(Brushes.WhiteSmoke, New PointF() {P(0, 0, 0), P(1, 0, 0), P(1, 1, 0), P(0, 1, 0)})
                Using axisPen As New Pen(YAxisColor), b As New SolidBrush(YAxisColor), xb As New SolidBrush(XAxisColor), zb As New SolidBrush(ZAxisColor)
                    g.DrawPolygon(axisPen, New PointF() {P(0, 0, 0), P(1, 0, 0), P(1, 1, 0), P(0, 1, 0)})
                    g.DrawLine(axisPen, P(0, 0, 0), P(0, 0, 1))
                    g.DrawLine(Pens.Silver, P(0, 1, 0), P(0, 1, 1))
                    g.DrawLine(Pens.Silver, P(1, 1, 0), P(1, 1, 1))
                    Dim ny As Integer = CInt(If(YAxisDividersCount > 0, YAxisDividersCount, 2))
                    Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                    For i As Integer = 0 To ny
                        Dim q As PointF = P(0, 0, CSng(i / ny))
                        g.DrawLine(Pens.Gainsboro, P(0, 1, CSng(i / ny)), P(1, 1, CSng(i / ny)))
                        g.DrawLine(Pens.Gainsboro, P(0, 0, CSng(i / ny)), P(0, 1, CSng(i / ny)))
                        g.DrawString(Fmt(yr(0) + (yr(1) - yr(0)) * i / ny, YAxisNumericFormat), vf, b, q.X - 3, q.Y, right)
                    Next
                    ' Labels on the front X edge and the right Z edge, about the dividers count of them.
                    Dim sx As Integer = Math.Max(1, CInt(Math.Ceiling(nx / Math.Max(XAxisDividersCount, 5))))
                    For ix As Integer = 0 To nx - 1 Step sx
                        Dim q As PointF = P(U(ix), 0, 0)
                        g.DrawString(Fmt(sd.GridX(ix), XAxisNumericFormat), vf, xb, q.X - 2, q.Y + vf.GetHeight(g) / 2 + 2, Centered)
                    Next
                    Dim sz As Integer = Math.Max(1, CInt(Math.Ceiling(nz / Math.Max(ZAxisDividersCount, 5))))
                    For iz As Integer = 0 To nz - 1 Step sz
                        Dim q As PointF = P(1, T(iz), 0)
                        g.DrawString(Fmt(sd.GridZ(iz), ZAxisNumericFormat), vf, zb, q.X + 3, q.Y + 2, New StringFormat With {.LineAlignment = StringAlignment.Center})
                    Next
                    Dim xt As PointF = P(0.5!, 0, 0), zt As PointF = P(1, 0.5!, 0), yt As PointF = P(0, 0, 1)
                    g.DrawString(XAxisTitle, tf, xb, xt.X - vf.GetHeight(g) / 2, xt.Y + vf.GetHeight(g) * 1.7!, Centered)
                    g.DrawString(ZAxisTitle, tf, zb, zt.X + pad * 0.7!, zt.Y + vf.GetHeight(g) * 1.3!, Centered)
                    g.DrawString(YAxisTitle, tf, b, yt.X, yt.Y - vf.GetHeight(g) * 0.7!, Centered)
                End Using
                ' Cells from the back (large Z, small X) to the front.
                Using edge As New Pen(Color.FromArgb(110, 40, 40, 40))
                    If nx > 1 AndAlso nz > 1 Then
                        For iz As Integer = nz - 2 To 0 Step -1
                            For ix As Integer = 0 To nx - 2
                                Dim y00 As Single = sd.Grid(ix, iz), y10 As Single = sd.Grid(ix + 1, iz), y11 As Single = sd.Grid(ix + 1, iz + 1), y01 As Single = sd.Grid(ix, iz + 1)
                                Dim quad As PointF() = {P(U(ix), T(iz), V(y00)), P(U(ix + 1), T(iz), V(y10)), P(U(ix + 1), T(iz + 1), V(y11)), P(U(ix), T(iz + 1), V(y01))}
                                Using b As New SolidBrush(HeightColour(V((y00 + y10 + y11 + y01) / 4)))
                                    g.FillPolygon(b, quad)
                                End Using
                                g.DrawPolygon(edge, quad)
                            Next
                        Next
                    Else
                        ' A single row or column of the grid is drawn as a line of markers.
                        Dim line As New List(Of PointF)
                        For ix As Integer = 0 To nx - 1
                            For iz As Integer = 0 To nz - 1
                                line.Add(P(U(ix), T(iz), V(sd.Grid(ix, iz))))
                                Marker(g, line(line.Count - 1).X, line(line.Count - 1).Y, 8, HeightColour(V(sd.Grid(ix, iz))))
                            Next
                        Next
                        If line.Count > 1 Then g.DrawLines(edge, line.ToArray())
                    End If
                End Using
                ' Hot spots at the grid points.
                Dim hs As Single = Math.Max(HotSpotsHitTestPrecision, 3)
                For ix As Integer = 0 To nx - 1
                    For iz As Integer = 0 To nz - 1
                        Dim q As PointF = P(U(ix), T(iz), V(sd.Grid(ix, iz)))
                        Dim text As String = XAxisTitle & " = " & sd.GridX(ix) & ", " & ZAxisTitle & " = " & sd.GridZ(iz) & ", Value = " & Fmt(sd.Grid(ix, iz), YAxisNumericFormat)
                        If HotSpotTooltips IsNot Nothing AndAlso ix < HotSpotTooltips.Length AndAlso HotSpotTooltips(ix) IsNot Nothing AndAlso iz < HotSpotTooltips(ix).Count Then text = CStr(HotSpotTooltips(ix)(iz))
                        found.Add(New KeyValuePair(Of RectangleF, String)(New RectangleF(q.X - hs / 2, q.Y - hs / 2, hs, hs), text))
                    Next
                Next
            End Using
        End Sub

        ' Blue for the lowest height through green and yellow to red for the highest.
        Private Shared Function HeightColour(ByVal v As Single) As Color
            Dim hue As Double = 240 * (1 - v) / 60
            Dim i As Integer = CInt(Math.Floor(hue)), f As Double = hue - i
            Dim up As Integer = CInt(255 * f), down As Integer = CInt(255 * (1 - f))
            Select Case i
                Case 0 : Return Color.FromArgb(255, up, 0)
                Case 1 : Return Color.FromArgb(down, 255, 0)
                Case 2 : Return Color.FromArgb(0, 255, up)
                Case 3 : Return Color.FromArgb(0, down, 255)
                Case Else : Return Color.FromArgb(0, 0, 255)
            End Select
        End Function

    End Class

End Namespace
