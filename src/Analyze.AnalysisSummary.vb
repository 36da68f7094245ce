' Builds a plain-text summary for the second record view and shows it in RichTextBoxRecord2. The
' text depends on Process_Type. Each branch writes a heading, then one line per axis that its
' My.Settings Show flag enables. Each axis line gives the peak value, the frequency at the peak
' and the time of the peak relative to the trigger. Slots 1 to 3 of the range arrays are the
' radial, vertical and transverse axes, and slot 4 is the vector sum. Those arrays are read only
' after GetRangeData has been called. The record cases 60 to 62 also add the record header,
' trigger and instrument values, a calibration date taken from the open file, and the stored
' comments.
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Report Text Box Fill"
    Public Sub ShowRecordSummary2()
        RichTextBoxRecord2.Visible = True
        ' GetRangeData is called before any branch reads XmaxRange, XmaxHzRange or
        ' XPeakPointerRange, so the lines below use the values current after that call.
        GetRangeData()
        ' Used only as the comment loop counter in the record branch.
        Dim a As Integer
        ' A Process_Type that matches no Case leaves the box visible with whatever text it already
        ' held.
        Select Case Process_Type
            Case 3, 31
                ' Assigning with = replaces the previous summary, and each enabled axis is then
                ' appended with &=.
                RichTextBoxRecord2.Text = "Displacement Data" & vbNewLine
                ' Peak time is (peak sample index - PreTrigger) / SampleRate, so it is measured
                ' from the trigger point. For example, index 1500, PreTrigger 500 and SampleRate
                ' 1000 give 1.0000 sec. A peak inside the pre-trigger gives a negative time.
                If My.Settings.ShowRadial = True Then _
                RichTextBoxRecord2.Text &= "Radial: " & Format(XmaxRange(1), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVertical = True Then _
                RichTextBoxRecord2.Text &= "Vertical: " & Format(XmaxRange(2), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowTransverse = True Then _
                RichTextBoxRecord2.Text &= "Transverse: " & Format(XmaxRange(3), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                ' The vector sum line has no frequency, only its value and peak time. Its line
                ' ends with vbLf rather than vbNewLine.
                If My.Settings.ShowVS = True Then _
                RichTextBoxRecord2.Text &= "Vector Sum: " & Format(XmaxRange(4), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " " & "(" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbLf
            Case 4, 41
                ' This branch matches the displacement branch but uses the acceleration format and
                ' label settings.
                RichTextBoxRecord2.Text = "Acceleration Data" & vbNewLine
                If My.Settings.ShowRadial = True Then _
                RichTextBoxRecord2.Text &= "Radial: " & Format(XmaxRange(1), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVertical = True Then _
                 RichTextBoxRecord2.Text &= "Vertical: " & Format(XmaxRange(2), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowTransverse = True Then _
                 RichTextBoxRecord2.Text &= "Transverse: " & Format(XmaxRange(3), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVS = True Then _
                 RichTextBoxRecord2.Text &= "Vector Sum: " & Format(XmaxRange(4), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " " & "(" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbLf
            Case 5
                ' Response spectra lines come from Hzamp and Hzmax, the amplitude and its
                ' frequency, instead of the range arrays. They have no peak time and no vector sum
                ' line.
                RichTextBoxRecord2.Text = "Response Spectra Data" & vbNewLine
                If My.Settings.ShowRadial = True Then _
                RichTextBoxRecord2.Text &= "Radial: " & Format(Hzamp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(Hzmax(1), "0.0") & " Hz" & vbNewLine
                If My.Settings.ShowVertical = True Then _
                                 RichTextBoxRecord2.Text &= "Vertical: " & Format(Hzamp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(Hzmax(2), "0.0") & " Hz" & vbNewLine
                If My.Settings.ShowTransverse = True Then _
                                                    RichTextBoxRecord2.Text &= "Transverse: " & Format(Hzamp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(Hzmax(3), "0.0") & " Hz" & vbNewLine

            Case 51
                ' From here on, the waveform and ponderated branches use the general UnitsFormat
                ' and UnitsLabel settings.
                RichTextBoxRecord2.Text = "Response Waveform Data" & vbNewLine
                If My.Settings.ShowRadial = True Then _
                RichTextBoxRecord2.Text &= "Radial: " & Format(XmaxRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVertical = True Then _
                RichTextBoxRecord2.Text &= "Vertical: " & Format(XmaxRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowTransverse = True Then _
                RichTextBoxRecord2.Text &= "Transverse: " & Format(XmaxRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVS = True Then _
                RichTextBoxRecord2.Text &= "Vector Sum: " & Format(XmaxRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " " & "(" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbLf
            Case 10
                RichTextBoxRecord2.Text = "Ponderated Data" & vbNewLine
                If My.Settings.ShowRadial = True Then _
                  RichTextBoxRecord2.Text &= "Radial: " & Format(XmaxRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVertical = True Then _
                  RichTextBoxRecord2.Text &= "Vertical: " & Format(XmaxRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowTransverse = True Then _
                  RichTextBoxRecord2.Text &= "Transverse: " & Format(XmaxRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine
                If My.Settings.ShowVS = True Then _
                  RichTextBoxRecord2.Text &= "Vector Sum: " & Format(XmaxRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " " & "(" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbLf

            Case 60, 61, 62
                ' Only this branch is wrapped in Try. Any exception here, including a failed file
                ' read, shows its message in a box and leaves the text built up to that point.
                Try
                    ' The heading shows the lower-cased file name of Current_Waveform2 without its
                    ' folder.
                    RichTextBoxRecord2.Text = "Record Data" & ": " & LCase(My.Computer.FileSystem.GetName(Current_Waveform2)) & vbNewLine
                    RichTextBoxRecord2.Text &= "Record Number: " & EventNumber2 & vbLf
                    RichTextBoxRecord2.Text &= "Date: " & Format(RecordDate2, "short date") & vbLf
                    RichTextBoxRecord2.Text &= "Time: " & Format(RecordDate2, "HH:mm") & vbNewLine
                    ' The acoustic values come from GetAcousticValues("Wave") and are appended
                    ' with + on string operands, which concatenates the same way as &.
                    If My.Settings.ShowAcoustic = True Then _
                    RichTextBoxRecord2.Text += GetAcousticValues("Wave") + vbNewLine
                    ' The record branch divides by SampleRate2 instead of SampleRate, while still
                    ' subtracting PreTrigger.
                    If My.Settings.ShowRadial = True Then _
                    RichTextBoxRecord2.Text &= "Radial: " & Format(XmaxRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbNewLine
                    If My.Settings.ShowVertical = True Then _
                    RichTextBoxRecord2.Text &= "Vertical: " & Format(XmaxRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbNewLine
                    If My.Settings.ShowTransverse = True Then _
                    RichTextBoxRecord2.Text &= "Transverse: " & Format(XmaxRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & " Hz " & "(" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbNewLine
                    If My.Settings.ShowVS = True Then _
                    RichTextBoxRecord2.Text &= "Vector Sum: " & Format(XmaxRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " " & "(" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbLf
                    RichTextBoxRecord2.Text &= "Sample Rate: " & Format(SampleRate2, "0") & vbNewLine
                    ' When Duration equals 50, the duration is shown with two decimals and no
                    ' pre-trigger line. Otherwise it is shown with one decimal, followed by the
                    ' pre-trigger time in seconds.
                    If Duration = 50 Then
                        ' Duration2 is a sample count, so dividing by SampleRate2 gives seconds.
                        ' For example, 5000 samples at 1000 gives 5.00s.
                        RichTextBoxRecord2.Text &= "Duration: " & Format(Duration2 / SampleRate2, "0.00") & "s" & vbNewLine
                    Else
                        RichTextBoxRecord2.Text &= "Duration " & Format(Duration2 / SampleRate2, "0.0") & "s" & vbNewLine
                        RichTextBoxRecord2.Text &= "Pre-Trigger: " & Format(PreTrigger / SampleRate2, "0.00") & "s" & vbNewLine
                    End If
                    RichTextBoxRecord2.Text &= "Acoustic Trigger: " & Format(AirTrig2, "0") & " dBL" & vbNewLine
                    RichTextBoxRecord2.Text &= "Seismic Trigger: " & Format(SeisTrig2, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbNewLine
                    RichTextBoxRecord2.Text &= "Voltage: " & Format(Voltage2, "0.0") & " Volts" & vbNewLine
                    RichTextBoxRecord2.Text &= "Serial Number: " & SN2 & vbNewLine
                    ' Gain is shown as the reciprocal of SeisMult2. For example, a SeisMult2 of
                    ' 0.125 displays as x8.
                    RichTextBoxRecord2.Text &= "Gain: x" + Format(1 / SeisMult2, "0") & vbNewLine

                    ' The whole file at MainForm.OpenFileDialog1.FileName is read as text so it
                    ' can be searched for the calibration tag.
                    Dim MainString As String = My.Computer.FileSystem.ReadAllText(MainForm.OpenFileDialog1.FileName)
                    ' If the tag is followed directly by a carriage return, it is present but
                    ' holds no date, so it is reported as not stored. This check must come before
                    ' the plain tag search, which would also match it.
                    If InStr(MainString, "#CalDate" & vbCr, CompareMethod.Binary) > 0 Then
                        RichTextBoxRecord2.Text &= "Last Calibration Date: Not Stored in Record" & vbNewLine
                    ElseIf InStr(MainString, "#CalDate", CompareMethod.Binary) > 0 Then
                        ' The date is taken as the 10 characters that follow the 8-character
                        ' "#CalDate" tag, then passed to Format with "short date".
                        RichTextBoxRecord2.Text &= "Last Calibration Date: " & Format(Mid(MainString, InStr(MainString, "#CalDate", CompareMethod.Binary) + 8, 10), "short date") & vbNewLine
                    Else
                        RichTextBoxRecord2.Text &= "Last Calibration Date: Not Stored in Record" & vbNewLine
                    End If
                    RichTextBoxRecord2.Text += "Comments: " & vbLf
                    ' Comment slots 0 to 5 are scanned. Only entries longer than one character are
                    ' listed, each indented by three spaces.
                    For a = 0 To 5
                        If Len(RecordComments2(a)) > 1 Then _
                        RichTextBoxRecord2.Text &= "   " & RecordComments2(a) & vbNewLine
                    Next a
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
    End Sub
#End Region
End Class
