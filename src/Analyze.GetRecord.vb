' Loads the record picked by NumericUpDownRecords into the analysis form and refreshes every part
' of the display for it. Waveform files are decompressed and the view window is set to cover the
' whole record. The current Process_Type then picks an extra pass (FFT, zero crossing,
' displacement, acceleration or response), which fills the shared FFTDataArray and Analysis
' arrays. Bargraph files (.bar, .mbr) go through their own loaders, and their window spans
' Bar_Samples. MainForm's ribbon buttons and menu items are switched so only tools for the loaded
' kind stay enabled, and then the information box, scales, summary, record and locator are rebuilt
' from fields the loader calls have set.
Imports System.IO
Imports Seismograph_Data_Analysis.Ponderation

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    Public Sub GetRecord()
        ' Nothing runs until FormLoaded is True, and the wait cursor is set only after this check,
        ' so an early exit leaves the cursor as it was.
        If FormLoaded = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        RecordHeadings = ""
        ' NumericUpDownRecords counts from 1 while SelectedRecords is indexed from 0, so a value
        ' of 1 picks the first entry.
        Current_Waveform = SelectedRecords(CInt(NumericUpDownRecords.Value - 1))

        finf = My.Computer.FileSystem.GetFileInfo(Current_Waveform)

        ' The extension is compared in lower case, so ".BAR" and ".Mbr" also take the bargraph
        ' path below.
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
            Decompression(SelectedRecords(CInt(NumericUpDownRecords.Value - 1)), True)

            Window_Left = 0
            DisplayedWindowLeft = 0
            ' The window always starts at sample 0 and covers pre-trigger plus record, for example
            ' Duration 2048 and PreTrigger 256 give Window_Right 2304; short records get a fixed
            ' 50-sample window. Because the left edge is 0, the width equals Window_Right.
            If Duration > 50 Then
                Window_Right = Duration + PreTrigger
                DisplayedWindowRight = Duration + PreTrigger
            Else
                Window_Right = 50
                DisplayedWindowRight = 50
            End If
            DisplayedWindowWidth = Window_Right

            ' With this setting on, both derived traces are computed and Process_Type is forced to
            ' Standard, which matches no Case below, so no further pass runs for this record.
            If My.Settings.IncludeOtherPeaks = True And Samples > 50 Then
                Acceleration()
                Displacement()
                Process_Type = DataType.Standard
            End If

            ' Standard, and any type not listed, falls through with no extra processing.
            Select Case Process_Type
                Case DataType.FastFourier
                    ' The copy reads rows 0 to 3 and columns 0 to DisplayedWindowWidth of Wave, so
                    ' Wave must have at least four rows and that many columns.
                    ReDim FFTDataArray(Wave.GetUpperBound(0), DisplayedWindowWidth)

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        FFTDataArray(0, sPlot) = Wave(0, sPlot)
                        FFTDataArray(1, sPlot) = Wave(1, sPlot)
                        FFTDataArray(2, sPlot) = Wave(2, sPlot)
                        FFTDataArray(3, sPlot) = Wave(3, sPlot)
                    Next

                    ' This branch passes Wave's full column bound to FFT, while the other FFT
                    ' branches pass DisplayedWindowWidth.
                    FFT(Wave.GetUpperBound(1))
                Case DataType.ZeroCrossing
                    ZeroCross(0)
                Case DataType.Velocity
                    Displacement()
                Case DataType.DisplacementFastFourier
                    Displacement()

                    ' FFT runs twice here: first on the raw Wave channels with Process_Type
                    ' temporarily set to FastFourier, then on the Analysis rows with the original
                    ' type restored, so FFT sees each setting while it runs.
                    Process_Type = DataType.FastFourier

                    ReDim FFTDataArray(Wave.GetUpperBound(0), DisplayedWindowWidth)

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        FFTDataArray(0, sPlot) = Wave(0, sPlot)
                        FFTDataArray(1, sPlot) = Wave(1, sPlot)
                        FFTDataArray(2, sPlot) = Wave(2, sPlot)
                        FFTDataArray(3, sPlot) = Wave(3, sPlot)
                    Next

                    FFT(DisplayedWindowWidth)

                    Process_Type = DataType.DisplacementFastFourier

                    ' ReDim without Preserve clears the array, so row 0 stays zero and only rows 1
                    ' to 3 carry Analysis values into the second FFT.
                    ReDim FFTDataArray(3, DisplayedWindowWidth)

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        FFTDataArray(1, sPlot) = Analysis(1, sPlot)
                        FFTDataArray(2, sPlot) = Analysis(2, sPlot)
                        FFTDataArray(3, sPlot) = Analysis(3, sPlot)
                    Next

                    FFT(DisplayedWindowWidth)
                Case DataType.Acceleration
                    Acceleration()
                Case DataType.AccelerationFastFourier
                    Acceleration()

                    ' Same two-pass sequence as the displacement case, with Process_Type switched
                    ' to FastFourier for the raw pass and restored for the pass over Analysis.
                    Process_Type = DataType.FastFourier

                    ReDim FFTDataArray(Wave.GetUpperBound(0), DisplayedWindowWidth)

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        FFTDataArray(0, sPlot) = Wave(0, sPlot)
                        FFTDataArray(1, sPlot) = Wave(1, sPlot)
                        FFTDataArray(2, sPlot) = Wave(2, sPlot)
                        FFTDataArray(3, sPlot) = Wave(3, sPlot)
                    Next

                    FFT(DisplayedWindowWidth)

                    Process_Type = DataType.AccelerationFastFourier

                    ReDim FFTDataArray(3, DisplayedWindowWidth)

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        FFTDataArray(1, sPlot) = Analysis(1, sPlot)
                        FFTDataArray(2, sPlot) = Analysis(2, sPlot)
                        FFTDataArray(3, sPlot) = Analysis(3, sPlot)
                    Next

                    FFT(DisplayedWindowWidth)
                Case DataType.ResponseWaveform
                    ResponseWaveform()
                Case DataType.ResponseSpectra
                    ' Five rows are allocated but only rows 0 to 3 are copied; row 4 holds
                    ' whatever FFT writes there.
                    ReDim FFTDataArray(4, DisplayedWindowWidth)

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        FFTDataArray(0, sPlot) = Wave(0, sPlot)
                        FFTDataArray(1, sPlot) = Wave(1, sPlot)
                        FFTDataArray(2, sPlot) = Wave(2, sPlot)
                        FFTDataArray(3, sPlot) = Wave(3, sPlot)
                    Next

                    FFT(DisplayedWindowWidth)

                    ' Analysis is resized to Wave's full width but only columns 0 to
                    ' DisplayedWindowWidth are filled; row 0 keeps the waveform and rows 1 to 4
                    ' take the FFT results.
                    ReDim Analysis(4, UBound(Wave, 2))

                    For sPlot As Integer = 0 To DisplayedWindowWidth
                        Analysis(0, sPlot) = Wave(0, sPlot)
                        Analysis(1, sPlot) = FFTDataArray(1, sPlot)
                        Analysis(2, sPlot) = FFTDataArray(2, sPlot)
                        Analysis(3, sPlot) = FFTDataArray(3, sPlot)
                        Analysis(4, sPlot) = FFTDataArray(4, sPlot)
                    Next
            End Select

            ' Waveform tools are enabled and bargraph tools disabled, the mirror of the settings
            ' in the bargraph branch.
            With MainForm
                .RRBSetColors.Enabled = True
                .RRBAcoustic.Enabled = True
                .RRBRadial.Enabled = True
                .RRBVertical.Enabled = True
                .RRBTransverse.Enabled = True
                .RRBVectorSum.Enabled = True
                .RadMenuItemStandard.Enabled = True
                .RadMenuItemFFT.Enabled = True
                .RadMenuItemCurves.Enabled = True
                .RadMenuItemFilter.Enabled = True
                .RadMenuItemCompare.Enabled = True
                .RadMenuItemAnimate.Enabled = True
                .RadMenuItemDisplacement.Enabled = True
                .RadMenuItemAcceleration.Enabled = True
                .RadMenuItemPonderation.Enabled = True
                .RadMenuItemResponseSpectra.Enabled = True
                .RadMenuItemResponseWaveform.Enabled = True
                .RRBBarColors.Enabled = False
                .RRBBarAcoustic.Enabled = False
                .RRBBarSeismic.Enabled = False
                .RRBBarVS.Enabled = False
                .RRBBarParameters.Enabled = False
                .RRBBarList.Enabled = False
            End With
        ElseIf LCase(finf.Extension) = ".bar" Or LCase(finf.Extension) = ".mbr" Then
            If LCase(finf.Extension) = ".bar" Then
                Decompresssum_Bar(Current_Waveform)
            Else
                LoadMergedBar(Current_Waveform)
            End If

            ' The bargraph window always spans all Bar_Samples, starting at 0.
            DisplayedWindowLeft = 0
            Window_Left = 0
            DisplayedWindowRight = Bar_Samples
            Window_Right = Bar_Samples

            UseFixedTimeMarks = True

            With MainForm
                .RRBSetColors.Enabled = False
                .RRBAcoustic.Enabled = False
                .RRBRadial.Enabled = False
                .RRBVertical.Enabled = False
                .RRBTransverse.Enabled = False
                .RRBVectorSum.Enabled = False
                .RadMenuItemStandard.Enabled = False
                .RadMenuItemFFT.Enabled = False
                .RadMenuItemCurves.Enabled = False
                .RadMenuItemFilter.Enabled = False
                .RadMenuItemCompare.Enabled = False
                .RadMenuItemAnimate.Enabled = False
                .RadMenuItemDisplacement.Enabled = False
                .RadMenuItemAcceleration.Enabled = False
                .RadMenuItemPonderation.Enabled = False
                .RadMenuItemResponseSpectra.Enabled = False
                .RadMenuItemResponseWaveform.Enabled = False
                .RRBBarColors.Enabled = True
                .RRBBarAcoustic.Enabled = True
                .RRBBarSeismic.Enabled = True
                .RRBBarVS.Enabled = True
                .RRBBarParameters.Enabled = True
                .RRBBarList.Enabled = True
            End With
        End If

        With RichTextBoxInformation
            ' The information text is rebuilt from scratch on each call rather than appended to
            ' the previous record's text.
            .Text = "Record Information" & vbNewLine

            If LCase(finf.Extension) = ".bar" Then
                .Text += "Type: Bargraph" & vbNewLine
            ElseIf LCase(finf.Extension) = ".dts" Or LCase(finf.Extension) = ".dtsx" Then
                .Text += "Type: Alpha-Blast Simulation" & vbNewLine
            ElseIf LCase(finf.Extension) = ".mbr" Then
                .Text += "Type: Merged Bargraph" & vbNewLine
            Else
                .Text += "Type: Waveform" & vbNewLine
            End If

            If Status = "Data Overwritten" Then
                .Text += "Data Status: Overwritten - Summary Only" & vbNewLine
            ElseIf Status = "Bad Record" Then
                .Text += "Data Status: May Be Corrupt" & vbNewLine
            Else
                .Text += "Data Status: Okay" & vbNewLine
            End If

            ' This test ignores case: only names whose last character is "r" or "R",
            ' such as ".bar" or ".mbr", show bar parameters.
            If LCase(Microsoft.VisualBasic.Right(Current_Waveform, 1)) = "r" Then
                ' BarInformation gets the text built so far, before the status messages added
                ' further down.
                BarInformation = .Text
                ShowBarParameters()
            End If
        End With
        GetScales()
        ' With advanced sensors in use the seismic scale box is left untouched.
        If UseAdvancedSensors = False Then
            WaveformTextBoxSeismicScale.Text = Format(SeisScale, My.Settings.UnitsFormat)
        End If
        ShowRecordSummary()
        ' AirUnits 0 shows a whole-number logarithmic value against 2.0E-07, for example AirScale
        ' 0.02 gives 20 × log10(100000) = 100.
        If My.Settings.AirUnits = 0 Then
            WaveformTextBoxAcousticScale.Text = Format(20 * Math.Log10(AirScale / 2.0E-07), "0")
        ElseIf My.Settings.AirUnits = 1 Then
            WaveformTextBoxAcousticScale.Text = Format(AirScale, "0.00")
        ElseIf My.Settings.AirUnits = 2 Then
            ' For example AirScale 10 shows 0.1450; any AirUnits value above 2 shows 100 ×
            ' AirScale, so 0.5 shows 50.
            WaveformTextBoxAcousticScale.Text = Format((0.0145 * AirScale), "0.0000")
        Else
            WaveformTextBoxAcousticScale.Text = Format(100 * AirScale, "0")
        End If

        If Status = "Pre-Trigger" Then
            RichTextBoxInformation.Text += "There are values in the pre-trigger that are higher than the peak amplitudes" & vbNewLine
        ElseIf Status = "Conflict" Then
            RichTextBoxInformation.Text += "There are values in the record that are higher than the peak amplitudes"
        End If

        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
            ' Records of 50 samples or fewer are labelled calibration tests; their window is fixed
            ' and the window, scale and locator controls are locked.
            If Duration <= 50 Then
                RichTextBoxInformation.Text += "Calibration test" & ControlChars.CrLf
                WaveformTextBoxWindowFrom.Text = "0"
                ' For example a SampleRate of 1024 shows 0.05.
                WaveformTextBoxWindowTo.Text = Format(50 / SampleRate, "0.00")

                WaveformTextBoxWindowFrom.Enabled = False
                WaveformTextBoxWindowTo.Enabled = False
                WaveformTextBoxAcousticScale.Enabled = False
                WaveformTextBoxLocator.Enabled = False
                WaveformTextBoxSeismicScale.Enabled = False
                HScrollLocator.Enabled = False
            Else
                ' Times are shown relative to the trigger, for example Window_Left 0, PreTrigger
                ' 256 and SampleRate 1024 give -0.25.
                WaveformTextBoxWindowFrom.Text = Format((Window_Left - PreTrigger) / SampleRate, "0.00")
                WaveformTextBoxWindowTo.Text = Format((Window_Right - PreTrigger) / SampleRate, "0.00")

                WaveformTextBoxWindowFrom.Enabled = True
                WaveformTextBoxWindowTo.Enabled = True
                WaveformTextBoxAcousticScale.Enabled = True
                WaveformTextBoxLocator.Enabled = True
                WaveformTextBoxSeismicScale.Enabled = True
                HScrollLocator.Enabled = True
            End If

            ' The picture box is matched to the panel width before DrawRecord, which draws into
            ' it.
            PictureBoxWaveform.Width = PanelWaveform.Width
            DrawRecord()

            HScrollLocator.Value = 0
            ' For example 1000 samples give a locator maximum of 950; short records keep 50.
            If Samples > 50 Then
                HScrollLocator.Maximum = Samples - 50
            Else
                HScrollLocator.Maximum = 50
            End If

            DrawLocator()
        Else
            WaveformTextBoxWindowFrom.Enabled = False
            WaveformTextBoxWindowTo.Enabled = False
            WaveformTextBoxAcousticScale.Enabled = True
            WaveformTextBoxLocator.Enabled = False
            WaveformTextBoxSeismicScale.Enabled = True
            HScrollLocator.Enabled = True

            ' Scales are computed again here, after ShowRecordSummary has run.
            GetScales()

            PictureBoxWaveform.Width = PanelWaveform.Width

            DrawBarRecord()

            HScrollLocator.Value = 0
            ' A WinForms scroll bar can only reach Maximum - LargeChange + 1, so adding
            ' LargeChange - 1 lets the user reach exactly Bar_Samples, for example 300 + 10 - 1 =
            ' 309 gives a top value of 300.
            HScrollLocator.Maximum = (Bar_Samples + HScrollLocator.LargeChange) - 1

            DrawBarLocator()
        End If

        ' Reached on both paths, so the wait cursor set at the start is always restored unless a
        ' call above throws.
        Me.Cursor = Cursors.Default
    End Sub

End Class
