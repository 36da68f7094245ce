' For each of three channels, finds where the selected signal (Wave when MyIndex is 0, otherwise
' Analysis) changes sign inside the displayed window, at or after PreTrigger. Each gap between
' consecutive crossings is treated as a half cycle, giving one frequency and one peak amplitude
' per gap. The per-channel results are collected in local buffers. They are then copied into
' CurvesAnalysis/CurvesAmplitude or CurvesSpecialHz/CurvesSpecialAmplitude, sized to the longest
' channel.
Partial Module publicEvents

#Region "Curves"
    Public Sub ZeroCross(ByVal MyIndex As Integer) 'Routine to create CurvesAnalysis(,), CurvesAmplitude(,)
        Dim i, k, j As Integer  'MyIndex = 0 for Wave(,) or MyIndex = 1 for Analysis(,)
        Dim Amplitude, SpanAmplitude(,) As Single
        Dim SpanHz(3, 2000) As Single
        ReDim SpanAmplitude(3, 2000)
        Dim XZeroCross(3) As Integer, StartPt() As Integer
        For j = 1 To 3
            ReDim StartPt(2000)
            XZeroCross(j) = 0
            StartPt(1) = 1
            If MyIndex = 0 Then 'Find all zeros in Wave(,)
                For i = DisplayedWindowLeft To DisplayedWindowRight - 1
                    ' A crossing is any pair of neighbouring samples whose signs differ, and the
                    ' first sample's index is stored.
                    If (Not Math.Sign(Wave(j, i)) = Math.Sign(Wave(j, i + 1))) And i >= PreTrigger Then
                        XZeroCross(j) = XZeroCross(j) + 1
                        If XZeroCross(j) > 2000 Then Exit For
                        StartPt(XZeroCross(j)) = i
                    End If
                Next i
            Else 'Find all zeros in Analysis(,)
                For i = DisplayedWindowLeft To DisplayedWindowRight - 1
                    If (Not Math.Sign(Analysis(j, i)) = Math.Sign(Analysis(j, i + 1))) And i >= PreTrigger Then
                        XZeroCross(j) = XZeroCross(j) + 1
                        If XZeroCross(j) > 2000 Then Exit For
                        StartPt(XZeroCross(j)) = i
                    End If
                Next i
            End If

            ' The counter is reused from here as the next write slot, so accepted spans fill slots
            ' 1 upward.
            XZeroCross(j) = 1
            For i = 1 To 1999 'Find hz and amplitude for all points in Wave(,) or Analysis(,)
                Amplitude = 0
                If MyIndex = 0 Then
                    ' Slots past the last crossing hold 0, so this loop runs no times, Amplitude
                    ' stays 0 and the span is dropped.
                    For k = StartPt(i) To StartPt(i + 1)
                        If Math.Abs(Wave(j, k)) > Amplitude Then Amplitude = Math.Abs(Wave(j, k))
                    Next k
                Else
                    For k = StartPt(i) To StartPt(i + 1)
                        If Math.Abs(Analysis(j, k)) > Amplitude Then Amplitude = Math.Abs(Analysis(j, k))
                    Next k
                End If
                If Amplitude > 0.01 Then 'Ignore very small amplitudes
                    ' If the gap test below fails, this slot is not advanced and the next accepted
                    ' span overwrites it.
                    SpanAmplitude(j, XZeroCross(j)) = Amplitude
                    If StartPt(i + 1) > (StartPt(i) + 1) Then
                        ' Half a period spans the gap. With SampleRate 1000 and crossings 5
                        ' samples apart, this gives 1000 / 10 = 100 Hz.
                        SpanHz(j, XZeroCross(j)) = SampleRate / (2 * (StartPt(i + 1) - StartPt(i)))
                        XZeroCross(j) = XZeroCross(j) + 1
                        If XZeroCross(j) > 2000 Then Exit For
                    End If
                End If
            Next i
        Next j
        ' XZeroCross(0) becomes the largest channel count, so one array shape fits all three
        ' channels.
        If XZeroCross(1) > XZeroCross(2) Then XZeroCross(0) = XZeroCross(1) Else XZeroCross(0) = XZeroCross(2)
        If XZeroCross(3) > XZeroCross(0) Then XZeroCross(0) = XZeroCross(3)
        If MyIndex = 0 Then
            ReDim CurvesAnalysis(3, XZeroCross(0))
            ReDim CurvesAmplitude(3, XZeroCross(0))
            For j = 1 To 3
                ' Only slots 1 to count-1 hold data, and the rest stay zero.
                For i = 1 To XZeroCross(j) - 1
                    CurvesAnalysis(j, i) = SpanHz(j, i)
                    CurvesAmplitude(j, i) = SpanAmplitude(j, i)
                Next i
            Next j
        Else
            ReDim CurvesSpecialAmplitude(3, XZeroCross(0))
            ReDim CurvesSpecialHz(3, XZeroCross(0))
            For j = 1 To 3
                For i = 1 To XZeroCross(j) - 1
                    CurvesSpecialHz(j, i) = SpanHz(j, i)
                    CurvesSpecialAmplitude(j, i) = SpanAmplitude(j, i)
                Next i
            Next j
        End If
    End Sub
#End Region
End Module
