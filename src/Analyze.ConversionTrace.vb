' Draws one channel of analysis data as a stepped line onto the supplied Graphics surface, over
' the samples Window_Left to Window_Right. A "*" marks the sample that XPeakPointerRange gives for
' the channel, and both the marker and the trace are clipped to a band of ChannelSpacing above and
' below TraceZero. Sample indices map to X through GraphEnd and the ratio of picture box width to
' panel width, and a value equal to TraceScaleY maps to one ChannelSpacing. Runs of equal values
' fold into one horizontal segment, and the channel label is written at the left edge above its
' zero line.
Option Explicit On

Imports Super2d3dGraphLibrary
Imports Seismograph_Data_Analysis.publicEvents
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls.UI

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    '****************************************** beginning of analysis code ******************************************
    Private Sub DoConversion(ByVal e As Graphics, ByVal ArrayIndex As Integer, ByVal TraceColor As Color, ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single, ByVal TraceScaleY As Single, ByVal TraceZero As Single, ByVal TraceText As String)
        Dim GraphFont As Object = Nothing
        ' A copy of the report font is made here so it can be disposed at the end, while the
        ' marker and label measurements use the settings font directly.
        GraphFont = New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim PeakTextBrush As Brush = New SolidBrush(TraceColor)
        ' the PartialGraphline determines partial intervals at the display borders, with partial graph lines
        Dim PartialGraphline As New Pen(TraceColor)
        Dim SampleIndex As Integer
        Dim PartialInterval As Boolean
        Dim LastSamplevalue As Single
        Dim PreviousGraphPoint As New Point
        Dim PrintPoint As Point
        'Measures peak text length, centers at peak location, to assure it is visible
        Dim drawFormat As New StringFormat
        drawFormat.Alignment = StringAlignment.Center

        'Measures peak text length, centers at peak location, to assure it is visible, and
        If XPeakPointerRange(ArrayIndex) > 0 Then
            ' A value whose magnitude is within TraceScaleY lies inside the band, and anything
            ' larger pins the marker to the band edge. With TraceScaleY 2, a peak of 1.5 plots
            ' normally while -3 is pinned to the lower edge.
            If Math.Abs(Analysis(ArrayIndex, XPeakPointerRange(ArrayIndex))) / TraceScaleY <= 1 Then
                ' Positive peaks are raised by half the text height, and negative peaks are drawn
                ' at the scaled point with no offset.
                If Analysis(ArrayIndex, XPeakPointerRange(ArrayIndex)) > 0 Then
                    ' X uses the same mapping as the trace. With Window_Right 1000, GraphEnd 800
                    ' and equal picture box and panel widths, a peak at sample 250 centers at 200.
                    e.DrawString("*", My.Settings.ReportGraphFont, PeakTextBrush, ((XPeakPointerRange(ArrayIndex) / Window_Right) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width), _
                                      -(e.MeasureString("*", My.Settings.ReportGraphFont).Height) / 2 - ChannelSpacing * Analysis(ArrayIndex, _
                                        XPeakPointerRange(ArrayIndex)) / TraceScaleY + TraceZero, drawFormat)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, PeakTextBrush, ((XPeakPointerRange(ArrayIndex) / Window_Right) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width), _
                                -ChannelSpacing * Analysis(ArrayIndex, XPeakPointerRange(ArrayIndex)) / TraceScaleY + TraceZero, drawFormat)
                End If
            Else
                If Analysis(ArrayIndex, XPeakPointerRange(ArrayIndex)) < 0 Then
                    ' Clipped negative peaks sit on the lower band edge, TraceZero plus
                    ' ChannelSpacing, because screen Y grows downward.
                    e.DrawString("*", My.Settings.ReportGraphFont, PeakTextBrush, ((XPeakPointerRange(ArrayIndex) / Window_Right) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width), _
                                           ChannelSpacing + TraceZero, drawFormat)
                Else
                    ' Clipped positive peaks sit on the upper band edge, raised by half the text
                    ' height.
                    e.DrawString("*", My.Settings.ReportGraphFont, PeakTextBrush, ((XPeakPointerRange(ArrayIndex) / Window_Right) * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width), _
                                       -ChannelSpacing + TraceZero - e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2, drawFormat)
                End If
            End If
        End If

        ' Sets graph trace zero
        PreviousGraphPoint = New Point(0, CInt(TraceZero))
        ' Starting at (0, TraceZero) makes the first segment run along the zero line from the left
        ' edge to the first sample before the trace steps to that sample's value.
        PartialInterval = True
        LastSamplevalue = 999 ' Initialize the LastSampleValue to an improbable number, ensures fresh start for each new channel
        For SampleIndex = Window_Left To Window_Right
            Try
                ' computes X coordinates for graph point
                PrintPoint.X = CInt(((SampleIndex / Window_Right) * GraphEnd) * PictureBoxWaveform.Width / PanelWaveform.Width)
                ' Checks for compressed text and draws condensed sample set
                If XmaxRange(ArrayIndex) > 0 And (Analysis(ArrayIndex, SampleIndex) <> LastSamplevalue) Then
                    PartialInterval = True
                    ' Higher values give smaller Y. With TraceZero 100, ChannelSpacing 40 and
                    ' TraceScaleY 2, a value of 1 plots at 80.
                    PrintPoint.Y = CInt(TraceZero - (Analysis(ArrayIndex, SampleIndex) / TraceScaleY) * ChannelSpacing)
                    LastSamplevalue = Analysis(ArrayIndex, SampleIndex)
                Else
                    If XmaxRange(ArrayIndex) > 0 And (Analysis(ArrayIndex, SampleIndex) = LastSamplevalue) Then
                        ' A repeat of the last value draws nothing. The pending horizontal run is
                        ' drawn out when the next differing value arrives or when the closing line
                        ' is drawn.
                        PartialInterval = False
                    Else
                        ' This branch is taken on the first sample when XmaxRange for the channel
                        ' is not positive, and it leaves a flat trace at the zero line from the
                        ' left edge to GraphEnd.
                        PrintPoint.X = GraphEnd
                        PreviousGraphPoint.Y = CInt(TraceZero)
                        PrintPoint.Y = CInt(TraceZero)
                        Exit For
                    End If
                End If
                ' draws condensed sample set within band
                If PartialInterval = True Then
                    If Math.Abs(Analysis(ArrayIndex, SampleIndex)) / TraceScaleY <= 1 Then
                        ' Each change draws a step: a horizontal line at the previous level to the
                        ' new X, then a vertical line to the new level. PreviousGraphPoint must be
                        ' updated between the two calls and after them.
                        e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, PreviousGraphPoint.Y)
                        PreviousGraphPoint.X = PrintPoint.X
                        e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, PrintPoint.Y)
                        PreviousGraphPoint.Y = PrintPoint.Y
                    Else
                        If Analysis(ArrayIndex, SampleIndex) < 0 Then
                            e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, PreviousGraphPoint.Y)
                            PreviousGraphPoint.X = PrintPoint.X
                            ' Values outside the band are clipped to its edges. With the numbers
                            ' above, -3 plots at 140 and 3 plots at 60.
                            e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, TraceZero + ChannelSpacing)
                            PreviousGraphPoint.Y = CInt(TraceZero + ChannelSpacing)
                        Else
                            e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, PreviousGraphPoint.Y)
                            PreviousGraphPoint.X = PrintPoint.X
                            e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, TraceZero - ChannelSpacing)
                            PreviousGraphPoint.Y = CInt(TraceZero - ChannelSpacing)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any exception, such as an index outside the Analysis bounds, stops the drawing,
                ' but the closing line and the label below still run.
                Exit For
            End Try 'getLine
        Next SampleIndex
        ' Closes the last run of repeated values, or draws the flat zero line when the loop exited
        ' early.
        e.DrawLine(PartialGraphline, PreviousGraphPoint.X, PreviousGraphPoint.Y, PrintPoint.X, PreviousGraphPoint.Y)
        ' The label sits at X 1 with its bottom near the zero line, offset by the height of a "T"
        ' in the settings font.
        e.DrawString(TraceText, GraphFont, PeakTextBrush, 1, TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)
        ' Disposes the copied font, brush, pen and format created above, and leaves the settings
        ' font untouched.
        DirectCast(GraphFont, System.Drawing.Font).Dispose()
        PeakTextBrush.Dispose()
        PartialGraphline.Dispose()
        drawFormat.Dispose()

    End Sub

End Class
