' Builds a synthetic three-axis waveform for each pair of signature and timing pattern. It adds
' one copy of the signature's windowed samples per hole, shifting each copy by that hole's delay
' and scaling it by a per-hole weight. Each sum is then reduced to peak, vector and
' frequency-domain figures. ProcessSimulations runs on a BackgroundWorker and reaches the UI only
' through Invoke on the first open form, which updates ProgressDialog. It reads module-level
' inputs (Signature, Timing, coordinates, charges, Signature* parameters) and reallocates the
' Simulation* result arrays; FFT is fed through FFTDataArray and its outputs are read straight
' back, so that copy, call and read order must stay together.
Option Explicit On
Partial Module publicEvents
    ''' <summary>
    ''' Used only as the fallback for SampleRate when SampleRate is still zero, before the FFT
    ''' result array is sized.
    ''' </summary>
    Public Const SignatureSamplerate As Integer = 1024

    Public Sub ProcessSimulations(ByVal MaxTime As Long, ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)

        'NyquistStep is designed to compensate of the interval change between the Sampling Interval and the mutual timing value.

        Dim LowBandSum As Single
        Dim HighBandSum As Single 'These variables exist temporarily.
        Dim PatternIndex As Integer 'global time iterator over all data 
        ' Per-hole amplitude weight for one pattern, indexed 1 to the hole count; element 0 is
        ' never used as a weight.
        Dim DelayOrder() As Single
        Dim DY As Long 'time iterator for signature addition
        Dim EA As Long 'timing array iterator
        Dim I As Integer
        Dim LL As Integer
        Dim NC As Integer
        Dim NT As Integer
        Dim NyquistStep As Single
        Dim PX As Integer
        Dim QQ As Integer
        Dim SignatureStep As Integer
        Dim Transition() As Integer
        Dim HoleIndex As Integer
        Dim UBB As Integer
        ' Untouched copy of Timing, so that delay offsets added in place for one signature do not
        ' carry into the next.
        Dim TimingBase As Array
        Dim WA As Single
        Dim AM As Single
        Dim ZS As Single

        'It is assumed mutual timing / SignatureSampleRate == 1.024 which is the standard sample rate.

        'SimulationWindow is a variable value necessary to create a standardized FFT power value.
        Dim SignatureIndex As Integer
        ' The window must hold the longest shifted copy: the signature span plus MaxTime scaled by
        ' 1.024. For example, Left 0, Right 2000 and MaxTime 500 give 2000 + 512 = 2512 samples.
        SimulationWindow = 0

        For SignatureIndex = 0 To UBound(SignaturePath)
            NyquistStep = 1.024

            If SignatureWindow_Right - SignatureWindow_Left + NyquistStep * MaxTime > SimulationWindow Then SimulationWindow = CInt(SignatureWindow_Right - SignatureWindow_Left + NyquistStep * MaxTime)
        Next

        ' Dimensions are signature, pattern, axis 0 to 2, and sample 0 to SimulationWindow. Every
        ' cell starts at zero here, and the sums below rely on that.
        ReDim Simulation(UBound(SignaturePath), UBound(Timing), 2, SimulationWindow)
        ReDim SimulationAmplitude(UBound(SignaturePath), UBound(Timing), 2)
        ReDim SimulationPeakAmplitude(UBound(SignaturePath), UBound(Timing))
        ReDim SimulationPeakHL(UBound(SignaturePath), UBound(Timing))
        ReDim SimulationMaximum(UBound(SignaturePath))
        ReDim SimulationMaxHL(UBound(SignaturePath))
        ReDim SimulationVS(UBound(SignaturePath), UBound(Timing))
        ReDim SimulationVSHz(UBound(SignaturePath), UBound(Timing))
        ReDim SimulationVSHL(UBound(SignaturePath), UBound(Timing))

        ' MaxFFTDuration becomes the smallest power of two not below SimulationWindow. For
        ' example, 2512 gives QQ = 11; 2048 is less than 2512, so the result is 4096. A window of
        ' exactly 2048 stays at 2048.
        QQ = Int(Math.Log10(SimulationWindow) / Math.Log10(2)) 'returns the maximum # of doublings possible
        If (2 ^ QQ) < SimulationWindow Then

            MaxFFTDuration = 2 ^ (QQ + 1)
        Else
            MaxFFTDuration = 2 ^ QQ
        End If

        If SampleRate = 0 Then SampleRate = SignatureSamplerate
        ' The last index is the bin of ABWFilterEnd, at SampleRate / MaxFFTDuration Hz per bin.
        ' For example, 100 Hz with 4096 and 1024 gives bin 400, with 0.25 Hz bins. LastBin below
        ' uses the same formula, so writes stay in range.
        ReDim SimulationFFT(UBound(SignaturePath), UBound(Timing), 2, ((My.Settings.ABWFilterEnd * MaxFFTDuration) / SampleRate))
        ReDim SimulationFFTAmplitude(UBound(SignaturePath), UBound(Timing))
        ReDim SimulationFFTHz(UBound(SignaturePath), UBound(Timing), 2)
        ReDim SimulationHL(UBound(SignaturePath), UBound(Timing), 2)
        ReDim HolesPerDelay(UBound(Timing))
        IsSimulation = True
        ' NT is the pivot frequency in Hz that splits each spectrum into the low and high sums
        ' used for the HL ratios.
        NT = My.Settings.HLPivot 'Correctly Gets NT
        My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.ProgressBar1.Value = 1)
        ' One PerformStep is issued per pattern per signature, which matches this maximum.
        My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.ProgressBar1.Maximum = (UBound(SignaturePath) + 1) * UBound(Timing))
        TimingBase = CType(Timing.Clone(), Array)

        For SignatureIndex = 0 To UBound(SignaturePath) 'This is loop SignatureIndex
            ' Array.Copy copies all elements of the two-dimensional array in storage order,
            ' restoring every pattern's original delays.
            Array.Copy(TimingBase, Timing, Timing.Length)
            ReDim DelayOrder(UBound(Timing, 2))
            ReDim Transition(UBound(Timing, 2))
            ' Row 1's delays are collected into Transition. Element 0 of Transition stays at its
            ' default of zero and takes part in the sort, and the sorted values are then written
            ' back into row 1 only.
            For SignatureStep = 1 To UBound(Timing, 2)
                DelayOrder(SignatureStep) = 1
                Transition(SignatureStep) = Timing(1, SignatureStep)
            Next
            Array.Sort(Transition)
            For SignatureStep = 1 To UBound(Timing, 2)
                Timing(1, SignatureStep) = Transition(SignatureStep)
            Next
            My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.Label1.Text = "Processing Simulations Using " & My.Computer.FileSystem.GetName(SignaturePath(SignatureIndex)))

            My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.BringToFront())
            NyquistStep = 1.024
            UBB = 0
            For PatternIndex = 1 To UBound(Timing)

                ' Advanced mode adds each hole's travel-time offset in thousandths of the velocity
                ' unit. The offset is the hole's distance from the signature minus
                ' SignatureDistance, divided by SignatureVelocity.
                If (UseAdvanced = True) And (SignatureVelocity > 0) Then
                    LL = 99999999
                    For HoleIndex = 1 To UBound(Timing, 2)
                        If My.Settings.Coordinates = "Linear" Then
                            NC = CInt(1000 * (Math.Sqrt((SignatureNorth(SignatureIndex) - NCoordinate(HoleIndex)) ^ 2 + (SignatureEast(SignatureIndex) - ECoordinate(HoleIndex)) ^ 2) - SignatureDistance(SignatureIndex)) / (SignatureVelocity))
                        Else
                            ' Both points are turned into Cartesian positions on a sphere of
                            ' radius 3956, with ECoordinate as the angle around and 90 minus
                            ' NCoordinate as the angle from the pole. The straight-line distance
                            ' between them is scaled by 5280 before the same offset formula is
                            ' applied.
                            NC = CInt(1000 * (5280 * Math.Sqrt(((3956 * Math.Cos(ECoordinate(HoleIndex) * 2 * Math.PI / 360)) * (Math.Sin((90 - NCoordinate(HoleIndex)) * 2 * Math.PI / 360)) - (3956 * Math.Cos(SignatureEast(SignatureIndex) * 2 * Math.PI / 360)) * (Math.Sin((90 - SignatureNorth(SignatureIndex)) * 2 * Math.PI / 360))) ^ 2 + ((3956 * Math.Sin(ECoordinate(HoleIndex) * 2 * Math.PI / 360)) * (Math.Sin((90 - NCoordinate(HoleIndex)) * 2 * Math.PI / 360)) - (3956 * Math.Sin(SignatureEast(SignatureIndex) * 2 * Math.PI / 360)) * (Math.Sin((90 - SignatureNorth(SignatureIndex)) * 2 * Math.PI / 360))) ^ 2 + ((3956 * Math.Cos((90 - NCoordinate(HoleIndex)) * 2 * Math.PI / 360) - (3956 * Math.Cos((90 - SignatureNorth(SignatureIndex)) * 2 * Math.PI / 360)))) ^ 2) - SignatureDistance(SignatureIndex)) / (SignatureVelocity))
                        End If
                        ' Offsets of 10000 or more in size ask the user each time; answering No
                        ' sets Status to Canceled and leaves at once.
                        If NC >= 10000 Then
                            If MsgBox("Using Advanced Parameters has resulted in a spatial timing calculation " _
                                        & "that may indicate an improper coordinate value either in the data set " _
                                        & "or in the coordinates of the signature.  Do you want to continue Anyway? " _
                                        & " This message may be generated multiple times.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                                Status = "Canceled"
                                Exit Sub
                            End If
                        ElseIf NC <= -10000 Then
                            If MsgBox("Using Advanced Parameters has resulted in a spatial timing calculation " _
                                        & "that indicates the signature is abnormally close to one or more hole locations. " _
                                        & " Do you want to continue Anyway?  This message may be generated multiple times.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                                Status = "Canceled"
                                Exit Sub
                            End If
                        End If
                        ' LL tracks the smallest shifted delay in this pattern. The loop below
                        ' subtracts it so the earliest hole fires at zero. For example, delays 12,
                        ' 5 and 30 become 7, 0 and 25.
                        Timing(PatternIndex, HoleIndex) = Timing(PatternIndex, HoleIndex) + NC
                        If Timing(PatternIndex, HoleIndex) < LL Then LL = Timing(PatternIndex, HoleIndex)
                        DelayOrder(HoleIndex) = 1
                    Next HoleIndex

                    For HoleIndex = 1 To UBound(Timing, 2)
                        Timing(PatternIndex, HoleIndex) = Timing(PatternIndex, HoleIndex) - LL
                    Next HoleIndex
                End If

                HolesPerDelay(PatternIndex) = 1
                ' Weights are reset to 1 for every pattern so the scale factors applied below do
                ' not compound across patterns.
                For HoleIndex = 1 To UBound(Timing, 2)
                    DelayOrder(HoleIndex) = 1
                Next HoleIndex


                ' For each hole, PX counts that hole plus every later hole whose delay differs by
                ' less than 8. The largest count is kept. For example, delays 0, 3, 10 and 12 give
                ' counts 2, 1, 2 and 1, so HolesPerDelay is 2.
                For HoleIndex = 1 To Timing.GetUpperBound(1)
                    PX = 1
                    For I = HoleIndex + 1 To Timing.GetUpperBound(1)
                        If Math.Abs(Timing(PatternIndex, I) - Timing(PatternIndex, HoleIndex)) < 8 Then
                            PX = PX + 1
                        End If
                    Next I

                    If PX > HolesPerDelay(PatternIndex) Then HolesPerDelay(PatternIndex) = PX
                Next HoleIndex

                ' The weight is multiplied by (WA / AM) raised to the size of the decay rate,
                ' where each distance is divided by the square root of its charge. For example,
                ' distance 100 and load 25 give WA 20; a hole 50 away with charge 4 gives AM 25,
                ' and 0.8 ^ 1.6 is about 0.70. Holes with no charge keep their weight.
                If UseAdvanced And SignatureDistance(SignatureIndex) > 0 And SignatureLoad > 0 And SignatureDecayRate <> 0 Then
                    WA = SignatureDistance(SignatureIndex) / Math.Sqrt(SignatureLoad)
                    For HoleIndex = 1 To UBound(Timing, 2)
                        If ChargeSize(HoleIndex) > 0 Then
                            AM = Math.Sqrt((SignatureNorth(SignatureIndex) - NCoordinate(HoleIndex)) ^ 2 + (SignatureEast(SignatureIndex) - ECoordinate(HoleIndex)) ^ 2) / Math.Sqrt(ChargeSize(HoleIndex))
                            DelayOrder(HoleIndex) = DelayOrder(HoleIndex) * (WA / AM) ^ CDbl(Math.Abs(SignatureDecayRate))
                        End If
                    Next HoleIndex
                ElseIf UseAdvanced And SignatureDistance(SignatureIndex) > 0 And SignatureLoad = 0 And SignatureDecayRate <> 0 Then
                    For HoleIndex = 1 To UBound(Timing, 2)
                        DelayOrder(HoleIndex) = DelayOrder(HoleIndex) * (SignatureDistance(SignatureIndex) / Math.Sqrt((SignatureNorth(SignatureIndex) - NCoordinate(HoleIndex)) ^ 2 + (SignatureEast(SignatureIndex) - ECoordinate(HoleIndex)) ^ 2)) ^ Math.Abs(SignatureDecayRate)
                    Next HoleIndex
                End If

                ' Confinement and charge each scale the weight linearly against the signature's
                ' values. Holes with a zero value are left unchanged.
                If UseAdvanced And SignatureConfinement > 0 Then
                    For HoleIndex = 1 To UBound(Timing, 2)
                        If Confinement(HoleIndex) > 0 Then DelayOrder(HoleIndex) = DelayOrder(HoleIndex) * (Confinement(HoleIndex) / (SignatureConfinement))
                    Next HoleIndex
                End If
                If UseAdvanced And SignatureLoad > 0 Then
                    For HoleIndex = 1 To UBound(Timing, 2)
                        If ChargeSize(HoleIndex) > 0 Then DelayOrder(HoleIndex) = DelayOrder(HoleIndex) * (ChargeSize(HoleIndex) / SignatureLoad)
                    Next HoleIndex
                End If

                My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.ProgressBar1.PerformStep())
                My.Application.DoEvents()

                ' A cancel request drops only Simulation and returns; the other result arrays keep
                ' whatever was already filled.
                If worker.CancellationPending Then
                    Simulation = Nothing
                    e.Cancel = True
                    Exit Sub
                End If

                ' Hole 1's copy is added at offset zero with no timing shift. Each later hole is
                ' added at its delay times NyquistStep, rounded by CInt.
                For DY = 0 To SignatureWindow_Right - SignatureWindow_Left
                    Simulation(SignatureIndex, PatternIndex, 0, DY) = Simulation(SignatureIndex, PatternIndex, 0, DY) + Signature(SignatureIndex, 0, DY + SignatureWindow_Left) * DelayOrder(1)
                    Simulation(SignatureIndex, PatternIndex, 1, DY) = Simulation(SignatureIndex, PatternIndex, 1, DY) + Signature(SignatureIndex, 1, DY + SignatureWindow_Left) * DelayOrder(1)
                    Simulation(SignatureIndex, PatternIndex, 2, DY) = Simulation(SignatureIndex, PatternIndex, 2, DY) + Signature(SignatureIndex, 2, DY + SignatureWindow_Left) * DelayOrder(1)
                Next DY

                For HoleIndex = 2 To UBound(Timing, 2)
                    My.Application.DoEvents()
                    For DY = 0 To SignatureWindow_Right - SignatureWindow_Left
                        ' For example, a delay of 25 gives 25.6, so sample DY lands at DY + 26 for
                        ' DY 0. The highest index stays within SimulationWindow only while every
                        ' delay is at most MaxTime.
                        Simulation(SignatureIndex, PatternIndex, 0, CInt(DY + Timing(PatternIndex, HoleIndex) * NyquistStep)) = Simulation(SignatureIndex, PatternIndex, 0, CInt(DY + Timing(PatternIndex, HoleIndex) * NyquistStep)) + Signature(SignatureIndex, 0, DY + SignatureWindow_Left) * DelayOrder(HoleIndex)
                        Simulation(SignatureIndex, PatternIndex, 1, CInt(DY + Timing(PatternIndex, HoleIndex) * NyquistStep)) = Simulation(SignatureIndex, PatternIndex, 1, CInt(DY + Timing(PatternIndex, HoleIndex) * NyquistStep)) + Signature(SignatureIndex, 1, DY + SignatureWindow_Left) * DelayOrder(HoleIndex)
                        Simulation(SignatureIndex, PatternIndex, 2, CInt(DY + Timing(PatternIndex, HoleIndex) * NyquistStep)) = Simulation(SignatureIndex, PatternIndex, 2, CInt(DY + Timing(PatternIndex, HoleIndex) * NyquistStep)) + Signature(SignatureIndex, 2, DY + SignatureWindow_Left) * DelayOrder(HoleIndex)
                    Next DY
                Next HoleIndex

                ' Axes go into rows 1 to 3; row 0 is unused. After FFT returns, the same rows are
                ' copied back over Simulation, so the peak figures further down are taken from
                ' what FFT leaves in FFTDataArray.
                ReDim FFTDataArray(3, SimulationWindow)
                For LL = 0 To SimulationWindow
                    FFTDataArray(1, LL) = Simulation(SignatureIndex, PatternIndex, 0, LL)
                    FFTDataArray(2, LL) = Simulation(SignatureIndex, PatternIndex, 1, LL)
                    FFTDataArray(3, LL) = Simulation(SignatureIndex, PatternIndex, 2, LL) 'setup to process fft
                Next LL

                FFT(SimulationWindow)

                For LL = 0 To SimulationWindow
                    Simulation(SignatureIndex, PatternIndex, 0, LL) = FFTDataArray(1, LL)
                    Simulation(SignatureIndex, PatternIndex, 1, LL) = FFTDataArray(2, LL)
                    Simulation(SignatureIndex, PatternIndex, 2, LL) = FFTDataArray(3, LL)

                Next LL
                ' The pattern's FFT amplitude is the largest of the three per-axis Hzamp values
                ' set by the FFT call. The dominant frequency of each axis is taken from Hzmax.
                SimulationFFTAmplitude(SignatureIndex, PatternIndex) = Math.Max(Hzamp(1), Hzamp(2))

                SimulationFFTAmplitude(SignatureIndex, PatternIndex) = Math.Max(Hzamp(3), SimulationFFTAmplitude(SignatureIndex, PatternIndex))
                SimulationVSHz(SignatureIndex, PatternIndex) = SimulationVSHzTemp
                SimulationFFTHz(SignatureIndex, PatternIndex, 0) = Hzmax(1)
                SimulationFFTHz(SignatureIndex, PatternIndex, 1) = Hzmax(2)
                SimulationFFTHz(SignatureIndex, PatternIndex, 2) = Hzmax(3)


                ' Each axis copies the filter-band bins from FFTAnalysis into SimulationFFT and
                ' splits their sum around NT.
                For Axis = 0 To 2
                    ' Bin k stands for k times SampleRate / MaxFFTDuration Hz, so bins at or below
                    ' NT Hz go into LowBandSum and the rest into HighBandSum; with 0.25 Hz bins and NT at 40, bins
                    ' up to 160 count as low.
                    Dim FirstBin As Integer = (My.Settings.ABWFilterStart * MaxFFTDuration) / (SampleRate)
                    ' LastBin equals the upper bound given to SimulationFFT when it was allocated,
                    ' so the copy below cannot overrun it.
                    Dim LastBin As Integer = (My.Settings.ABWFilterEnd * MaxFFTDuration) / (SampleRate)
                    For FFTCounter = FirstBin To LastBin
                        SimulationFFT(SignatureIndex, PatternIndex, Axis, FFTCounter) = FFTAnalysis(Axis + 1, FFTCounter)
                        'Ensures nothing over NT (the mute high cutoff) gets put on HL's so the FFT's main value comes from raw numbers and not peaks from HL ratio.
                        If FFTCounter / (MaxFFTDuration / SampleRate) <= NT Then
                            LowBandSum = LowBandSum + SimulationFFT(SignatureIndex, PatternIndex, Axis, FFTCounter)
                        Else
                            HighBandSum = HighBandSum + SimulationFFT(SignatureIndex, PatternIndex, Axis, FFTCounter)

                        End If
                    Next
                    ' High to low spectral ratio per axis. If nothing falls at or below NT, LowBandSum is
                    ' 0 and Single division gives Infinity or NaN instead of an error. LowBandSum and HighBandSum
                    ' are then reset so each axis starts from zero.
                    SimulationHL(SignatureIndex, PatternIndex, Axis) = HighBandSum / LowBandSum
                    LowBandSum = 0
                    HighBandSum = 0
                Next

                ' The three per-axis ratios are combined as a vector length. For example, 3, 4 and
                ' 0 give 5.
                SimulationVSHL(SignatureIndex, PatternIndex) = Math.Sqrt(SimulationHL(SignatureIndex, PatternIndex, 0) ^ 2 + SimulationHL(SignatureIndex, PatternIndex, 1) ^ 2 + SimulationHL(SignatureIndex, PatternIndex, 2) ^ 2)

                ' A stop request clears every result array and IsSimulation and closes the dialog.
                ' By contrast, worker cancellation clears Simulation alone.
                If StopProcess = True Then
                    Simulation = Nothing
                    SimulationAmplitude = Nothing
                    SimulationPeakAmplitude = Nothing
                    SimulationMaximum = Nothing
                    SimulationPeakHL = Nothing
                    SimulationMaxHL = Nothing
                    SimulationVS = Nothing
                    SimulationVSHz = Nothing
                    SimulationVSHL = Nothing
                    SimulationFFT = Nothing
                    SimulationFFTAmplitude = Nothing
                    SimulationFFTHz = Nothing
                    SimulationHL = Nothing
                    IsSimulation = False
                    My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.Close())
                    Exit Sub
                End If

                ' The scan runs over every sample of the whole window. It keeps the largest
                ' absolute value per axis and the largest three-axis magnitude. For example,
                ' samples 3, 4 and 12 give ZS 13.
                For EA = 0 To UBound(Simulation, 4)
                    If Math.Abs(Simulation(SignatureIndex, PatternIndex, 0, EA)) > SimulationAmplitude(SignatureIndex, PatternIndex, 0) Then SimulationAmplitude(SignatureIndex, PatternIndex, 0) = Math.Abs(Simulation(SignatureIndex, PatternIndex, 0, EA))
                    If Math.Abs(Simulation(SignatureIndex, PatternIndex, 1, EA)) > SimulationAmplitude(SignatureIndex, PatternIndex, 1) Then SimulationAmplitude(SignatureIndex, PatternIndex, 1) = Math.Abs(Simulation(SignatureIndex, PatternIndex, 1, EA))
                    If Math.Abs(Simulation(SignatureIndex, PatternIndex, 2, EA)) > SimulationAmplitude(SignatureIndex, PatternIndex, 2) Then SimulationAmplitude(SignatureIndex, PatternIndex, 2) = Math.Abs(Simulation(SignatureIndex, PatternIndex, 2, EA))
                    ZS = (Math.Sqrt((Simulation(SignatureIndex, PatternIndex, 0, EA)) ^ 2 + (Simulation(SignatureIndex, PatternIndex, 1, EA)) ^ 2 + (Simulation(SignatureIndex, PatternIndex, 2, EA)) ^ 2))
                    SimulationVS(SignatureIndex, PatternIndex) = Math.Max(SimulationVS(SignatureIndex, PatternIndex), ZS)
                Next

                ' The per-pattern peak is the largest of the three axis peaks. SimulationMaximum
                ' and SimulationMaxHL then hold the running maximum over all patterns of the
                ' signature, starting from the zero set by ReDim.
                SimulationPeakAmplitude(SignatureIndex, PatternIndex) = Math.Max(SimulationAmplitude(SignatureIndex, PatternIndex, 0), SimulationAmplitude(SignatureIndex, PatternIndex, 1))
                SimulationPeakAmplitude(SignatureIndex, PatternIndex) = Math.Max(SimulationPeakAmplitude(SignatureIndex, PatternIndex), SimulationAmplitude(SignatureIndex, PatternIndex, 2))
                SimulationMaximum(SignatureIndex) = Math.Max(SimulationMaximum(SignatureIndex), SimulationPeakAmplitude(SignatureIndex, PatternIndex))
                SimulationPeakHL(SignatureIndex, PatternIndex) = Math.Max(SimulationHL(SignatureIndex, PatternIndex, 0), SimulationHL(SignatureIndex, PatternIndex, 1))
                SimulationPeakHL(SignatureIndex, PatternIndex) = Math.Max(SimulationPeakHL(SignatureIndex, PatternIndex), SimulationHL(SignatureIndex, PatternIndex, 2))
                SimulationMaxHL(SignatureIndex) = Math.Max(SimulationMaxHL(SignatureIndex), SimulationPeakHL(SignatureIndex, PatternIndex))

            Next
        Next
        ' Reached only when every signature and pattern has finished; the early exits for cancel
        ' and stop take other paths.
        IsSimulation = False

    End Sub
End Module
