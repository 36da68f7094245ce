' Exports the displayed waveform to a text file of comma-separated rows. It first writes whatever
' header text the shared TextFile buffer already holds, then a column legend chosen by
' Process_Type and the Show settings, then one row per sample in the displayed window. TextFile is
' reused as a write buffer: it is appended to MyPath in chunks and cleared after each write. Types
' 0 and 100 add a calibration block from the last 50 samples, and type 60 adds a summary and a
' second table built from Analysis. Setting StopProcess during any sample loop deletes the partly
' written file and exits.
Imports Microsoft.VisualBasic.FileIO

Partial Module publicEvents

    Sub SaveWaveformData(ByVal MyPath As String)

        ' Passing False overwrites any existing file at MyPath. The caller must already have
        ' filled TextFile with the header, because that buffer is written here before it is
        ' rebuilt.
        My.Computer.FileSystem.WriteAllText(MyPath, TextFile, False)

        Dim p As Long
        Dim i As Integer
        ' Set once by the legend branch and then reused for every data row. It stays empty for any
        ' Process_Type that none of the cases below list.
        Dim ValueFormat As String = ""

        ' Only type 60 labels its first table, because a second table, "Waveform #2", is appended
        ' at the end.
        Select Case Process_Type
            Case 60 'Combined Seismic and Acoustic Records
                TextFile = "Waveform #1" & vbNewLine
            Case Else
                TextFile = ""
        End Select
        TextFile &= "The data values are in the following order:" & vbNewLine
        TextFile &= "   Sample time in seconds to 7 digits" & vbNewLine
        Select Case Process_Type
            ' Each Order entry's first letter (A, R, V or T) picks the column. The legend and the
            ' data rows walk Order in the same way, so the column labels line up with the values.
            Case 0, 60, 100, 200  'Single Shot or Combined Seismic and Acoustic Records or Single Shot HiRes or Acoustic Combined Records
                ValueFormat = "0.0000000"
                ' Only this branch walks index 0. The branches below start at 1, so Order(0) is
                ' never read there and no acoustic column is listed for them.
                For p = 0 To 3
                    If My.Settings.ShowAcoustic And Left(Order(p), 1) = "A" Then
                        Select Case My.Settings.AirUnits
                            Case 0
                                TextFile &= "   Acoustic decibels (dBL)" & vbNewLine
                            Case 1
                                TextFile &= "   Acoustic millibars (Mb)" & vbNewLine
                            Case 2
                                TextFile &= "   Acoustic pounds per square inch (psi)" & vbNewLine
                            Case 3
                                TextFile &= "   Acoustic pascals (Pa)" & vbNewLine
                        End Select
                    Else
                        If My.Settings.ShowRadial And Left(Order(p), 1) = "R" Then
                            TextFile &= "   Radial " & My.Settings.UnitsLabel & vbNewLine
                        ElseIf My.Settings.ShowVertical And Left(Order(p), 1) = "V" Then
                            TextFile &= "   Vertical " & My.Settings.UnitsLabel & vbNewLine
                        ElseIf My.Settings.ShowTransverse And Left(Order(p), 1) = "T" Then
                            TextFile &= "   Transverse " & My.Settings.UnitsLabel & vbNewLine
                        End If
                    End If
                Next p
                ' The vector sum is always the last column, and the extra line break separates the
                ' legend from the data rows.
                If My.Settings.ShowVS Then TextFile &= "   Vector Sum " & My.Settings.UnitsLabel & vbNewLine & vbNewLine
            ' These types label their columns with displacement units, but the rows still use the
            ' fixed seven-decimal format.
            Case 3, 103, 203 'Attach Files Seismic and Acoustic 
                ValueFormat = "0.0000000"
                For p = 1 To 3
                    If My.Settings.ShowRadial And Left(Order(p), 1) = "R" Then
                        TextFile &= "   Radial " & My.Settings.DisplacementUnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowVertical And Left(Order(p), 1) = "V" Then
                        TextFile &= "   Vertical " & My.Settings.DisplacementUnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowTransverse And Left(Order(p), 1) = "T" Then
                        TextFile &= "   Transverse " & My.Settings.DisplacementUnitsLabel & vbNewLine
                    End If
                Next p
                If My.Settings.ShowVS Then TextFile &= "   Vector Sum " & My.Settings.DisplacementUnitsLabel & vbNewLine & vbNewLine
            ' Same column selection as above, labelled with acceleration units instead.
            Case 4, 104  'Fast Fourier Transform Attach Files Seismic and Acoustic
                ValueFormat = "0.0000000"
                For p = 1 To 3
                    If My.Settings.ShowRadial And Left(Order(p), 1) = "R" Then
                        TextFile &= "   Radial " & My.Settings.AccelerationUnitsLabel & vbNewLine

                    ElseIf My.Settings.ShowVertical And Left(Order(p), 1) = "V" Then
                        TextFile &= "   Vertical " & My.Settings.AccelerationUnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowTransverse And Left(Order(p), 1) = "T" Then
                        TextFile &= "   Transverse " & My.Settings.AccelerationUnitsLabel & vbNewLine
                    End If
                Next p
                    If My.Settings.ShowVS Then TextFile &= "   Vector Sum " & My.Settings.AccelerationUnitsLabel & vbNewLine & vbNewLine
            ' This is the only legend branch that formats values with the user's UnitsFormat
            ' rather than seven fixed decimals.
            Case 10, 51, 110, 151 'FFT Single Shot
                ValueFormat = My.Settings.UnitsFormat
                    For p = 1 To 3
                    If My.Settings.ShowRadial And Left(Order(p), 1) = "R" Then
                        TextFile &= "   Radial " & My.Settings.UnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowVertical And Left(Order(p), 1) = "V" Then
                        TextFile &= "   Vertical " & My.Settings.UnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowTransverse And Left(Order(p), 1) = "T" Then
                        TextFile &= "   Transverse " & My.Settings.UnitsLabel & vbNewLine
                    End If
                Next p
                If My.Settings.ShowVS Then TextFile &= "   Vector Sum " & My.Settings.UnitsLabel & vbNewLine & vbNewLine
        End Select

        ' The legend is appended after the header. From here on, TextFile only buffers unwritten
        ' rows.
        My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)

        TextFile = ""
        ProgressDialog.ProgressBar1.Minimum = 0
        ProgressDialog.ProgressBar1.Maximum = 100

        ' The main table is written only when there are more than 50 samples. Otherwise, only
        ' types 0 and 100 write anything further, through the calibration block below.
        If Samples > 50 Then
            For p = DisplayedWindowLeft To DisplayedWindowRight
                ' The buffer is flushed every tenth of the window width. With a width of 1000,
                ' flushes happen at offsets 0, 100, 200 and so on. Types below 60 move the bar to
                ' 10, 20 and so on, while the other types divide by twice the width, so this table
                ' fills only up to 50.
                If (p - DisplayedWindowLeft) Mod CInt(DisplayedWindowWidth / 10) = 0 And Process_Type < 60 Then
                    ProgressDialog.ProgressBar1.Value = CInt(100 * ((p - DisplayedWindowLeft) / DisplayedWindowWidth))
                    My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
                    TextFile = ""
                ElseIf (p - DisplayedWindowLeft) Mod CInt(DisplayedWindowWidth / 10) = 0 Then
                    ProgressDialog.ProgressBar1.Value = CInt(100 * ((p - DisplayedWindowLeft) / (2 * DisplayedWindowWidth)))
                    My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
                    TextFile = ""
                End If
                ' Lets the progress dialog repaint and lets a cancel action set StopProcess
                ' between samples.
                My.Application.DoEvents()
                If StopProcess Then
                    ' Removing the file prevents a truncated export from being left behind.
                    My.Computer.FileSystem.DeleteFile(MyPath)
                    Exit Sub
                End If
                ' Time is measured from the trigger, so pre-trigger samples get negative times.
                ' With PreTrigger 256 and SampleRate 1024, sample 0 is written as -0.2500000.
                TextFile &= Format((p - PreTrigger) / SampleRate, "0.0000000")
                Select Case Process_Type
                    ' Rows of Wave are read as 0 acoustic, 1 radial, 2 vertical, 3 transverse and
                    ' 4 vector sum.
                    Case 0, 60, 100, 200 'Single Shot or Combined Seismic and Acoustic Records or Single Shot HiRes or Acoustic Combined Records; 60 is the first record of a comparison
                        For i = 0 To 3
                            If My.Settings.ShowAcoustic And Left(Order(i), 1) = "A" Then
                                ' An exact zero is written as a literal 0. Without this, the
                                ' decibel branch would take Log10 of zero and produce negative
                                ' infinity.
                                If Math.Abs(Wave(0, p)) > 0 Then
                                    TextFile &= ","
                                    Select Case My.Settings.AirUnits
                                        Case 0
                                            ' Uses the absolute value, so the sign is lost in this
                                            ' unit only. A sample of 0.002 gives a ratio of 10000,
                                            ' and 20 times its log10 writes 80.
                                            TextFile &= Format(20 * Math.Log10(Math.Abs(Wave(0, p)) / 0.0000002), "0")
                                        Case 1
                                            TextFile &= Format(Wave(0, p), "0.00")
                                        Case 2
                                            ' Plain scaling that keeps the sign. A sample of 10 is
                                            ' written as 0.1450 here and as 1000 in the next case.
                                            TextFile &= Format(0.0145 * Wave(0, p), "0.0000")
                                        Case 3
                                            TextFile &= Format(100 * Wave(0, p), "0")
                                    End Select
                                Else
                                    TextFile &= ",0"
                                End If
                            Else
                                If My.Settings.ShowRadial And Left(Order(i), 1) = "R" Then
                                    TextFile &= "," & Format(Wave(1, p), ValueFormat)
                                ElseIf My.Settings.ShowVertical And Left(Order(i), 1) = "V" Then
                                    TextFile &= "," & Format(Wave(2, p), ValueFormat)
                                ElseIf My.Settings.ShowTransverse And Left(Order(i), 1) = "T" Then
                                    TextFile &= "," & Format(Wave(3, p), ValueFormat)
                                End If
                            End If
                        Next i
                        If My.Settings.ShowVS Then TextFile &= "," & Format(Wave(4, p), ValueFormat)
                    ' These types read their values from Analysis instead of Wave and never emit
                    ' an acoustic column.
                    Case 3, 4, 51, 10, 103, 104, 151, 110, 203 'Attach Files Seismic and Acoustic
                        For i = 1 To 3
                            If My.Settings.ShowRadial And Left(Order(i), 1) = "R" Then
                                TextFile &= "," & Format(Analysis(1, p), ValueFormat)

                            ElseIf My.Settings.ShowVertical And Left(Order(i), 1) = "V" Then
                                TextFile &= "," & Format(Analysis(2, p), ValueFormat)

                            ElseIf My.Settings.ShowTransverse And Left(Order(i), 1) = "T" Then
                                TextFile &= "," & Format(Analysis(3, p), ValueFormat)
                            End If
                        Next i
                        If My.Settings.ShowVS Then TextFile &= "," & Format(Analysis(4, p), ValueFormat)
                End Select
                TextFile &= vbNewLine
            Next p
            ' Writes the rows gathered since the last tenth-of-window flush.
            My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
        End If

        ' The calibration block is written for types 0 and 100 even when the main table was
        ' skipped for having 50 samples or fewer.
        If Process_Type = 0 Or Process_Type = 100 Then
            TextFile = vbNewLine & "Calibration Test Data" & vbNewLine
            My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
            Dim Points As Integer = 0
            ' The range is inclusive at both ends, so it yields exactly 50 rows.
            For p = Samples - 49 To Samples
                My.Application.DoEvents()
                If StopProcess Then
                    My.Computer.FileSystem.DeleteFile(MyPath)
                    Exit Sub
                End If
                ' With more than 50 samples, the row index is p itself and time is offset by
                ' PreTrigger. Otherwise, Points simply counts 1 to 50, and time is Points divided
                ' by SampleRate with no trigger offset.
                If Samples > 50 Then
                    Points = CInt(p)
                    TextFile = Format((Points - PreTrigger) / SampleRate, "0.0000000")
                Else
                    Points += 1
                    TextFile = Format(Points / SampleRate, "0.0000000")
                End If
                For i = 0 To 3
                    If My.Settings.ShowAcoustic And Left(Order(i), 1) = "A" Then
                        If Math.Abs(Wave(0, Points)) > 0 Then
                            TextFile &= ","
                            Select Case My.Settings.AirUnits
                                Case 0
                                    TextFile &= Format(20 * Math.Log10(Math.Abs(Wave(0, Points)) / 0.0000002), "0")
                                Case 1
                                    TextFile &= Format(Wave(0, Points), "0.00")
                                Case 2
                                    TextFile &= Format(0.0145 * Wave(0, Points), "0.0000")
                                Case 3
                                    TextFile &= Format(100 * Wave(0, Points), "0")
                            End Select
                        Else
                            TextFile &= ",0"
                        End If
                    Else
                        If My.Settings.ShowRadial And Left(Order(i), 1) = "R" Then
                            ' Calibration values always use UnitsFormat, not the ValueFormat
                            ' chosen for the main table.
                            TextFile &= "," & Format(Wave(1, Points), My.Settings.UnitsFormat)
                        ElseIf My.Settings.ShowVertical And Left(Order(i), 1) = "V" Then
                            TextFile &= "," & Format(Wave(2, Points), My.Settings.UnitsFormat)
                        ElseIf My.Settings.ShowTransverse And Left(Order(i), 1) = "T" Then
                            TextFile &= "," & Format(Wave(3, Points), My.Settings.UnitsFormat)
                        End If
                    End If
                Next i
                TextFile &= vbNewLine
                ' Each calibration row is appended as soon as it is built, so TextFile never holds
                ' more than one row here.
                My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
            Next p
        End If

        'Save Acoustic and Seismic Records Waveform data - Attach Acoustic, which combines the seismic and acoustic data of the two records
        '
        '***************************************************************************************************************************************
        '
        ' Record 1
        '
        If Process_Type = 60 Then
            ' The summary describes the second record using the variables with the 2 suffix. The
            ' peak columns come from Xmax and XmaxHz, indexed 1 to 4 like the Wave rows.
            TextFile = vbNewLine & "Record: " & Current_Waveform2 & vbNewLine
            TextFile &= "Number: " & EventNumber2 & vbNewLine
            TextFile &= "Date: " & Format(RecordDate2, "short date") & vbNewLine
            TextFile &= "Time: " & Format(RecordDate2, "HH:mm") & vbNewLine
            For p = 0 To 3
                If My.Settings.ShowAcoustic And Left(Order(p), 1) = "A" Then
                    ' The acoustic line is whatever text GetAcousticValues returns for "Wave".
                    TextFile += GetAcousticValues("Wave") + vbNewLine
                ElseIf My.Settings.ShowRadial And Left(Order(p), 1) = "R" Then
                    TextFile &= ("Radial: " & Format(Xmax(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(1), "0.0") & " Hz" & vbNewLine)
                ElseIf My.Settings.ShowVertical And Left(Order(p), 1) = "V" Then
                    TextFile &= ("Vertical: " & Format(Xmax(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(2), "0.0") & " Hz" & vbNewLine)
                ElseIf My.Settings.ShowTransverse And Left(Order(p), 1) = "T" Then
                    TextFile &= ("Transeverse: " & Format(Xmax(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(3), "0.0") & " Hz" & vbNewLine)
                End If
            Next p
            If My.Settings.ShowVS Then TextFile &= ("Vector Sum: " & Format(Xmax(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbNewLine)
            TextFile &= "Serial Number: " & SN2 & vbNewLine
            TextFile &= "Sample Rate: " & SampleRate2 & vbNewLine
            ' Sample counts become seconds. A Duration2 of 2048 at a SampleRate2 of 1024 is
            ' written as 2.00 Seconds.
            TextFile &= "Duration: " & Format(Duration2 / SampleRate2, "0.00") & " Seconds" & vbNewLine
            ' The shared PreTrigger is divided by the second record's rate, SampleRate2.
            TextFile &= "Pre-Trigger: " & Format(PreTrigger / SampleRate2, "0.00") & " Seconds" & vbNewLine
            TextFile &= "Acoustic Trigger: " & Format(AirTrig2, "0") & " dBL" & vbNewLine
            TextFile &= "Seismic Trigger: " & Format(SeisTrig2, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbNewLine
            TextFile &= "Voltage: " & Format(Voltage2, "0.0") & " Volts" & vbNewLine & vbNewLine

            '***************************************************************************************************************************************
            '
            ' Record 2
            '
            TextFile &= "Waveform #2" & vbNewLine
            TextFile &= "The data values are in the following order:" & vbNewLine
            TextFile &= "   Sample time in seconds to 7 digits" & vbNewLine
            ' The second table always uses UnitsFormat, whatever the first table used.
            ValueFormat = My.Settings.UnitsFormat
            For p = 0 To 3
                If My.Settings.ShowAcoustic And Left(Order(p), 1) = "A" Then
                    Select Case My.Settings.AirUnits
                        Case 0
                            TextFile &= "   Acoustic decibels (dBL)" & vbNewLine
                        Case 1
                            TextFile &= "   Acoustic millibars (Mb)" & vbNewLine
                        Case 2
                            TextFile &= "   Acoustic pounds per square inch (psi)" & vbNewLine
                        Case 3
                            TextFile &= "   Acoustic pascals (Pa)" & vbNewLine
                    End Select
                Else
                    If My.Settings.ShowRadial And Left(Order(p), 1) = "R" Then
                        TextFile &= "   Radial " & My.Settings.UnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowVertical And Left(Order(p), 1) = "V" Then
                        TextFile &= "   Vertical " & My.Settings.UnitsLabel & vbNewLine
                    ElseIf My.Settings.ShowTransverse And Left(Order(p), 1) = "T" Then
                        TextFile &= "   Transverse " & My.Settings.UnitsLabel & vbNewLine
                    End If
                End If
            Next p
            If My.Settings.ShowVS Then TextFile &= "   Vector Sum " & My.Settings.UnitsLabel & vbNewLine & vbNewLine
            ' The same displayed index range is walked again, but values now come from Analysis
            ' and times use SampleRate2.
            For p = DisplayedWindowLeft To DisplayedWindowRight
                ' The buffer is flushed every 100 samples, and the progress continues from
                ' halfway. With a width of 1000 at offset 500, the fraction is 0.5 + 500/2000 =
                ' 0.75, so the bar shows 75 and the label reads about 75 percent.
                If (p - DisplayedWindowLeft) Mod 100 = 0 Then
                    ProgressDialog.Label1.Text = ("Saving " & My.Computer.FileSystem.GetName(MyPath) & " Approximately " & Format(0.5 + ((p - DisplayedWindowLeft) / (2 * DisplayedWindowWidth)), "Percent") & " Finished.")
                    ProgressDialog.ProgressBar1.Value = CInt(ProgressDialog.ProgressBar1.Maximum * (0.5 + ((p - DisplayedWindowLeft) / (2 * DisplayedWindowWidth))))
                    My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
                    TextFile = ""
                End If
                My.Application.DoEvents()
                If StopProcess Then
                    My.Computer.FileSystem.DeleteFile(MyPath)
                    Exit Sub
                End If
                ' Time is computed as in the first table, with PreTrigger as the offset but
                ' SampleRate2 as the divisor.
                TextFile &= Format((p - PreTrigger) / SampleRate2, "0.0000000")
                For i = 0 To 3
                    If My.Settings.ShowAcoustic And Left(Order(i), 1) = "A" Then
                        ' Zero gets the same treatment as in the first table, so no logarithm of
                        ' zero is taken.
                        If Math.Abs(Analysis(0, p)) > 0 Then
                            TextFile &= ","
                            Select Case My.Settings.AirUnits
                                Case 0
                                    TextFile &= Format(20 * Math.Log10(Math.Abs(Analysis(0, p)) / 0.0000002), "0")
                                Case 1
                                    TextFile &= Format(Analysis(0, p), "0.00")
                                Case 2
                                    TextFile &= Format(0.0145 * Analysis(0, p), "0.0000")
                                Case 3
                                    TextFile &= Format(100 * Analysis(0, p), "0")
                            End Select
                        Else
                            TextFile &= ",0"
                        End If
                    Else
                        If My.Settings.ShowRadial And Left(Order(i), 1) = "R" Then
                            TextFile &= "," & Format(Analysis(1, p), ValueFormat)
                        ElseIf My.Settings.ShowVertical And Left(Order(i), 1) = "V" Then
                            TextFile &= "," & Format(Analysis(2, p), ValueFormat)
                        ElseIf My.Settings.ShowTransverse And Left(Order(i), 1) = "T" Then
                            TextFile &= "," & Format(Analysis(3, p), ValueFormat)
                        End If
                    End If
                Next i
                ' The vector sum comes from row 4 of Analysis and stays the last column, matching
                ' the legend.
                If My.Settings.ShowVS Then TextFile &= "," & Format(Analysis(4, p), ValueFormat)
                TextFile &= vbNewLine
            Next p
            ' Appends the rows left over after the last 100-sample flush.
            My.Computer.FileSystem.WriteAllText(MyPath, TextFile, True)
        End If

    End Sub

End Module
