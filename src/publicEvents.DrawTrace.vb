Partial Module publicEvents

    ''' <summary>
    ''' e is late bound, so it must supply DrawString, DrawLine and MeasureString, as Graphics does.
    ''' </summary>
    Public Sub DrawTrace(e As Object, ArrayIndex As Integer, TraceColor As Color, GraphEnd As Integer, ChannelSpacing As Single,
                         TraceScaleY As Single, TraceZero As Single, TraceText As String)
        ' Draw one seismic trace.

        ' Create a Point structure. Delare 2 of them (P1 and P2) for a line and 1 (P1) for a vertical bar.
        ' P1 only will be the location of peaks (vertical bar).
        Dim P1 As Point

        ' Font for the trace label.
        Dim DrawFont As Object = New Font(
            My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)

        ' Brush for text.
        Dim DrawBrush As Brush = New SolidBrush(TraceColor)

        ' Pen for lines.
        Dim DrawPen As Pen = New Pen(TraceColor)

        ' Draw the line only when the data changes.
        Dim FirstLine As Boolean

        Dim P2 As Point

        ' Key to 'No change' in the data.
        Const NoChangeInData = 999

        Dim I As Integer

        ' Write the times on the graph. First, declare variables.
        ' Declare and define a variable to store the text formatting.
        Dim TextFormat As New StringFormat()

        ' Set the format so the text will be centered.
        TextFormat.Alignment = StringAlignment.Center

        ' Draw peaks on top of the graph if not out of bounds.
        If PeakPointerRange(ArrayIndex) > 0 And
                PeakPointerRange(ArrayIndex) <= Samples Then

            ' A peak within the scale is drawn at its own height; a larger one is clamped to the
            ' edge of the channel band.
            If Math.Abs(Wave(ArrayIndex, PeakPointerRange(ArrayIndex))) / TraceScaleY <= 1 Then
                ' Draw a peak showing the scale fitting its value on the screen.
                If Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) > 0 Then
                    ' A positive peak is raised by half the asterisk's height so it sits above the
                    ' waveform.
                    e.DrawString("*", My.Settings.ReportGraphFont, DrawBrush,
                                 (PeakPointerRange(ArrayIndex) - DisplayedWindowLeft) /
                                 DisplayedWindowWidth * GraphEnd,
                                 -e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2 -
                                                   ChannelSpacing *
                                                   Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) /
                                                   TraceScaleY + TraceZero, TextFormat)
                Else
                    ' Draw a peak showing the scale fitting its value on the screen.
                    e.DrawString("*", My.Settings.ReportGraphFont, DrawBrush,
                                 (PeakPointerRange(ArrayIndex) - DisplayedWindowLeft) /
                                 DisplayedWindowWidth * GraphEnd,
                                 -ChannelSpacing *
                                 Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) /
                                 TraceScaleY + TraceZero, TextFormat)
                End If
            Else
                ' Draw a peak showing the scale fitting its bottom on the screen.
                If Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) < 0 Then
                    e.DrawString("*", My.Settings.ReportGraphFont, DrawBrush,
                                 (PeakPointerRange(ArrayIndex) - DisplayedWindowLeft) /
                                 DisplayedWindowWidth * GraphEnd,
                                 ChannelSpacing + TraceZero, TextFormat)
                Else
                    ' Draw a peak showing the scale fitting its top on the screen.
                    e.DrawString("*", My.Settings.ReportGraphFont, DrawBrush,
                                 (PeakPointerRange(ArrayIndex) - DisplayedWindowLeft) /
                                 DisplayedWindowWidth * GraphEnd,
                                 -ChannelSpacing + TraceZero -
                                 e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2, TextFormat)
                End If
            End If
        End If

        ' Draw all the lines in the wave file.
        P1 = New Point(0, TraceZero)
        FirstLine = True
        ' 999 only starts the comparison, so the first sample normally differs and begins the
        ' drawing; a first sample of exactly 999 counts as unchanged.
        Dim PreviousValue As Single = NoChangeInData
        ' Draw the lines.
        For I = DisplayedWindowLeft To DisplayedWindowRight
            ' Example: left 100, width 400, GraphEnd 800, sample 300 gives (300-100)/400*800 =
            ' 400.
            P2.X = (I - DisplayedWindowLeft) / DisplayedWindowWidth * GraphEnd

            ' Keep previous value if no change in data occured.
            If Wave(ArrayIndex, I) <> PreviousValue Then
                FirstLine = True
                ' TraceScaleY is ByVal, so replacing zero with 1 changes only this call.
                If TraceScaleY = 0 Then
                    TraceScaleY = 1
                End If
                ' Screen Y grows downward, so positive samples plot above TraceZero. Example:
                ' TraceZero 200, spacing 50, value 0.5, scale 1 gives 175.
                P2.Y = TraceZero - Wave(ArrayIndex, I) / TraceScaleY * ChannelSpacing
                PreviousValue = Wave(ArrayIndex, I)
            Else
                FirstLine = False
            End If

            ' Unchanged samples draw nothing; their flat run is drawn at the next change or by the
            ' final line.
            If FirstLine Then
                ' Draw a wave line.
                If Math.Abs(Wave(ArrayIndex, I)) / TraceScaleY <= 1 Then
                    ' Draw the waveform when it fits completely on the screen.

                    ' First draw a horizontal line, then a vertical line.
                    e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, P1.Y)
                    ' Steps are drawn horizontal first, then vertical, so each value holds until
                    ' the next change.
                    P1.X = P2.X
                    e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, P2.Y)
                    P1.Y = P2.Y
                Else
                    If Wave(ArrayIndex, I) < 0 Then
                        ' Draw a solid part of the wave if the wave is larger than one so it goes to the bottom of the screen.
                        e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, P1.Y)
                        P1.X = P2.X
                        e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, TraceZero + ChannelSpacing)
                        ' P1 keeps the clamped edge, so the next step starts from the band edge,
                        ' not the true value.
                        P1.Y = TraceZero + ChannelSpacing
                    Else
                        ' Draw a solid part of the wave if the wave is larger than one so it goes to the top of the screen.
                        e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, P1.Y)
                        P1.X = P2.X
                        e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, TraceZero - ChannelSpacing)
                        P1.Y = TraceZero - ChannelSpacing
                    End If
                End If
            End If
        Next I
        ' Finish drawing the rest of the wave.
        e.DrawLine(DrawPen, P1.X, P1.Y, P2.X, P1.Y)

        ' Write the trace label at the left edge of the graph.
        e.DrawString(TraceText, DrawFont, DrawBrush, 1,
                     TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)

        CType(DrawFont, Font).Dispose()
        DrawBrush.Dispose()
        DrawPen.Dispose()
        TextFormat.Dispose()
    End Sub
End Module
