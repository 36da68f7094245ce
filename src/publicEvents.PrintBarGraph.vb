' Draws one seismograph bar-graph report, either onto a printer page or into the shared
' GlobalImage bitmap. The sheet holds a heading block, a right-aligned job setup block, amplitude
' and graph-information columns, a time axis, and one horizontal band per enabled channel.
' PrintBarGraph picks the drawing surface from e and My.Settings.MultiRecord, then moves a running
' VerTop cursor down the sheet while VerBottom and Y2 remember section edges. It reads job data
' held outside the routine and writes BarRangeMax*, BarPeakPointerRange, GraphSeconds and Counter
' back to shared state, plus BarTimeMarkIndex when fixed time marks are on. The band contents are
' drawn by DrawBarAcoustic and DrawBarSeismic, which get the surface, the axis ends x1 and x2, and
' a band height.
Imports System.Data.SqlClient
Imports System.Object
Imports System.Management
Imports System.IO
Imports System.Math
Imports System.Diagnostics.Eventing

Imports Seismograph_Data_Analysis.clsDataAnalysis
Imports Excel = Microsoft.Office.Interop.Excel
Imports LeapDay = Seismograph_Data_Analysis.clsDataAnalysis.LeapYrAdjust
Partial Module publicEvents
#Region "Print Bar Graph"
    ''' <summary>
    ''' e is the print event for the page being printed, or Nothing to render into GlobalImage.
    ''' doctoprint only supplies DefaultPageSettings. MyForm is used late bound, and only for its
    ''' RichTextBoxHeadings lines when stored headings are off.
    ''' </summary>
    Public Sub PrintBarGraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal doctoprint As System.Drawing.Printing.PrintDocument, ByVal MyForm As Object)

        Dim PageSetup As System.Drawing.Printing.PageSettings = doctoprint.DefaultPageSettings
        Dim BorderBottom As Integer
        Dim BorderRight As Integer
        Dim HorDivision As Integer
        Dim x1, x2 As Single, Y2 As Integer
        Dim gr As Graphics
        Dim sLine As String
        Dim index As Integer
        Dim vbLine() As String
        Dim a As Integer
        Dim myBitmapImage As Object
        Dim myBrush As SolidBrush
        Dim myFont As Font
        Dim HorRight As Integer
        Dim VerTop As Integer
        Dim VerBottom As Integer
        Dim TimeLabelTop As Integer
        Dim MinutesPerTimeMark As Long
        Dim x As Long
        Dim LastX As Long
        Dim ActivityTimeStamp As System.DateTime
        Dim stTime As System.Drawing.StringFormat
        Dim DateFormat As String
        Dim BarTimeMarkIndexLabelText As String
        Dim BarCount As Single
        Dim HorBarInchSize As Single
        Dim LastY As Single
        Dim ErrorMsg As Exception
        Dim p As String
        Dim Graph As Graphics

        Dim RectArea As System.Drawing.RectangleF
        Dim PageSettingsLocal As System.Drawing.Printing.PageSettings

        ' Portrait takes the printable area less the margins, adding back both hard margins.
        ' Landscape swaps the paper height and width instead. Mono leaves PrintableArea empty, so
        ' the area is the paper less both hard margins.
        If PageSetup.Landscape = False Then
            RectArea = New System.Drawing.RectangleF(0, 0, PageSetup.PaperSize.Width - 2 * PageSetup.HardMarginX, PageSetup.PaperSize.Height - 2 * PageSetup.HardMarginY)
            ' The hard margins cancel out here, so for an 1100-high sheet with 100 top and 100
            ' bottom margins BorderBottom is 1100 - 100 - 100 = 900 whatever the hard margin is.
            BorderBottom = CInt(RectArea.Height - PageSetup.Margins.Top - PageSetup.Margins.Bottom + 2 * PageSetup.HardMarginY)
            RectArea = New System.Drawing.RectangleF(0, 0, PageSetup.PaperSize.Width - 2 * PageSetup.HardMarginX, PageSetup.PaperSize.Height - 2 * PageSetup.HardMarginY)
            BorderRight = CInt(RectArea.Width - PageSetup.Margins.Left - PageSetup.Margins.Right + 2 * PageSetup.HardMarginX)
            ' HorDivision splits the sheet into a left column (amplitudes) and a right column
            ' (graph information). For example, BorderRight 650 gives 325.
            HorDivision = CInt(BorderRight / 2)
        Else
            BorderRight = PageSetup.PaperSize.Height - PageSetup.Margins.Left - PageSetup.Margins.Right
            BorderBottom = PageSetup.PaperSize.Width - PageSetup.Margins.Top - PageSetup.Margins.Bottom
            HorDivision = CInt(BorderRight / 2)
        End If

        PageSetup = Nothing


        myBrush = New SolidBrush(My.Settings.ReportHeadingsColor)
        stTime = New StringFormat()
        stTime.Alignment = StringAlignment.Near
        gr = Nothing
        myBitmapImage = Nothing

        ' Any multi-record layout draws the full report into a private bitmap sized to the border
        ' area, which is later scaled down into one cell of the page or of GlobalImage.
        If My.Settings.MultiRecord <> "1x1" Then
            myBitmapImage = New Bitmap(BorderRight, BorderBottom)
            gr = Graphics.FromImage(myBitmapImage)
            gr.Clear(Color.White)
            ' GlobalImage is only created for the first cell (0, 0), so later cells are composited
            ' onto the same image. Callers must therefore render cell 0, 0 first when e is
            ' Nothing.
            If e Is Nothing And MultiPageX = 0 And MultiPageY = 0 Then
                GlobalImage = New Bitmap(BorderRight, BorderBottom)
            ElseIf Not e Is Nothing Then
                gr.Dispose()
                gr = Graphics.FromImage(myBitmapImage)
            End If
        Else

            ' In the single-record case without a print event, the image is sized from the whole
            ' paper rather than the margin area, replacing the borders computed above.
            If e Is Nothing Then
                PageSettingsLocal = doctoprint.DefaultPageSettings
                If PageSettingsLocal.Landscape = False Then
                    ' PaperSize is in hundredths of an inch, so an 850 x 1100 sheet with DPI 2
                    ' becomes a 1700 x 2200 bitmap, and its resolution is set to 2 * 96 = 192.
                    BorderBottom = CInt(PageSettingsLocal.PaperSize.Height * My.Settings.DPI)
                    BorderRight = CInt(PageSettingsLocal.PaperSize.Width * My.Settings.DPI)
                    HorDivision = CInt(BorderRight / 2)
                Else
                    BorderRight = CInt(PageSettingsLocal.PaperSize.Height * My.Settings.DPI)
                    BorderBottom = CInt(PageSettingsLocal.PaperSize.Width * My.Settings.DPI)
                    HorDivision = CInt(BorderRight / 2)
                End If
                PageSettingsLocal = Nothing
                GlobalImage = New Bitmap(BorderRight, BorderBottom)
                GlobalImage.SetResolution(CSng(My.Settings.DPI * 96), CSng(My.Settings.DPI * 96))
                gr = Graphics.FromImage(GlobalImage)
                gr.Clear(Color.White)

            Else
                ' When printing a single record, the report is drawn straight on the printer
                ' graphics. That object belongs to the print event and is not disposed at the end.
                gr = e.Graphics
            End If
        End If
        VerTop = 0
        HorRight = 0

        'Draw a cell task border on the printer sheet.
        gr.DrawRectangle(System.Drawing.Pens.Black, 0, 0, BorderRight - 1, BorderBottom - 1)
        myFont = New Font(My.Settings.ReportHeadingsFont.FontFamily, My.Settings.ReportHeadingsFont.Size, My.Settings.ReportHeadingsFont.Style)


        ' The heading block is drawn left-aligned from the top-left corner. It is either the
        ' stored RecordHeadings text or each trimmed line of the form's heading box, advanced by
        ' the height of "I" per line.
        If UseStoredHeadings = True Then
            gr.DrawString(RecordHeadings, myFont, myBrush, HorRight, VerTop, stTime)
        Else
            vbLine = MyForm.RichTextBoxHeadings.Lines
            For index = 0 To vbLine.GetUpperBound(0)
                gr.DrawString(Trim(vbLine(index)), myFont, myBrush, HorRight, VerTop, stTime)
                VerTop += gr.MeasureString("I", myFont).Height
            Next
        End If

        ' VerBottom keeps the heading bottom plus one blank line. VerTop then restarts at 1 with
        ' far alignment at BorderRight, so the setup block prints down the right edge beside the
        ' heading rows.
        VerTop += gr.MeasureString("T", myFont).Height
        VerBottom = VerTop
        stTime.Alignment = StringAlignment.Far
        VerTop = 1
        HorRight = BorderRight

        myFont.Dispose()
        myFont = New Font(My.Settings.ReportSeisSetupFont.FontFamily, My.Settings.ReportSeisSetupFont.Size, My.Settings.ReportSeisSetupFont.Style)

        'Set the brush and print the font type and color for the notes and setup.
        myBrush.Dispose()
        myBrush = New SolidBrush(My.Settings.ReportSeisSetupColor)
        gr.DrawString("File Name: " & My.Computer.FileSystem.GetName(Current_Waveform), myFont, myBrush, HorRight, VerTop, stTime)

        VerTop += gr.MeasureString("T", myFont).Height
        gr.DrawString("Number: " & Job_Number, myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += gr.MeasureString("T", myFont).Height
        gr.DrawString("Job Range: " & Format(JobStartDateTime, "yyyy/MM/dd HH:mm:ss") & " - " & Format(JobEndDateTime, "yyyy/MM/dd HH:mm:ss"), myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += gr.MeasureString("T", myFont).Height
        sLine = "Acoustic: "
        If My.Settings.ShowBarAcoustic Then
            ' The dB value is 20 * log10(Mb / 0.0000002). For example, 0.02 Mb gives 0.02 /
            ' 0.0000002 = 100000, log10 = 5, so 100 dBL. The same 0.02 Mb is 0.00029 psi and 2 Pa
            ' by the factors below.
            If Bar_AirMb > 0 Then
                If My.Settings.ShowDB Then
                    sLine &= Format(20 * Math.Log10(Bar_AirMb / 0.0000002), "0") & "dBL  "
                End If
                If My.Settings.ShowMb Then
                    sLine &= Format(Bar_AirMb, "0.00") & "Mb  "
                End If
                If My.Settings.ShowPSI Then
                    sLine &= Format(0.0145 * Bar_AirMb, "0.0000") & "psi  "
                End If
                If My.Settings.ShowkPa Then
                    sLine &= Format(100 * Bar_AirMb, "0") & "Pa"
                End If
            Else
                If My.Settings.ShowDB Then
                    sLine &= "<100dBL  "
                End If
                If My.Settings.ShowMb Then
                    sLine &= "<0.02Mb  "
                End If
                If My.Settings.ShowPSI Then
                    sLine &= "<0.0003psi  "
                End If
                If My.Settings.ShowkPa Then
                    sLine &= "<2Pa"
                End If
            End If

            ' The header line shows the whole-job peak and its time from BarPeakPointer(0). The
            ' lower Amplitudes section recomputes peaks for the chosen date range only.
            gr.DrawString(sLine & " (" & Format(BarPeakPointer(0), "yyyy/MM/dd HH:mm:ss") & ")", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += gr.MeasureString("T", myFont).Height
        End If
        If My.Settings.ShowBarSeismic Then
            gr.DrawString("Seismic: " & Format(Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointer(1), "yyyy/MM/dd HH:mm:ss") & ")", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += gr.MeasureString("T", myFont).Height
        End If
        If My.Settings.ShowBarVS Then
            gr.DrawString("Vector Sum: " & Format(Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointer(2), "yyyy/MM/dd HH:mm:ss") & ")", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += gr.MeasureString("T", myFont).Height
        End If
        gr.DrawString("Serial Number: " & SN, myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += gr.MeasureString("T", myFont).Height
        ' DateDiff "n" counts whole minutes, so a 90-minute job prints as 1.50 hours.
        gr.DrawString("Duration: " & Format(DateDiff("n", JobStartDateTime, JobEndDateTime) / 60, "0.00") & " Hours", myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += gr.MeasureString("T", myFont).Height
        ' Gain is the reciprocal of SeisMult. For example, SeisMult 0.5 prints "2.0x".
        gr.DrawString("Gain: " & Format(1 / SeisMult, "0.0x "), myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += gr.MeasureString("T", myFont).Height
        gr.DrawString("Voltage Range: " & Format(Bar_Battery_Start, "0.0") & " - " & Format(Bar_Battery_End, "0.0"), myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += gr.MeasureString("T", myFont).Height
        ' At most six comment lines are printed, skipping empty ones. Any exception, such as a
        ' shorter or missing RecordComments array, silently stops the remaining comments.
        Try
            For a = 0 To 5
                If RecordComments(a) = vbNullString Then
                Else
                    If Len(RecordComments(a)) > 0 Then
                        gr.DrawString(RecordComments(a), myFont, myBrush, HorRight, VerTop, stTime)
                        VerTop += gr.MeasureString("T", myFont).Height
                    End If
                End If
            Next a
        Catch ErrorMsg
        End Try 'End Print User defined records.
        ' Both cursors take the lower of the heading and setup blocks, so the separator line falls
        ' below whichever column is taller.
        If VerTop < VerBottom Then
            VerTop = VerBottom
        Else
            VerBottom = VerTop
        End If

        gr.DrawLine(System.Drawing.Pens.Black, 0, VerBottom, BorderRight, VerBottom)

        myFont.Dispose()
        ' From here the graph font and color are used, regular style regardless of the stored
        ' style.
        myFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, FontStyle.Regular)
        myBrush.Dispose()
        myBrush = New SolidBrush(My.Settings.ReportGraphColor)

        ' HorRight is the middle of the left half, where the centered "Amplitudes" title goes. The
        ' title is followed by a 1.5-line gap; the rows after it use 1.25-line gaps.
        HorRight = CInt(HorDivision / 2)
        stTime.Alignment = StringAlignment.Center

        gr.DrawString("Amplitudes", myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += 1.5 * gr.MeasureString("T", myFont).Height
        stTime.Alignment = StringAlignment.Near
        HorRight = 0
        ' The range peaks are module-level results, reset before each scan. Their times default to
        ' the first sample's time, which stays in place if no sample in the range exceeds zero.
        BarRangeMaxAir = 0
        BarRangeMaxSeismic = 0
        BarRangeMaxVS = 0
        BarPeakPointerRange(0) = Bar_DateTime(0)
        BarPeakPointerRange(1) = Bar_DateTime(0)
        BarPeakPointerRange(2) = Bar_DateTime(0)

        ' The scan covers index 0 through Bar_Samples inclusive and only counts samples whose time
        ' lies within BarStartDateTime..BarEndDateTime, both ends included.
        For index = 0 To Bar_Samples
            If Bar_DateTime(index) >= BarStartDateTime And Bar_DateTime(index) <= BarEndDateTime Then

                ' The strict greater-than keeps the earliest sample when several share the peak
                ' value.
                If Bar_Data(0, index) > BarRangeMaxAir Then
                    BarRangeMaxAir = Bar_Data(0, index)
                    BarPeakPointerRange(0) = Bar_DateTime(index)
                End If
                If Bar_Data(1, index) > BarRangeMaxSeismic Then
                    BarRangeMaxSeismic = Bar_Data(1, index)
                    BarPeakPointerRange(1) = Bar_DateTime(index)
                End If

                If Bar_Data(2, index) > BarRangeMaxVS Then
                    BarRangeMaxVS = Bar_Data(2, index)
                    BarPeakPointerRange(2) = Bar_DateTime(index)
                End If
            End If
        Next index

        If My.Settings.ShowBarAcoustic Then
            p = "Acoustic: "
            ' The conversions and "below" texts match the header line above, but are applied to
            ' the range peak rather than the job peak.
            If BarRangeMaxAir > 0 Then
                If My.Settings.ShowDB Then
                    p &= Format(20 * Math.Log10(BarRangeMaxAir / 0.0000002), "0") & "dBL  "
                End If
                If My.Settings.ShowMb Then
                    p &= Format(BarRangeMaxAir, "0.00") & "Mb  "
                End If
                If My.Settings.ShowPSI Then
                    p &= Format(0.0145 * BarRangeMaxAir, "0.0000") & "psi  "
                End If
                If My.Settings.ShowkPa Then
                    p &= Format(100 * BarRangeMaxAir, "0") & "Pa"
                End If
            Else
                If My.Settings.ShowDB Then
                    p &= "<100dBL  "
                End If
                If My.Settings.ShowMb Then
                    p &= "<0.02Mb  "
                End If
                If My.Settings.ShowPSI Then
                    p &= "<0.0003psi  "
                End If
                If My.Settings.ShowkPa Then
                    p &= "<2Pa"
                End If
            End If
            gr.DrawString(p & " (" & Format(BarPeakPointerRange(0), "yyyy/MM/dd HH:mm:ss") & ")", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If
        If My.Settings.ShowBarSeismic Then
            gr.DrawString("Seismic: " & Format(BarRangeMaxSeismic, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointerRange(1), "yyyy/MM/dd HH:mm:ss") & ")", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If
        If My.Settings.ShowBarVS Then
            gr.DrawString("Vector Sum: " & Format(BarRangeMaxVS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(BarPeakPointerRange(2), "yyyy/MM/dd HH:mm:ss") & ")", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If


        '*******************Print Calibration*****************
        If My.Settings.UseCalDate And IsDate(CalibrationDate) Then
            ' The calibration line is always black. The brush color is set back to the graph color
            ' right after the block.
            myBrush.Color = Color.Black
            gr.DrawString("Last Calibration Date: " & Format(CalibrationDate, "short date"), myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height

        End If
        myBrush.Color = My.Settings.ReportGraphColor
        ' Y2 saves the separator row so the right column starts level with "Amplitudes". VerBottom
        ' now holds the bottom of the left column.
        Y2 = VerBottom
        VerBottom = VerTop

        '*******************Graph Information Print Headder:******************
        HorRight = CInt((HorDivision + BorderRight) / 2)

        ' HorRight was set just above to the middle of the right half. With 325 and 650 it is
        ' CInt(487.5) = 488, because CInt rounds halves to even.
        stTime.Alignment = StringAlignment.Center
        gr.DrawString("Graph Information", myFont, myBrush, HorRight, Y2, stTime)
        VerTop = Y2 + 1.5 * gr.MeasureString("T", myFont).Height

        stTime.Alignment = StringAlignment.Near
        ' The right column text starts one pixel past the divider line drawn later at HorDivision.
        HorRight = HorDivision + 1
        gr.DrawString("Date Range: " & Format(BarStartDateTime, "yyyy/MM/dd HH:mm:ss") & " - " & Format(BarEndDateTime, "yyyy/MM/dd HH:mm:ss"), myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        gr.DrawString("Duration: " & Format(DateDiff("n", BarStartDateTime, BarEndDateTime) / 60, "0.00") & " Hours", myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        If My.Settings.ShowBarAcoustic Then
            If My.Settings.AirUnits = enumAir.dB Then
                sLine = Format(20 * Math.Log10(AirScale / 0.0000002), "0") & " dBL  "
            ElseIf My.Settings.AirUnits = enumAir.mbar Then
                ' The scale spans four divisions, so each division is a quarter of AirScale. In
                ' the Pa branch, 25 * AirScale equals 100 * AirScale / 4; for example, AirScale 2
                ' gives 200 Pa and 50.0 Pa/Div.
                sLine = Format(AirScale, "0.00 Mb  (") & Format(AirScale / 4, "0.000 Mb/Div)")
            ElseIf My.Settings.AirUnits = enumAir.psi Then
                sLine = Format(0.0145 * AirScale, "0.0000 PSI  (") & Format(0.0145 * AirScale / 4, "0.00000 PSI/Div)")
            Else
                sLine = Format(100 * AirScale, "0 Pa  (") & Format(25 * AirScale, "0.0 Pa/Div)")
            End If
            gr.DrawString("Acoustic Scale: " & sLine, myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If
        If My.Settings.ShowBarSeismic Or My.Settings.ShowBarVS Then
            gr.DrawString("Seismic Scale: " & Format(SeisScale, "0.00 ") & My.Settings.UnitsLabel & " (" & Format(SeisScale / 4, "0.000 ") & My.Settings.UnitsLabel & "/div)", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If

        ' The time axis runs from x1 to x2, inset from the left by the width of "TTTT" and from
        ' the right by the width of "TTTTT" in the graph font. These insets are measured before
        ' the switch to the 7-point font.
        x1 = gr.MeasureString("TTTT", myFont).Width
        x2 = BorderRight - gr.MeasureString("TTTTT", myFont).Width

        DateFormat = ""
        ' GraphSeconds is shared state and is the divisor for every time-mark position below.
        GraphSeconds = CInt(DateDiff("s", BarStartDateTime, BarEndDateTime))
        If UseFixedTimeMarks Then
            ' With fixed time marks, the span picks the tick spacing. For example, 3600 seconds
            ' (one hour) is at most 9000, so index 1 gives a mark every 15 minutes, while a 10-day
            ' span of 864000 seconds gives daily marks. Otherwise BarTimeMarkIndex keeps the value
            ' set elsewhere.
            Select Case GraphSeconds
                Case Is <= 900
                    BarTimeMarkIndex = 0
                Case Is <= 9000
                    BarTimeMarkIndex = 1
                Case Is <= 18000
                    BarTimeMarkIndex = 2
                Case Is <= 27000
                    BarTimeMarkIndex = 3
                Case Is <= 36000
                    BarTimeMarkIndex = 4
                Case Is <= 72000
                    BarTimeMarkIndex = 5
                Case Is <= 144000
                    BarTimeMarkIndex = 6
                Case Is <= 216000
                    BarTimeMarkIndex = 7
                Case Is <= 432000
                    BarTimeMarkIndex = 8
                Case Is <= 864000
                    BarTimeMarkIndex = 9
                Case Else
                    BarTimeMarkIndex = 10
            End Select
        End If
        BarTimeMarkIndexLabelText = ""
        ' MinutesPerTimeMark is a count of minutes, because the loop below adds it with DateAdd
        ' "n". For example 60 puts one mark per hour and 1440 one per day.
        Select Case BarTimeMarkIndex
            Case 0
                MinutesPerTimeMark = 1
                DateFormat = "HH:mm"
                BarTimeMarkIndexLabelText = "1 Minute"
            Case 1
                MinutesPerTimeMark = 15
                DateFormat = "HH:mm"
                BarTimeMarkIndexLabelText = "15 Minutes"
            Case 2
                MinutesPerTimeMark = 30
                DateFormat = "HH:mm"
                BarTimeMarkIndexLabelText = "30 Minutes"
            Case 3
                MinutesPerTimeMark = 45
                DateFormat = "HH:mm"
                BarTimeMarkIndexLabelText = "45 Minutes"
            Case 4
                MinutesPerTimeMark = 60
                DateFormat = "HH:mm"
                BarTimeMarkIndexLabelText = "1 Hour"
            Case 5
                MinutesPerTimeMark = 120
                DateFormat = "HH"
                BarTimeMarkIndexLabelText = "2 Hours"
            Case 6
                MinutesPerTimeMark = 240
                DateFormat = "HH"
                BarTimeMarkIndexLabelText = "4 Hours"
            Case 7
                MinutesPerTimeMark = 360
                DateFormat = "HH"
                BarTimeMarkIndexLabelText = "6 Hours"
            Case 8
                MinutesPerTimeMark = 720
                DateFormat = "HH"
                BarTimeMarkIndexLabelText = "12 Hours"
            Case 9
                MinutesPerTimeMark = 1440
                DateFormat = "short date"
                BarTimeMarkIndexLabelText = "1 Day"
            Case 10
                MinutesPerTimeMark = 10080
                DateFormat = "short date"
                BarTimeMarkIndexLabelText = "1 Week"
        End Select
        myFont.Dispose()
        ' All remaining rows and the axis labels use a fixed 7-point version of the graph font.
        myFont = New Font(My.Settings.ReportGraphFont.FontFamily, 7, FontStyle.Regular)
        gr.DrawString("Time Intervals: " & BarTimeMarkIndexLabelText, myFont, myBrush, HorRight, VerTop, stTime)
        VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        ' Sample skipping and the two thresholds are listed only when they are positive.
        If BarSkipSamples > 0 Then
            gr.DrawString("Show Peak Every: " & BarSkipSamples & " Samples", myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If
        If BarSeisThreshold > 0 Then
            gr.DrawString("Only Show Seismic >: " & BarSeisThreshold, myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If
        If BarAirThreshold > 0 Then
            gr.DrawString("Only Show Acoustic >: " & BarAirThreshold, myFont, myBrush, HorRight, VerTop, stTime)
            VerTop += 1.25 * gr.MeasureString("T", myFont).Height
        End If
        ' VerBottom becomes the lower of the two columns. Both the closing horizontal line and the
        ' vertical divider starting at Y2 end there.
        If VerTop > VerBottom Then
            VerBottom = VerTop
        End If

        gr.DrawLine(System.Drawing.Pens.Black, 0, VerBottom, BorderRight, VerBottom)
        gr.DrawLine(System.Drawing.Pens.Black, HorDivision, Y2, HorDivision, VerBottom)

        ' One line of space is left between the information area and the first bar band.
        VerBottom += gr.MeasureString("T", myFont).Height

        ' Time labels sit one text line above the bottom border, and the bands fill the space
        ' between VerBottom and this row.
        TimeLabelTop = BorderBottom - gr.MeasureString("T", myFont).Height
        ' Counter numbers the candidate marks from BarTimeMarkStart. x is where the next search of
        ' Bar_DateTime begins.
        Counter = 0
        x = 1
        stTime.Alignment = StringAlignment.Far
        Do
            ' Mark n falls at BarTimeMarkStart plus n * MinutesPerTimeMark minutes. For example,
            ' with 15-minute marks, Counter 3 is 45 minutes after the start.
            ActivityTimeStamp = DateAdd("n", Counter * MinutesPerTimeMark, BarTimeMarkStart)
            If ActivityTimeStamp >= BarStartDateTime And ActivityTimeStamp <= BarEndDateTime Then
                ' The search resumes from the last found index, so each mark scans forward only.
                ' The found index is used only as the next starting point.
                For index = CInt(x) To Bar_Samples
                    If Bar_DateTime(index) >= ActivityTimeStamp Then Exit For
                Next index
                x = index
                LastX = DateDiff("s", BarStartDateTime, ActivityTimeStamp)
                If LastX <= GraphSeconds And LastX >= 0 Then
                    ' A mark's x is x1 + (x2 - x1) * seconds / GraphSeconds. For example, x1 40,
                    ' x2 760, 900 of 3600 seconds gives 40 + 720 * 0.25 = 220.
                    If x1 + (x2 - x1) * LastX / GraphSeconds <= BorderRight Then
                        HorRight = CInt(x1 + (x2 - x1) * LastX / GraphSeconds)
                        VerTop = TimeLabelTop
                        ' Far alignment makes each label end at its tick. A short tick one
                        ' text-line tall is then drawn down from the label row.
                        gr.DrawString(Format(ActivityTimeStamp, DateFormat), myFont, myBrush, HorRight, VerTop, stTime)
                        HorRight = CInt(x1 + (x2 - x1) * LastX / GraphSeconds)
                        VerTop = TimeLabelTop
                        gr.DrawLine(System.Drawing.Pens.Black, HorRight, VerTop, HorRight, VerTop + gr.MeasureString("a", myFont).Height)
                    End If
                End If
            ElseIf ActivityTimeStamp > BarEndDateTime Then
                ' The first mark past the end draws the end time at x2 with near alignment, then
                ' ends the loop. This branch is the only exit; marks before BarStartDateTime just
                ' advance Counter.
                stTime.Alignment = StringAlignment.Near
                HorRight = CInt(x2)
                VerTop = TimeLabelTop
                gr.DrawString(Format(BarEndDateTime, DateFormat), myFont, myBrush, HorRight, VerTop, stTime)
                HorRight = CInt(x2)
                VerTop = TimeLabelTop
                gr.DrawLine(System.Drawing.Pens.Black, HorRight, VerTop, HorRight, VerTop + gr.MeasureString("A", myFont).Height)
                Exit Do
            End If
            Counter += 1
        Loop

        BarCount = 0
        If My.Settings.ShowBarAcoustic Then
            BarCount += 1
        End If
        If My.Settings.ShowBarSeismic Then
            BarCount += 1
        End If

        If My.Settings.ShowBarVS Then
            BarCount += 1
        End If
        ' The label-free height is shared equally among the enabled bands. For example, 900 - 300
        ' = 600 with three bands gives 200 each. LastY starts one band below VerBottom and moves
        ' down one band per drawn channel.
        HorBarInchSize = (TimeLabelTop - VerBottom) / BarCount
        LastY = VerBottom + HorBarInchSize
        If My.Settings.ShowBarAcoustic Then
            DrawBarAcoustic(LastY, x1, x2, gr, HorBarInchSize)
            LastY += HorBarInchSize
        End If

        If My.Settings.ShowBarSeismic Then
            ' The second argument is 1 for the seismic band and 2 for the vector-sum band. These
            ' are the same numbers that index those channels in Bar_Data in the range scan.
            DrawBarSeismic(LastY, 1, x1, x2, gr, HorBarInchSize)
            LastY += HorBarInchSize
        End If
        If My.Settings.ShowBarVS Then
            DrawBarSeismic(LastY, 2, x1, x2, gr, HorBarInchSize)
        End If


        If MultiPage = True And Not e Is Nothing Then
            Dim PageSettingsMulti As System.Drawing.Printing.PageSettings
            PageSettingsMulti = doctoprint.DefaultPageSettings
            ' The cell bitmap is scaled into its grid slot, leaving a 5-pixel gap. For example,
            ' width 800 with two records across puts cell X 1 at 400 with width 395.
            e.Graphics.DrawImage(myBitmapImage, New Rectangle(((MultiPageX * myBitmapImage.Width) / RecordsPerPageX), (MultiPageY * myBitmapImage.Height) / RecordsPerPageY, (myBitmapImage.Width / RecordsPerPageX) - 5, (myBitmapImage.Height / RecordsPerPageY) - 5))

            PageSettingsMulti = Nothing
        ElseIf MultiPage = True Then


            Dim PageSettingsMulti As System.Drawing.Printing.PageSettings
            PageSettingsMulti = doctoprint.DefaultPageSettings
            ' Without a print event, the cell is composited into GlobalImage through a temporary
            ' Graphics that is disposed immediately.
            Graph = Graphics.FromImage(GlobalImage)
            Graph.DrawImage(myBitmapImage, New Rectangle(((MultiPageX * myBitmapImage.Width) / RecordsPerPageX), (MultiPageY * myBitmapImage.Height) / RecordsPerPageY, (myBitmapImage.Width / RecordsPerPageX) - 5, (myBitmapImage.Height / RecordsPerPageY) - 5))
            Graph.Dispose()
            PageSettingsMulti = Nothing
        End If
        myFont.Dispose()
        myBrush.Dispose()
        ' gr is disposed only when this routine created it. The printer's own graphics in the
        ' single-record print case is left alone, and GlobalImage is kept for the caller.
        If e Is Nothing Or My.Settings.MultiRecord <> "1x1" Then
            gr.Dispose()
        End If
        If myBitmapImage IsNot Nothing Then
            myBitmapImage.Dispose()
        End If
    End Sub
#End Region
End Module
