' Writes a bar-graph report to a text file and builds blast-timing scenarios for simulation.
' SaveBarGraphData overwrites the file with a header block. It then appends one section each for
' the enabled acoustic, seismic and vector-sum channels, reusing the shared TextFile buffer,
' writing it out about every tenth of the samples and stepping ProgressDialog. ProcessTiming runs
' on a BackgroundWorker thread. It counts every hole, row and deck delay combination, sizes Timing
' and the three delay arrays to match, fills in each charge's firing time and hands the largest
' time to ProcessSimulations, with every dialog change sent to the first open form through Invoke.
Imports System.IO.MemoryStream
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Partial Module publicEvents

    ''' <summary>
    ''' The header is written first with append off, so it starts a new file; every later write
    ''' appends, and each data row gives the peak of one BarSkipSamples-wide window of samples.
    ''' </summary>
    Public Sub SaveBarGraphData(ByVal MyPath As String)
        'Exports the summary report to  textfile
        Dim ThresholdCnv, SampleValue As Single
        Dim StdMetric As String
        Dim x, S As Long
        Dim N As Integer
        Dim MySampleTime As Date

        ' Expresses BarAirThreshold in millibars for the chosen AirUnits: 0 is decibels against 20
        ' µPa (2e-7 mb), so 120 gives 2e-7 × 10^6 = 0.2 mb; 1 is already millibars; 2 is psi at
        ' 0.0145 psi per mb; anything else is pascals at 100 Pa per mb.
        If My.Settings.AirUnits = 0 Then
            ThresholdCnv = ((2 * 10 ^ -5) / 100) * (10 ^ (BarAirThreshold / 20))
        ElseIf My.Settings.AirUnits = 1 Then
            ThresholdCnv = BarAirThreshold
        ElseIf My.Settings.AirUnits = 2 Then
            ThresholdCnv = BarAirThreshold / 0.0145
        Else
            ThresholdCnv = BarAirThreshold / 100
        End If

        TextFile = TextFile & RecordHeadings & vbNewLine
        TextFile = TextFile & "Record: " & Current_Waveform & vbNewLine
        TextFile = TextFile & "Number: " & Job_Number & vbNewLine
        TextFile = TextFile & "Job Range: " & Format(JobStartDateTime, "yyyy/MM/dd HH:mm:ss") & " - " & Format(JobEndDateTime, "yyyy/MM/dd HH:mm:ss") & vbNewLine

        If My.Settings.ShowBarAcoustic = True Then
            ' BarPeakPointer holds the peak times for the acoustic, seismic and vector-sum
            ' channels at indexes 0, 1 and 2, and the range peaks use the same order in
            ' BarPeakPointerRange.
            TextFile += GetAcousticValues("Bar") + " (" + Format(BarPeakPointer(0), "yyyy/MM/dd HH:mm:ss") + ")" + vbNewLine
        End If
        If My.Settings.ShowBarSeismic = True Then
            TextFile = TextFile & "Seismic: " & Format(Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointer(1), "yyyy/MM/dd HH:mm:ss") & ")" + vbNewLine
        End If
        If My.Settings.ShowBarVS = True Then
            TextFile = TextFile & "Vector Sum: " & Format(Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointer(2), "yyyy/MM/dd HH:mm:ss") & ")" + vbNewLine
        End If
        TextFile = TextFile & "Serial Number: " & SN & vbNewLine
        ' DateDiff counts whole minutes, so 90 minutes prints as 1.50 Hours and any seconds are
        ' dropped.
        TextFile = TextFile & "Duration: " & Format(DateDiff("n", BarStartDateTime, BarEndDateTime) / 60, "0.00") & " Hours" & vbNewLine

        TextFile = TextFile & "Voltage: " & Format(Bar_Battery_Start, "0.0") & " - " & Format(Bar_Battery_End, "0.0") & " Volts" & vbNewLine & vbNewLine

        TextFile = TextFile & "Report Data Range: " & Format(BarStartDateTime, "yyyy/MM/dd HH:mm:ss") & " - " & Format(BarEndDateTime, "yyyy/MM/dd HH:mm:ss") & vbNewLine
        TextFile = TextFile & "Report Every " & BarSkipSamples & " Samples" & vbNewLine
        TextFile = TextFile & "Acoustic Threshold: " & BarAirThreshold & vbNewLine
        TextFile = TextFile & "Seismic Threshold: " & BarSeisThreshold & vbNewLine

        If My.Settings.ShowBarAcoustic = True Then
            TextFile += "Peak Acoustic in Range: "
            If BarRangeMaxAir > 0 Then
                If My.Settings.ShowDB = True Then
                    ' Converts millibars to decibels against 2e-7 mb; for example 0.2 mb gives 20
                    ' × log10(10^6) = 120 dBL.
                    TextFile += Format(20 * Math.Log10((BarRangeMaxAir / 0.0000002)), "0") + " dBL  "
                End If
                If My.Settings.ShowMb = True Then
                    TextFile += Format(BarRangeMaxAir, "0.00") + " Mb  "
                End If
                If My.Settings.ShowPSI = True Then
                    TextFile += Format(0.0145 * BarRangeMaxAir, "0.0000") + " psi  " '1 kPa = 0.0145038 pounds per square inch (psi)
                End If
                If My.Settings.ShowkPa = True Then
                    TextFile += Format(100 * BarRangeMaxAir, "0") + " Pa" '1 Mb = 100 Pa
                End If
                TextFile += " (" + Format(BarPeakPointerRange(0), "yyyy/MM/dd HH:mm:ss") + ")"
            Else

                ' With no positive peak in range, a fixed "below" figure is printed for each
                ' enabled unit instead of a measured value and time.
                If My.Settings.ShowDB = True Then
                    TextFile += "<100 dBL  "
                End If
                If My.Settings.ShowMb = True Then
                    TextFile += "<0.02 Mb  "
                End If
                If My.Settings.ShowPSI = True Then
                    TextFile += "<0.0003 psi  " '1 kPa = 0.0145038 pounds per square inch (psi)
                End If
                If My.Settings.ShowkPa = True Then
                    TextFile += "<2 Pa" '1 Mb = 100 Pa
                End If

            End If
        End If
        TextFile += vbNewLine
        If My.Settings.ShowBarSeismic = True Then
            TextFile = TextFile & "Peak Seismic in Range: " & Format(BarRangeMaxSeismic, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointerRange(1), "yyyy/MM/dd HH:mm:ss") + ")" + vbNewLine
        End If
        If My.Settings.ShowBarVS = True Then
            TextFile = TextFile & "Peak Vector Sum in Range: " & Format(BarRangeMaxVS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointerRange(2), "yyyy/MM/dd HH:mm:ss") + ")" + vbNewLine
        End If

        ' Append is False here, so this call replaces any existing file at MyPath.
        My.Computer.FileSystem.WriteAllText(MyPath, TextFile, False)

        StdMetric = My.Settings.UnitsFormat
        ' N is the progress offset: each channel section adds up to 100 on top of the value left
        ' by the section before it.
        N = 0
        ProgressDialog.ProgressBar1.Value = 0

        If My.Settings.ShowBarAcoustic = True Then
            TextFile = "Sample Date and Time, "
            Select Case My.Settings.AirUnits
                Case 0
                    TextFile = TextFile & "   Acoustic (dBL)" & vbNewLine
                Case 1
                    TextFile = TextFile & "   Acoustic (Mb)" & vbNewLine
                Case 2
                    TextFile = TextFile & "   Acoustic (psi)" & vbNewLine
                Case 3
                    TextFile = TextFile & "   Acoustic (Pa)" & vbNewLine
            End Select
            ' A zero step would make the For loop never advance, so it is raised to 1.
            If BarSkipSamples = 0 Then BarSkipSamples = 1
            For x = 1 To Bar_Samples Step BarSkipSamples
                ' The buffer is written out when x is a multiple of a tenth of Bar_Samples;
                ' Math.Max keeps the divisor at least 1 because CInt rounds small counts, such as
                ' 5 / 10, down to 0. Since x moves by BarSkipSamples, this only triggers when x
                ' lands on such a multiple.
                If (x Mod Math.Max(1, CInt(Bar_Samples / 10))) = 0 Then
                    ProgressDialog.ProgressBar1.Value = N + 100 * x / Bar_Samples
                    My.Application.DoEvents()
                    ' Appends the rows built so far and empties the buffer, so memory stays
                    ' bounded for long records.
                    My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
                    TextFile = ""
                End If
                ' Only windows whose first sample lies inside the report range are written. The
                ' window x to x + BarSkipSamples − 1 reports its largest value and that sample's
                ' time; with a step of 3, x = 1 covers samples 1 to 3. The strict > keeps the
                ' earliest time when values tie.
                If Bar_DateTime(x) >= BarStartDateTime And Bar_DateTime(x) <= BarEndDateTime Then
                    SampleValue = Bar_Data(0, x)
                    MySampleTime = Bar_DateTime(x)
                    For S = x + 1 To x + (BarSkipSamples - 1)
                        ' The last window can run past Bar_Samples, so indexes beyond it are
                        ' skipped.
                        If S <= Bar_Samples Then
                            If Bar_Data(0, S) > SampleValue Then
                                SampleValue = Bar_Data(0, S)
                                MySampleTime = Bar_DateTime(S)
                            End If
                        End If
                    Next
                    TextFile = TextFile & Format(MySampleTime, "yyyy/MM/dd HH:mm:ss") & ", "
                    ' Values of zero or below are written as 0, which also keeps the decibel case
                    ' from taking the logarithm of a non-positive number.
                    If SampleValue > 0 Then
                        Select Case My.Settings.AirUnits
                            Case 0
                                TextFile = TextFile & Format(20 * Math.Log10(SampleValue / 0.0000002), "0")
                            Case 1
                                TextFile = TextFile & Format(SampleValue, "0.00")
                            Case 2
                                TextFile = TextFile & Format(0.0145 * SampleValue, "0.0000")
                            Case 3
                                TextFile = TextFile & Format(100 * SampleValue, "0")
                        End Select
                    Else
                        TextFile = TextFile + "0"
                    End If

                    TextFile = TextFile & vbNewLine
                End If
            Next
            My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
            ' Starting the next section's buffer with a newline leaves a blank line between
            ' sections in the file.
            TextFile = vbNewLine
        End If
        ' Carries the acoustic section's progress forward, so the seismic pass continues the bar
        ' rather than restarting it.
        N = ProgressDialog.ProgressBar1.Value
        If My.Settings.ShowBarSeismic = True Then
            TextFile = TextFile & "Sample Date and Time, Seismic (" & My.Settings.UnitsLabel & ")" & vbNewLine
            If BarSkipSamples = 0 Then BarSkipSamples = 1
            For x = 1 To Bar_Samples Step BarSkipSamples
                If (x Mod Math.Max(1, CInt(Bar_Samples / 10))) = 0 Then
                    ProgressDialog.ProgressBar1.Value = N + 100 * x / Bar_Samples
                    My.Application.DoEvents()
                    My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
                    TextFile = ""
                End If
                If Bar_DateTime(x) >= BarStartDateTime And Bar_DateTime(x) <= BarEndDateTime Then
                    SampleValue = Bar_Data(1, x)
                    MySampleTime = Bar_DateTime(x)
                    For S = x + 1 To x + (BarSkipSamples - 1)
                        If S <= Bar_Samples Then
                            If Bar_Data(1, S) > SampleValue Then
                                SampleValue = Bar_Data(1, S)
                                MySampleTime = Bar_DateTime(S)
                            End If
                        End If
                    Next
                    ' Seismic and vector-sum values use the configured UnitsFormat and UnitsLabel,
                    ' with no unit conversion.
                    TextFile = TextFile & Format(MySampleTime, "yyyy/MM/dd HH:mm:ss") & ", " & Format(SampleValue, StdMetric) & vbNewLine
                End If
            Next
            My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
            TextFile = vbNewLine
        End If

        N = ProgressDialog.ProgressBar1.Value
        If My.Settings.ShowBarVS = True Then
            TextFile = TextFile & "Sample Date and Time, Vector Sum (" & My.Settings.UnitsLabel & ")" & vbNewLine
            If BarSkipSamples = 0 Then BarSkipSamples = 1
            For x = 1 To Bar_Samples Step BarSkipSamples
                If (x Mod Math.Max(1, CInt(Bar_Samples / 10))) = 0 Then
                    ProgressDialog.ProgressBar1.Value = N + 100 * x / Bar_Samples
                    My.Application.DoEvents()
                    My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
                    TextFile = ""
                End If
                If Bar_DateTime(x) >= BarStartDateTime And Bar_DateTime(x) <= BarEndDateTime Then
                    SampleValue = Bar_Data(2, x)
                    MySampleTime = Bar_DateTime(x)
                    For S = x + 1 To x + (BarSkipSamples - 1)
                        If S <= Bar_Samples Then
                            If Bar_Data(2, S) > SampleValue Then
                                SampleValue = Bar_Data(2, S)
                                MySampleTime = Bar_DateTime(S)
                            End If
                        End If
                    Next
                    TextFile = TextFile & Format(MySampleTime, "yyyy/MM/dd HH:mm:ss") & ", " & Format(SampleValue, StdMetric) & vbNewLine
                End If
            Next
        End If
        ' Sits outside the vector-sum block, so it writes whatever remains in the buffer, even
        ' when that section is disabled.
        My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
    End Sub

#Region "Process simulations"

    ''' <summary>
    ''' Builds Timing(scenario, charge) in milliseconds-style delay units for every delay
    ''' combination, records each scenario's delays, supports cancellation through the worker, then
    ''' runs ProcessSimulations.
    ''' </summary>
    Public Sub ProcessTiming(ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)

        Dim x, N, y, d As Integer
        Dim z, HoleDelay, RowDelay, DeckDelay As Integer
        Dim SimulationCount, MaxTime, AdjHoles As Long

        ' AdjHoles is the total charge count: all holes in every row times (decks + 1); rows of 3
        ' and 4 holes with 1 deck give 7 × 2 = 14.
        AdjHoles = 0
        N = SignatureHolesperRow.GetUpperBound(0)
        For x = 0 To N
            AdjHoles += SignatureHolesperRow(x)
        Next
        AdjHoles *= (My.Settings.SignatureDecks + 1)
        y = 0
        ' Counts the values the delay range visits; for example, a start of 17, an end of 25 and a
        ' step of 4 give 17, 21 and 25, which is 3 values.
        For x = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            y += 1
        Next
        SimulationCount = y  'holes
        y = 0
        ' Row delays only vary when there is more than one row, and deck delays only when there
        ' are decks; otherwise y stays 0 and the count is not multiplied.
        If My.Settings.SignatureRows > 1 Then
            For x = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                y += 1
            Next
        End If
        If y > 0 Then SimulationCount = SimulationCount * y 'rows
        y = 0
        If My.Settings.SignatureDecks > 0 Then
            For x = My.Settings.SignatureDeckDelayStart To My.Settings.SignatureDeckDelayEnd Step My.Settings.SignatureDeckResolution
                y += 1
            Next
        End If
        If y > 0 Then SimulationCount = SimulationCount * y 'decks

        ' Index 0 of each array is unused, because scenarios and charges are numbered from 1.
        ReDim Timing(SimulationCount, AdjHoles)
        ReDim SimulationHoleDelays(SimulationCount)
        ReDim SimulationRowDelays(SimulationCount)
        ReDim SimulationDeckDelays(SimulationCount)

        y = 0
        ' This runs on the worker thread, where ProgressDialog and EvaluateDelays name new
        ' instances of that thread's own. The dialog the user sees and cancels is shown, stepped
        ' and closed on the window thread.
        My.Application.OpenForms(0).Invoke(Sub()
                                               With ProgressDialog
                                                   StopProcess = False
                                                   .Label1.Text = "Generating timing scenarios."
                                                   .ProgressBar1.Style = ProgressBarStyle.Continuous
                                                   ' The bar's maximum equals the scenario count,
                                                   ' because the loop below steps it once per scenario.
                                                   .ProgressBar1.Maximum = SimulationCount
                                                   .Show(EvaluateDelays)
                                               End With
                                           End Sub)

        y = 0
        HoleDelay = 0
        RowDelay = 0
        DeckDelay = 0
        For HoleDelay = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            ' With one row or no decks, If() collapses that loop to a single pass at the start
            ' value, matching the multipliers skipped when SimulationCount was computed.
            For RowDelay = My.Settings.SignatureRowDelayStart To If(My.Settings.SignatureRows > 1, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayStart) Step My.Settings.SignatureRowDelayResolution
                For DeckDelay = My.Settings.SignatureDeckDelayStart To If(My.Settings.SignatureDecks > 0, My.Settings.SignatureDeckDelayEnd, My.Settings.SignatureDeckDelayStart) Step My.Settings.SignatureDeckResolution
                    y += 1
                    SimulationHoleDelays(y) = HoleDelay
                    SimulationRowDelays(y) = RowDelay
                    SimulationDeckDelays(y) = DeckDelay

                    My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.ProgressBar1.PerformStep())
                    My.Application.DoEvents()
                    ' On cancellation, the partial Timing is dropped, the dialog is closed on the
                    ' window thread and e.Cancel is set so the worker reports the run as
                    ' cancelled.
                    If worker.CancellationPending Then
                        Timing = Nothing
                        My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.Close())
                        e.Cancel = True
                        Return
                    End If
                    ' d numbers charges deck by deck within each hole, hole by hole within each
                    ' row, and row by row. With hole, row and deck delays of 17, 42 and 8, row 2,
                    ' hole 3, deck 2 fires at 2 × 17 + 1 × 42 + 1 × 8 = 84.
                    d = 0
                    For x = 1 To My.Settings.SignatureRows
                        For z = 1 To SignatureHolesperRow(x - 1)
                            For N = 1 To My.Settings.SignatureDecks + 1
                                d += 1
                                Timing(y, d) = ((z - 1) * HoleDelay + (x - 1) * RowDelay + (N - 1) * DeckDelay)
                                ' MaxTime starts at 0 and keeps the latest firing time across all
                                ' scenarios, which is passed on to ProcessSimulations.
                                If Timing(y, d) > MaxTime Then MaxTime = Timing(y, d)
                            Next
                        Next
                    Next
                Next
            Next
        Next

        ProcessSimulations(MaxTime, worker, e)
        ' The dialog is closed only after ProcessSimulations returns.
        My.Application.OpenForms(0).Invoke(Sub() ProgressDialog.Close())
        My.Application.DoEvents()
    End Sub

#End Region
End Module
