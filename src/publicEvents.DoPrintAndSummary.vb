' Prints one selected record to a page and builds a text summary of a record, both working from
' module-level record state that is already loaded. DoPrint looks up the record name, treats names
' ending in "bar" or "mbr" as bar graphs, and sets SeisScale and AirScale from fixed settings or
' from the data. It then hands off to PrintBarGraph, or to PrintStandard chosen by Process_Type,
' running FFT or ZeroCross first for some types. SaveCommonRecordData appends a heading,
' per-channel peak lines and recording parameters to TextFile, using the Current_Waveform that
' DoPrint sets.
Option Strict Off
Option Explicit On

Partial Module publicEvents
#Region "Global Variables and Declarations"

    ' Gets the type of extraction being made.

    ' Used by the extraction routine

    ' Printing and Reporting Controls

    ' FFT Data Declarations
    ' dimensions of FFTDataArray()
    '   (4, n) n=0 to number of samples in the FFT

    ' XmaxDeclarations

#End Region

#Region "Printing"

    ' Called by the print event handlers to produce the printout for the current record.
        Public Sub DoPrint(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
        ByVal RecordCounter As Integer, _
        ByVal doctoprint As System.Drawing.Printing.PrintDocument, _
        ByVal MyForm As Object)

#Region "    Get Common Values"

        ' RecordCounter indexes PrintSelectedRecords, and the name is kept in module-level
        ' Current_Waveform, which SaveCommonRecordData later writes as the "Record:" line.
        Current_Waveform = PrintSelectedRecords(RecordCounter)

        'Get the common values used for several of the record types
        '_____________________________________________________

        ' Determine whether the record is a bar graph record
        Dim is_Bar As Boolean = LCase(Right(Current_Waveform, 3)) = "bar" _
        Or LCase(Right(Current_Waveform, 3)) = "mbr"

#End Region

#Region "    Get the Record's Values and the Scale that it Uses"
        ' Bar records take this branch and never reach the Process_Type Select below.
        If is_Bar Then
            msg = ""
            Dim Found As Boolean
            Dim Sample As Long
            ' Scans channel 0 for a sample above Bar_AirMb and channel 1 for one above Bar_Seis,
            ' setting Found on the first hit.
            For Sample = 1 To Bar_Samples
                If Bar_Data(0, Sample) > Bar_AirMb Then
                    Found = True
                    Exit For
                End If
            Next Sample
            For Sample = 1 To Bar_Samples
                If Bar_Data(1, Sample) > Bar_Seis Then
                    Found = True
                    Exit For
                End If
            Next Sample

            ' With AutoScale off, both scales come straight from settings and the data plays no
            ' part.
            If Not My.Settings.AutoScale Then
                SeisScale = My.Settings.FixedSeismicScale
                AirScale = My.Settings.FixedAcousticScale
            Else
                ' Rounds up to the next whole step of 0.4 * SeisMult, always strictly above the
                ' value: with Bar_VS = 1.0 and SeisMult = 1, Int(2.5) = 2, so 3 * 0.4 = 1.2.
                SeisScale = (Int(Bar_VS / (0.4 * SeisMult)) + 1) * 0.4 * SeisMult
                ' Uses the same rounding with a fixed 0.4 step, for example Bar_AirMb = 0.5 gives
                ' Int(1.25) + 1 = 2, so 0.8.
                AirScale = (Int(Bar_AirMb / 0.4) + 1) * 0.4
            End If
            ' PrintBarGraph is passed no scales, so it relies on the SeisScale and AirScale values
            ' just set.
            PrintBarGraph(e, doctoprint, MyForm)

        Else ' not BAR files
            msg = ""
            ' Waveform records use the same fixed-scale setting, but their autoscale comes from
            ' the samples rather than from the bar totals.
            If Not My.Settings.AutoScale Then
                SeisScale = My.Settings.FixedSeismicScale
                AirScale = My.Settings.FixedAcousticScale
            Else
                ' get an autoscale value from this data
                ' mic level is in the first array, within the bounds.
                AirScale = MaxAmp(0)
                Dim Sample As Long
                ' Starts at sample 1 and stops 50 samples before Samples, so sample 0 and the last
                ' 50 are not scanned; if Samples is 50 or less the loop does not run and AirScale
                ' stays at MaxAmp(0).
                For Sample = 1 To Samples - 50
                    If Math.Abs(Wave(0, Sample)) > AirScale Then AirScale = Math.Abs(Wave(0, Sample))
                Next Sample

                ' get geo levels in the other three arrays
                SeisScale = Math.Max(MaxAmp(1), MaxAmp(2))
                ' Seismic scale starts as the largest stored peak of channels 1 to 3 and can only
                ' grow in the loop below.
                SeisScale = Math.Max(SeisScale, MaxAmp(3))
                Dim Channel As Integer
                ' Applies the same sample range as the acoustic scan to each geophone channel.
                For Channel = 1 To 3
                    For Sample = 1 To Samples - 50
                        If Math.Abs(Wave(Channel, Sample)) > SeisScale Then SeisScale = Math.Abs(Wave(Channel, Sample))
                    Next Sample
                Next Channel
                ' Only the standard sensor path rounds the peaks up to 0.4-based steps; the
                ' advanced path leaves AirScale and SeisScale as raw peaks.
                If Not UseAdvancedSensors Then
                    AirScale = (Int(AirScale / 0.4) + 1) * 0.4
                    SeisScale = (Int(SeisScale / (0.4 * SeisMult)) + 1) * 0.4 * SeisMult
                Else
                    ' the following line ie free for a new function from each Channel's Current Scale value
                    Channel1Scale = MaxAmp(0)
                    ' These per-channel scales copy MaxAmp only, not the peaks found in the sample
                    ' scans above.
                    Channel2Scale = MaxAmp(1)
                    Channel3Scale = MaxAmp(2)
                    Channel4Scale = MaxAmp(3)
                End If
            End If
#End Region

#Region "    Print the Data - Standard Print is OK"
            ' Process types not listed in any Case print nothing from this routine.
            Select Case Process_Type
                ' Unprocessed types go to PrintStandard with 0 as its second argument.
                Case 0, 3, 4, 100, 103, 104, 200, 203
                    PrintStandard(e, 0, doctoprint, MyForm)
#End Region

#Region "    Print Standard if previously Plotted"
                ' Types whose processed data is already in place print with 1 and need no extra
                ' work here.
                Case 5, 31, 41, 51, 10, 60, 61, 62, _
                     105, 131, 141, 151, 110
                    ' The flag 1 here matches the FFT and zero-crossing cases below.
                    PrintStandard(e, 1, doctoprint, MyForm)
#End Region

#Region "    Process FFT and print"
                ' FFT types fill FFTDataArray from the visible window before printing.
                Case 1, 101

                    ' data is correct, but it is more efficient to process it now.
                    ReDim FFTDataArray(4, DisplayedWindowWidth)
                    ' Copies DisplayedWindowWidth + 1 samples per channel, starting at
                    ' DisplayedWindowLeft: with Left = 100 and Width = 511, Wave samples 100 to
                    ' 611 land in indices 0 to 511. Row 4 is not filled here, so after the ReDim
                    ' it holds zeros.
                    Dim Channel As Integer
                    For Channel = 0 To 3
                        Dim FFTSample As Long
                        For FFTSample = 0 To DisplayedWindowWidth
                            FFTDataArray(Channel, FFTSample) = Wave(Channel, FFTSample + DisplayedWindowLeft)
                        Next FFTSample
                    Next Channel

                    ' FFT reads FFTDataArray, so it must run after the copy and before
                    ' PrintStandard.
                    FFT(DisplayedWindowWidth)  ' need to pass the number of samples to FFTDataArray()
                    PrintStandard(e, 1, doctoprint, MyForm) ' print out plot with scale values
#End Region

#Region "    Process Zero Crossing Points and print"
                Case 2, 102
                    ' ZeroCross runs before PrintStandard, in the same order as the FFT case.
                    ZeroCross(0)
                    PrintStandard(e, 1, doctoprint, MyForm) ' print out plot with scale values
#End Region
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Appends to TextFile and never clears it, so the caller decides where one record's summary
    ''' starts.
    ''' </summary>
    Public Sub SaveCommonRecordData()
        ' Saves values common to TextFile from the global variables that represent them.

        TextFile = TextFile & RecordHeadings & vbCrLf
        TextFile = TextFile & "Record: " & Current_Waveform & vbCrLf
        TextFile = TextFile & "Number: " & EventNumber & vbCrLf
        ' "short date" follows the current culture, while the time line is fixed at 24-hour HH:mm.
        TextFile = TextFile & "Date: " & Format(RecordDate, ("short date")) & vbCrLf
        TextFile = TextFile & "Time: " & Format(RecordDate, ("HH:mm")) & vbCrLf
        ' Process types below 60, other than those handled by the Xmax branches below, report the raw peaks in MaxAmp and MaxHz, not the Xmax values.
        If Process_Type < 60 And Not ((Process_Type = 3) Or (Process_Type = 31) Or (Process_Type = 4) _
            Or (Process_Type = 41) Or (Process_Type = 51) Or (Process_Type = 10)) Then
            ' Do if a waveform rececord, not event files
            Dim ChannelCounter As Integer
            ' Order controls only the sequence of lines. The value shown is picked by the first
            ' letter (R uses index 1, V index 2, T index 3), not by the loop position, and an
            ' entry whose letter is unmatched or whose Show setting is off adds nothing.
            For ChannelCounter = 0 To 3
                If My.Settings.ShowAcoustic And Left(Order(ChannelCounter), 1) = "A" Then
                    ' The acoustic line is built by GetAcousticValues rather than from MaxAmp(0).
                    TextFile = TextFile + (GetAcousticValues("Wave") + vbCrLf)
                ElseIf My.Settings.ShowRadial And Left(Order(ChannelCounter), 1) = "R" Then
                    TextFile = TextFile & "Radial: " & Format(MaxAmp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHz(1), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowVertical And Left(Order(ChannelCounter), 1) = "V" Then
                    TextFile = TextFile & "Vertical: " & Format(MaxAmp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHz(2), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowTransverse And Left(Order(ChannelCounter), 1) = "T" Then
                    TextFile = TextFile & "Transverse: " & Format(MaxAmp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHz(3), "0.0") & " Hz" & vbCrLf
                End If
            Next ChannelCounter

            ' The vector sum is kept at index 4 and is printed without a frequency.
            If My.Settings.ShowVS Then
                TextFile = TextFile & "Vector Sum: " & Format(MaxAmp(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
            End If


        ElseIf ((Process_Type = 3) Or (Process_Type = 31) _
            Or (Process_Type = 103) Or (Process_Type = 131) Or (Process_Type = 203)) Then
            ' use Xmax and XmaxHzRange from seismic settings
            Dim ChannelCounter As Integer
            ' The Xmax branches loop 1 to 3, so Order(0) is never read and no acoustic line is
            ' written; these values use displacement units.
            For ChannelCounter = 1 To 3
                If My.Settings.ShowRadial And Left(Order(ChannelCounter), 1) = "R" Then
                    TextFile = TextFile & "Radial: " & Format(Xmax(1), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowVertical And Left(Order(ChannelCounter), 1) = "V" Then
                    TextFile = TextFile & "Vertical: " & Format(Xmax(2), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowTransverse And Left(Order(ChannelCounter), 1) = "T" Then
                    TextFile = TextFile & "Transverse: " & Format(Xmax(3), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz" & vbCrLf
                End If
            Next ChannelCounter
            If My.Settings.ShowVS Then
                TextFile = TextFile & "Vector Sum: " & Format(Xmax(4), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & vbCrLf
            End If


        ElseIf ((Process_Type = 4) Or (Process_Type = 41) _
                Or (Process_Type = 104) Or (Process_Type = 141)) Then
            ' use Xmax and XmaxHzRange from seismic settings
            Dim ChannelCounter As Integer
            ' This branch uses the same layout as the displacement branch but formats with the
            ' acceleration unit settings.
            For ChannelCounter = 1 To 3
                If My.Settings.ShowRadial And Left(Order(ChannelCounter), 1) = "R" Then
                    TextFile = TextFile & "Radial: " & Format(Xmax(1), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowVertical And Left(Order(ChannelCounter), 1) = "V" Then
                    TextFile = TextFile & "Vertical: " & Format(Xmax(2), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowTransverse And Left(Order(ChannelCounter), 1) = "T" Then
                    TextFile = TextFile & "Transverse: " & Format(Xmax(3), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz" & vbCrLf
                End If
            Next ChannelCounter
            If My.Settings.ShowVS Then
                TextFile = TextFile & "Vector Sum: " & Format(Xmax(4), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & vbCrLf
            End If


        ElseIf (Process_Type = 51) Or (Process_Type = 10) _
                Or (Process_Type = 151) Or (Process_Type = 110) Then
            ' use Xmax and XmaxHzRange from seismic settings; These are the filtered values.

            Dim ChannelCounter As Integer
            ' This branch uses the same Xmax layout but with the standard velocity units.
            For ChannelCounter = 1 To 3
                If My.Settings.ShowRadial And Left(Order(ChannelCounter), 1) = "R" Then
                    TextFile = TextFile & "Radial: " & Format(Xmax(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowVertical And Left(Order(ChannelCounter), 1) = "V" Then
                    TextFile = TextFile & "Vertical: " & Format(Xmax(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowTransverse And Left(Order(ChannelCounter), 1) = "T" Then
                    TextFile = TextFile & "Transverse: " & Format(Xmax(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz" & vbCrLf
                End If
            Next ChannelCounter
            If My.Settings.ShowVS Then
                TextFile = TextFile & "Vector Sum: " & Format(Xmax(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
            End If
        Else
            ' Process types of 60 and above that none of the lists name, for example 60, 100 or
            ' 200, land here. They report Xmax with XmaxHz (not XmaxHzRange) and include the
            ' acoustic line.
            Dim ChannelCounter As Integer
            For ChannelCounter = 0 To 3
                If My.Settings.ShowAcoustic And Left(Order(ChannelCounter), 1) = "A" Then
                    TextFile = TextFile + (GetAcousticValues("Wave") + vbCrLf)
                ElseIf My.Settings.ShowRadial And Left(Order(ChannelCounter), 1) = "R" Then
                    TextFile = TextFile & "Radial: " & Format(Xmax(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(1), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowVertical And Left(Order(ChannelCounter), 1) = "V" Then
                    TextFile = TextFile & "Vertical: " & Format(Xmax(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(2), "0.0") & " Hz" & vbCrLf
                ElseIf My.Settings.ShowTransverse And Left(Order(ChannelCounter), 1) = "T" Then
                    TextFile = TextFile & "Transverse: " & Format(Xmax(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(3), "0.0") & " Hz" & vbCrLf
                End If
            Next ChannelCounter
            If My.Settings.ShowVS Then
                TextFile = TextFile & "Vector Sum: " & Format(Xmax(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
            End If
        End If

        TextFile = TextFile & "Serial Number: " & SN & vbCrLf
        TextFile = TextFile & "Sample Rate: " & SampleRate & vbCrLf

        ' A Duration of exactly 50 is written as fixed 50 ms with no pre-trigger. Any other value
        ' is a sample count turned into seconds: 2048 samples at 1024 per second gives "2.00
        ' Seconds".
        If Duration = 50 Then
            ' fixed format events
            TextFile = TextFile & "Duration: " & "50 ms" & vbCrLf
            TextFile = TextFile & "Pre-Trigger: " & "0 ms" & vbCrLf
        Else
            TextFile = TextFile & "Duration: " & Format((Duration / SampleRate), "0.00") & " Seconds" & vbCrLf
            TextFile = TextFile & "Pre-Trigger: " & Format((PreTrigger / SampleRate), "0.00") & " Seconds" & vbCrLf
        End If
        ' The acoustic trigger is rounded to a whole number, while the seismic trigger uses the
        ' velocity unit format.
        TextFile = TextFile & "Acoustic Trigger: " & Format(AirTrig, "0") & " dBL" & vbCrLf
        TextFile = TextFile & "Seismic Trigger: " & Format(SeisTrig, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
        ' The extra vbCrLf leaves a blank line between consecutive record summaries in TextFile.
        TextFile = TextFile & "Voltage: " & Format(Voltage, ("0.0")) & " Volts" & vbCrLf & vbCrLf

    End Sub

#End Region

End Module
