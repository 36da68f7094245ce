' Draws one channel of the waveform report onto a graphics surface passed in late-bound, and
' records that channel's peak within the displayed window. DoTrace first scans the window and
' writes the peak amplitude, its sample index and, for some process types, the peak of the
' Analysis array into shared per-channel arrays. It then marks the peak with an asterisk, draws
' the samples as a stepped line clipped to the channel band, and labels the trace. Callers supply
' the channel's vertical centre, half-height and amplitude scale.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ArrayIndex selects the channel row in Wave, Analysis and the per-channel result arrays.
    ''' TraceZero is the pixel Y of the zero line, and ChannelSpacing is the pixel distance that an
    ''' amplitude of TraceScaleY maps to.
    ''' </summary>
    Private Sub DoTrace(ByVal e As Object, ByVal ArrayIndex As Integer, ByVal TraceColor As Color,
                       ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single,
                       ByVal TraceScaleY As Single, ByVal TraceZero As Single, ByVal TraceText As String)

        Dim pt1 As Point
        Dim i As Integer
        Dim LastY As Single

        Dim LabelFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim TextBrush As Brush = New SolidBrush(TraceColor)
        Dim TracePen As New Pen(TraceColor)
        Dim GraphLineFlag As Boolean
        Dim Point0 As Point
        Dim TraceText_Format As New StringFormat
        TraceText_Format.Alignment = StringAlignment.Center

        ' The range results are reset on every call, so they always describe only the window
        ' currently shown.
        MaxAmpRange(ArrayIndex) = 0
        PeakPointerRange(ArrayIndex) = 0

        XmaxRange(ArrayIndex) = 0
        XPeakPointerRange(ArrayIndex) = 0

        ' The scan runs right to left with >=, so an equal magnitude at a lower index replaces the
        ' earlier one and the leftmost peak wins. Indices below 512 are never considered. If every
        ' scanned sample is zero, the pointer ends on the lowest scanned index of 512 or more.
        For i = DisplayedWindowRight To DisplayedWindowLeft Step -1
            If i >= 512 And System.Math.Abs(Wave(ArrayIndex, i)) >= MaxAmpRange(ArrayIndex) Then
                MaxAmpRange(ArrayIndex) = System.Math.Abs(Wave(ArrayIndex, i))
                PeakPointerRange(ArrayIndex) = i
            End If

            Select Case Process_Type
                Case Is = 3, 4, 10, 31, 41, 51, 60, 61, 62
                    ' The Analysis row can be shorter than Wave, so indices past its upper bound
                    ' are skipped.
                    If i >= 512 And i <= Analysis.GetUpperBound(1) Then
                        If System.Math.Abs(Analysis(ArrayIndex, i)) >= XmaxRange(ArrayIndex) Then
                            XmaxRange(ArrayIndex) = System.Math.Abs(Analysis(ArrayIndex, i))
                            XPeakPointerRange(ArrayIndex) = i
                        End If
                    End If
            End Select

        Next i

        ' The frequency is only recomputed at the new index when the windowed peak differs from
        ' the whole-record MaxAmp. Otherwise MaxHz is reused. Only the first four channels get a
        ' frequency.
        If MaxAmpRange(ArrayIndex) <> MaxAmp(ArrayIndex) And ArrayIndex < 4 Then
            MaxHzRange(ArrayIndex) = CSng(GetLocatorFrequency(ArrayIndex, PeakPointerRange(ArrayIndex)))
        Else
            If ArrayIndex < 4 And MaxAmpRange(ArrayIndex) > 0 Then
                MaxHzRange(ArrayIndex) = MaxHz(ArrayIndex)
            End If
        End If

        ' A pointer of 0 means no index of 512 or more was scanned, so no marker is drawn.
        If PeakPointerRange(ArrayIndex) > 0 Then

            ' An in-band peak is marked at its plotted height, with positive peaks raised half a
            ' glyph height so the asterisk sits above the line. An out-of-band peak is pinned to
            ' the band edge on its own side.
            If System.Math.Abs(Wave(ArrayIndex, PeakPointerRange(ArrayIndex))) / TraceScaleY <= 1 Then
                If Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) > 0 Then
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush,
                                          (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width,
                                          ((-e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2) -
                                          (ChannelSpacing * Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) / TraceScaleY)) + TraceZero, TraceText_Format)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush,
                                          (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width,
                                          (-ChannelSpacing * Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) / TraceScaleY) + TraceZero, TraceText_Format)
                End If
                ' off screen
            Else
                If Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) < 0 Then
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush,
                                          (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width,
                                          ChannelSpacing + TraceZero, TraceText_Format)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush,
                                          (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width,
                                          (-ChannelSpacing + TraceZero) - (e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2), TraceText_Format)
                End If
            End If
        End If

        pt1 = New Point(0, CInt(TraceZero))
        GraphLineFlag = True
        ' The value 999 never matches a real sample unless the sample is exactly 999, so the first
        ' sample is normally plotted.
        LastY = 999

        For i = Window_Left To Window_Right

            ' For example, with Window_Right=1000, GraphEnd=800, a picture box 1200 wide and a
            ' panel 600 wide, sample 500 maps to 500/1000*800*2 = 800.
            Point0.X = i / Window_Right * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width
            ' Runs of equal samples draw nothing. Their flat stretch is covered by the next
            ' horizontal segment or by the closing line after the loop.
            If Wave(ArrayIndex, i) <> LastY Then
                GraphLineFlag = True
                If TraceScaleY = 0 Then TraceScaleY = 1
                ' For example, with TraceZero=100, ChannelSpacing=40 and TraceScaleY=2, a sample
                ' of 1 maps to 100-0.5*40 = 80. Y grows downward, so positive values plot above
                ' the zero line.
                Point0.Y = TraceZero - (Wave(ArrayIndex, i) / TraceScaleY) * ChannelSpacing
                LastY = Wave(ArrayIndex, i)
            Else
                GraphLineFlag = False
            End If

            If GraphLineFlag Then
                ' Each change draws a horizontal line at the old height, then a vertical line to
                ' the new height, giving a step plot. A sample of -3 at scale 2 is beyond the band
                ' (1.5 > 1), so it is clamped to TraceZero+ChannelSpacing, which is 140.
                If System.Math.Abs(Wave(ArrayIndex, i)) / TraceScaleY <= 1 Then
                    e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, pt1.Y)
                    pt1.X = Point0.X
                    e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, Point0.Y)
                    pt1.Y = Point0.Y
                Else
                    If Wave(ArrayIndex, i) < 0 Then
                        e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, pt1.Y)
                        pt1.X = Point0.X
                        e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, TraceZero + ChannelSpacing)
                        pt1.Y = CInt(TraceZero + ChannelSpacing)
                    Else
                        e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, pt1.Y)
                        pt1.X = Point0.X
                        e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, TraceZero - ChannelSpacing)
                        pt1.Y = CInt(TraceZero - ChannelSpacing)
                    End If
                End If
            End If

        Next

        ' This extends the last level out to the final sample's X.
        e.DrawLine(TracePen, pt1.X, pt1.Y, Point0.X, pt1.Y)

        ' The label goes at the left edge, one "T" height above the zero line.
        e.DrawString(TraceText, LabelFont, TextBrush, 1,
        TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)

        ' The font, brush, pen and format are created on every call, so they are released here.
        LabelFont.Dispose()
        TextBrush.Dispose()
        TracePen.Dispose()
        TraceText_Format.Dispose()

    End Sub
End Class
