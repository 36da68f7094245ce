' Renders a text summary of the currently loaded record into the form's record and headings boxes,
' and derives chart scales from the record's peak values. Both methods read form-level state set
' elsewhere in the partial class, such as the file info, the waveform and bar arrays, the peak
' tables, the sample rate, the pre-trigger and the multiplier. They are therefore meaningful only
' after a record has been loaded. Each method picks one of two paths by file extension: .bar and
' .mbr files are handled from their Bar_ fields, and other files from per-channel peak arrays and
' the Wave samples.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.IO

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the summary text from scratch on each call; any exception ends it where it occurred
    ''' and leaves the text built so far.
    ''' </summary>
    Public Sub ShowRecordSummary()
        Dim Index As Integer

        Try
            ' The extension is lower-cased, so .BAR and .bar take the same path.
            If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
                RichTextBoxRecord.Text = "Record Data: " & LCase(My.Computer.FileSystem.GetName(Current_Waveform)) & vbCrLf
                RichTextBoxRecord.Text &= "Record Number: " & EventNumber & vbCrLf
                RichTextBoxRecord.Text &= "Date: " & Format(RecordDate, "short date") & vbCrLf
                RichTextBoxRecord.Text &= "Time: " & Format(RecordDate, "HH:mm") & vbLf

                If My.Settings.ShowAcoustic = True Then RichTextBoxRecord.Text += GetAcousticRangeValues() + vbCrLf
                ' The bracketed time is the peak's offset from the trigger: pointer 1536,
                ' pre-trigger 512 and sample rate 1024 give (1536-512)/1024 = 1.0000 sec. Indices
                ' 1 to 4 of the range arrays feed the radial, vertical, transverse and vector sum
                ' lines.
                If My.Settings.ShowRadial = True Then RichTextBoxRecord.Text &= "Radial: " & Format(MaxAmpRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHzRange(1), "0.0") & " Hz (" & Format((PeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
                If My.Settings.ShowVertical = True Then RichTextBoxRecord.Text &= "Vertical: " & Format(MaxAmpRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHzRange(2), "0.0") & " Hz (" & Format((PeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
                If My.Settings.ShowTransverse = True Then RichTextBoxRecord.Text &= "Transverse: " & Format(MaxAmpRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHzRange(3), "0.0") & " Hz (" & Format((PeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
                If My.Settings.ShowVS = True Then RichTextBoxRecord.Text &= "Vector Sum: " & Format(MaxAmpRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format((PeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf

                RichTextBoxRecord.Text &= "Sample Rate: " & Format(SampleRate, "0") & vbCrLf
                ' A Duration of exactly 50 gets two decimals and no pre-trigger line; any other
                ' value shows one decimal plus the pre-trigger time in seconds.
                If Duration = 50 Then
                    RichTextBoxRecord.Text &= "Duration: " & Format(Duration / SampleRate, "0.00") & "s" & vbCrLf
                Else
                    RichTextBoxRecord.Text &= "Duration " & Format(Duration / SampleRate, "0.0") & "s" & vbCrLf
                    RichTextBoxRecord.Text &= "Pre-Trigger: " & Format(PreTrigger / SampleRate, "0.00") & "s" & vbCrLf
                End If

                RichTextBoxRecord.Text &= "Acoustic Trigger: " & Format(AirTrig, "0") & " dBL" & vbCrLf
                RichTextBoxRecord.Text &= "Seismic Trigger: " & Format(SeisTrig, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                RichTextBoxRecord.Text &= "Voltage: " & Format(Voltage, "0.0") & " Volts" & vbCrLf
                RichTextBoxRecord.Text &= "Serial Number: " & SN & vbCrLf
                ' Gain is the reciprocal of the multiplier, so SeisMult 0.5 prints x2.
                RichTextBoxRecord.Text &= "Gain: x" & Format(1 / SeisMult, "0") & vbCrLf
            Else
                RichTextBoxRecord.Text = "Record Data: " & LCase(My.Computer.FileSystem.GetName(Current_Waveform)) & vbCrLf
                RichTextBoxRecord.Text &= "Record Number: " & Job_Number & vbCrLf
                RichTextBoxRecord.Text &= "Range: " & JobStartDateTime & " - " & JobEndDateTime & vbCrLf
                RichTextBoxRecord.Text += GetAcousticValues("Bar") + vbCrLf
                RichTextBoxRecord.Text += "Seismic (PPV): " & Format(Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                RichTextBoxRecord.Text += "Seismic (Vector Sum): " & Format(Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf

                ' Code 1 maps to 6 seconds and codes 10 to 60 map to 1 to 6 minutes; any other
                ' value adds no interval line.
                Select Case Bar_Interval
                    Case 1
                        RichTextBoxRecord.Text &= "Sample Interval: 6 Seconds" & vbCrLf
                    Case 10
                        RichTextBoxRecord.Text &= "Sample Interval 1 Minute: " & vbCrLf
                    Case 20
                        RichTextBoxRecord.Text &= "Sample Interval 2 Minutes: " & vbCrLf
                    Case 30
                        RichTextBoxRecord.Text &= "Sample Interval 3 Minutes: " & vbCrLf
                    Case 40
                        RichTextBoxRecord.Text &= "Sample Interval 4 Minutes: " & vbCrLf
                    Case 50
                        RichTextBoxRecord.Text &= "Sample Interval 5 Minutes: " & vbCrLf
                    Case 60
                        RichTextBoxRecord.Text &= "Sample Interval 6 Minutes: " & vbCrLf
                End Select

                ' Whole minutes between BarStartDateTime and BarEndDateTime are divided by 60, so
                ' 90 minutes shows 1.50 Hours.
                RichTextBoxRecord.Text &= "Duration: " & Format(DateDiff("n", BarStartDateTime, BarEndDateTime) / 60, "0.00") & " Hours" & vbCrLf
                RichTextBoxRecord.Text &= "Samples: " & Bar_Samples & vbCrLf
                RichTextBoxRecord.Text &= "Starting Voltage: " & Format(Bar_Battery_Start, "0.0") & vbCrLf
                RichTextBoxRecord.Text &= "Ending Voltage: " & Format(Bar_Battery_End, "0.0") & vbCrLf
                RichTextBoxRecord.Text &= "Serial Number: " & SN & vbCrLf
                RichTextBoxRecord.Text &= "Gain: x" & Format(1 / SeisMult, "0") & vbCrLf
            End If

            ' .dts and .dtsx files skip the calibration and comment lines and only fill the
            ' headings box.
            If LCase(finf.Extension) = ".dts" Or LCase(finf.Extension) = ".dtsx" Then
                RichTextBoxHeadings.Text = RecordHeadings
            Else
                Dim strAccessHeadings As String
                ' The whole record file is read as text so it can be searched for the calibration
                ' tag.
                strAccessHeadings = My.Computer.FileSystem.ReadAllText(Current_Waveform)

                'this fixes a null value issue with reports
                If InStr(strAccessHeadings, "#CalDate" & vbCr, CompareMethod.Binary) > 0 Then
                    ' A tag followed directly by a carriage return has no date after it.
                    RichTextBoxRecord.Text &= "Last Calibration Date: " & "Not Stored in Record" & vbCrLf
                ElseIf InStr(strAccessHeadings, "#CalDate", CompareMethod.Binary) > 0 Then
                    ' Takes the 10 characters right after the 8-character #CalDate tag.
                    RichTextBoxRecord.Text &= "Last Calibration Date: " & Format(Mid(strAccessHeadings, InStr(strAccessHeadings, "#CalDate", CompareMethod.Binary) + 8, 10), "short date") & vbCrLf
                Else
                    RichTextBoxRecord.Text &= "Last Calibration Date: " & "Not Stored in Record" & vbCrLf
                End If

                RichTextBoxRecord.Text &= "Comments: " & vbLf
                ' Six comment slots, 0 to 5, are checked; slots of one character or less are left
                ' out.
                For Index = 0 To 5
                    If Len(RecordComments(Index)) > 1 Then RichTextBoxRecord.Text &= "   " & RecordComments(Index) & vbCrLf
                Next

                RichTextBoxHeadings.Text = RecordHeadings
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets SeisScale and AirScale, or the four channel scales, and flags in Status any sample
    ''' larger than the stored peak it is scaled from.
    ''' </summary>
    Private Sub GetScales()
        Dim SampleIndex As Long, ChannelIndex As Long
        Dim Tmpv, Tmpr As Long

        Status = ""

        ' The selected path is picked by the 1-based spinner value; only its last three characters
        ' decide the branch, compared case-sensitively.
        If Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
            ' With advanced sensors the four channel scales are the raw peaks, with no rounding
            ' and no sample scan.
            If UseAdvancedSensors = False Then
                SeisScale = Math.Max(MaxAmp(1), MaxAmp(2))
                SeisScale = Math.Max(SeisScale, MaxAmp(3))

                For ChannelIndex = 1 To 3
                    ' The last 50 samples are not checked.
                    For SampleIndex = 1 To Samples - 50
                        If Math.Abs(Wave(ChannelIndex, SampleIndex)) > SeisScale Then
                            ' In this single-line If, Exit For belongs to the Else. An exceeding
                            ' sample before index 513 only sets Status to "Pre-Trigger " and the
                            ' scan goes on, while one at 513 or later appends Conflict and stops
                            ' this channel.
                            If SampleIndex < 513 Then Status = "Pre-Trigger " Else Status += "Conflict" : Exit For
                        End If
                    Next
                    ' Stops the channel loop only on plain Conflict; "Pre-Trigger Conflict" lets
                    ' the next channel be scanned.
                    If Status = "Conflict" Then Exit For
                Next
                ' Rounds up to the next step of 0.4*SeisMult, always strictly above the peak. With
                ' SeisMult 1, a peak of 1.0 gives (Int(2.5)+1)*0.4 = 1.2, and a peak of exactly
                ' 0.8 also gives 1.2.
                SeisScale = (Int(SeisScale / (0.4 * SeisMult)) + 1) * 0.4 * SeisMult

                For SampleIndex = 1 To Samples - 50
                    ' Channel 0 is checked against its own peak, MaxAmp(0), with the same
                    ' index-513 rule.
                    If Math.Abs(Wave(0, SampleIndex)) > MaxAmp(0) Then
                        If SampleIndex < 513 Then Status = "Pre-Trigger " Else Status += "Conflict" : Exit For
                    End If
                Next
                AirScale = (Int(MaxAmp(0) / 0.4) + 1) * 0.4
            Else
                Channel1Scale = MaxAmp(0)
                Channel2Scale = MaxAmp(1)
                Channel3Scale = MaxAmp(2)
                Channel4Scale = MaxAmp(3)
            End If
        Else
            For Tmpv = 1 To Bar_Samples
                ' This path compares signed values without Abs and has no pre-trigger case; the
                ' first exceeding sample sets Status and ends the scan.
                If Bar_Data(2, Tmpv) > Bar_VS Then
                    Status = "Conflict" : Exit For
                End If
            Next
            SeisScale = (Int(Bar_VS / (0.4 * SeisMult)) + 1) * 0.4 * SeisMult

            For Tmpr = 1 To Bar_Samples
                If Bar_Data(0, Tmpr) > Bar_AirMb Then
                    Status = "Conflict" : Exit For
                End If
            Next
            ' Same round-up as above, with a fixed step of 0.4.
            AirScale = (Int(Bar_AirMb / 0.4) + 1) * 0.4
        End If
    End Sub

End Class
