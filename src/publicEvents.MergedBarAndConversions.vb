' Parses a binary merged BAR file into shared module arrays of timestamps and scaled readings with
' running peaks, and derives acceleration and displacement traces from the shared Wave velocity
' samples. LoadMergedBar walks the byte buffer record by record, detects each record's layout from
' a marker sequence, and appends readings to Bar_DateTime and Bar_Data while raising Bar_AirMb,
' Bar_Seis and Bar_VS. Acceleration and Displacement both write the shared Analysis array, track
' per-axis peaks in Xmax and XPeakPointer, round a plot scale into ConvertScale, estimate a
' frequency around each peak from nearby sign changes, and record the pass in Process_Type.
' Displacement fills FFTDataArray, calls FFT and reads its traces back from FFTDataArray
' afterwards.
Partial Module publicEvents
#Region "    Public Events and Variables "

    ''' <summary>
    ''' Results land in module-level variables rather than a return value; readings start at index
    ''' 1, and Counter runs on across every record so several records are joined into one series.
    ''' </summary>
    Public Sub LoadMergedBar(ByVal FilePath As String)
        'Read a Merged BAR File and created Stale variables
        ' A merged record's peaks and end time come from all its readings, so it is read whole
        ' even when only its summary is asked for.
        JustInformation = False
        'Reset Bar Values
        Bar_AirMb = 0
        Bar_Seis = 0
        Bar_VS = 0
        Bar_Samples = 0
        Bar_Data = Nothing
        Bar_DateTime = Nothing

        Dim ByteBuffer() As Byte
        Dim TransElapse As Long
        Dim DateTime2 As Date
        Dim I, J As Integer
        Dim Sensitivity As Integer
        TransElapse = 4
        Job_Number = ""

        'Open New File to be read
        ByteBuffer = My.Computer.FileSystem.ReadAllBytes(FilePath)

        'Initialize Variables
        ReDim Bar_DateTime(1000)
        ' Rows 1 and 2 hold the two scaled channels and row 0 the air value, which only V10
        ' records fill; both arrays start at 1000 entries and grow by 1000 as needed.
        ReDim Bar_Data(2, 1000)
        Counter = 0
        Dim Version As String = ""
        'Reset Pointers
        Bar_AirMb = 0
        Bar_Seis = 0
        Bar_VS = 0

        'Get Version number, checking for up to 1 record
        Do                                                ' Read Lines Until EOF
            ' Each pass scans forward from TransElapse, just past the previous record, for the
            ' next marker; when none is found the file is finished.
            Version = ""                                      ' Cycle Trough Bytes
            For I = TransElapse To UBound(ByteBuffer)                                   'Search for First Transaction Marker
                If ByteBuffer(I - 4) = 63 And ByteBuffer(I - 3) = 13 And ByteBuffer(I - 2) = 10 Then 'Look For Carriage return - Test For Version 9 BAR
                    Version = "V9"
                    I = I - 1
                    Exit For

                ElseIf ByteBuffer(I - 4) = 86 And ByteBuffer(I - 3) = 49 And ByteBuffer(I - 2) = 48 And ByteBuffer(I - 1) = 13 And ByteBuffer(I) = 10 Then ''Look For V10 - Test For Version 10 BAR
                    Version = "V10"
                    ' For V10 the header offsets are counted from seven bytes past the end of the
                    ' marker.
                    I = I + 7
                    Exit For
                End If

            Next I

            If Version = "" Then Exit Do

            If Version = "V9" Then
                ' Only a marker found within the first 100 bytes sets the job and BAR start times,
                ' so later records do not move them.
                If I < 100 Then
                    JobStartDateTime = CDate(Format(DateSerial(ByteBuffer(I + 2), ByteBuffer(I), ByteBuffer(I + 1)), "short date") & " " & Format(TimeSerial(ByteBuffer(I + 3), ByteBuffer(I + 4), 0), "HH:mm:ss"))
                    BarStartDateTime = JobStartDateTime
                End If
                ' Header bytes hold month, day, year, hour and minute in that order; the end time
                ' follows in the same layout five bytes later.
                DateTime2 = CDate(Format(DateSerial(ByteBuffer(I + 2), ByteBuffer(I), ByteBuffer(I + 1)), "short date") & " " & Format(TimeSerial(ByteBuffer(I + 3), ByteBuffer(I + 4), 0), "HH:mm:ss"))

                ' Overwritten by every V9 record and replaced after the loop by the last reading's
                ' timestamp.
                JobEndDateTime = CDate(Format(DateSerial(ByteBuffer(I + 7), ByteBuffer(I + 5), ByteBuffer(I + 6)), "short date") & " " & Format(TimeSerial(ByteBuffer(I + 8), ByteBuffer(I + 9), 0), "HH:mm:ss"))
                BarEndDateTime = JobEndDateTime

                ' Bit 0 is tested first, so a byte with both low bits set gives a factor of 2, not
                ' 4.
                If (1 And ByteBuffer(I + 10)) Then                                      'Bit 1
                    Sensitivity = 2
                ElseIf (2 And ByteBuffer(I + 10)) Then                                  'Bit 2
                    Sensitivity = 4
                Else
                    Sensitivity = 1
                End If
                ' A byte value not listed leaves SeisMult at whatever it already held from an
                ' earlier record or call.
                Select Case ByteBuffer(I + 11)
                    Case &H0
                        SeisMult = 1
                    Case &H20
                        SeisMult = 0.5
                    Case &H40
                        SeisMult = 0.25
                    Case &H60
                        SeisMult = 0.125
                    Case &H80
                        SeisMult = 0.0625
                End Select

                ' Two header bytes read high byte first, so 0x01 and 0x2C give 300.
                SN = 256 * ByteBuffer(I + 16) + ByteBuffer(I + 17)
                If JustInformation = True Then Exit Sub

                ' Read Data
                J = I + 17
                ' Each V9 reading uses the bytes at J+1 to J+10; the loop stops at the next
                ' record's marker, leaving TransElapse on it for the outer search, or when fewer
                ' than four bytes remain.
                Do
                    If J + 3 < UBound(ByteBuffer) Then
                        If ByteBuffer(J + 1) = 13 And ByteBuffer(J + 2) = 10 And ByteBuffer(J + 3) = 63 Then
                            TransElapse = J + 3
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                    Counter = Counter + 1
                    ' Both arrays grow by 1000 together so they keep the same length; Preserve can
                    ' only change the last dimension, which is why Bar_Data grows on its second
                    ' index.
                    If Counter > UBound(Bar_DateTime) Then
                        ReDim Preserve Bar_Data(2, UBound(Bar_DateTime) + 1000)
                        ReDim Preserve Bar_DateTime(UBound(Bar_DateTime) + 1000)
                    End If

                    ' Here the order is year, month, day, then hour, minute and second, unlike the
                    ' month-first header layout.
                    Bar_DateTime(Counter) = Format(DateSerial(ByteBuffer(J + 1), ByteBuffer(J + 2), ByteBuffer(J + 3)), "short date") & " " & Format(TimeSerial(ByteBuffer(J + 4), ByteBuffer(J + 5), ByteBuffer(J + 6)), "HH:mm:ss")

                    If My.Settings.Units = Unit.English Then
                        ' Counts are big-endian 16-bit values; 300 counts with Sensitivity 2 and
                        ' SeisMult 0.5 give 2*300*0.5/100 = 3, and the metric branch gives 25.4
                        ' times that, 76.2.
                        Bar_Data(1, Counter) = Sensitivity * (256.0 * ByteBuffer(J + 7) + ByteBuffer(J + 8)) * SeisMult / 100          'Cal For Unit Number and format display
                        Bar_Data(2, Counter) = Sensitivity * (256.0 * ByteBuffer(J + 9) + ByteBuffer(J + 10)) * SeisMult / 100          'Cal For Unit Number and format display
                    Else
                        Bar_Data(1, Counter) = 25.4 * Sensitivity * (256 * ByteBuffer(J + 7) + ByteBuffer(J + 8)) * SeisMult / 100          'Cal For Unit Number and format display
                        Bar_Data(2, Counter) = 25.4 * Sensitivity * (256 * ByteBuffer(J + 9) + ByteBuffer(J + 10)) * SeisMult / 100          'Cal For Unit Number and format display
                    End If

                    'Set Bar High Value 
                    If Bar_Data(1, Counter) > Bar_Seis Then Bar_Seis = Bar_Data(1, Counter)
                    If Bar_Data(2, Counter) > Bar_VS Then Bar_VS = Bar_Data(2, Counter)
                    ' Moves on by one whole 10-byte reading, since this loop's offsets start at
                    ' J+1.
                    J = J + 10
                Loop
                ' If UBound(ByteBuffer) - J < 10 then - assume that we are not going to find 
                'another record so we can get out of the LOOP and finish processing this file
                If (UBound(ByteBuffer) - J) < 10 Then Exit Do
            ElseIf Version = "V10" Then
                If I < 100 Then
                    ' V10 headers hold month, day and year at offsets 4 to 6 and hour and minute
                    ' at 7 and 8.
                    JobStartDateTime = CDate(Format(DateSerial(ByteBuffer(I + 6), ByteBuffer(I + 4), ByteBuffer(I + 5)), "short date") & " " & Format(TimeSerial(ByteBuffer(I + 7), ByteBuffer(I + 8), 0), "HH:mm:ss"))
                    BarStartDateTime = JobStartDateTime
                End If

                ' DateTime2 is the base that each V10 reading's timestamp is counted from.
                DateTime2 = CDate(Format(DateSerial(ByteBuffer(I + 6), ByteBuffer(I + 4), ByteBuffer(I + 5)), "short date") & " " & Format(TimeSerial(ByteBuffer(I + 7), ByteBuffer(I + 8), 0), "HH:mm:ss"))

                'Air Multiplier
                If ByteBuffer(I + 35) < 128 Then
                    ' The top bit of header byte 35 picks the air factor: below 128 uses 2,
                    ' otherwise 4, so a 16-bit value of 150 gives 3.0 or 6.0; the header value can
                    ' only raise Bar_AirMb.
                    Bar_AirMb = Math.Max(Bar_AirMb, ((2 * (256.0 * ByteBuffer(I + 17) + ByteBuffer(I + 18))) / 100))
                Else
                    Bar_AirMb = Math.Max(Bar_AirMb, ((4 * (256.0 * ByteBuffer(I + 17) + ByteBuffer(I + 18))) / 100))
                End If

                'Seis Multiplier
                If (1 And ByteBuffer(I + 35)) Then                                      'Bit 1
                    Sensitivity = 2
                ElseIf (2 And ByteBuffer(I + 35)) Then                                  'Bit 2
                    Sensitivity = 4
                Else
                    Sensitivity = 1
                End If

                Select Case ByteBuffer(I + 36)
                    Case &H0
                        SeisMult = 1
                    Case &H20
                        SeisMult = 0.5
                    Case &H40
                        SeisMult = 0.25
                    Case &H60
                        SeisMult = 0.125
                    Case &H80
                        SeisMult = 0.0625
                End Select

                ' Readings are spaced 6 * Bar_Interval seconds apart, so a byte of 3 gives 180 s
                ' and a byte of 0, replaced by 1, gives 6 s.
                Bar_Interval = 10 * ByteBuffer(I + 37)
                If Bar_Interval = 0 Then Bar_Interval = 1
                SN = 256 * ByteBuffer(I + 44) + ByteBuffer(I + 45)
                ' Here Bar_Samples is this record's reading count and bounds the loop below; after
                ' the outer loop it is replaced by the total over all records.
                Bar_Samples = 256 * ByteBuffer(I + 46) + ByteBuffer(I + 47)
                If JustInformation = True Then Exit Sub

                Dim Secs As Long

                Dim Count As Integer = 0
                'Set First Element of DateTime array
                Bar_DateTime(0) = JobStartDateTime

                ' Read Array
                For J = I + 50 To I + 50 + (Bar_Samples - 1) * 5 Step 5
                    ' Count restarts for each record and times its readings, while Counter indexes
                    ' the shared arrays across records.
                    Count = Count + 1
                    Counter = Counter + 1
                    If Counter > UBound(Bar_DateTime) Then
                        ReDim Preserve Bar_Data(2, UBound(Bar_DateTime) + 1000)
                        ReDim Preserve Bar_DateTime(UBound(Bar_DateTime) + 1000)
                    End If

                    ' The first reading is stamped one interval after DateTime2, not at it.
                    Secs = Count * 6.0 * Bar_Interval
                    Bar_DateTime(Counter) = DateAdd("s", Secs, DateTime2)

                    ' Each reading is 5 bytes: one air byte scaled by the same top-bit rule as the
                    ' header, then two 16-bit channels.
                    If ByteBuffer(I + 35) < 128 Then
                        Bar_Data(0, Counter) = ((2 * ByteBuffer(J)) / 100)
                    Else
                        Bar_Data(0, Counter) = ((4 * ByteBuffer(J)) / 100)
                    End If


                    If My.Settings.Units = Unit.English Then
                        Bar_Data(1, Counter) = Sensitivity * (256.0 * ByteBuffer(J + 1) + ByteBuffer(J + 2)) * SeisMult / 100          'Cal For Unit Number and format display
                        Bar_Data(2, Counter) = Sensitivity * (256.0 * ByteBuffer(J + 3) + ByteBuffer(J + 4)) * SeisMult / 100          'Cal For Unit Number and format display
                    Else
                        Bar_Data(1, Counter) = 25.4 * Sensitivity * (256 * ByteBuffer(J + 1) + ByteBuffer(J + 2)) * SeisMult / 100          'Cal For Unit Number and format display
                        Bar_Data(2, Counter) = 25.4 * Sensitivity * (256 * ByteBuffer(J + 3) + ByteBuffer(J + 4)) * SeisMult / 100          'Cal For Unit Number and format display
                    End If

                    ' Peaks are kept in display units because they are taken from the already
                    ' scaled values.
                    If Bar_Data(0, Counter) > Bar_AirMb Then Bar_AirMb = Bar_Data(0, Counter)
                    If Bar_Data(1, Counter) > Bar_Seis Then Bar_Seis = Bar_Data(1, Counter)
                    If Bar_Data(2, Counter) > Bar_VS Then Bar_VS = Bar_Data(2, Counter)

                Next J
                ' After Next, J is one step past the last reading, so the next marker search
                ' starts just beyond this record's data.
                TransElapse = J
            End If
        Loop

        ' Dump File
        JobEndDateTime = Bar_DateTime(Counter)
        ' The end time is the last stored reading's timestamp; with no records Counter is 0 and
        ' this reads index 0.
        BarEndDateTime = JobEndDateTime

        Bar_Samples = Counter

        ' Trims the 1000-step growth so the upper bound equals the reading count.
        ReDim Preserve Bar_Data(2, Counter)
        ReDim Preserve Bar_DateTime(Counter)

    End Sub

    ''' <summary>
    ''' Differentiates the Wave velocity traces into acceleration in the units chosen by the
    ''' AccelerationUnits and Units settings, filling Analysis rows 1 to 3 per axis and row 4 with
    ''' the vector sum, summing squared values into Arias, and finding each axis's peak and
    ''' frequency.
    ''' </summary>
    Public Sub Acceleration()
        'sub to convert Velocity to acceleration
        Dim I, Axis As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        ' Analysis is sized to the full Wave length so it stays indexed by sample number.
        ReDim Analysis(4, (UBound(Wave, 2)))
        Arias(1) = 0
        Arias(2) = 0
        Arias(3) = 0
        Xmax(0) = 0
        Xmax(1) = 0
        Xmax(2) = 0
        Xmax(3) = 0
        Xmax(4) = 0

        Dim dt As Single
        dt = 1 / SampleRate

        Dim ConvertMult As Single
        ' 386.4 is standard gravity in inches per second squared; metric velocities are also
        ' divided by 25.4, putting them in inches first.
        If My.Settings.AccelerationUnits = 0 And My.Settings.Units = Unit.English Then            'g
            ConvertMult = (1 / 386.4)                                          ' Convert to g's
        ElseIf My.Settings.AccelerationUnits = 0 And My.Settings.Units = Unit.Metric Then        'g
            ConvertMult = (1 / (386.4 * 25.4))                                 ' Convert to g's
        ElseIf My.Settings.AccelerationUnits = 1 And My.Settings.Units = Unit.English Then         'inches/sec2
            ConvertMult = 1
        ElseIf My.Settings.AccelerationUnits = 1 And My.Settings.Units = Unit.Metric Then         'inches/sec2
            ConvertMult = 1 / 25.4
        ElseIf My.Settings.AccelerationUnits = 2 And My.Settings.Units = Unit.English Then         'mm/sec2
            ConvertMult = 25.4
        Else
            ConvertMult = 1
        End If


        For I = Window_Left + 1 To Window_Right - 1

            ' Samples below index 512 are skipped unless pre-trigger data is included, staying
            ' zero and out of Arias and the peaks.
            If My.Settings.IncludePreTrigger Or I >= 512 Then                       'Check for trigger
                If I = DisplayedWindowLeft Then
                    ' At the left display edge there is no earlier sample, so a one-sided
                    ' difference is used, and only when both axis-1 velocities exceed 0.02 in
                    ' size; otherwise the point stays zero.
                    If (Math.Abs(Wave(1, I + 1)) > 0.02) And (Math.Abs(Wave(1, I)) > 0.02) Then
                        Analysis(1, I) = ConvertMult * (Wave(1, I + 1) - Wave(1, I)) / (2 * dt)
                        Analysis(2, I) = ConvertMult * (Wave(2, I + 1) - Wave(2, I)) / (2 * dt)
                        Analysis(3, I) = ConvertMult * (Wave(3, I + 1) - Wave(3, I)) / (2 * dt)
                    End If
                ElseIf I = DisplayedWindowRight Then
                    Analysis(1, I) = ConvertMult * Analysis(1, I - 1)
                    Analysis(2, I) = ConvertMult * Analysis(2, I - 1)
                    Analysis(3, I) = ConvertMult * Analysis(3, I - 1)
                Else
                    ' Central difference (v[I+1] - v[I-1]) / (2 dt); with dt = 1/1024 a change of
                    ' 0.04 gives 0.04 * 512 = 20.48 before ConvertMult.
                    Analysis(1, I) = ConvertMult * (Wave(1, I + 1) - Wave(1, I - 1)) / (2 * dt)
                    Analysis(2, I) = ConvertMult * (Wave(2, I + 1) - Wave(2, I - 1)) / (2 * dt)
                    Analysis(3, I) = ConvertMult * (Wave(3, I + 1) - Wave(3, I - 1)) / (2 * dt)
                End If

                ' Arias holds only raw sums of squares; no dt or other factor is applied here.
                Arias(1) += Analysis(1, I) ^ 2
                Arias(2) += Analysis(2, I) ^ 2
                Arias(3) += Analysis(3, I) ^ 2

                Analysis(4, I) = Math.Sqrt(Analysis(1, I) ^ 2 + Analysis(2, I) ^ 2 + Analysis(3, I) ^ 2)

                ' Ties keep the earlier sample, since only a strictly larger magnitude moves the
                ' pointer.
                If Math.Abs(Analysis(1, I)) > Xmax(1) Then
                    Xmax(1) = Math.Abs(Analysis(1, I))
                    XPeakPointer(1) = I
                End If
                If Math.Abs(Analysis(2, I)) > Xmax(2) Then
                    Xmax(2) = Math.Abs(Analysis(2, I))
                    XPeakPointer(2) = I
                End If
                If Math.Abs(Analysis(3, I)) > Xmax(3) Then
                    Xmax(3) = Math.Abs(Analysis(3, I))
                    XPeakPointer(3) = I
                End If
                If Analysis(4, I) > Xmax(4) Then
                    Xmax(4) = Analysis(4, I)
                    XPeakPointer(4) = I
                End If
            End If

        Next I

        ' Find MAX 
        If Xmax(1) > Xmax(2) Then
            ConvertScale = Xmax(1)
        Else
            ConvertScale = Xmax(2)
        End If

        ' ConvertScale is the largest single-axis peak; the vector sum in Xmax(4) does not take
        ' part.
        If Xmax(3) > ConvertScale Then ConvertScale = Xmax(3)

        If My.Settings.IncludeOtherPeaks Then
            PeakAcceleration = ConvertScale
        End If

        ' Rounds up to the next 0.002 step: 0.0137 gives Int(6.85) = 6, plus one, so 0.014.
        ConvertScale = (Int(ConvertScale / 0.002) + 1) * 0.002

        ' Get Frequency at Peaks
        For Axis = 1 To 3
            X1 = 0
            X2 = 0
            ' Walks back from the peak to the nearest sign change; X1 is the sample before it and
            ' stays 0 if none is found.
            For I = XPeakPointer(Axis) To 1 Step -1
                If Math.Sign(Analysis(Axis, I)) <> Math.Sign(Analysis(Axis, I - 1)) Then
                    X1 = I - 1
                    Exit For
                End If
            Next I

            ' Walks forward to the next sign change; if none is found X2 stays 0 and the frequency
            ' becomes 0.
            For I = XPeakPointer(Axis) To DisplayedWindowRight
                If Math.Sign(Analysis(Axis, I)) <> Math.Sign(Analysis(Axis, I + 1)) Then
                    X2 = I + 1
                    Exit For
                End If
            Next I

            ' X1 to X2 spans about half a cycle, so with SampleRate 1024, X1 100 and X2 120 the
            ' result is 1024/40 = 25.6 Hz.
            If X2 - X1 > 0 Then XmaxHz(Axis) = SampleRate / (2 * (X2 - X1)) Else XmaxHz(Axis) = 0
        Next Axis

        ' Values of 100 and above mark a trace already processed, and that marker is kept.
        If Process_Type < 100 Then
            Process_Type = 4    ' Accel
        Else
            Process_Type = 104
        End If
    End Sub

    ''' <summary>
    ''' Integrates the Wave velocity traces over the displayed window into displacement, passes them
    ''' to FFT through FFTDataArray, then places the returned traces at their sample positions in
    ''' Analysis and finds peaks, a rounded ConvertScale and peak frequencies.
    ''' </summary>
    Public Sub Displacement()
        Dim I, Cnt, Axis As Integer
        Dim X1, X2 As Integer

        ' Analysis is indexed here from 0 at DisplayedWindowLeft, not by sample number.
        DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
        ReDim Analysis(4, DisplayedWindowWidth)

        Dim Denom As Single
        ' Each step (a + 4(a+b)/2 + b) / (6 * SampleRate) equals (a+b)/(2 * SampleRate), the
        ' trapezoid area; a 0.1, b 0.3 and SampleRate 1024 add 1.2/6144, about 0.000195.
        Denom = SampleRate * 6

        Dim RadialTotal As Single
        Dim VerticalTotal As Single
        Dim TransverseTotal As Single
        'Trap trigger
        Cnt = 0
        StartDisplacement = DisplayedWindowLeft
        Cnt = 0
        EndDisplacement = DisplayedWindowRight
        RadialTotal = 0
        VerticalTotal = 0
        TransverseTotal = 0

        ' Skipped pre-trigger samples leave the running totals unchanged and zeros in Analysis.
        For I = DisplayedWindowLeft + 1 To DisplayedWindowRight - 1
            If My.Settings.IncludePreTrigger Or I >= 512 Then     ' Force Displaying all Data Is CheckBoxShowPreTrigger checked or Data Index is >= 512, indicating a trigger

                RadialTotal = RadialTotal + ((Wave(1, I - 1) + 4 * (Wave(1, I - 1) + Wave(1, I)) / 2) + Wave(1, I)) / Denom
                Analysis(1, I - DisplayedWindowLeft) = RadialTotal

                VerticalTotal = VerticalTotal + ((Wave(2, I - 1) + 4 * (Wave(2, I - 1) + Wave(2, I)) / 2) + Wave(2, I)) / Denom
                Analysis(2, I - DisplayedWindowLeft) = VerticalTotal

                TransverseTotal = TransverseTotal + ((Wave(3, I - 1) + 4 * (Wave(3, I - 1) + Wave(3, I)) / 2) + Wave(3, I)) / Denom
                Analysis(3, I - DisplayedWindowLeft) = TransverseTotal

            End If
        Next I

        ReDim FFTDataArray(4, DisplayedWindowWidth)

        For I = 0 To DisplayedWindowWidth                               'Copy displaced data into bins for FFT
            FFTDataArray(1, I) = Analysis(1, I)
            FFTDataArray(2, I) = Analysis(2, I)
            FFTDataArray(3, I) = Analysis(3, I)
        Next I

        ' Process_Type is set before FFT is called: 3 on a first pass, 103 or 203 when the trace
        ' was processed before.
        If Process_Type < 100 Then                                      'Do a normal displacement pass to set up for FFT processing
            Process_Type = 3
        ElseIf Process_Type < 200 Then
            Process_Type = 103                                        ' Already been through once, DON'T display current peak - notate that it is HP filtered 
        Else
            Process_Type = 203                                        ' Disp - 203 (Already been through once)
        End If
        FFT(DisplayedWindowWidth)

        ' Don't want this if I filter
        ReDim Analysis(4, UBound(Wave, 2))
        Xmax(1) = 0
        Xmax(2) = 0
        Xmax(3) = 0
        Xmax(4) = 0

        ' Maps window index 0 back to StartDisplacement so Analysis is again indexed by sample
        ' number; this loop includes both window ends.
        For I = StartDisplacement To EndDisplacement
            Analysis(1, I) = FFTDataArray(1, I - StartDisplacement)
            Analysis(2, I) = FFTDataArray(2, I - StartDisplacement)
            Analysis(3, I) = FFTDataArray(3, I - StartDisplacement)
            Analysis(4, I) = Math.Sqrt(Analysis(1, I) ^ 2 + Analysis(2, I) ^ 2 + Analysis(3, I) ^ 2)
            If Math.Abs(Analysis(1, I)) > Xmax(1) Then
                Xmax(1) = Math.Abs(Analysis(1, I))
                XPeakPointer(1) = I
            End If

            If Math.Abs(Analysis(2, I)) > Xmax(2) Then
                Xmax(2) = Math.Abs(Analysis(2, I))
                XPeakPointer(2) = I
            End If
            If Math.Abs(Analysis(3, I)) > Xmax(3) Then
                Xmax(3) = Math.Abs(Analysis(3, I))
                XPeakPointer(3) = I
            End If
            If Analysis(4, I) > Xmax(4) Then
                Xmax(4) = Analysis(4, I)
                XPeakPointer(4) = I
            End If
        Next I

        ' Find MAX 
        If Xmax(1) > Xmax(2) Then
            ConvertScale = Xmax(1)
        Else
            ConvertScale = Xmax(2)
        End If

        If Xmax(3) > ConvertScale Then ConvertScale = Xmax(3)

        ' Same rounding as in Acceleration on a 0.0002 step, so 0.00137 becomes 0.0014.
        ConvertScale = (Int(ConvertScale / 0.0002) + 1) * 0.0002

        ' Get Frequency at Peaks
        For Axis = 1 To 3
            X1 = 0
            X2 = 0
            For I = XPeakPointer(Axis) To 1 Step -1
                If Math.Sign(Analysis(Axis, I)) <> Math.Sign(Analysis(Axis, I - 1)) Then
                    X1 = I - 1
                    Exit For
                End If
            Next I

            For I = XPeakPointer(Axis) To DisplayedWindowRight
                If Math.Sign(Analysis(Axis, I)) <> Math.Sign(Analysis(Axis, I + 1)) Then
                    X2 = I + 1
                    Exit For
                End If
            Next I

            If X2 - X1 > 0 Then XmaxHz(Axis) = SampleRate / (2 * (X2 - X1)) Else XmaxHz(Axis) = 0
        Next Axis

        If My.Settings.IncludeOtherPeaks Then
            ' Unlike PeakAcceleration, PeakDisplacement receives the rounded scale value.
            PeakDisplacement = ConvertScale
        End If
    End Sub


#End Region

End Module
