' Walks the grid rows of ReviewRecords and, for each ticked row whose notes lack "Summary",
' decompresses its file and writes one row of display text into the shared Summary table, plus a
' note into SummaryNotes. The file's name ending picks the path: waveform files go through
' Decompression and the FFT, Displacement and Acceleration routines, while "bar" and "mbr" files
' go through Decompresssum_Bar and read the Bar_ and Job values. Both paths leave their results in
' shared fields that this method reads right after each call, so the decompress call must come
' first. When thumbnails are on, a second pass over the grid fills SummaryThumbnails in the same
' order, and then SummaryReport is shown modally.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Public Class ReviewRecords
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one row of Summary per ticked grid row, in grid order, then opens SummaryReport.
    ''' Summary, SummaryNotes and SummaryThumbnails are sized from UBound(SelectedRecords), which
    ''' leaves out the "Summary Data Only" rows, so those rows are passed over here too.
    ''' </summary>
    Public Sub CreateSummary()

        ' The bar's maximum is UBound(SelectedRecords), and each summarised row advances it by one
        ' step.
        Dim PD As ProgressDialog = My.Forms.ProgressDialog
        PD.TopMost = True
        PD.Show(Me)
        PD.ProgressBar1.Maximum = UBound(SelectedRecords)
        PD.ProgressBar1.Value = 0
        PD.Label1.Text = "Creating Summary - Please Wait."

        If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
        End If

        PD = Nothing
        My.Application.DoEvents()
        ' The form stays disabled with a wait cursor until the end. The cancel exit and the normal
        ' end both re-enable it, restore the cursor and close the dialog.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Dim i As Integer
        Dim k As Integer
        Dim d3 As Integer
        ' Summary has columns 0 to 19, and both branches below write every column of the current
        ' row.
        ReDim Summary(UBound(SelectedRecords), 19)
        ReDim SummaryNotes(UBound(SelectedRecords))
        ReDim SummaryThumbnails(UBound(SelectedRecords))
        ' Summary_Counter counts only the rows that pass the filter, so it indexes Summary apart
        ' from the grid row number.
        Dim Summary_Counter As Long = 0
        Dim DispIsZero As Boolean
        Dim AccelIsZero As Boolean
        Dim Xmax2 As Single
        Dim XmaxHz2 As Single
        For Each R As DataGridViewRow In DataGridView1.Rows
            ' A row is summarised when cell 0 holds 1 and cell 10 does not contain "Summary".
            ' InStr compares case-sensitively here. The thumbnail pass at the end repeats this
            ' test so the two stay aligned.
            If R.Cells.Item(0).Value = 1 And InStr(R.Cells.Item(10).Value, "Summary") = 0 Then
                My.Forms.ProgressDialog.ProgressBar1.PerformStep()
                My.Application.DoEvents()
                ' StopProcess is checked once per row after DoEvents has let the dialog handle
                ' input. It is reset to False before leaving so the next run starts clear.
                If StopProcess = True Then
                    StopProcess = False
                    Me.Enabled = True
                    My.Forms.ProgressDialog.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The lowercased name is kept in Current_Waveform and then tested for its
                ' three-letter ending.
                Current_Waveform = LCase((R.Cells.Item(1)).Value)
                DispIsZero = False
                AccelIsZero = False
                ' JustInformation is True only across the decompress call and is set back to False
                ' right after it.
                JustInformation = True

                ' Any of bits 8 to 11 of SummaryOptionalData (the displacement items of the
                ' Preferences list) turns on the displacement columns. For example, bit 8 is 2^8 =
                ' 256. Bits 12 to 15 do the same for acceleration.
                For i = 8 To 11
                    ' 2^i is a Double. With Option Strict Off it is converted to an integer for
                    ' the bitwise And, and any nonzero result counts as True.
                    If (2 ^ i) And My.Settings.SummaryOptionalData Then
                        JustInformation = False
                        DispIsZero = True
                        msg = ""
                        Exit For
                    End If
                Next i
                ' One matching bit is enough to turn acceleration on, so the loop exits at the
                ' first one.
                For i = 12 To 15
                    If (2 ^ i) And My.Settings.SummaryOptionalData Then
                        JustInformation = False
                        AccelIsZero = True
                        msg = ""
                        Exit For
                    End If
                Next i
                If My.Settings.ShowPonderated Then
                    msg = ""
                End If
                ' The trimmed name ending in "bar" or "mbr" sends the row to Decompresssum_Bar.
                ' Any other ending goes to Decompression.
                If LCase(Microsoft.VisualBasic.Right(Trim(Current_Waveform), 3)) <> "bar" And LCase(Microsoft.VisualBasic.Right(Trim(Current_Waveform), 3)) <> "mbr" Then
                    Decompression(FullPath(R.Cells.Item(12).Value), True)
                    ' A "*" goes into column 0 before the name is appended, so a recording with
                    ' Duration of 50 or less shows up as "*name".
                    If Duration <= 50 Then
                        Summary(Summary_Counter, 0) = "*"
                    End If
                    DisplayedWindowLeft = 0
                    ' The window and the FFT length both leave out the last 50 samples. For
                    ' example, Samples = 1050 gives a window from 0 with width 1000.
                    DisplayedWindowRight = Samples - 50
                    DisplayedWindowWidth = Samples - 50

                Else

                    Decompresssum_Bar(FullPath(R.Cells.Item(12).Value))

                End If
                JustInformation = False


                ' A name with no backslash is used whole. Otherwise k ends on the last backslash.
                If InStr(R.Cells.Item(1).Value, "\") = 0 Then
                    Summary(Summary_Counter, 0) = Summary(Summary_Counter, 0) & R.Cells.Item(1).Value
                Else
                    For k = Len(R.Cells.Item(1).Value) To 1 Step -1
                        If Mid(R.Cells.Item(1).Value, k, 1) = "\" Then Exit For
                    Next k
                    ' Example: a 40-character value whose last "\" is at position 30 becomes its
                    ' first 20 characters, then "...", then characters 30 to 40, so the backslash
                    ' is kept. When k is 25 or less, the whole value is used.
                    If k <= 25 Then

                        Summary(Summary_Counter, 0) = Summary(Summary_Counter, 0) & R.Cells.Item(1).Value

                    Else

                        Summary(Summary_Counter, 0) = Summary(Summary_Counter, 0) & Microsoft.VisualBasic.Left(R.Cells.Item(1).Value, 20) & "..." & Microsoft.VisualBasic.Right(R.Cells.Item(1).Value, (Len(R.Cells.Item(1).Value) - k) + 1)

                    End If
                End If
                ' The same ending test as above, so the fields read here come from the
                ' decompressor that just ran.
                If LCase(Microsoft.VisualBasic.Right(Trim(Current_Waveform), 3)) <> "bar" And LCase(Microsoft.VisualBasic.Right(Trim(Current_Waveform), 3)) <> "mbr" Then

                    ' Column 0 is built as the name, EventNumber and a blank line, separated by
                    ' Chr(10).
                    Summary(Summary_Counter, 0) = Summary(Summary_Counter, 0) & Chr(10) & EventNumber & Chr(10)
                    Summary(Summary_Counter, 1) = Format(RecordDate, "short date") & Chr(10) & Format(RecordDate, "HH:mm") & Chr(10)
                    ' When the peak is positive, each enabled unit is formatted from MaxAmp(0).
                    ' When it is not, fixed "<" strings stand in for it.
                    If MaxAmp(0) > 0 Then
                        ' Example: MaxAmp(0) = 2 gives 20 * Log10(2 / 0.0000002) = 20 * 7 = "140".
                        If My.Settings.ShowDB Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(20 * Math.Log10(MaxAmp(0) / 0.0000002), "0") & "/"
                        If My.Settings.ShowMb Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(MaxAmp(0), "0.00") & "/"
                        If My.Settings.ShowPSI Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(0.0145 * MaxAmp(0), "0.0000") & "/"
                        If My.Settings.ShowkPa Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(100 * MaxAmp(0), "0") & "/"
                        ' This removes the trailing "/". It relies on at least one of the four
                        ' unit flags being on, because with none of them the string is empty and
                        ' Left gets a length of -1.
                        Summary(Summary_Counter, 3) = Microsoft.VisualBasic.Left(Summary(Summary_Counter, 3), Len(Summary(Summary_Counter, 3)) - 1)
                    Else
                        If My.Settings.ShowDB Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<100" & "/"
                        If My.Settings.ShowMb Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<0.02" & "/"
                        If My.Settings.ShowPSI Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<0.0003" & "/"
                        If My.Settings.ShowkPa Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<2" & "/"
                        Summary(Summary_Counter, 3) = Microsoft.VisualBasic.Left(Summary(Summary_Counter, 3), Len(Summary(Summary_Counter, 3)) - 1)
                    End If

                    ' The FFT results are used only when ShowPonderated is on and there are more
                    ' than 50 samples. Otherwise columns 2 to 7 use the MaxAmp and MaxHz values
                    ' set by Decompression.
                    If (My.Settings.ShowPonderated = True) And (Samples > 50) Then
                        Xmax(1) = 0
                        Xmax(2) = 0
                        Xmax(3) = 0
                        XmaxHz(1) = 0
                        XmaxHz(2) = 0
                        XmaxHz(3) = 0
                        ReDim FFTDataArray(UBound(Wave, 1), UBound(Wave, 2))
                        FFTDataArray = Wave
                        Process_Type = 10
                        FFT(Samples - 50)
                        ' Strict comparisons pick the peak of the three channels. On a tie,
                        ' channel 2 beats channel 1, and channel 3 wins only if it is strictly
                        ' larger. For example, 0.3, 0.5, 0.5 picks channel 2.
                        If Xmax(1) > Xmax(2) Then
                            Xmax2 = Xmax(1)
                            XmaxHz2 = XmaxHz(1)
                        Else
                            Xmax2 = Xmax(2)
                            XmaxHz2 = XmaxHz(2)
                        End If
                        If Xmax(3) > Xmax2 Then
                            Xmax2 = Xmax(3)
                            XmaxHz2 = XmaxHz(3)
                        End If
                        Summary(Summary_Counter, 2) = Format(Xmax2, My.Settings.UnitsFormat) & Chr(10) & Format(XmaxHz2, "0.0") & Chr(10)
                        ' Column 3 already holds the unit text, so MaxHz(0) is appended as its
                        ' second line.
                        Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Chr(10) & Format(MaxHz(0), "0.0") & Chr(10)
                        Summary(Summary_Counter, 4) = Format(Xmax(1), My.Settings.UnitsFormat) & Chr(10) & Format(XmaxHz(1), "0.0") & Chr(10)
                        Summary(Summary_Counter, 5) = Format(Xmax(2), My.Settings.UnitsFormat) & Chr(10) & Format(XmaxHz(2), "0.0") & Chr(10)
                        Summary(Summary_Counter, 6) = Format(Xmax(3), My.Settings.UnitsFormat) & Chr(10) & Format(XmaxHz(3), "0.0") & Chr(10)
                        ' Column 7 holds a single value, Xmax(4), between two line breaks.
                        Summary(Summary_Counter, 7) = Chr(10) & Format(Xmax(4), My.Settings.UnitsFormat) & Chr(10)

                    Else

                        ' This is the same strict tie rule as in the FFT branch, applied to MaxAmp
                        ' and MaxHz.
                        If MaxAmp(1) > MaxAmp(2) Then
                            Xmax2 = MaxAmp(1)
                            XmaxHz2 = MaxHz(1)
                        Else
                            Xmax2 = MaxAmp(2)
                            XmaxHz2 = MaxHz(2)
                        End If
                        If MaxAmp(3) > Xmax2 Then
                            Xmax2 = MaxAmp(3)
                            XmaxHz2 = MaxHz(3)
                        End If
                        Summary(Summary_Counter, 2) = Format(Xmax2, My.Settings.UnitsFormat) & Chr(10) & Format(XmaxHz2, "0.0") & Chr(10)
                        Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Chr(10) & Format(MaxHz(0), "0.0") & Chr(10)
                        Summary(Summary_Counter, 4) = Format(MaxAmp(1), My.Settings.UnitsFormat) & Chr(10) & Format(MaxHz(1), "0.0") & Chr(10)
                        Summary(Summary_Counter, 5) = Format(MaxAmp(2), My.Settings.UnitsFormat) & Chr(10) & Format(MaxHz(2), "0.0") & Chr(10)
                        Summary(Summary_Counter, 6) = Format(MaxAmp(3), My.Settings.UnitsFormat) & Chr(10) & Format(MaxHz(3), "0.0") & Chr(10)
                        Summary(Summary_Counter, 7) = Chr(10) & Format(MaxAmp(4), My.Settings.UnitsFormat) & Chr(10)

                    End If
                    ' Column 8 holds SeisTrig in the configured units and AirTrig with no
                    ' decimals.
                    Summary(Summary_Counter, 8) = Format(SeisTrig, My.Settings.UnitsFormat) & Chr(10) & Format(AirTrig, "0") & Chr(10)
                    Summary(Summary_Counter, 9) = Chr(10) & SN & Chr(10)
                    Summary(Summary_Counter, 10) = Chr(10) & Format(Voltage, "0.0") & Chr(10)
                    ' Column 11 shows the inverse of SeisMult. For example, SeisMult = 0.5 prints
                    ' "x2".
                    Summary(Summary_Counter, 11) = Chr(10) & "x" & Format(1 / SeisMult, "0") & Chr(10)
                    ' Xmax and XmaxHz are zeroed before Displacement runs, so FFT values from
                    ' above do not carry into these columns.
                    If DispIsZero = True And Samples > 50 Then
                        Xmax(1) = 0
                        Xmax(2) = 0
                        Xmax(3) = 0
                        XmaxHz(1) = 0
                        XmaxHz(2) = 0
                        XmaxHz(3) = 0
                        Displacement()
                        Xmax2 = Math.Max(Xmax(1), Xmax(2))
                        Xmax2 = Math.Max(Xmax2, Xmax(3))
                        ' Here the peak comes from Math.Max and equality checks, so a tie goes to
                        ' the lowest channel. This differs from the strict-comparison rule above.
                        If Xmax2 = Xmax(1) Then
                            XmaxHz2 = XmaxHz(1)
                        ElseIf Xmax2 = Xmax(2) Then
                            XmaxHz2 = XmaxHz(2)
                        Else
                            XmaxHz2 = XmaxHz(3)
                        End If

                    Else
                        ' With displacement off, or with 50 or fewer samples, columns 13 to 15
                        ' print zeros.
                        Xmax(1) = 0
                        Xmax(2) = 0
                        Xmax(3) = 0
                        XmaxHz(1) = 0
                        XmaxHz(2) = 0
                        XmaxHz(3) = 0

                    End If

                    ' Columns 12 to 15 hold the displacement peak and the three channels,
                    ' formatted with DisplacementUnitsFormat.
                    Summary(Summary_Counter, 12) = Format(Xmax2, My.Settings.DisplacementUnitsFormat) & Chr(10) & Format(XmaxHz2, "0.0") & Chr(10)
                    Summary(Summary_Counter, 13) = Format(Xmax(1), My.Settings.DisplacementUnitsFormat) & Chr(10) & Format(XmaxHz(1), "0.0") & Chr(10)
                    Summary(Summary_Counter, 14) = Format(Xmax(2), My.Settings.DisplacementUnitsFormat) & Chr(10) & Format(XmaxHz(2), "0.0") & Chr(10)
                    Summary(Summary_Counter, 15) = Format(Xmax(3), My.Settings.DisplacementUnitsFormat) & Chr(10) & Format(XmaxHz(3), "0.0") & Chr(10)
                    ' Acceleration follows the same zero-then-compute pattern and the same
                    ' lowest-channel tie rule as displacement.
                    If AccelIsZero = True And Samples > 50 Then
                        Xmax(1) = 0
                        Xmax(2) = 0
                        Xmax(3) = 0
                        XmaxHz(1) = 0
                        XmaxHz(2) = 0
                        XmaxHz(3) = 0
                        Acceleration()
                        Xmax2 = Math.Max(Xmax(1), Xmax(2))
                        Xmax2 = Math.Max(Xmax2, Xmax(3))
                        If Xmax2 = Xmax(1) Then
                            XmaxHz2 = XmaxHz(1)
                        ElseIf Xmax2 = Xmax(2) Then
                            XmaxHz2 = XmaxHz(2)
                        Else
                            XmaxHz2 = XmaxHz(3)
                        End If

                    Else
                        Xmax(1) = 0
                        Xmax(2) = 0
                        Xmax(3) = 0
                        XmaxHz(1) = 0
                        XmaxHz(2) = 0
                        XmaxHz(3) = 0
                    End If
                    ' Columns 16 to 19 hold the acceleration peak and the three channels,
                    ' formatted with AccelerationUnitsFormat.
                    Summary(Summary_Counter, 16) = Format(Xmax2, My.Settings.AccelerationUnitsFormat) & Chr(10) & Format(XmaxHz2, "0.0") & Chr(10)
                    Summary(Summary_Counter, 17) = Format(Xmax(1), My.Settings.AccelerationUnitsFormat) & Chr(10) & Format(XmaxHz(1), "0.0") & Chr(10)
                    Summary(Summary_Counter, 18) = Format(Xmax(2), My.Settings.AccelerationUnitsFormat) & Chr(10) & Format(XmaxHz(2), "0.0") & Chr(10)
                    Summary(Summary_Counter, 19) = Format(Xmax(3), My.Settings.AccelerationUnitsFormat) & Chr(10) & Format(XmaxHz(3), "0.0") & Chr(10)

                    ' The note is split into two lines at its first "-", and the hyphen stays on
                    ' the first line. For example, "Blast-North" becomes "Blast-" and "North".
                    If InStr(R.Cells.Item(10).Value, "-") > 0 Then
                        For d3 = 1 To Len(R.Cells.Item(10).Value)
                            If Mid(R.Cells.Item(10).Value, d3, 1) = "-" Then
                                SummaryNotes(Summary_Counter) = Microsoft.VisualBasic.Left(R.Cells.Item(10).Value, d3) & Chr(10) & Microsoft.VisualBasic.Right(R.Cells.Item(10).Value, Len(R.Cells.Item(10).Value) - d3) & Chr(10)
                                Exit For
                            End If
                        Next d3
                    ElseIf InStr(R.Cells.Item(10).Value, " ") > 0 Then
                        ' With no hyphen, the split is at the first space and the space is
                        ' dropped. For example, "Quarry shot" becomes "Quarry" and "shot".
                        For d3 = 1 To Len(R.Cells.Item(10).Value)
                            If Mid(R.Cells.Item(10).Value, d3, 1) = " " Then
                                SummaryNotes(Summary_Counter) = Microsoft.VisualBasic.Left(R.Cells.Item(10).Value, d3 - 1) & Chr(10) & Microsoft.VisualBasic.Right(R.Cells.Item(10).Value, Len(R.Cells.Item(10).Value) - d3) & Chr(10)
                                Exit For
                            End If
                        Next d3
                    Else
                        ' A note with neither a hyphen nor a space is stored whole, without the
                        ' trailing line break.
                        SummaryNotes(Summary_Counter) = R.Cells.Item(10).Value
                    End If
                Else    'Decompressesum_Bar
                    ' In the bar branch, column 0 takes Job_Number and column 1 shows the job's
                    ' start date with its start and end times.
                    Summary(Summary_Counter, 0) = Summary(Summary_Counter, 0) & Chr(10) & Job_Number & Chr(10)
                    Summary(Summary_Counter, 1) = Format(JobStartDateTime, "short date") & Chr(10) & Format(JobStartDateTime, "HH:mm") & " - " & Format(JobEndDateTime, "HH:mm") & Chr(10)
                    Summary(Summary_Counter, 2) = Format(Bar_Seis, "0.0000")

                    ' Bar_AirMb goes through the same unit formatting and "<" fallback as
                    ' MaxAmp(0) above, and has the same need for at least one enabled flag.
                    If Bar_AirMb > 0 Then
                        If My.Settings.ShowDB Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(20 * Math.Log10(Bar_AirMb / 0.0000002), "0") & "/"
                        If My.Settings.ShowMb Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(Bar_AirMb, "0.00") & "/"
                        If My.Settings.ShowPSI Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(0.0145 * Bar_AirMb, "0.0000") & "/"
                        If My.Settings.ShowkPa Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & Format(100 * Bar_AirMb, "0") & "/"
                        Summary(Summary_Counter, 3) = Microsoft.VisualBasic.Left(Summary(Summary_Counter, 3), Len(Summary(Summary_Counter, 3)) - 1)
                    Else
                        If My.Settings.ShowDB Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<100" & "/"
                        If My.Settings.ShowMb Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<0.02" & "/"
                        If My.Settings.ShowPSI Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<0.0003" & "/"
                        If My.Settings.ShowkPa Then Summary(Summary_Counter, 3) = Summary(Summary_Counter, 3) & "<2" & "/"
                        Summary(Summary_Counter, 3) = Microsoft.VisualBasic.Left(Summary(Summary_Counter, 3), Len(Summary(Summary_Counter, 3)) - 1)
                    End If

                    ' Columns that have no bar value are set to 0, so they print as "0" without
                    ' line breaks.
                    Summary(Summary_Counter, 4) = 0
                    Summary(Summary_Counter, 5) = 0
                    Summary(Summary_Counter, 6) = 0
                    Summary(Summary_Counter, 7) = Chr(10) & Format(Bar_VS, My.Settings.UnitsFormat) & Chr(10)
                    Summary(Summary_Counter, 8) = 0
                    Summary(Summary_Counter, 9) = Chr(10) & SN & Chr(10)
                    Summary(Summary_Counter, 10) = Chr(10) & Format(Voltage, "0.0") & Chr(10)
                    Summary(Summary_Counter, 11) = Chr(10) & "x" & Format(1 / SeisMult, "0") & Chr(10)
                    Summary(Summary_Counter, 12) = 0
                    Summary(Summary_Counter, 13) = 0
                    Summary(Summary_Counter, 14) = 0
                    Summary(Summary_Counter, 15) = 0
                    Summary(Summary_Counter, 16) = 0
                    Summary(Summary_Counter, 17) = 0
                    Summary(Summary_Counter, 18) = 0
                    Summary(Summary_Counter, 19) = 0
                    ' Bar notes are stored unsplit.
                    SummaryNotes(Summary_Counter) = R.Cells.Item(10).Value

                End If

                ' The counter advances only for summarised rows, so it equals the number of
                ' Summary rows filled.
                Summary_Counter = Summary_Counter + 1
            End If
        Next
        ' Thumbnails come from grid cell 11, taken in a separate pass.
        If My.Settings.ViewThumbnails Then

            Counter = 0
            ' Summary_Counter is reused here as a grid row index. Counter indexes
            ' SummaryThumbnails, and the same filter keeps it in step with the Summary rows.
            For Summary_Counter = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(Summary_Counter).Cells(0).Value = 1 And InStr(DataGridView1.Rows(Summary_Counter).Cells(10).Value, "Summary") = 0 Then
                    SummaryThumbnails(Counter) = DataGridView1.Rows(Summary_Counter).Cells(11).Value
                    Counter = Counter + 1
                End If
            Next
        End If
        ' This is the normal exit, which restores the form and cursor and closes the dialog, as
        ' the cancel path does.
        Me.Enabled = True
        My.Forms.ProgressDialog.Close()
        Me.Cursor = Cursors.Default

        ' Current_Waveform is cleared before SummaryReport opens modally, and this method waits
        ' until the report is closed.
        Current_Waveform = ""
        SummaryReport.ShowDialog()

    End Sub

End Class
