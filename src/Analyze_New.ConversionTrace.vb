' Draws one channel's analysed waveform onto the drawing target e: a "*" marking the channel's
' peak sample, then a stepped trace across the displayed sample window, then the trace's label.
' Sample values come from the shared publicEvents arrays, indexed by channel (ArrayIndex) and
' sample number. The window bounds Window_Left, Window_Right and DisplayedWindowWidth are read
' from there too, so they must be set before this is called. A value equal to TraceScaleY maps to
' ChannelSpacing pixels from the TraceZero baseline, and larger values are clipped to that band.
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Horizontal mapping used throughout is X = (sample - Window_Left) / DisplayedWindowWidth *
    ''' GraphEnd, so Window_Left 100, width 200 and GraphEnd 400 put sample 150 at X 100. Vertical
    ''' mapping is Y = TraceZero - value / TraceScaleY * ChannelSpacing, so positive values go up. e
    ''' is late-bound, so its DrawString, DrawLine and MeasureString calls resolve at run time.
    ''' </summary>
    Private Sub DoConversion(ByVal e As Object, ByVal ArrayIndex As Integer, ByVal TraceColor As Color, ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single, ByVal TraceScaleY As Single, ByVal TraceZero As Single, ByVal TraceText As String) 'PPV PPV
        'This Subroutine will draw a line-type trace on the waveform grid

        Dim TempPoint As Point
        Dim i As Integer
        Dim ChannelPeak As Single
        Dim TextFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim TextBrush As Brush = New SolidBrush(TraceColor)
        Dim Pen As New Pen(TraceColor)
        Dim PlotData As Boolean
        Dim DataPoint As Single
        Dim LastPoint As Point
        Dim StrFormat As New StringFormat
        StrFormat.Alignment = StringAlignment.Center

        ' Do the Peak Symbol

        If publicEvents.XPeakPointer(ArrayIndex) > 0 Then
            ' The marker is drawn at its scaled height only when the peak lies within plus or
            ' minus TraceScaleY; otherwise it is pinned to the edge of the channel band.
            If System.Math.Abs(publicEvents.Analysis(ArrayIndex, publicEvents.XPeakPointer(ArrayIndex))) / TraceScaleY <= 1.0 Then
                If publicEvents.Analysis(ArrayIndex, publicEvents.XPeakPointer(ArrayIndex)) > 0 Then
                    ' A positive peak's star is raised by half its measured height so it sits
                    ' above the trace rather than on it.
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush, (((publicEvents.XPeakPointer(ArrayIndex) - publicEvents.Window_Left)) / publicEvents.DisplayedWindowWidth) * GraphEnd, -e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2 - ChannelSpacing * publicEvents.Analysis(ArrayIndex, publicEvents.XPeakPointer(ArrayIndex)) / TraceScaleY + TraceZero, StrFormat)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush, (((publicEvents.XPeakPointer(ArrayIndex) - publicEvents.Window_Left)) / publicEvents.DisplayedWindowWidth) * GraphEnd, -ChannelSpacing * publicEvents.Analysis(ArrayIndex, publicEvents.XPeakPointer(ArrayIndex)) / TraceScaleY + TraceZero, StrFormat)
                End If
            Else
                If publicEvents.Analysis(ArrayIndex, publicEvents.XPeakPointer(ArrayIndex)) < 0 Then
                    ' A negative off-scale peak goes to the lower band edge, TraceZero +
                    ' ChannelSpacing.
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush, (((publicEvents.XPeakPointer(ArrayIndex) - publicEvents.Window_Left)) / publicEvents.DisplayedWindowWidth) * GraphEnd, ChannelSpacing + TraceZero, StrFormat)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, TextBrush, (((publicEvents.XPeakPointer(ArrayIndex) - publicEvents.Window_Left)) / publicEvents.DisplayedWindowWidth) * GraphEnd, -ChannelSpacing + TraceZero - e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2, StrFormat)
                End If
            End If
        End If

        ' Define the starting point

        LastPoint = New Point(0, CInt(TraceZero))
        PlotData = True
        ' 999.0 is a sentinel unlikely to equal a real sample, so the first sample in the window
        ' is plotted.
        DataPoint = 999.0

        For i = (publicEvents.Window_Left) To (publicEvents.Window_Right)
            Try

                'X position of point
                TempPoint.X = (((i - publicEvents.Window_Left) / publicEvents.DisplayedWindowWidth) * GraphEnd)

                'Y position of point

                ChannelPeak = publicEvents.Xmax(ArrayIndex)

                ' Only a sample whose value differs from the last plotted one produces drawing; a
                ' run of equal values becomes one horizontal segment when the value next changes.
                If ChannelPeak > 0 And publicEvents.Analysis(ArrayIndex, i) <> DataPoint Then
                    PlotData = True
                    ' With TraceZero 80, ChannelSpacing 40, TraceScaleY 10 and value 5, this gives
                    ' Y = 80 - 5/10*40 = 60.
                    TempPoint.Y = TraceZero - (publicEvents.Analysis(ArrayIndex, i) / TraceScaleY * ChannelSpacing)
                    DataPoint = publicEvents.Analysis(ArrayIndex, i)
                ElseIf ChannelPeak > 0 And publicEvents.Analysis(ArrayIndex, i) = DataPoint Then
                    PlotData = False
                Else
                    ' When the channel's Xmax is not positive the loop stops, and these values
                    ' make the closing DrawLine a flat line along the baseline out to GraphEnd.
                    TempPoint.X = GraphEnd
                    LastPoint.Y = TraceZero
                    TempPoint.Y = TraceZero
                    Exit For
                End If
                ' Values beyond TraceScaleY are clipped: with the numbers above, a value of 25
                ' gives 25/10 > 1, so the step goes to 80 - 40 = 40 instead of 80 - 100 = -20.
                If PlotData Then

                    'Original code
                    If Math.Abs(publicEvents.Analysis(ArrayIndex, i)) / TraceScaleY <= 1.0 Then
                        ' Each change is drawn as a step: a horizontal line at the old level to
                        ' the new X, then a vertical line to the new level.
                        e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, LastPoint.Y)
                        LastPoint.X = TempPoint.X
                        e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, TempPoint.Y)
                        LastPoint.Y = TempPoint.Y

                    Else


                        'PPV_CHANGE to remove lines along the 0 when we have large PPV's
                        'LastPoint.Y   last point   TempPoint      
                        'Zero---------.------------Line----zero--

                        'If below the zero line (handles the first point too now)
                        If publicEvents.Analysis(ArrayIndex, i) < 0 Then
                            'Draw line to the last point
                            e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, LastPoint.Y)
                            'Set last point
                            LastPoint.X = TempPoint.X
                            'Draw at the top of boundry
                            e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, TraceZero + ChannelSpacing)
                            'set last point
                            LastPoint.Y = TraceZero + ChannelSpacing
                        Else
                            'Draw line to the last point
                            e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, LastPoint.Y)
                            'Set last point
                            LastPoint.X = TempPoint.X
                            'Draw at the top of boundry
                            e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, TraceZero - ChannelSpacing)
                            'set last point
                            LastPoint.Y = TraceZero - ChannelSpacing
                        End If

                    End If

                End If

            Catch ex As Exception
                ' Any exception, such as a sample index outside the array, ends the trace early;
                ' what is already drawn stays and the closing lines below still run.
                Exit For
            End Try

        Next

        'Draw last point
        e.DrawLine(Pen, LastPoint.X, LastPoint.Y, TempPoint.X, LastPoint.Y)
        ' The line just above carries the last level out to the last computed X, which covers a
        ' trailing run of equal values. The label then sits at the left edge, one text height
        ' above the baseline.
        e.DrawString(TraceText, TextFont, TextBrush, 1, TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)
        ' The font, brush, pen and format are created for each call and released here.
        CType(TextFont, Font).Dispose()
        TextBrush.Dispose()
        Pen.Dispose()
        StrFormat.Dispose()

    End Sub
End Class
