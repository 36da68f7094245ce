' Sizes the plot scales for the selected record and builds a text summary of it, with both steps
' reading and writing the shared publicEvents state. GetScales takes the peak amplitudes and the
' wave or bargraph data held there, rounds them up into seismic and air scales, and records in
' Status any sample found above the peaks. ShowRecordSummary uses the extension of finf to pick a
' waveform, bargraph or simulation layout, then shows the text in a message box. The summary's
' pre-trigger and conflict lines depend on the Status that GetScales last wrote. Two label clicks
' open the summary or the headings dialog.
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only its Extension is read here, lower-cased, to choose the summary layout; if it is
    ''' Nothing, the summary's Catch shows the exception message instead.
    ''' </summary>
    Private finf As System.IO.FileInfo

    Private Sub GetScales()
        ' Clearing Status first stops a result from an earlier record carrying over, but it also
        ' replaces any Status set before this call.
        publicEvents.Status = ""
        Dim i As Long
        ' NumericUpDownRecords is 1-based, so Value 1 reads element 0. The test is on the last
        ' three characters, case-sensitive and without the dot; any other ending takes the
        ' waveform path.
        If Microsoft.VisualBasic.Right$(publicEvents.SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Microsoft.VisualBasic.Right$(publicEvents.SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
            If Not publicEvents.UseAdvancedSensors Then
                ' Scale starts at the largest of the three seismic peaks, channels 1 to 3, before
                ' the scan and rounding below.
                publicEvents.SeisScale = Math.Max(publicEvents.MaxAmp(1), publicEvents.MaxAmp(2))
                publicEvents.SeisScale = Math.Max(publicEvents.SeisScale, publicEvents.MaxAmp(3))
                For k As Long = 1 To 3
                    ' The last 50 samples are not scanned, and when Samples is 50 or fewer the
                    ' loop does not run at all.
                    For i = 1 To (publicEvents.Samples - 50)
                        ' Each seismic sample is compared with the largest peak of all three
                        ' channels, not its own channel's peak, so a sample above its own peak but
                        ' below that maximum is not flagged.
                        If Math.Abs(publicEvents.Wave(k, i)) > publicEvents.SeisScale Then
                            ' Samples 1 to 512 count as pre-trigger and only mark Status; a later
                            ' sample sets "Conflict" and ends the scan of that channel.
                            If i < 513 Then
                                ' The trailing space is kept in Status; the summary trims it
                                ' before comparing.
                                publicEvents.Status = "Pre-Trigger "
                            Else
                                publicEvents.Status = "Conflict"
                                Exit For
                            End If
                        End If
                    Next i
                    ' Once a conflict is found, the remaining seismic channels are not scanned.
                    If publicEvents.Status = "Conflict" Then
                        Exit For
                    End If
                Next k
                ' Rounds up to the next multiple of 0.4 times SeisMult, always strictly above the
                ' peak: with SeisMult 1 and a peak of 1.0, Int(2.5) is 2, plus 1 gives 3, so the
                ' scale is 1.2; a peak of exactly 0.8 also gives Int(2)+1 = 3 and 1.2.
                publicEvents.SeisScale = CSng((Int(publicEvents.SeisScale / (0.4 * publicEvents.SeisMult)) + 1.0) * 0.4 * publicEvents.SeisMult)

                ' The air channel 0 is scanned against its own peak, MaxAmp(0), with the same
                ' sample range and pre-trigger split.
                For j As Long = 1 To (publicEvents.Samples - 50)
                    If Math.Abs(publicEvents.Wave(0, j)) > publicEvents.MaxAmp(0) Then
                        If j < 513 Then
                            publicEvents.Status = "Pre-Trigger "
                        Else
                            publicEvents.Status = "Conflict"
                            Exit For
                        End If
                    End If
                Next j
                ' Same rounding with a fixed 0.4 step: a peak of 0.5 gives Int(1.25)+1 = 2, so the
                ' air scale is 0.8.
                publicEvents.AirScale = CSng((Int(publicEvents.MaxAmp(0) / 0.4) + 1.0) * 0.4)
            Else
                ' With advanced sensors, all four channel scales take the raw peaks, with no
                ' rounding and no scan, so Status stays empty.
                publicEvents.Channel1Scale = publicEvents.MaxAmp(0)
                publicEvents.Channel2Scale = publicEvents.MaxAmp(1)
                publicEvents.Channel3Scale = publicEvents.MaxAmp(2)
                publicEvents.Channel4Scale = publicEvents.MaxAmp(3)
            End If
        Else
            ' For bargraph data, only Conflict can be set, since there is no pre-trigger. Row 2 of
            ' Bar_Data is compared with Bar_VS, and only a value strictly greater counts.
            For i = 1 To publicEvents.Bar_Samples
                If publicEvents.Bar_Data(2, i) > publicEvents.Bar_VS Then
                    publicEvents.Status = "Conflict"
                    Exit For
                End If
            Next i
            ' Seismic scale is rounded up from Bar_VS with the same 0.4 times SeisMult step as the
            ' waveform path.
            publicEvents.SeisScale = CSng((Int(publicEvents.Bar_VS / (0.4 * publicEvents.SeisMult)) + 1.0) * 0.4 * publicEvents.SeisMult)
            For i = 1 To publicEvents.Bar_Samples
                ' Row 0 of Bar_Data is checked against Bar_AirMb, which then sets the air scale
                ' with the plain 0.4 step.
                If publicEvents.Bar_Data(0, i) > publicEvents.Bar_AirMb Then
                    publicEvents.Status = "Conflict"
                    Exit For
                End If
            Next i
            publicEvents.AirScale = CSng((Int(publicEvents.Bar_AirMb / 0.4) + 1.0) * 0.4)
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole summary as one string from publicEvents and the display settings, then
    ''' shows it once in a message box.
    ''' </summary>
    Private Sub ShowRecordSummary()
        ' Any exception, including finf being Nothing or an unreadable record file, ends the
        ' method and its message is shown instead of the summary.
        Try
            Dim Summary As String
            ' Only .bar and .mbr get the bargraph layout; every other extension, .dts and .dtsx
            ' included, gets the waveform layout.
            If Microsoft.VisualBasic.LCase$(finf.Extension) <> ".bar" And Microsoft.VisualBasic.LCase$(finf.Extension) <> ".mbr" Then
                Summary = "Record Data: " & Microsoft.VisualBasic.LCase$(My.Computer.FileSystem.GetName(publicEvents.Current_Waveform)) & vbCrLf
                Summary = Summary & "Record Number: " & publicEvents.EventNumber & vbCrLf
                Summary = Summary & "Date: " & Format$(publicEvents.RecordDate, "short date") & vbCrLf
                Summary = Summary & "Time: " & Format$(publicEvents.RecordDate, "HH:mm") & vbLf
                If My.Settings.ShowAcoustic Then
                    ' The acoustic lines come from publicEvents, asked with "Wave" here and "Bar"
                    ' in the bargraph layout.
                    Summary += publicEvents.GetAcousticValues("Wave") + vbCrLf
                End If
                If My.Settings.ShowRadial Then
                    ' Peak time is measured from the trigger as (PeakPointer - PreTrigger) /
                    ' SampleRate: a pointer of 1536 with PreTrigger 512 at 1024 samples per second
                    ' gives 1.0000 sec. A peak inside the pre-trigger gives a negative time.
                    Summary = Summary & "Radial: " & Format$(publicEvents.MaxAmp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format$(publicEvents.MaxHz(1), "0.0") & " Hz (" & Format$(((publicEvents.PeakPointer(1) - publicEvents.PreTrigger) / publicEvents.SampleRate), "0.0000") & " sec)" & vbCrLf
                End If
                If My.Settings.ShowVertical Then
                    Summary = Summary & "Vertical: " & Format$(publicEvents.MaxAmp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format$(publicEvents.MaxHz(2), "0.0") & " Hz (" & Format$(((publicEvents.PeakPointer(2) - publicEvents.PreTrigger) / publicEvents.SampleRate), "0.0000") & " sec)" & vbCrLf
                End If
                If My.Settings.ShowTransverse Then
                    Summary = Summary & "Transverse: " & Format$(publicEvents.MaxAmp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format$(publicEvents.MaxHz(3), "0.0") & " Hz (" & Format$(((publicEvents.PeakPointer(3) - publicEvents.PreTrigger) / publicEvents.SampleRate), "0.0000") & " sec)" & vbCrLf
                End If
                If My.Settings.ShowVS Then
                    Summary = Summary & "Vector Sum: " & Format$(publicEvents.MaxAmp(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format$(((publicEvents.PeakPointer(4) - publicEvents.PreTrigger) / publicEvents.SampleRate), "0.0000") & " sec)" & vbCrLf
                End If
                Summary = Summary & "Sample Rate: " & Format$(publicEvents.SampleRate, "0") & vbCrLf
                ' Duration is a sample count. A value of exactly 50 is shown to two decimals with
                ' no pre-trigger line; 50 at 1024 samples per second shows 0.05s.
                If publicEvents.Duration = 50 Then
                    Summary = Summary & "Duration: " & Format$((publicEvents.Duration / publicEvents.SampleRate), "0.00") & "s" & vbCrLf
                Else
                    Summary = Summary & "Duration " & Format$((publicEvents.Duration / publicEvents.SampleRate), "0.0") & "s" & vbCrLf
                    Summary = Summary & "Pre-Trigger: " & Format$((publicEvents.PreTrigger / publicEvents.SampleRate), "0.00") & "s" & vbCrLf
                End If
                Summary = Summary & "Acoustic Trigger: " & Format$(publicEvents.AirTrig, "0") & " dBL" & vbCrLf
                Summary = Summary & "Seismic Trigger: " & Format$(publicEvents.SeisTrig, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                Summary = Summary & "Voltage: " & Format$(publicEvents.Voltage, "0.0") & " Volts" & vbCrLf
                Summary = Summary & "Serial Number: " & publicEvents.SN & vbCrLf
                ' Gain is shown as the inverse of SeisMult, so 0.5 displays as x2.
                Summary = Summary & "Gain: x" & Format$((1 / publicEvents.SeisMult), "0") & vbCrLf
            Else
                Summary = "Record Data: " & Microsoft.VisualBasic.LCase$(My.Computer.FileSystem.GetName(publicEvents.Current_Waveform)) & vbCrLf
                Summary = Summary & "Record Number: " & publicEvents.Job_Number & vbCrLf
                Summary = Summary & "Range: " & CStr(publicEvents.JobStartDateTime) & " - " & CStr(publicEvents.JobEndDateTime) & vbCrLf
                Summary += publicEvents.GetAcousticValues("Bar") + vbCrLf
                Summary = Summary & "Seismic (PPV): " & Format$(publicEvents.Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                Summary = Summary & "Seismic (Vector Sum): " & Format$(publicEvents.Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                ' Only the listed Bar_Interval codes add an interval line; any other value adds
                ' nothing.
                Select Case publicEvents.Bar_Interval
                    Case 1
                        Summary += "Sample Interval: 6 Seconds" & vbCrLf
                    Case 10
                        Summary += "Sample Interval 1 Minute: " & vbCrLf
                    Case 20
                        Summary += "Sample Interval 2 Minutes: " & vbCrLf
                    Case 30
                        Summary += "Sample Interval 3 Minutes: " & vbCrLf
                    Case 40
                        Summary += "Sample Interval 4 Minutes: " & vbCrLf
                    Case 50
                        Summary += "Sample Interval 5 Minutes: " & vbCrLf
                    Case 60
                        Summary += "Sample Interval 6 Minutes: " & vbCrLf
                End Select
                ' Whole minutes between the bar start and end times are divided by 60: 90 minutes
                ' shows 1.50 Hours. The Range line above uses the job times instead.
                Summary = Summary & "Duration: " & Format$(DateDiff("n", publicEvents.BarStartDateTime, publicEvents.BarEndDateTime) / 60, "0.00") & " Hours" & vbCrLf
                Summary = Summary & "Samples: " & CStr(publicEvents.Bar_Samples) & vbCrLf
                Summary = Summary & "Starting Voltage: " & Format$(publicEvents.Bar_Battery_Start, "0.0") & vbCrLf
                Summary = Summary & "Ending Voltage: " & Format$(publicEvents.Bar_Battery_End, "0.0") & vbCrLf
                Summary = Summary & "Serial Number: " & publicEvents.SN & vbCrLf
                Summary = Summary & "Gain: x" & Format$((1 / publicEvents.SeisMult), "0") & vbCrLf
            End If

            ' Simulation files skip the calibration and comments block, and the empty Then branch
            ' does nothing.
            If Microsoft.VisualBasic.LCase$(finf.Extension) = ".dts" Or Microsoft.VisualBasic.LCase$(finf.Extension) = ".dtsx" Then
            Else
                Dim MergeInfo As String
                ' Reads the whole record file as text; if it cannot be read, the Catch shows the
                ' error.
                MergeInfo = My.Computer.FileSystem.ReadAllText(publicEvents.Current_Waveform)
                ' A #CalDate tag followed directly by a carriage return has no value. Otherwise
                ' the ten characters right after the eight-character tag are taken as the date.
                ' Both searches are case-sensitive.
                If InStr(MergeInfo, "#CalDate" & vbCr, CompareMethod.Binary) > 0 Then
                    Summary = Summary & "Last Calibration Date: Not Stored in Record" & vbCrLf
                ElseIf InStr(MergeInfo, "#CalDate", CompareMethod.Binary) > 0 Then
                    Summary = Summary & "Last Calibration Date: " & Format$(Microsoft.VisualBasic.Mid$(MergeInfo, InStr(MergeInfo, "#CalDate", CompareMethod.Binary) + 8, 10), "short date") & vbCrLf
                Else
                    Summary = Summary & "Last Calibration Date: Not Stored in Record" & vbCrLf
                End If
                Dim Comments As String = ""
                ' Six comment slots, 0 to 5, are checked; entries of one character or fewer are
                ' dropped, and the rest are indented three spaces.
                For i As Integer = 0 To 5
                    If Len(publicEvents.RecordComments(i)) > 1 Then
                        Comments = Comments & "   " & publicEvents.RecordComments(i) & vbCrLf
                    End If
                Next i
                If Comments.Length > 0 Then
                    Summary = Summary & "Comments:" & vbLf & Comments
                End If
            End If

            Summary = Summary & vbCrLf
            Summary = Summary & "Status Information" & vbCrLf
            ' Type is named from the same lower-cased extension, and any extension not listed is
            ' reported as a waveform.
            If Microsoft.VisualBasic.LCase$(finf.Extension) = ".bar" Then
                Summary = Summary & "Type: Bargraph" & vbCrLf
            ElseIf Microsoft.VisualBasic.LCase$(finf.Extension) = ".dts" Or Microsoft.VisualBasic.LCase$(finf.Extension) = ".dtsx" Then
                Summary = Summary & "Type: Alpha-Blast Simulation" & vbCrLf
            ElseIf Microsoft.VisualBasic.LCase$(finf.Extension) = ".mbr" Then
                Summary = Summary & "Type: Merged Bargraph" & vbCrLf
            Else
                Summary = Summary & "Type: Waveform" & vbCrLf
            End If

            ' Status is matched exactly, so a status with extra text shows as Okay; only the
            ' pre-trigger check below ignores surrounding spaces.
            If publicEvents.Status = "Data Overwritten" Then
                Summary = Summary & "Data Status: Overwritten - Summary Only" & vbCrLf
            ElseIf publicEvents.Status = "Bad Record" Then
                Summary = Summary & "Data Status: May Be Corrupt" & vbCrLf
            Else
                Summary = Summary & "Data Status: Okay" & vbCrLf
            End If
            ' Trim lets the "Pre-Trigger " value written by GetScales, trailing space included,
            ' match here.
            If Trim$(publicEvents.Status) = "Pre-Trigger" Then
                Summary = Summary & "There are values in the pre-trigger that are higher than the peak amplitudes" & vbCrLf
            ElseIf publicEvents.Status = "Conflict" Then
                Summary = Summary & "There are values in the record that are higher than the peak amplitudes" & vbCrLf
            End If

            ' Process_Type from 100 up to but not including 200 only adds a blank line.
            If publicEvents.Process_Type >= 100 And publicEvents.Process_Type < 200 Then
                Summary = Summary & vbCrLf
            End If
            ' Both limits above zero give a band pass, only From a high pass, and only To a low
            ' pass; any other pair adds no seismic filter line. The acoustic filter below follows
            ' the same rule.
            If publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo > 0 Then
                Summary = Summary & "Seismic Band Pass: " & CStr(publicEvents.SeismicFilterFrom) & " to " & CStr(publicEvents.SeismicFilterTo) & " Hz" & vbCrLf
            ElseIf publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo = 0 Then
                Summary = Summary & "Seismic High Pass: " & CStr(publicEvents.SeismicFilterFrom) & " Hz" & vbCrLf
            ElseIf publicEvents.SeismicFilterFrom = 0 And publicEvents.SeismicFilterTo > 0 Then
                Summary = Summary & "Seismic Low Pass: " & CStr(publicEvents.SeismicFilterTo) & " Hz" & vbCrLf
            End If

            If publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo > 0 Then
                Summary = Summary & "Acoustic Band Pass: " & CStr(publicEvents.AcousticFilterFrom) & " to " & CStr(publicEvents.AcousticFilterTo) & " Hz" & vbCrLf
            ElseIf publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo = 0 Then
                Summary = Summary & "Acoustic High Pass: " & CStr(publicEvents.AcousticFilterFrom) & " Hz" & vbCrLf
            ElseIf publicEvents.AcousticFilterFrom = 0 And publicEvents.AcousticFilterTo > 0 Then
                Summary = Summary & "Acoustic Low Pass: " & CStr(publicEvents.AcousticFilterTo) & " Hz" & vbCrLf
            End If

            MsgBox(Summary, MsgBoxStyle.Information, "Record Prperties")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Record Properties")
        End Try
    End Sub


    ''' <summary>
    ''' Clicking the properties label shows the summary for whatever record state publicEvents
    ''' currently holds.
    ''' </summary>
    Private Sub LabelProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelProperties.Click
        ShowRecordSummary()
    End Sub

    Private Sub LabelHeadings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelHeadings.Click
        ' Opens AnalyzeHeadings modally, so this form waits until that dialog closes.
        AnalyzeHeadings.ShowDialog()
    End Sub

End Class
