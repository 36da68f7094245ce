Option Strict Off
Option Explicit On

Imports Super2d3dGraphLibrary
Imports System.Math
Imports Microsoft.Office.Interop
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Module publicEvents
    '
    '----------------------------------------------------------------------------------------------
    '   Variables used by more than one form
    '----------------------------------------------------------------------------------------------
    '--------------------------------------------------
    '   Analysis(Traces, Points)
    '--------------------------------------------------
    '----------------------------------------------------------------------------------------------
    '   Variables used by the display and report generation functions
    '----------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------
    '   Used specifically by the report generator. It draws the 
    ' trace data in the ways that are needed by the report.
    '
    '--------------------------------------------------------------------
    Public Sub DrawConversion(ByVal e As Object, ByVal ArrayIndex As Integer, ByVal TraceColor As System.Drawing.Color, ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single, ByVal TraceScaleY As Single, ByVal TraceZero As Single, ByVal TraceText As String)
        ' e is late bound under Option Strict Off, so it must offer Graphics-style DrawString,
        ' DrawLine and MeasureString overloads; a mismatch shows only at run time.
        Dim NewCoord As System.Drawing.Point = Nothing
        Dim TempIndex As Integer, XMax As Single

        Dim Font1 As Object = New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim Pen1 As Pen, Brush1 As Brush = New SolidBrush(TraceColor)
        Dim StartLine As Boolean, NewLastYValue As Single
        Dim LastCoord As System.Drawing.Point

        '
        '--------------------------------------------------
        '   Zero lines are transparent graph paper.
        '--------------------------------------------------
        Pen1 = New Pen(TraceColor)
        '
        '--------------------------------------------------
        '   This function draws the peak markers.
        '--------------------------------------------------
        Dim StringFormat1 As New StringFormat
        ' Centering puts the asterisk's middle on the peak's X.
        StringFormat1.Alignment = StringAlignment.Center

        ' A pointer of 0 means no marker, so a peak at sample 0 is never marked.
        If XPeakPointer(ArrayIndex) > 0 Then
            If Math.Abs(Analysis(ArrayIndex, XPeakPointer(ArrayIndex))) / TraceScaleY <= 1 Then
                If Analysis(ArrayIndex, XPeakPointer(ArrayIndex)) > 0 Then
                    ' Example: peak 150, left 100, width 200 and GraphEnd 800 give X = 200. A
                    ' positive peak is raised half a glyph height so the asterisk sits on the
                    ' point.
                    e.DrawString("*", My.Settings.ReportGraphFont, Brush1, ((XPeakPointer(ArrayIndex) - DisplayedWindowLeft) / DisplayedWindowWidth) * GraphEnd, -e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2 - ChannelSpacing * Analysis(ArrayIndex, XPeakPointer(ArrayIndex)) / TraceScaleY + TraceZero, StringFormat1)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, Brush1, ((XPeakPointer(ArrayIndex) - DisplayedWindowLeft) / DisplayedWindowWidth) * GraphEnd, -ChannelSpacing * Analysis(ArrayIndex, XPeakPointer(ArrayIndex)) / TraceScaleY + TraceZero, StringFormat1)
                End If
            Else
                If Analysis(ArrayIndex, XPeakPointer(ArrayIndex)) < 0 Then
                    ' An out-of-range peak is marked at the clip limit, matching where the trace
                    ' is pinned.
                    e.DrawString("*", My.Settings.ReportGraphFont, Brush1, ((XPeakPointer(ArrayIndex) - DisplayedWindowLeft) / DisplayedWindowWidth) * GraphEnd, ChannelSpacing + TraceZero, StringFormat1)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, Brush1, ((XPeakPointer(ArrayIndex) - DisplayedWindowLeft) / DisplayedWindowWidth) * GraphEnd, -ChannelSpacing + TraceZero - e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2, StringFormat1)
                End If
            End If
        End If

        ' The Single TraceZero is rounded to Integer by the Point constructor.
        LastCoord = New System.Drawing.Point(0, TraceZero)
        '
        '--------------------------------------------------
        '   Beginning at the left margin
        '   1. Find the data point that represents the far left on the screen.
        '   2. Find the data points representing the next two pixels on the display.
        '   3. Save the smallest and the largest in their respective arrays at the index 
        '       of the point that represents the first pixel. These will be used
        '       to plot vertical lines.
        '   4. Find the least and the most distant data points on the next two pixels.
        '   5. Plot vertical lines at the index of the first of the two pixels.
        '   Continue until reaching the last pixel or until reaching the last point in the data.
        '   End of algorithm
        '--------------------------------------------------
        StartLine = True
        ' This starting value ensures the first sample counts as a change. A first sample of
        ' exactly 999 would not draw its step.
        NewLastYValue = 999
        '
        '--------------------------------------------------
        '   The following variable is incremented
        '   by the "Next" statement. Raises error 9 if it exceeds
        '   the array bounds.
        '
        '   TempIndex points to an elements in an array
        '   that represents all data points sampled
        '   on the time window.
        '--------------------------------------------------
        For TempIndex = DisplayedWindowLeft To DisplayedWindowRight
            ' Any exception ends the sweep but still lets the closing line and the label be drawn.
            ' This covers an index past the bounds of Analysis, and a zero-width window, where 0/0
            ' gives NaN and NaN cannot be converted to Integer.
            Try
                '
                '--------------------------------------------------
                '   Find the coordinate within the display window where the line segment will be placed
                '
                '--------------------------------------------------
                NewCoord.X = ((TempIndex - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd
                XMax = XmaxRange(ArrayIndex)
                '
                '--------------------------------------------------
                '   Find the largest and smallest Y values data points
                '   over the next two pixels. If the largest and the smallest
                '   at the first pixel are the same as the largest and 
                '   the smallest at the previous pixel, save the one found
                '   at the first pixel. Plot a vertical line to join it to the
                '   previous point.
                '--------------------------------------------------
                If XMax > 0 And Analysis(ArrayIndex, TempIndex) <> NewLastYValue Then
                    StartLine = True
                    ' Page Y grows downward, so positive values plot above the zero line. Example:
                    ' TraceZero 300, value 0.5, TraceScaleY 1 and ChannelSpacing 40 give Y = 280.
                    NewCoord.Y = TraceZero - (Analysis(ArrayIndex, TempIndex) / TraceScaleY * ChannelSpacing)
                    NewLastYValue = Analysis(ArrayIndex, TempIndex)
                ElseIf XMax > 0 And Analysis(ArrayIndex, TempIndex) = NewLastYValue Then
                    ' Repeated values draw nothing, but X keeps advancing. The next change draws
                    ' one long horizontal run, so runs of equal samples cost one line.
                    StartLine = False
                Else
                    ' XmaxRange is fixed for the channel, so a value that is not positive exits on
                    ' the first pass. The whole channel then draws as a flat line along TraceZero
                    ' to GraphEnd.
                    NewCoord.X = GraphEnd
                    LastCoord.Y = TraceZero
                    NewCoord.Y = TraceZero
                    Exit For
                End If
                If StartLine Then
                    '--------------------------------------------------
                    '   In order to terminate the horizontal line, 
                    '   find the value of the last point on the line segment.
                    '   Plot a horizontal line extending to the point
                    '   on the time window corresponding to TempIndex.
                    '--------------------------------------------------
                    If Math.Abs(Analysis(ArrayIndex, TempIndex)) / TraceScaleY <= 1 Then
                        '--------------------------------------------------
                        '   small amplitudes
                        '--------------------------------------------------
                        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, LastCoord.Y)
                        ' X moves before the second line, so each sample is a step: horizontal at
                        ' the old height, then vertical at the new X.
                        LastCoord.X = NewCoord.X
                        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, NewCoord.Y)
                        LastCoord.Y = NewCoord.Y
                    ElseIf Analysis(ArrayIndex, TempIndex) < 0 Then
                        '--------------------------------------------------
                        '   Upward deflections. Are plotted below the center line in a vertical trace. 
                        '--------------------------------------------------
                        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, LastCoord.Y)
                        LastCoord.X = NewCoord.X
                        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, TraceZero + ChannelSpacing)
                        LastCoord.Y = TraceZero + ChannelSpacing
                    Else
                        '--------------------------------------------------
                        '   Downward deflections.
                        '--------------------------------------------------
                        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, LastCoord.Y)
                        LastCoord.X = NewCoord.X
                        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, TraceZero - ChannelSpacing)
                        LastCoord.Y = TraceZero - ChannelSpacing
                    End If
                End If
            Catch ex As Exception
                Exit For
            End Try
        Next TempIndex
        '--------------------------------------------------
        '   In order to terminate the horizontal line, 
        '   find the value of the last point on the line segment.
        '   Plot a horizontal line extending to the point
        '   on the time window corresponding to TempIndex.
        '
        '   DisplayedWindowLeft is included in the equation
        '   because it is possible for the trace to start after 
        '   the left margin with no data for a segment. 
        '   (X - DisplayedWindowLeft)  is always positive.
        '--------------------------------------------------
        e.DrawLine(Pen1, LastCoord.X, LastCoord.Y, NewCoord.X, LastCoord.Y)
        ' The label's bottom sits on the zero line, one line height of "T" above TraceZero.
        e.DrawString(TraceText, Font1, Brush1, 1, TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)
        Font1.Dispose()
        Brush1.Dispose()
        Pen1.Dispose()
        StringFormat1.Dispose()
    End Sub

End Module
