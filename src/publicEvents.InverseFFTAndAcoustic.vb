' Rebuilds four channels of time-domain waveform from their real and imaginary spectra, measures
' each channel's peak and a frequency estimated from the zero crossings around it, and formats
' acoustic readings as display text. InverseFFT works on module-level state: it fills
' FFTDataArray, stores peaks and frequencies in FilterAmplitude and FilterFrequency or, for
' Process_Type 61, their "2" counterparts, and for Process_Types 10 and 110 copies them into Xmax
' and XmaxHz and sets ConvertScale. GetAcousticValues and GetAcousticRangeValues only read shared
' values and convert a channel 0 millibar amplitude into the units enabled in My.Settings.
Imports Telerik.WinControls
Imports System.Data.OleDb
Imports System.Data.Common
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls.UI.Docking

Partial Module publicEvents

    ''' <summary>
    ''' Both arrays are changed in place and indexed as (channel 0 to 3, sample 1 to FFTduration);
    ''' FFTduration must be a power of two for the bit reversal and the stage count to cover every
    ''' sample.
    ''' </summary>
    Private Sub InverseFFT(ByVal Imaginary As Single(,), ByVal Real As Single(,), ByVal FFTWindowTime As Long)
        Dim A As Integer
        Dim C As Object
        Dim Stages As Integer
        Dim HalfSpan As Long
        Dim Index As Object
        Dim J As Object
        Dim JumpForIndex As Single
        Dim K As Object
        Dim K1 As Object
        Dim K2 As Object
        Dim Span As Long
        Dim Sr As Single
        Dim Si As Single
        Dim V As Single
        Dim W As Single
        Dim X As Single
        Dim Y As Single

        '---- Invert Imaginary values...
        For A = 0 To 3 Step 1
            ' Negating the imaginary parts conjugates each spectrum; together with the twiddle
            ' sign used in the butterflies, this is why the real output comes out in reversed
            ' sample order.
            For C = 1 To FFTduration Step 1
                Imaginary(A, C) = -Imaginary(A, C)
            Next
        Next A

        '---- Reverse Bit Order...
        For A = 0 To 3 Step 1
            ' J is the 1-based bit-reversed partner of K1, and swapping only when K1 < J exchanges
            ' each pair once. With FFTduration 8, K1 2 pairs with J 5 and K1 4 with J 7.
            J = 1
            For K1 = 1 To FFTduration Step 1
                If K1 < J Then
                    X = Real(A, K1)
                    Real(A, K1) = Real(A, J)
                    Real(A, J) = X
                    X = Imaginary(A, K1)
                    Imaginary(A, K1) = Imaginary(A, J)
                    Imaginary(A, J) = X
                End If
                K2 = FFTduration / 2
                ' Carry step of a bit-reversed counter: it clears the high bits already set, then
                ' the line after the loop adds the next one; the K2 < 1 exit stops once every bit
                ' is used.
                Do While K2 < J
                    J = J - K2
                    K2 = K2 / 2
                    If K2 < 1 Then Exit Do
                Loop
                J = J + K2
            Next K1
        Next A

        '---- FFT "Butterflies"...
        Stages = Math.Log10(FFTduration) / Math.Log10(2)
        For K = 1 To Stages Step 1
            Span = 2 ^ K
            HalfSpan = Span / 2
            ' V and W are the cosine and sine of the current twiddle, starting at angle zero;
            ' after each J they are rotated by a complex multiply with (Sr, Si), so no Cos or Sin
            ' call is needed per pair.
            V = 1
            W = 0
            ' exp(-ij*phi) = cos(phi) - i*sin(phi)
            Sr = Math.Cos(Math.PI / HalfSpan)
            Si = -Math.Sin(Math.PI / HalfSpan)
            For J = 1 To HalfSpan Step 1
                For Index = J To FFTduration Step Span
                    JumpForIndex = Index + HalfSpan
                    For A = 0 To 3 Step 1
                        ' X and Y are the upper element times (V - iW); the pair is then replaced
                        ' by their difference and sum, the in-place radix-2 butterfly.
                        X = CSng(Real(A, JumpForIndex) * V + Imaginary(A, JumpForIndex) * W)
                        Y = CSng(Imaginary(A, JumpForIndex) * V - Real(A, JumpForIndex) * W)
                        Real(A, JumpForIndex) = Real(A, Index) - X
                        Imaginary(A, JumpForIndex) = Imaginary(A, Index) - Y
                        Real(A, Index) = Real(A, Index) + X
                        Imaginary(A, Index) = Imaginary(A, Index) + Y
                    Next
                Next Index
                X = V * Sr - W * Si
                Y = W * Sr + V * Si
                V = X
                W = Y
            Next J
        Next K

        ' Clearing first leaves every index not written below, such as index 0, at zero for the
        ' peak and crossing searches that start at 0.
        Array.Clear(FFTDataArray, 0, FFTDataArray.Length)

        '---- Compute Real Value...
        Dim Slot As Long
        For A = 0 To 3 Step 1
            For K = 1 To FFTduration Step 1
                ' The output comes in reversed order: K holds input sample (FFTduration - K + 1)
                ' Mod FFTduration, which FFT took from FFTDataArray one index higher, so each
                ' sample goes back to its own index. Samples past the array's second bound are
                ' dropped.
                Slot = (FFTduration - K + 1) Mod FFTduration + 1
                If Slot <= UBound(FFTDataArray, 2) Then
                    ' Dividing by FFTduration gives the inverse transform's scaling. With
                    ' FFTduration 8, K 1 lands in slot 1, K 2 in slot 8 and K 8 in slot 2.
                    FFTDataArray(A, Slot) = Real(A, K) / FFTduration
                End If
            Next K
        Next A

        If IsSimulation = False Then
            '-----------------------------
            Dim PeakIndex As Integer = 0     'zero peak pointer before starting
            Dim PeakValue As Single        'reset the peak
            'A = Waveform record counter
            For A = 0 To 3  'A = the waveform record in FFTDataArray listed 0 = TBS, 1 = LongX, 2 = TranY, 3 = VertZ, 4 = Total Vector Sum
                PeakValue = 0
                PeakIndex = 0
                ' The peak is the largest absolute sample from 0 to DisplayedWindowWidth, so a
                ' negative excursion can win; ties keep the earliest index.
                For K = 0 To DisplayedWindowWidth Step 1
                    If Math.Abs(FFTDataArray(A, K)) > PeakValue Then
                        PeakValue = Math.Abs(FFTDataArray(A, K))
                        PeakIndex = K
                    End If
                Next K
                ' Process_Type 61 stores into the second result set and leaves XPeakPointer as it
                ' was.
                If Process_Type <> 61 Then
                    FilterAmplitude(A) = PeakValue      'store this amplitude in the array
                    XPeakPointer(A) = PeakIndex
                Else
                    FilterAmplitude2(A) = PeakValue      'store this amplitude in the array
                End If

                Dim FF0 As Integer = 0
                ' FF0 becomes the sample before the nearest sign change behind the peak; Math.Sign
                ' gives 0 for an exact zero, so a zero sample counts as a change. It stays 0 if
                ' none is found.
                For K = PeakIndex To 1 Step -1      'search backwards from the peak to first baseline crossing
                    If Math.Sign(FFTDataArray(A, K)) <> Math.Sign(FFTDataArray(A, K - 1)) Then
                        FF0 = K - 1
                        Exit For
                    End If
                Next

                Dim FFE As Integer = 0
                ' If no sign change follows the peak, FFE stays 0, the span below is not positive
                ' and the frequency is stored as 0.
                For K = PeakIndex To DisplayedWindowWidth - 1                 'search forwards from the peak to the terminal zero baseline crossing
                    If Math.Sign(FFTDataArray(A, K)) <> Math.Sign(FFTDataArray(A, K + 1)) Then
                        FFE = K + 1
                        Exit For
                    End If
                Next
                If Process_Type <> 61 Then
                    If (FFE - FF0) > 0 Then
                        ' The span between the two crossings is taken as half a cycle, hence the
                        ' factor 2: crossings at 40 and 60 with SampleRate 1024 give 1024 / 40 =
                        ' 25.6 Hz.
                        FilterFrequency(A) = SampleRate / (2 * (FFE - FF0))
                    Else
                        FilterFrequency(A) = 0
                    End If
                Else
                    If (FFE - FF0) > 0 Then
                        FilterFrequency2(A) = SampleRate / (2 * (FFE - FF0))
                    Else
                        FilterFrequency2(A) = 0
                    End If
                End If
            Next A

            '-----------------------------------------------------
            'Pythagorean Theorem for the total vector sum...
            'Transverse + Vertical + Longitudinal
            PeakValue = 0
            For K = 0 To DisplayedWindowWidth Step 1
                ' Row 4 is the magnitude of channels 1 to 3 only; channel 0 takes no part in it,
                ' and it gets an amplitude but no frequency.
                FFTDataArray(4, K) = CSng(Math.Sqrt(FFTDataArray(1, K) ^ 2 + FFTDataArray(2, K) ^ 2 + FFTDataArray(3, K) ^ 2))
                If FFTDataArray(4, K) > PeakValue Then PeakValue = FFTDataArray(4, K)
            Next K

            'store the total vector sum in the data array for output...
            If Process_Type <> 61 Then
                FilterAmplitude(4) = PeakValue
            Else
                FilterAmplitude2(4) = PeakValue
            End If

            ' Only these two process types publish the filtered results into Xmax, XmaxHz and
            ' ConvertScale.
            If Process_Type = 10 Or Process_Type = 110 Then
                Xmax(0) = FilterAmplitude(0)
                Xmax(1) = FilterAmplitude(1)
                Xmax(2) = FilterAmplitude(2)
                Xmax(3) = FilterAmplitude(3)
                Xmax(4) = FilterAmplitude(4)        'total vector sum

                XmaxHz(0) = FilterFrequency(0)
                XmaxHz(1) = FilterFrequency(1)
                XmaxHz(2) = FilterFrequency(2)
                XmaxHz(3) = FilterFrequency(3)

                ' ConvertScale starts as the largest of channels 1 to 3; channel 0 and the vector
                ' sum are not considered.
                If Xmax(1) > Xmax(2) Then
                    ConvertScale = Xmax(1)
                Else
                    ConvertScale = Xmax(2)
                End If

                If Xmax(3) > ConvertScale Then ConvertScale = Xmax(3)

                ' Rounds ConvertScale up to the next multiple of 0.0002 above it, so 0.0005
                ' becomes 0.0006; a value of 2 or more passes all 10000 steps and is left
                ' unchanged.
                For K = 1 To 10000 Step 1
                    If ConvertScale < K * 0.0002 Then
                        ConvertScale = K * 0.0002
                        Exit For
                    End If
                Next K
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the acoustic text for channel 0. MyType "Wave" picks its source by Process_Type; any
    ''' other value uses Bar_AirMb and omits frequency and time. The text is returned in an Object.
    ''' </summary>
    Public Function GetAcousticValues(ByVal MyType As String)
        Dim strA As Object

        strA = ""
        strA += "Acoustic: "
        If MyType = "Wave" Then
            Select Case Process_Type
                Case 60, 61, 62
                    If Xmax(0) > 0 Then
                        ' Amplitudes are in millibars: the dB reference is 2e-7 mb, which is 20
                        ' micropascals, so 1 Mb gives 20 * log10(5000000), shown as 134 dBL; psi
                        ' uses 0.0145 per millibar and Pa uses 100.
                        If My.Settings.ShowDB = True Then strA += (Format(20 * Math.Log10(Xmax(0) / (2 * 10 ^ -4 / 1000)), "0") + " dBL  ")
                        If My.Settings.ShowMb = True Then strA += (Format(Xmax(0), "0.00") + " Mb  ")
                        If My.Settings.ShowPSI = True Then strA += (Format(0.0145 * Xmax(0), "0.0000") + " psi  ")
                        If My.Settings.ShowkPa = True Then strA += (Format(100 * Xmax(0), "0") + " Pa  ")
                        ' Time is the peak index less PreTrigger divided by SampleRate, in seconds
                        ' from the trigger, and is negative for a peak before it.
                        strA += ("@ " + Format(XmaxHz(0), "0.0") + " Hz (" + Format((XPeakPointer(0) - PreTrigger) / SampleRate, "0.0000") + " sec)")
                    Else
                        ' A zero or negative amplitude prints fixed below-range labels instead of
                        ' taking the logarithm of zero.
                        If My.Settings.ShowDB = True Then strA += "<100 dBL  "
                        If My.Settings.ShowMb = True Then strA += "<0.02 Mb  "
                        If My.Settings.ShowPSI = True Then strA += "<0.0003 psi  "
                        If My.Settings.ShowkPa = True Then strA += "<2 Pa"
                    End If
                Case Else
                    ' Other process types read MaxAmp, MaxHz and PeakPointer instead of the
                    ' filtered Xmax results.
                    If MaxAmp(0) > 0 Then
                        If My.Settings.ShowDB = True Then strA += (Format(20 * Math.Log10(MaxAmp(0) / (2 * 10 ^ -4 / 1000)), "0") + " dBL  ")
                        If My.Settings.ShowMb = True Then strA += (Format(MaxAmp(0), "0.00") + " Mb  ")
                        If My.Settings.ShowPSI = True Then strA += (Format(0.0145 * MaxAmp(0), "0.0000") + " psi  ")
                        If My.Settings.ShowkPa = True Then strA += (Format(100 * MaxAmp(0), "0") + " Pa  ")
                        strA += ("@ " + Format(MaxHz(0), "0.0") + " Hz (" + Format((PeakPointer(0) - PreTrigger) / SampleRate, "0.0000") + " sec)")
                    Else
                        If My.Settings.ShowDB = True Then strA += "<100 dBL  "
                        If My.Settings.ShowMb = True Then strA += "<0.02 Mb  "
                        If My.Settings.ShowPSI = True Then strA += "<0.0003 psi  "
                        If My.Settings.ShowkPa = True Then strA += "<2 Pa"
                    End If
            End Select
        Else
            ' Bar_AirMb uses the same unit conversions as the waveform path.
            If Bar_AirMb > 0 Then
                If My.Settings.ShowDB = True Then strA += (Format(20 * Math.Log10(Bar_AirMb / (2 * 10 ^ -4 / 1000)), "0") + " dBL  ")
                If My.Settings.ShowMb = True Then strA += (Format(Bar_AirMb, "0.00") + " Mb  ")
                If My.Settings.ShowPSI = True Then strA += (Format(0.0145 * Bar_AirMb, "0.0000") + " psi  ")
                If My.Settings.ShowkPa = True Then strA += (Format(100 * Bar_AirMb, "0") + " Pa")
            Else
                If My.Settings.ShowDB = True Then strA += "<100 dBL  "
                If My.Settings.ShowMb = True Then strA += "<0.02 Mb  "
                If My.Settings.ShowPSI = True Then strA += "<0.0003 psi  "
                If My.Settings.ShowkPa = True Then strA += "<2 Pa"
            End If
        End If

        Return strA
    End Function

    ''' <summary>
    ''' Same layout and unit conversions as GetAcousticValues, but read from the MaxAmpRange,
    ''' MaxHzRange and PeakPointerRange values.
    ''' </summary>
    Public Function GetAcousticRangeValues()
        Dim strA As Object

        strA = ""
        strA += "Acoustic: "
        If MaxAmpRange(0) > 0 Then
            If My.Settings.ShowDB = True Then strA += (Format(20 * Math.Log10(MaxAmpRange(0) / (2 * 10 ^ -4 / 1000)), "0") + " dBL  ")
            If My.Settings.ShowMb = True Then strA += (Format(MaxAmpRange(0), "0.00") + " Mb  ")
            If My.Settings.ShowPSI = True Then strA += (Format(0.0145 * MaxAmpRange(0), "0.0000") + " psi  ")
            If My.Settings.ShowkPa = True Then strA += (Format(100 * MaxAmpRange(0), "0") + " Pa  ")
            strA += ("@ " + Format(MaxHzRange(0), "0.0") + " Hz (" + Format((PeakPointerRange(0) - PreTrigger) / SampleRate, "0.0000") + " sec)")
        Else
            If My.Settings.ShowDB = True Then strA += "<100 dBL  "
            If My.Settings.ShowMb = True Then strA += "<0.02 Mb  "
            If My.Settings.ShowPSI = True Then strA += "<0.0003 psi  "
            If My.Settings.ShowkPa = True Then strA += "<2 Pa"
        End If

        Return strA
    End Function
End Module
