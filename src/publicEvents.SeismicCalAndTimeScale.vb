' Draws printed-report overlays for seismic traces. Each of the two calibration routines plots 40
' samples from near the end of a trace to the right of the graph, scaled and clipped to one
' channel spacing. It then labels the result with its peak-to-peak value and an OK, LO or HI
' status. The first reads Wave and the second reads Analysis, with identical logic. The time scale
' routine draws tick marks and seconds labels along the bottom of the graph. All of them take the
' drawing surface as a late-bound Object and depend on the thread-static Samples and SampleRate
' being set on the calling thread.
Partial Module publicEvents
    ''' <summary>
    ''' ThreadStatic gives each thread its own copy, so a thread that never assigns these sees 0.
    ''' The calibration loops index from Samples - 49, so Samples must be large enough for that
    ''' index to stay inside the trace.
    ''' </summary>
    <ThreadStatic> Public Samples, SampleRate As Integer
#Region "DrawingEvents"
    Public Sub DrawSeismicCalibration(ByVal e As Object, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal GraphEnd As Integer, _
                                      ByVal ChannelSpacing As Single, ByVal TraceZero As Single, ByVal PrintAreaWidth As Integer)
        ' max and min start at 0, so max is never below 0 and min never above 0, and PeakToPeak
        ' always spans zero.
        Dim Step0, PeakToPeak, I, max, min As Single
        Dim f As Object = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim txtbrush As Brush = New SolidBrush(TraceColor), line As New Pen(TraceColor)
        Dim start_point, end_point As Point, Align As New StringFormat
        Align.Alignment = Drawing.StringAlignment.Far
        max = 0
        min = 0
        ' Point holds integers, so TraceZero is rounded when it is stored here and in each end
        ' point.
        start_point = New Point(GraphEnd, TraceZero)
        Dim Divider As Single
        ' Step0 is the amplitude that fills one channel spacing: 0.5 in English units, or 12.7 in
        ' metric, which is 0.5 times 25.4.
        If My.Settings.Units = Unit.English Then
            Step0 = 0.5
        Else
            Step0 = 12.7
        End If
        I = 1

        Do
            ' The 40 points divide the strip between GraphEnd and PrintAreaWidth evenly; I = 40
            ' lands exactly on PrintAreaWidth.
            end_point.X = GraphEnd + I * (PrintAreaWidth - GraphEnd) / 40
            If (Math.Abs(Wave(Trace, Samples - 50 + I)) / Step0) < 1 Then
                end_point.Y = TraceZero + Wave(Trace, Samples - 50 + I) / Step0 * ChannelSpacing
            ElseIf Wave(Trace, Samples - 50 + I) < 0 Then
                end_point.Y = TraceZero - ChannelSpacing
            Else
                end_point.Y = TraceZero + ChannelSpacing
            End If
            e.DrawLine(line, start_point.X, start_point.Y, end_point.X, end_point.Y)
            ' Each segment starts where the previous one ended, so the 40 segments form one
            ' continuous line.
            start_point = end_point
            If Wave(Trace, Samples - 50 + I) > max Then
                max = Wave(Trace, Samples - 50 + I)
            End If
            If Wave(Trace, Samples - 50 + I) < min Then
                min = Wave(Trace, Samples - 50 + I)
            End If
            I += 1
        Loop Until I > 40
        PeakToPeak = max - min
        start_point.X = PrintAreaWidth
        start_point.Y = TraceZero - ChannelSpacing
        Divider = 1
        ' Dividing by 25.4 converts a metric peak-to-peak value back to the English scale, so one
        ' 0.47 to 0.53 band serves both unit systems.
        If My.Settings.Units = Unit.Metric Then
            Divider = 25.4
        End If
        ' For example, an English max of 0.26 and min of -0.25 give 0.51, which is OK. A metric
        ' 11.5 gives 11.5 / 25.4 ≈ 0.453, which is LO.
        If (PeakToPeak / Divider >= 0.47) And (PeakToPeak / Divider <= 0.53) Then
            ' The status word is appended to the numeric format pattern, so it comes out after the
            ' formatted value. The label is right-aligned at the print edge, one ChannelSpacing
            ' above TraceZero.
            e.DrawString("Cal " & Format(PeakToPeak, My.Settings.UnitsFormat & " " & "OK"), f, txtbrush, start_point.X, start_point.Y, Align)
        ElseIf PeakToPeak / Divider < 0.47 Then
            e.DrawString("Cal " & Format(PeakToPeak, My.Settings.UnitsFormat & " " & "LO"), f, txtbrush, start_point.X, start_point.Y, Align)
        Else
            e.DrawString("Cal " & Format(PeakToPeak, My.Settings.UnitsFormat & " " & "HI"), f, txtbrush, start_point.X, start_point.Y, Align)
        End If
        DirectCast(f, Font).Dispose()
        txtbrush.Dispose()
        line.Dispose()
        Align.Dispose()
    End Sub
    ''' <summary>
    ''' Same algorithm as DrawSeismicCalibration, but it reads the Analysis array instead of Wave. A
    ''' change to one routine needs the matching change in the other.
    ''' </summary>
    Public Sub DrawSeismicCalibration2(ByVal e As Object, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal GraphEnd As Integer, _
                                       ByVal ChannelSpacing As Single, ByVal TraceZero As Single, ByVal PrintAreaWidth As Integer)
        Dim Step0, PeakToPeak, I, max, min As Single
        Dim f As Object = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim txtbrush As Brush = New SolidBrush(TraceColor), line As New Pen(TraceColor)
        Dim start_point, end_point As Point, Align As New StringFormat
        Align.Alignment = Drawing.StringAlignment.Far
        max = 0
        min = 0
        start_point = New Point(GraphEnd, TraceZero)
        Dim Divider As Single
        If My.Settings.Units = Unit.English Then
            Step0 = 0.5
        Else
            Step0 = 12.7
        End If
        I = 1

        Do
            end_point.X = GraphEnd + I * (PrintAreaWidth - GraphEnd) / 40
            If (Math.Abs(Analysis(Trace, Samples - 50 + I)) / Step0) < 1 Then
                end_point.Y = TraceZero + Analysis(Trace, Samples - 50 + I) / Step0 * ChannelSpacing
            ElseIf Analysis(Trace, Samples - 50 + I) < 0 Then
                end_point.Y = TraceZero - ChannelSpacing
            Else
                end_point.Y = TraceZero + ChannelSpacing
            End If
            e.DrawLine(line, start_point.X, start_point.Y, end_point.X, end_point.Y)
            start_point = end_point
            If Analysis(Trace, Samples - 50 + I) > max Then
                max = Analysis(Trace, Samples - 50 + I)
            End If
            If Analysis(Trace, Samples - 50 + I) < min Then
                min = Analysis(Trace, Samples - 50 + I)
            End If
            I += 1
        Loop Until I > 40
        PeakToPeak = max - min
        start_point.X = PrintAreaWidth
        start_point.Y = TraceZero - ChannelSpacing
        Divider = 1
        If My.Settings.Units = Unit.Metric Then
            Divider = 25.4
        End If
        If (PeakToPeak / Divider >= 0.47) And (PeakToPeak / Divider <= 0.53) Then
            e.DrawString("Cal " & Format(PeakToPeak, My.Settings.UnitsFormat & " " & "OK"), f, txtbrush, start_point.X, start_point.Y, Align)
        ElseIf PeakToPeak / Divider < 0.47 Then
            e.DrawString("Cal " & Format(PeakToPeak, My.Settings.UnitsFormat & " " & "LO"), f, txtbrush, start_point.X, start_point.Y, Align)
        Else
            e.DrawString("Cal " & Format(PeakToPeak, My.Settings.UnitsFormat & " " & "HI"), f, txtbrush, start_point.X, start_point.Y, Align)
        End If
        DirectCast(f, Font).Dispose()
        txtbrush.Dispose()
        line.Dispose()
        Align.Dispose()
    End Sub

    ''' <summary>
    ''' Tick positions are in samples across the displayed window, and labels are converted to
    ''' seconds relative to PreTrigger.
    ''' </summary>
    Public Sub DrawTimeScale(ByVal e As Object, ByVal GraphBottom As Integer, ByVal GraphStart As Integer, ByVal GraphEnd As Integer)
        Dim Step0 As Single
        Dim f As Object = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim start_point As Point
        start_point.Y = GraphBottom
        Dim Align As New StringFormat
        Align.Alignment = Drawing.StringAlignment.Near
        ' The step is SampleRate / TimeScale samples. For example, 1024 / 4 gives a tick every 256
        ' samples, or 0.25 s.
        For Step0 = DisplayedWindowLeft To DisplayedWindowRight Step SampleRate / TimeScale
            ' The window offset is scaled to a fraction of the window width, then multiplied by
            ' GraphEnd as the span and shifted by GraphStart.
            start_point.X = GraphStart + (Step0 - DisplayedWindowLeft) / DisplayedWindowWidth * GraphEnd
            e.DrawLine(Pens.Black, start_point.X, start_point.Y, start_point.X, start_point.Y - 5)
            ' For example, with PreTrigger 256, SampleRate 1024 and Step0 512, the label is 0.25.
            ' Ticks before the trigger get negative labels.
            e.DrawString(Format((Step0 - PreTrigger) / SampleRate, "0.00"), f, Brushes.Black, start_point.X, start_point.Y, Align)
        Next
    End Sub
#End Region
#Region "Management"
#End Region
End Module
