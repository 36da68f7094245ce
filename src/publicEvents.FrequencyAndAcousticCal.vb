' Estimates the frequency around a chosen sample of a recorded waveform, and draws and grades the
' calibration pulse stored near the end of each record. Both frequency functions find the run of
' same-sign samples that contains the chosen sample, treat its length as half a period, and return
' the sample rate divided by twice that length. They read the shared Wave or Analysis arrays
' together with Samples, SampleRate, SampleRate2, msg and Process_Type, which must be set before
' they are called. The two drawing routines plot samples Samples-49 through Samples-10 of channel
' 0 and label the peak-to-peak value as OK, LO or HI against CalMult.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Seismograph_Data_Analysis.modGeneralRoutines
Imports Seismograph_Data_Analysis.modCalculations
Imports Seismograph_Data_Analysis.modFileStructures


Partial Module publicEvents

    ''' <summary>
    ''' The forward scans stop at Samples - 51, so they never reach the calibration samples that the
    ''' drawing routines read. A bound that is not found leaves its index at 0.
    ''' </summary>
    Public Function GetLocatorFrequency(ByVal ArrayIndex As Integer, ByVal SampleIndex As Long)
        Dim LowPeakIndex As Long : Dim HighPeakIndex As Long : Dim Frequency As Object = 0
        If msg = "First" Or msg = "" Then
            If Wave(ArrayIndex, SampleIndex) > 0 Then
                ' LowPeakIndex ends up as the first sample of the current positive run. For
                ' example, if sample 94 is the nearest earlier sample at or below zero,
                ' LowPeakIndex becomes 95.
                For i = SampleIndex - 1 To 2 Step -1
                    If Wave(ArrayIndex, i) < 0 Then LowPeakIndex = i + 1 : Exit For
                    If Wave(ArrayIndex, i) = 0 Then LowPeakIndex = i + 1 : Exit For
                Next i
                ' HighPeakIndex is the first sample past the run. Continuing the example, it is
                ' 105 if sample 105 is the next sample at or below zero, which makes the run 10
                ' samples long.
                For i = SampleIndex + 1 To Samples - 51
                    If Wave(ArrayIndex, i) < 0 Then HighPeakIndex = i : Exit For
                    If Wave(ArrayIndex, i) = 0 Then HighPeakIndex = i : Exit For
                Next i
            Else
                ' A sample exactly 0 takes neither branch, so Frequency stays 0.
                If Wave(ArrayIndex, SampleIndex) < 0 Then
                    For i = SampleIndex - 1 To 2 Step -1
                        If Wave(ArrayIndex, i) > 0 Then LowPeakIndex = i + 1 : Exit For
                        If Wave(ArrayIndex, i) = 0 Then LowPeakIndex = i + 1 : Exit For
                    Next i
                    For i = SampleIndex + 1 To Samples - 51
                        If Wave(ArrayIndex, i) > 0 Then HighPeakIndex = i : Exit For
                        If Wave(ArrayIndex, i) = 0 Then HighPeakIndex = i : Exit For
                    Next i
                End If
            End If
            ' The run is half a cycle. With a run of 10 samples and a SampleRate of 1024, the
            ' result is 1024 / 20 = 51.2.
            If Not HighPeakIndex = LowPeakIndex Then Frequency = SampleRate / (2 * (HighPeakIndex - LowPeakIndex)) Else Frequency = 0
        Else 'Acceleration
            'Determine frequency for filtered, integrated, differentiated waveform
            If Not Analysis(ArrayIndex, SampleIndex) = 0 Then
                ' Moving back from SampleIndex, this keeps the first index whose sign differs from
                ' the sample before it, which is the start of the current sign run.
                For i = SampleIndex To 2 Step -1
                    'Find the previous peak
                    If Not Sign(Analysis(ArrayIndex, i)) = Sign(Analysis(ArrayIndex, i - 1)) Then LowPeakIndex = i : Exit For
                Next i
                ' HighPeakIndex is set one past the last sample that has the same sign as the run.
                For i = SampleIndex To Samples - 51
                    'Find the next peak
                    If Not Sign(Analysis(ArrayIndex, i)) = Sign(Analysis(ArrayIndex, i + 1)) Then HighPeakIndex = i + 1 : Exit For
                Next i
                'Determine the period and rounded frequency
                If Not HighPeakIndex = LowPeakIndex Then
                    ' When Process_Type is 61, the Analysis samples are counted against
                    ' SampleRate2 instead of SampleRate.
                    If Process_Type = 61 Then
                        Return SampleRate2 / (2 * (HighPeakIndex - LowPeakIndex))
                    Else
                        Return SampleRate / (2 * (HighPeakIndex - LowPeakIndex))
                    End If
                Else
                    Return 0
                End If
            Else
                Return 0 'Avoids peak confusion for small numbers around zero
            End If
        End If
        'Return value based on process-type and peaks found
        Return Frequency
    End Function

    ''' <summary>
    ''' Repeats the Analysis branch of GetLocatorFrequency but always uses SampleRate and ignores
    ''' msg and Process_Type.
    ''' </summary>
    Public Function GetConversionLocatorFrequency(ByVal ArrayIndex As Integer, ByVal SampleIndex As Long)
        Dim LowPeakIndex As Long : Dim HighPeakIndex As Long
        'Processing acceleration
        'Determine frequency for filtered, integrated, differentiated waveform
        If Not Analysis(ArrayIndex, SampleIndex) = 0 Then
            For i = SampleIndex To 2 Step -1
                'Find the previous peak
                If Not Sign(Analysis(ArrayIndex, i)) = Sign(Analysis(ArrayIndex, i - 1)) Then LowPeakIndex = i : Exit For
            Next i
            For i = SampleIndex To Samples - 51
                'Find the next peak
                Try
                    ' If reading index i + 1 throws, the scan stops and HighPeakIndex keeps
                    ' whatever value it has at that point.
                    If Not Sign(Analysis(ArrayIndex, i)) = Sign(Analysis(ArrayIndex, i + 1)) Then HighPeakIndex = i + 1 : Exit For
                Catch ex As Exception
                    Exit For
                End Try
            Next i
            'Determine the period and rounded frequency
            If Not HighPeakIndex = LowPeakIndex Then
                Return SampleRate / (2 * (HighPeakIndex - LowPeakIndex))
            Else
                Return 0
            End If
        Else
            Return 0 'Avoids peak confusion for small numbers around zero
        End If
    End Function

    'Computes and draws the acoustic calibration results
    Public Sub DrawAcousticCalibration(ByVal e As Graphics, ByVal TraceColor As Color, ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single, ByVal TraceZero As Single, ByVal PrintAreaWidth As Integer)
        ' G_Max and G_Min start at 0, so the zero baseline is always counted in the peak-to-peak
        ' value.
        Dim G_Cal As Single : Dim SampleCount As Single : Dim G_Max As Single = 0 : Dim G_Min As Single = 0
        Dim TextFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style) 'Font to be used when drawing MaxTrav lines
        Dim TextBrush As Brush = New SolidBrush(TraceColor) 'Brush to be used when drawing text
        Dim TracePen As Pen = New Pen(TraceColor) 'Pen to be used when drawing the trace
        Dim SamplePoint As Point : Dim NewPoint As Point
        Dim TravStringFormat As New StringFormat : TravStringFormat.Alignment = StringAlignment.Far 'Format for text alignment
        'Print acoustic calibration
        G_Max = 0 : G_Min = 0
        ' The trace starts on the zero line at the right edge of the main graph. Each pass then
        ' draws one segment from the previous point.
        SamplePoint = New Point(GraphEnd, TraceZero)
        For SampleCount = 1 To 40
            ' The 40 samples are spread evenly over the strip from GraphEnd to PrintAreaWidth, and
            ' each coordinate is rounded to a whole pixel when it is stored in the Point.
            NewPoint.X = GraphEnd + SampleCount * (PrintAreaWidth - GraphEnd) / 40
            ' Scaling by CalMult maps a sample of ±CalMult to ±ChannelSpacing. Positive samples
            ' therefore plot below TraceZero, because screen Y grows downward.
            If Abs(Wave(0, Samples - 50 + SampleCount)) / CalMult < 1 Then
                NewPoint.Y = TraceZero + (Wave(0, Samples - 50 + SampleCount) / CalMult) * ChannelSpacing
            Else
                ' Samples at or beyond ±CalMult are clipped to one channel spacing, so the trace
                ' stays inside its band. The unclipped value is still used for G_Max and G_Min.
                If Wave(0, Samples - 50 + SampleCount) < 0 Then NewPoint.Y = TraceZero - ChannelSpacing Else NewPoint.Y = TraceZero + ChannelSpacing
            End If
            e.DrawLine(TracePen, SamplePoint.X, SamplePoint.Y, NewPoint.X, NewPoint.Y)
            SamplePoint = NewPoint
            If Wave(0, Samples - 50 + SampleCount) > G_Max Then G_Max = Wave(0, Samples - 50 + SampleCount)
            If Wave(0, Samples - 50 + SampleCount) < G_Min Then G_Min = Wave(0, Samples - 50 + SampleCount)
        Next
        'Determine acoustic cal
        G_Cal = G_Max - G_Min
        SamplePoint.X = PrintAreaWidth : SamplePoint.Y = TraceZero - ChannelSpacing
        ' The pass band is CalMult ±6%. For example, with a CalMult of 0.5 the band is 0.47 to
        ' 0.53, so a G_Cal of 0.45 prints "Cal 0.45 LO". In the format string, the letters after
        ' the number are printed as literal text.
        If G_Cal >= 0.94 * CalMult And G_Cal <= 1.06 * CalMult Then
            e.DrawString("Cal " & Format(G_Cal, "0.00 OK"), TextFont, TextBrush, SamplePoint.X, SamplePoint.Y, TravStringFormat)
        Else
            If G_Cal < 0.94 * CalMult Then
                e.DrawString("Cal " & Format(G_Cal, "0.00 LO"), TextFont, TextBrush, SamplePoint.X, SamplePoint.Y, TravStringFormat)
            Else
                e.DrawString("Cal " & Format(G_Cal, "0.00 HI"), TextFont, TextBrush, SamplePoint.X, SamplePoint.Y, TravStringFormat)
            End If
        End If
        ' The font, brush, pen and string format are created on every call and released here.
        DirectCast(TextFont, Font).Dispose() : TextBrush.Dispose() : TracePen.Dispose() : TravStringFormat.Dispose()
        Exit Sub
    End Sub

    'Computes and draws the acoustic calibration results from the analysis waveform
    Public Sub DrawAcousticCalibration2(ByVal e As Graphics, ByVal TraceColor As Color, ByVal GraphEnd As Integer, ByVal ChannelSpacing As Single, ByVal TraceZero As Single, ByVal PrintAreaWidth As Integer)
        ' Identical to DrawAcousticCalibration, but it reads the processed Analysis array instead
        ' of the raw Wave array.
        Dim G_Cal As Single : Dim SampleCount As Single : Dim G_Max As Single = 0 : Dim G_Min As Single = 0
        Dim TextFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style) 'Font to be used when drawing MaxTrav lines
        Dim TextBrush As Brush = New SolidBrush(TraceColor) 'Brush to be used when drawing text
        Dim TracePen As Pen = New Pen(TraceColor) 'Pen to be used when drawing the trace
        Dim SamplePoint As Point : Dim NewPoint As Point
        Dim TravStringFormat As New StringFormat : TravStringFormat.Alignment = StringAlignment.Far 'Format for text alignment
        'Print acoustic calibration
        G_Max = 0 : G_Min = 0
        SamplePoint = New Point(GraphEnd, TraceZero)
        For SampleCount = 1 To 40
            NewPoint.X = GraphEnd + SampleCount * (PrintAreaWidth - GraphEnd) / 40
            ' Uses the same CalMult scaling and clipping as the raw version, applied to channel 0
            ' of Analysis.
            If Abs(Analysis(0, Samples - 50 + SampleCount)) / CalMult < 1 Then
                NewPoint.Y = TraceZero + (Analysis(0, Samples - 50 + SampleCount) / CalMult) * ChannelSpacing
            Else
                If Analysis(0, Samples - 50 + SampleCount) < 0 Then NewPoint.Y = TraceZero - ChannelSpacing Else NewPoint.Y = TraceZero + ChannelSpacing
            End If
            e.DrawLine(TracePen, SamplePoint.X, SamplePoint.Y, NewPoint.X, NewPoint.Y)
            SamplePoint = NewPoint
            If Analysis(0, Samples - 50 + SampleCount) > G_Max Then G_Max = Analysis(0, Samples - 50 + SampleCount)
            If Analysis(0, Samples - 50 + SampleCount) < G_Min Then G_Min = Analysis(0, Samples - 50 + SampleCount)
        Next
        'Determine acoustic cal
        G_Cal = G_Max - G_Min
        SamplePoint.X = PrintAreaWidth : SamplePoint.Y = TraceZero - ChannelSpacing
        ' Applies the same ±6% grading to the processed pulse.
        If G_Cal >= 0.94 * CalMult And G_Cal <= 1.06 * CalMult Then
            e.DrawString("Cal " & Format(G_Cal, "0.00 OK"), TextFont, TextBrush, SamplePoint.X, SamplePoint.Y, TravStringFormat)
        Else
            If G_Cal < 0.94 * CalMult Then
                e.DrawString("Cal " & Format(G_Cal, "0.00 LO"), TextFont, TextBrush, SamplePoint.X, SamplePoint.Y, TravStringFormat)
            Else
                e.DrawString("Cal " & Format(G_Cal, "0.00 HI"), TextFont, TextBrush, SamplePoint.X, SamplePoint.Y, TravStringFormat)
            End If
        End If
        ' Releases the drawing objects created for this call.
        DirectCast(TextFont, Font).Dispose() : TextBrush.Dispose() : TracePen.Dispose() : TravStringFormat.Dispose()
        Exit Sub
    End Sub


End Module
