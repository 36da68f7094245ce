Imports Microsoft.Office.Interop
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO.Ports


Partial Module publicEvents

    ''' <summary>
    ''' Reads FFTDataArray, SampleRate and Process_Type, which are ThreadStatic, so they must be set
    ''' on the same thread that calls FFT; the filter and X* fields are shared by all threads.
    ''' </summary>
    Public Sub FFT(ByVal FFTWindowTime As Long)
        Dim Lambda As Single

        Dim AirHighCut As Integer
        Dim AirLowCut As Integer
        Dim SeisLowCut As Single
        Dim M As Integer
        Dim N As Long
        Dim I As Long
        Dim J As Long
        Dim K As Long
        Dim LE As Long
        Dim LE1 As Long
        Dim IP As Long
        Dim ji As Integer
        Dim Amplitude As Single
        Dim U_R As Single
        Dim U_I As Single
        Dim W_I As Single
        Dim T_R As Single
        Dim T_I As Single
        Dim e As Integer
        Dim TempValue As Single
        Dim FindMax As Single

        Dim tempFFTDataArray(,) As Single
        Dim NewFFTDataArray(,) As Single

        Dim SeisHighCut As Integer


        ' FFTduration becomes the next power of two at or above FFTWindowTime, e.g. 1500 gives M =
        ' 10, and since 1024 < 1500 the length is 2048.
        M = Int(Log10(FFTWindowTime) / Log10(2))
        If (2 ^ M < FFTWindowTime) Then 'for capture 1 to 1.5 sec to usuall, FFT only do the 2^x with FFTduration
            FFTduration = 2 ^ (M + 1)
        Else
            FFTduration = 2 ^ M
        End If

        ' Keeps at least one second of samples, so bins are at most 1 Hz apart: bins per Hz =
        ' FFTduration / SampleRate, e.g. 2048 / 1024 = 2.
        While (FFTduration < SampleRate)
            M = M + 1
            FFTduration = 2 ^ M
        End While

        ' The extra slot is needed because the filter loops write index FFTduration + 2 - 1 =
        ' FFTduration + 1. NewFFTDataArray holds the imaginary parts and starts at zero, as the input
        ' is real.
        ReDim tempFFTDataArray(UBound(FFTDataArray, 1), FFTduration + 1)
        ReDim NewFFTDataArray(UBound(FFTDataArray, 1), FFTduration + 1)

        For ji = 0 To 3
            For i = 1 To FFTduration
                If (i <= UBound(FFTDataArray, 2)) Then
                    tempFFTDataArray(ji, i) = FFTDataArray(ji, i)
                Else
                    tempFFTDataArray(ji, i) = 0 'otherwise fft function alter the data to the space user reserved
                End If

            Next
        Next

        'below from, FFT C++ code
        For ji = 0 To 3
            ' Bit-reversal reorder on 1-based indices. Swapping only when I < N moves each pair
            ' once.
            N = 1
            For I = 1 To FFTduration
                If (I < N) Then
                    TempValue = tempFFTDataArray(ji, I)
                    tempFFTDataArray(ji, I) = tempFFTDataArray(ji, N)
                    tempFFTDataArray(ji, N) = TempValue
                End If
                K = FFTduration / 2
                Do While (K < N)
                    N = N - K
                    K = K / 2
                    ' Stops the loop once K has been halved below 1.
                    If (K < 1) Then Exit Do
                Loop
                N = N + K
            Next
        Next

        'from here this part is FFTDevelop
        'from here this is find e
        e = Log10(FFTduration) / Log10(2)
        For M = 1 To e
            LE = 2 ^ M
            LE1 = LE / 2
            U_R = 1
            U_I = 0
            ' The twiddle step is built once per stage, and U is advanced by the recurrence below
            ' instead of calling Cos and Sin for every J.
            Lambda = Cos(PI / LE1)
            W_I = Sin(PI / LE1) 'have to be positive


            For J = 1 To LE1
                'have to loop 4 times, 0 to 3
                'use following code
                For ji = 0 To 3
                    N = J
                    Do While N <= FFTduration
                        IP = N + LE1
                        ' The butterfly multiplies by the conjugate of U, which gives the
                        ' forward-transform sign while W_I stays positive.
                        T_R = tempFFTDataArray(ji, IP) * U_R + NewFFTDataArray(ji, IP) * U_I
                        T_I = NewFFTDataArray(ji, IP) * U_R - tempFFTDataArray(ji, IP) * U_I
                        tempFFTDataArray(ji, IP) = tempFFTDataArray(ji, N) - T_R
                        NewFFTDataArray(ji, IP) = NewFFTDataArray(ji, N) - T_I
                        tempFFTDataArray(ji, N) = tempFFTDataArray(ji, N) + T_R
                        NewFFTDataArray(ji, N) = NewFFTDataArray(ji, N) + T_I
                        N = N + LE
                    Loop
                Next
                TempValue = U_R * Lambda - U_I * W_I
                U_I = U_I * Lambda + U_R * W_I
                U_R = TempValue
            Next
        Next M

        ' The default high cut-off sits at Nyquist, so its wipe loop runs from above FFTduration /
        ' 2 and clears nothing.
        AirHighCut = Round(SampleRate / 2) '306
        AirLowCut = 1
        SeisLowCut = 1 'use it as FilterStart Freq 1
        SeisHighCut = Round(SampleRate / 2)


        'from here this part is for setting up filter
        'here is part for filter data
        If IsSimulation Then
            ' In simulation the air channel is cut below and above 1 Hz, and only channels 1 to 3
            ' take the ABW settings.
            AirLowCut = 1  'make this one none
            AirHighCut = 1
            SeisLowCut = My.Settings.ABWFilterStart 'one and below is for simulation
            SeisHighCut = My.Settings.ABWFilterEnd
        Else
            'not simulation
            If Process_Type = 3 Or Process_Type = 103 Or Process_Type = 203 Then
                SeisLowCut = 2 'filter above 2 Hz
            Else
                If AcousticFilterFrom > 0 Then
                    AirLowCut = AcousticFilterFrom
                    ' This routine only ever sets IsFiltered and never clears it.
                    IsFiltered = True
                End If
                If AcousticFilterTo > 0 Then
                    AirHighCut = AcousticFilterTo
                    IsFiltered = True
                End If
                If SeismicFilterFrom > 0 Then
                    SeisLowCut = SeismicFilterFrom
                    IsFiltered = True
                End If
                If SeismicFilterTo > 0 Then
                    SeisHighCut = SeismicFilterTo
                    IsFiltered = True
                End If

            End If
        End If


        ' A cut-off in Hz times bins per Hz gives the bin, e.g. 5 Hz at 2 bins/Hz is bin 10. Each
        ' mirror index FFTduration + 2 - i is cleared too, so the inverse stays real. AirLowCut and
        ' AirHighCut act on channel 0, SeisLowCut and SeisHighCut on channels 1 to 3.
        If (AirLowCut > 0) Then
            For i = 1 To AirLowCut * (FFTduration / SampleRate) + 1
                'F from 0 to ( FilterFromPre * (FFTduration / SampleRate) ) wipe out to 0
                tempFFTDataArray(0, i) = 0
                tempFFTDataArray(0, FFTduration + 2 - i) = 0
                NewFFTDataArray(0, i) = 0
                NewFFTDataArray(0, FFTduration + 2 - i) = 0
            Next
        End If
        If (AirHighCut > 0) Then  'leave every thing behind this one
            For i = (AirHighCut + 1) * (FFTduration / SampleRate) + 1 To FFTduration / 2 + 1 '306.63 ; this is d frequency 60Hz
                'F from frequency that user want to leave to 3600 (3600 is FFTduration/2 which Nyquist limit) wipe out to 0
                tempFFTDataArray(0, i) = 0
                tempFFTDataArray(0, FFTduration + 2 - i) = 0
                NewFFTDataArray(0, i) = 0
                NewFFTDataArray(0, FFTduration + 2 - i) = 0
            Next
        End If
        If (SeisLowCut > 0) Then
            'setup Acceleration works
            For i = 1 To SeisLowCut * (FFTduration / SampleRate) + 1
                'F from 0 to ( FilterFromPre * (FFTduration / SampleRate) ) wipe out to 0
                For ji = 1 To 3
                    tempFFTDataArray(ji, i) = 0
                    tempFFTDataArray(ji, FFTduration + 2 - i) = 0
                    NewFFTDataArray(ji, i) = 0
                    NewFFTDataArray(ji, FFTduration + 2 - i) = 0
                Next
            Next
        End If
        If (SeisHighCut > 0) Then  'leave every thing behind this one
            For i = (SeisHighCut + 1) * (FFTduration / SampleRate) + 1 To FFTduration / 2 + 1 '306.63 ; this is d frequency 60Hz
                'F from frequency that user want to leave to 3600 (3600 is FFTduration/2 which Nyquist limit) wipe out to 0
                For ji = 1 To 3
                    tempFFTDataArray(ji, i) = 0
                    tempFFTDataArray(ji, FFTduration + 2 - i) = 0
                    NewFFTDataArray(ji, i) = 0
                    NewFFTDataArray(ji, FFTduration + 2 - i) = 0
                Next
            Next
        End If


        If (Process_Type <> 10 And Process_Type <> 110) Then
            If (Process_Type = 31 Or Process_Type = 41 Or Process_Type = 61 Or Process_Type = 131 Or Process_Type = 141) Then
                ReDim XHzmax(3), XHzamp(3)
                ReDim XFFTAnalysis(UBound(FFTDataArray, 1), FFTduration / 2)
                For Column = 0 To 3
                    Amplitude = 0
                    ' Only bins up to Nyquist are measured, as the upper half mirrors them. The
                    ' strict > keeps the lowest-frequency bin on ties, and an all-zero channel
                    ' leaves frequency 0.
                    For i = 0 To FFTduration / 2
                        XFFTAnalysis(Column, i) = Math.Sqrt((tempFFTDataArray(Column, i) ^ 2) + (NewFFTDataArray(Column, i) ^ 2))
                        If XFFTAnalysis(Column, i) > Amplitude Then
                            Amplitude = XFFTAnalysis(Column, i)
                            ' Data starts at index 1, so index i is bin i - 1, e.g. i = 21 at 2
                            ' bins/Hz gives 10 Hz.
                            XHzmax(Column) = (i - 1) / (FFTduration / SampleRate)

                        End If
                    Next
                    XHzamp(Column) = Amplitude
                Next
            Else
                ReDim Hzmax(3), Hzamp(3)
                ReDim FFTAnalysis(4, FFTduration / 2)
                For Column = 0 To 3
                    Amplitude = 0
                    For i = 0 To FFTduration / 2
                        'for finding the Amplitude and Frequency

                        FFTAnalysis(Column, i) = Math.Sqrt((tempFFTDataArray(Column, i) ^ 2) + (NewFFTDataArray(Column, i) ^ 2))
                        If FFTAnalysis(Column, i) > Amplitude Then
                            Amplitude = FFTAnalysis(Column, i)
                            Hzmax(Column) = (i - 1) / (FFTduration / SampleRate)
                        End If
                    Next
                    Hzamp(Column) = Amplitude
                Next
            End If

            If IsSimulation Then 'for simulation data
                For i = 0 To FFTduration / 2
                    ' The simulation peak uses the vector magnitude of the three ground-motion
                    ' channels.
                    If Sqrt(FFTAnalysis(1, i) ^ 2 + FFTAnalysis(2, i) ^ 2 + FFTAnalysis(3, i) ^ 2) > FindMax Then
                        FindMax = Sqrt(FFTAnalysis(1, i) ^ 2 + FFTAnalysis(2, i) ^ 2 + FFTAnalysis(3, i) ^ 2)
                        SimulationVSHzTemp = (i - 1) / (FFTduration / SampleRate)
                    End If
                Next
            End If

            If (Process_Type = 61) Then
                ' For type 61 the scales are a running maximum across calls and never shrink. The
                ' types below reset them from this window only.
                FFTAirScale = Math.Max(FFTAirScale, XHzamp(0))
                FFTSeisScale = Math.Max(FFTSeisScale, XHzamp(1))
                FFTSeisScale = Math.Max(FFTSeisScale, XHzamp(2))
                FFTSeisScale = Math.Max(FFTSeisScale, XHzamp(3))
            ElseIf (Process_Type < 3 Or Process_Type = 100 Or Process_Type = 101 Or Process_Type = 102) Then
                FFTAirScale = Hzamp(0)
                FFTSeisScale = Math.Max(Hzamp(1), Hzamp(2))
                FFTSeisScale = Math.Max(FFTSeisScale, Hzamp(3))
            ElseIf (Process_Type <> 3 And Process_Type <> 103 And Process_Type <> 203) Then
                XFFTAnalysisScale = 0
                XFFTAnalysisScale = Math.Max(XFFTAnalysisScale, XHzamp(1))
                XFFTAnalysisScale = Math.Max(XFFTAnalysisScale, XHzamp(2))
                XFFTAnalysisScale = Math.Max(XFFTAnalysisScale, XHzamp(3))
            End If

        Else

            'use cut 5 sec from plus 3 sec from each side
            'following is make trim time +-3 SampleRate
            For ji = 1 To 3
                ' Bins from 2 to 5 Hz are scaled by 5 / f, e.g. 2.5 at 2 Hz and 1 at 5 Hz. No peak
                ' values are computed in this branch.
                For i = 2 * (FFTduration / SampleRate) To 5 * (FFTduration / SampleRate)
                    tempFFTDataArray(ji, i) = tempFFTDataArray(ji, i) * (5 / ((i * SampleRate) / FFTduration))
                    tempFFTDataArray(ji, FFTduration + 2 - i) = tempFFTDataArray(ji, FFTduration + 2 - i) * (5 / ((i * SampleRate) / FFTduration))
                    NewFFTDataArray(ji, i) = NewFFTDataArray(ji, i) * (5 / ((i * SampleRate) / FFTduration))
                    NewFFTDataArray(ji, FFTduration + 2 - i) = NewFFTDataArray(ji, FFTduration + 2 - i) * (5 / ((i * SampleRate) / FFTduration))
                Next

                ' Bins from 30 to 150 Hz are scaled by 30 / f, e.g. 0.5 at 60 Hz.
                For i = 30 * (FFTduration / SampleRate) To 150 * (FFTduration / SampleRate)
                    tempFFTDataArray(ji, i) = tempFFTDataArray(ji, i) * (30 / ((i * SampleRate) / FFTduration))
                    tempFFTDataArray(ji, FFTduration + 2 - i) = tempFFTDataArray(ji, FFTduration + 2 - i) * (30 / ((i * SampleRate) / FFTduration))
                    NewFFTDataArray(ji, i) = NewFFTDataArray(ji, i) * (30 / ((i * SampleRate) / FFTduration))
                    NewFFTDataArray(ji, FFTduration + 2 - i) = NewFFTDataArray(ji, FFTduration + 2 - i) * (30 / ((i * SampleRate) / FFTduration))
                Next
            Next

        End If

        'this part is make inversion
        If (IsSimulation Or IsFiltered Or Process_Type = 3 Or Process_Type = 10 Or Process_Type = 110) Then
            InverseFFT(NewFFTDataArray, tempFFTDataArray, FFTWindowTime)  'FT = inverse (NF)
        End If

        ' The filtered spectrum is dropped here. Only FFTAnalysis, XFFTAnalysis and the Hz arrays
        ' outlast the call.
        tempFFTDataArray = Nothing
        NewFFTDataArray = Nothing

    End Sub
End Module
