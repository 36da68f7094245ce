' Loads the record chosen in NumericUpDownRecords and refreshes the whole analysis form for it.
' GetRecord picks one of two paths by file extension. Waveform records are decompressed, their
' window is reset, and they are prepared for the active Process_Type. Bar records (.bar or .mbr)
' are loaded and shown on the bar graph tab. Both paths then set the scale boxes, draw the record
' and locator, and fill TextBoxRecordData. The routine reads and writes many form-level fields
' (window bounds, Wave, Analysis, FFTDataArray, Process_Type), so the routines it calls rely on
' the state it leaves behind.
Imports Settings = Seismograph_Data_Analysis.My.MySettings
Imports System.Windows.Forms
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports System.Drawing.Drawing2D

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    Public Sub GetRecord()
        ' The locator goes back to the start of the record so that DrawLocator and DrawBarLocator
        ' do not carry a position over from the previous record.
        locator = 0
        Me.Cursor = Cursors.WaitCursor
        ' NumericUpDownRecords is 1-based while SelectedRecords is 0-based, so a spinner value of
        ' 1 selects element 0.
        Current_Waveform = SelectedRecords(NumericUpDownRecords.Value - 1)
        finf = My.Computer.FileSystem.GetFileInfo(Current_Waveform)
        ' The extension is lowercased before comparing, so ".BAR" and ".Mbr" also take the bar
        ' path; every other extension is handled as a waveform record.
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
            'Waveform Record
            Decompression(SelectedRecords(NumericUpDownRecords.Value - 1), True)

            'Reset to full record length so arrays don't blow up when analyzed
            Window_Left = 0
            Window_Left = 0
            ' The window covers the whole record including the pre-trigger part. With Duration
            ' 1024 and PreTrigger 256, Window_Right becomes 1280. Short records of 50 samples or
            ' fewer get a fixed 50-sample window.
            If Duration > 50 Then
                Window_Right = Duration + PreTrigger
                DisplayedWindowRight = Duration + PreTrigger
            Else
                Window_Right = 50
                DisplayedWindowRight = 50
            End If
            ' The window starts at 0, so its right edge is also its width. The copy loops below
            ' run from 0 to this value inclusive, which needs width + 1 columns.
            DisplayedWindowWidth = Window_Right
            ' Acceleration and Displacement are run only to gather their extra peaks. Process_Type
            ' is saved and restored around them so the Select below still sees the mode chosen for
            ' the record. Codes at or above 100 are paired with codes below 100 and are handled
            ' identically.
            If My.Settings.IncludeOtherPeaks = True And Samples > 50 Then
                Dim current = Process_Type
                Acceleration()
                Displacement()
                Process_Type = current
            End If
            Select Case Process_Type
                Case 0  'None
                    TabControlAnalysis.SelectedTab = TabPageNone
                ' Wave rows 0 to 3 are copied into FFTDataArray over the displayed width before
                ' FFT runs.
                Case 1, 101   'Waveform
                    'Create a copy of each array to display in the waveform
                    ReDim FFTDataArray(Wave.GetUpperBound(0), DisplayedWindowWidth)
                    For i = 0 To DisplayedWindowWidth
                        FFTDataArray(0, i) = Wave(0, i)
                        FFTDataArray(1, i) = Wave(1, i)
                        FFTDataArray(2, i) = Wave(2, i)
                        FFTDataArray(3, i) = Wave(3, i)
                    Next
                    FFT(Wave.GetUpperBound(1))
                Case 2, 102  'Histogram
                    ZeroCross(0)
                Case 3, 103  'Displacement
                    Displacement()
                ' Displacement fills Analysis, and then FFT runs twice. The first run happens
                ' while Process_Type temporarily reads as the waveform code, using a copy of Wave.
                ' The second run uses the original code and a copy of Analysis rows 1 to 3. The
                ' below-100 or at-or-above-100 family is kept, so 131 becomes 101 for the first
                ' pass and 131 again for the second.
                Case 31, 131 ' Displacement FFT
                    Displacement()
                    If Process_Type < 100 Then
                        Process_Type = 1
                    Else
                        Process_Type = 101
                    End If
                    ReDim FFTDataArray(Wave.GetUpperBound(0), DisplayedWindowWidth)
                    For i = 0 To DisplayedWindowWidth
                        FFTDataArray(0, i) = Wave(0, i)
                        FFTDataArray(1, i) = Wave(1, i)
                        FFTDataArray(2, i) = Wave(2, i)
                        FFTDataArray(3, i) = Wave(3, i)
                    Next
                    FFT(DisplayedWindowWidth)
                    If Process_Type < 100 Then
                        Process_Type = 31
                    Else
                        Process_Type = 131
                    End If
                    ' Row 0 of this fresh array is not filled from Analysis, so it stays at its
                    ' default value; only rows 1 to 3 are copied.
                    ReDim FFTDataArray(3, DisplayedWindowWidth)
                    For i = 0 To DisplayedWindowWidth
                        FFTDataArray(1, i) = Analysis(1, i)
                        FFTDataArray(2, i) = Analysis(2, i)
                        FFTDataArray(3, i) = Analysis(3, i)
                    Next
                    FFT(DisplayedWindowWidth)
                Case 4, 104 'Acceleration
                    Acceleration()
                ' Acceleration follows the same two-pass pattern as the displacement FFT case. 41
                ' maps to 1 and back to 41, and 141 maps to 101 and back to 141.
                Case 41, 141 'Acceleration FFT
                    Acceleration()
                    If Process_Type < 100 Then
                        Process_Type = 1
                    Else
                        Process_Type = 101
                    End If
                    ReDim FFTDataArray(Wave.GetUpperBound(0), DisplayedWindowWidth)
                    For i = 0 To DisplayedWindowWidth
                        FFTDataArray(0, i) = Wave(0, i)
                        FFTDataArray(1, i) = Wave(1, i)
                        FFTDataArray(2, i) = Wave(2, i)
                        FFTDataArray(3, i) = Wave(3, i)
                    Next
                    FFT(DisplayedWindowWidth)
                    If Process_Type < 100 Then
                        Process_Type = 41
                    Else
                        Process_Type = 141
                    End If
                    ReDim FFTDataArray(3, DisplayedWindowWidth)
                    For i = 0 To DisplayedWindowWidth
                        FFTDataArray(1, i) = Analysis(1, i)
                        FFTDataArray(2, i) = Analysis(2, i)
                        FFTDataArray(3, i) = Analysis(3, i)
                    Next
                    FFT(DisplayedWindowWidth)
                Case 51, 151 'Ponderation
                    'Not Sure what to do with this
                Case 10, 110  'Property
                    ' Five rows are allocated, but only rows 0 to 3 are copied from Wave, so row 4
                    ' holds whatever FFT writes there.
                    ReDim FFTDataArray(4, DisplayedWindowWidth)
                    For i = 0 To DisplayedWindowWidth
                        FFTDataArray(0, i) = Wave(0, i)
                        FFTDataArray(1, i) = Wave(1, i)
                        FFTDataArray(2, i) = Wave(2, i)
                        FFTDataArray(3, i) = Wave(3, i)
                    Next

                    FFT(DisplayedWindowWidth)
                    ' Analysis is rebuilt over the full Wave length. Row 0 keeps the raw Wave row
                    ' 0, and rows 1 to 4 take the FFT results. Only columns up to
                    ' DisplayedWindowWidth are filled.
                    ReDim Analysis(4, UBound(Wave, 2))
                    For i = 0 To DisplayedWindowWidth
                        Analysis(0, i) = Wave(0, i)
                        Analysis(1, i) = FFTDataArray(1, i)
                        Analysis(2, i) = FFTDataArray(2, i)
                        Analysis(3, i) = FFTDataArray(3, i)
                        Analysis(4, i) = FFTDataArray(4, i)
                    Next
            End Select
            ' Waveform records turn off the bar-only toolbar buttons and turn on the waveform
            ' channel, processing and display menu items. The bar path below flips exactly the
            ' same set the other way.
            ToolStripDropDownButtonBarChannels.Enabled = False
            ToolStripButtonBarColors.Enabled = False
            ToolStripButtonBarList.Enabled = False
            ToolStripButtonBarParameters.Enabled = False
            ToolStripButtonColors.Enabled = True
            ToolStripMenuItemAcoustic.Enabled = True
            ToolStripMenuItemRadial.Enabled = True
            ToolStripMenuItemVertical.Enabled = True
            ToolStripMenuItemTransverse.Enabled = True
            ToolStripMenuItemVS.Enabled = True
            ToolStripMenuItemStandard.Enabled = True
            ToolStripMenuItemFFT.Enabled = True
            ToolStripMenuItemCurves.Enabled = True
            ToolStripMenuItemFilter.Enabled = True
            ToolStripMenuItemCompare.Enabled = True
            ToolStripMenuItemAnimate.Enabled = True
            ToolStripMenuItemDisplacement.Enabled = True
            ToolStripMenuItemAcceleration.Enabled = True
            ToolStripMenuItemPonderation.Enabled = True
            ToolStripMenuItemResponseSpectra.Enabled = True
            ToolStripMenuItemResponseWaveform.Enabled = True
        ElseIf LCase(finf.Extension) = ".bar" Or LCase(finf.Extension) = ".mbr" Then
            'Bar Record
            If LCase(finf.Extension) = ".bar" Then
                ' A .bar file is decompressed directly, while a .mbr file goes through
                ' LoadMergedBar. Both leave Bar_Samples and the other bar fields set for the lines
                ' that follow.
                Decompresssum_Bar(Current_Waveform)
            Else
                Call LoadMergedBar(Current_Waveform)
            End If
            Window_Left = 0
            Window_Left = 0
            DisplayedWindowRight = Bar_Samples
            Window_Right = Bar_Samples
            ' The bar window spans every bar sample, and fixed time marks are switched on for the
            ' bar display.
            UseFixedTimeMarks = True
            ToolStripDropDownButtonBarChannels.Enabled = True
            ToolStripButtonBarColors.Enabled = True
            ToolStripButtonBarList.Enabled = True
            ToolStripButtonBarParameters.Enabled = True
            ToolStripButtonColors.Enabled = False
            ToolStripMenuItemAcoustic.Enabled = False
            ToolStripMenuItemRadial.Enabled = False
            ToolStripMenuItemVertical.Enabled = False
            ToolStripMenuItemTransverse.Enabled = False
            ToolStripMenuItemVS.Enabled = False
            ToolStripMenuItemStandard.Enabled = False
            ToolStripMenuItemFFT.Enabled = False
            ToolStripMenuItemCurves.Enabled = False
            ToolStripMenuItemFilter.Enabled = False
            ToolStripMenuItemCompare.Enabled = False
            ToolStripMenuItemAnimate.Enabled = False
            ToolStripMenuItemDisplacement.Enabled = False
            ToolStripMenuItemAcceleration.Enabled = False
            ToolStripMenuItemPonderation.Enabled = False
            ToolStripMenuItemResponseSpectra.Enabled = False
            ToolStripMenuItemResponseWaveform.Enabled = False
        End If
        ' GetScales runs after either load so that SeisScale and AirScale match the new record
        ' before the scale boxes are written.
        GetScales()
        If UseAdvancedSensors = False Then TextBoxSeismicScale.Text = Format(SeisScale, My.Settings.UnitsFormat)

        ' The acoustic scale is shown in the unit chosen in the settings. For dB, an AirScale of
        ' 0.0002 gives a ratio of 1000, and 20 × log10(1000) is displayed as "60". Any unit not
        ' matched here falls to the last branch, which shows 100 × AirScale.
        If My.Settings.AirUnits = enumAir.dB Then
            TextBoxAcousticScale.Text = Format(20 * Math.Log10((AirScale / 0.0000002)), "0")
        ElseIf My.Settings.AirUnits = enumAir.mbar Then
            TextBoxAcousticScale.Text = Format(AirScale, "0.00")
        ElseIf My.Settings.AirUnits = enumAir.psi Then
            TextBoxAcousticScale.Text = Format(0.01450 * AirScale, "0.0000")
        Else
            TextBoxAcousticScale.Text = Format(100 * AirScale, "0")
        End If

        'Get Range dependent data
        If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
            'Waveform Record
            If Duration <= 50 Then
                TextBoxWindowFrom.Text = "0"
                TextBoxWindowTo.Text = Format(50 / SampleRate, "0.00")
                TextBoxWindowFrom.Enabled = False
                TextBoxWindowTo.Enabled = False
                TextBoxAcousticScale.Enabled = False
                TextBoxLocator.Enabled = False
                TextBoxSeismicScale.Enabled = False
            Else
                ' Times are shown relative to the trigger. With PreTrigger 256 and SampleRate
                ' 1024, Window_Left 0 shows "-0.25" and Window_Right 1280 shows "1.00".
                TextBoxWindowFrom.Text = Format((Window_Left - PreTrigger) / SampleRate, "0.00")
                TextBoxWindowTo.Text = Format((Window_Right - PreTrigger) / SampleRate, "0.00")
                TextBoxWindowFrom.Enabled = True
                TextBoxWindowTo.Enabled = True
                TextBoxAcousticScale.Enabled = True
                TextBoxLocator.Enabled = True
                TextBoxSeismicScale.Enabled = True
            End If
            ' The record is drawn before the locator so that the locator is painted over the fresh
            ' waveform.
            DrawRecord()
            DrawLocator()
            TextBoxRecordData.Text = LCase(My.Computer.FileSystem.GetName(Current_Waveform)) & vbCrLf
            TextBoxRecordData.Text &= "Record Number: " & EventNumber & vbCrLf
            TextBoxRecordData.Text &= Format(RecordDate, "short date") & " " & Format(RecordDate, "HH:mm") & vbCrLf
            If My.Settings.ShowAcoustic = True Then TextBoxRecordData.Text += GetAcousticValues("Wave") + vbCrLf
            ' Each peak line gives the amplitude, the frequency and the time of the peak from the
            ' trigger. A PeakPointer of 512 with PreTrigger 256 and SampleRate 1024 prints "0.2500
            ' sec". Index 4 is the vector sum, which has no frequency.
            If My.Settings.ShowRadial = True Then TextBoxRecordData.Text &= "Radial: " & Format(MaxAmp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHz(1), "0.0") & " Hz (" & Format((PeakPointer(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
            If My.Settings.ShowVertical = True Then TextBoxRecordData.Text &= "Vertical: " & Format(MaxAmp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHz(2), "0.0") & " Hz (" & Format((PeakPointer(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
            If My.Settings.ShowTransverse = True Then TextBoxRecordData.Text &= "Transverse: " & Format(MaxAmp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHz(3), "0.0") & " Hz (" & Format((PeakPointer(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
            If My.Settings.ShowVS = True Then TextBoxRecordData.Text &= "Vector Sum: " & Format(MaxAmp(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format((PeakPointer(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
            ' A 50-sample record shows its duration to two decimals; any other length shows one
            ' decimal.
            If Duration = 50 Then
                TextBoxRecordData.Text &= "Duration: " & Format(Duration / SampleRate, "0.00") + "s" & vbCrLf
            Else
                TextBoxRecordData.Text &= "Duration " & Format(Duration / SampleRate, "0.0") + "s" + vbCrLf
            End If
            TextBoxRecordData.Text &= "Acoustic Trigger: " & Format(AirTrig, "0") + " dBL" + vbCrLf
            TextBoxRecordData.Text &= "Seismic Trigger: " & Format(SeisTrig, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel + vbCrLf
            TextBoxRecordData.Text &= "Serial Number: " & SN + vbCrLf
            ' Gain is shown as the reciprocal of SeisMult, so a SeisMult of 0.5 prints "x2".
            TextBoxRecordData.Text &= "Gain: x" & Format(1 / SeisMult, "0")
        Else
            'Bar Graph Record
            TextBoxWindowFrom.Enabled = False
            TextBoxWindowTo.Enabled = False
            TextBoxAcousticScale.Enabled = True
            TextBoxLocator.Enabled = False
            TextBoxSeismicScale.Enabled = True
            ' GetScales runs again on the bar path right before DrawBarRecord uses the scales.
            GetScales()
            DrawBarRecord()
            ' The calibration picture box is replaced with a blank white bitmap of its own size.
            ' The old image is disposed only after the new one is assigned, so the control never
            ' holds an image that has already been disposed.
            Dim cbmp As New Bitmap(PictureBoxCals.Width, PictureBoxCals.Height)
            Dim cgraph As Graphics = Graphics.FromImage(cbmp)
            cgraph.Clear(Color.White)
            cgraph.Dispose()
            Dim oldCalsImage As Image = PictureBoxCals.Image
            PictureBoxCals.Image = cbmp
            If oldCalsImage IsNot Nothing Then oldCalsImage.Dispose()
            DrawBarLocator()
            TextBoxRecordData.Text = LCase(My.Computer.FileSystem.GetName(Current_Waveform)) + vbCrLf
            TextBoxRecordData.Text &= "Record Number: " & Job_Number + vbCrLf
            TextBoxRecordData.Text &= "Range: " & JobStartDateTime & " - " & JobEndDateTime & vbCrLf
            TextBoxRecordData.Text += GetAcousticValues("Bar") + vbCrLf
            TextBoxRecordData.Text &= "Seismic (PPV): " & Format(Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
            TextBoxRecordData.Text &= "Seismic (Vector Sum): " & Format(Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
            ' Bar_Interval values map to the sampling periods listed here. Any value not listed
            ' adds no interval line.
            Select Case Bar_Interval
                Case 1
                    TextBoxRecordData.Text &= "Sample Interval: 6 Seconds" & vbCrLf
                Case 10
                    TextBoxRecordData.Text &= "Sample Interval 1 Minute: " & vbCrLf
                Case 20
                    TextBoxRecordData.Text &= "Sample Interval 2 Minutes: " & vbCrLf
                Case 30
                    TextBoxRecordData.Text &= "Sample Interval 3 Minutes: " & vbCrLf
                Case 40
                    TextBoxRecordData.Text &= "Sample Interval 4 Minutes: " & vbCrLf
                Case 50
                    TextBoxRecordData.Text &= "Sample Interval 5 Minutes: " & vbCrLf
                Case 60
                    TextBoxRecordData.Text &= "Sample Interval 6 Minutes: " & vbCrLf
            End Select
            ' DateDiff counts whole minutes between the bar start and end, and dividing by 60
            ' gives hours, so 90 minutes prints "1.50 Hours".
            TextBoxRecordData.Text &= "Duration: " & Format(DateDiff("n", BarStartDateTime, BarEndDateTime) / 60, "0.00") + " Hours" + vbCrLf
            TextBoxRecordData.Text &= "Samples: " & Bar_Samples & vbCrLf
            TextBoxRecordData.Text &= "Serial Number: " & SN + vbCrLf
            TextBoxRecordData.Text &= "Gain: x" & Format(1 / SeisMult, "0")
            ' The bar graph tab is selected only for bar records. On the waveform path, only
            ' Process_Type 0 changes the tab in this routine.
            TabControlAnalysis.SelectedTab = TabPageBarGraph

        End If

        ' The wait cursor set at the start is restored only when the routine reaches this line.
        Me.Cursor = Cursors.Default
    End Sub

End Class
