' Draws one channel's waveform for the visible sample window and marks its largest amplitude with
' an asterisk. DoTrace first rescans the window to refresh the class-level range arrays:
' per-channel peak value, peak index and, for channels below 4, the frequency at that peak. It
' then plots the samples as a stepped line clipped to one channel spacing either side of the zero
' line, and writes the channel label.
Imports Seismograph_Data_Analysis.publicEvents

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' e is used late-bound and must offer DrawString, DrawLine and MeasureString; a value equal to
    ''' TraceScaleY is drawn ChannelSpacing pixels from the TraceZero row.
    ''' </summary>
    Private Sub DoTrace(ByVal e As Object, ByVal ArrayIndex As Integer, ByVal TraceColor As Color, _
                              ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single, _
                              ByVal TraceScaleY As Single, ByVal TraceZero As Single, ByVal TraceText As String)
        Dim MyFont As Object
        Dim MyBrush As Brush
        Dim MyPen As Pen
        MyFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        MyBrush = New SolidBrush(TraceColor)
        MyPen = New Pen(TraceColor)
        Dim Point2 As Point
        Dim DontConnectLast As Boolean
        Dim LastY As Single
        Dim NewPoint As Point
        Dim NewFormat As New StringFormat()
        NewFormat.Alignment = StringAlignment.Center

        ' Starting at zero with >= comparisons means any sample from index 512 up replaces these
        ' on the first pass.
        MaxAmpRange(ArrayIndex) = 0
        PeakPointerRange(ArrayIndex) = 0
        XmaxRange(ArrayIndex) = 0 'Assume the user won't be setting the entire graph to blank.
        XPeakPointerRange(ArrayIndex) = 0

        Dim i As Integer
        For i = Window_Right To Window_Left Step -1
            If i >= 512 And Math.Abs(Wave(ArrayIndex, i)) >= MaxAmpRange(ArrayIndex) Then
                'Use >= so that ties always use the rightmoust value
                MaxAmpRange(ArrayIndex) = Math.Abs(Wave(ArrayIndex, i))
                PeakPointerRange(ArrayIndex) = i
            End If
            Select Case Process_Type
                ' Only these processing types also track the Analysis peak, and the upper-bound
                ' check keeps the index inside that array.
                Case 3, 4, 31, 41, 51, 10, 60, 61, 62, 103, 104, 131, 141, 151, 110
                    If i >= 512 And i <= Analysis.GetUpperBound(1) Then
                        If Math.Abs(Analysis(ArrayIndex, i)) >= XmaxRange(ArrayIndex) Then
                            XmaxRange(ArrayIndex) = Math.Abs(Analysis(ArrayIndex, i))
                            XPeakPointerRange(ArrayIndex) = i
                        End If
                    End If
            End Select

        Next

        ' A window peak that differs from the whole-record peak gets its frequency recomputed at
        ' the new index; otherwise the stored frequency is reused. Channels 4 and up get neither.
        If MaxAmpRange(ArrayIndex) <> MaxAmp(ArrayIndex) And ArrayIndex < 4 Then
            MaxHzRange(ArrayIndex) = CSng(GetLocatorFrequency(ArrayIndex, PeakPointerRange(ArrayIndex)))
        ElseIf ArrayIndex < 4 And MaxAmpRange(ArrayIndex) > 0 Then
            MaxHzRange(ArrayIndex) = MaxHz(ArrayIndex)
        End If
        ' An index of zero means no qualifying sample, so no star. X maps the index across the
        ' picture width: Window_Left 1000, Window_Right 2000 and width 500 put index 1500 at 250.
        If PeakPointerRange(ArrayIndex) > 0 Then
            ' Inside the band the star sits on the peak, lifted half its height for positive
            ' peaks; beyond it, the star is pinned to the clipped edge.
            If Math.Abs(Wave(ArrayIndex, PeakPointerRange(ArrayIndex))) / TraceScaleY <= 1 Then
                If Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) > 0 Then
                    e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, _
                        (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * PictureBoxWaveform.Width, _
                        -e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2 - ChannelSpacing * Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) / TraceScaleY + TraceZero, NewFormat)

                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, _
                        (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * PictureBoxWaveform.Width, _
                        -ChannelSpacing * Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) / TraceScaleY + TraceZero, NewFormat)

                End If
            ElseIf Wave(ArrayIndex, PeakPointerRange(ArrayIndex)) < 0 Then
                e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, _
                    (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * PictureBoxWaveform.Width, _
                    ChannelSpacing + TraceZero, NewFormat)
            Else
                e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, _
                    (PeakPointerRange(ArrayIndex) - Window_Left) / (Window_Right - Window_Left) * PictureBoxWaveform.Width, _
                    -ChannelSpacing + TraceZero - e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2, NewFormat)
            End If

        End If
        ' 999 serves as the previous value, so the first sample normally counts as a change.
        Point2 = New Point(0, CInt(TraceZero))
        DontConnectLast = True
        LastY = 999
        For i = Window_Left To Window_Right
            NewPoint.X = CInt(((i - Window_Left) / (Window_Right - Window_Left)) * PictureBoxWaveform.Width)
            ' Equal consecutive samples draw nothing, so a flat run becomes one horizontal segment
            ' drawn at the next change.
            If Wave(ArrayIndex, i) <> LastY Then
                DontConnectLast = True
                If TraceScaleY = 0 Then TraceScaleY = 1
                ' With TraceZero 100, ChannelSpacing 40 and TraceScaleY 2, a value of 1 lands at y
                ' 80; a value of 3 is clamped to 60.
                NewPoint.Y = CInt(TraceZero - Wave(ArrayIndex, i) / TraceScaleY * ChannelSpacing)
                LastY = Wave(ArrayIndex, i)
            Else
                DontConnectLast = False
            End If
            If DontConnectLast Then
                If Math.Abs(Wave(ArrayIndex, i)) / TraceScaleY <= 1 Then
                    ' A horizontal step at the old height, then a vertical segment to the new
                    ' height, gives the stepped trace.
                    e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, Point2.Y)
                    Point2.X = NewPoint.X
                    e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, NewPoint.Y)
                    Point2.Y = NewPoint.Y
                ElseIf Wave(ArrayIndex, i) < 0 Then
                    e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, Point2.Y)
                    Point2.X = NewPoint.X
                    e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, TraceZero + ChannelSpacing)
                    Point2.Y = CInt(TraceZero + ChannelSpacing)
                Else
                    e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, Point2.Y)
                    Point2.X = NewPoint.X
                    e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, TraceZero - ChannelSpacing)
                    Point2.Y = CInt(TraceZero - ChannelSpacing)
                End If
            End If

        Next i
        ' Extends the last flat run to the final x.
        e.DrawLine(MyPen, Point2.X, Point2.Y, NewPoint.X, Point2.Y)
        ' The label sits at the left edge, one "T" height above the zero line.
        e.DrawString(TraceText, MyFont, MyBrush, 1, TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)
        CType(MyFont, Font).Dispose()
        MyBrush.Dispose()
        MyPen.Dispose()
        NewFormat.Dispose()
    End Sub


End Class
