' Runs the Analyze window's lifecycle and its toolbar events. On load it copies saved settings
' into the window and into the main form's ribbon: channel toggles, records per page, print
' margins, FFT power mode and acoustic units. On close it saves settings, resets shared analysis
' state, and hands control back to the review window. Resize relies on LoadedGaps, which
' Analyze_Load fills; until then a resize moves nothing. Changing the record number, or toggling
' FFT power, resets or updates shared state before the record is fetched or the FFT is redrawn.
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClose.Click
        Me.Close()
    End Sub

    Private Sub Analyze_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation brings the Analyze ribbon tab forward; while FormLoaded is still false,
        ' it also enables Timer1 again.
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabAnalyze")
        If FormLoaded Then
        Else
            Me.Timer1.Enabled = True
        End If
    End Sub

    Private Sub Analyze_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Settings are saved first, so changes made during the session, such as the FFT power
        ' toggle, persist; the shared thresholds, process type and filter bounds are then cleared
        ' so the next analysis starts from defaults.
        My.Settings.Save()
        BarSeisThreshold = 0
        BarAirThreshold = 0
        BarSkipSamples = 0
        Process_Type = DataType.Standard
        IsFiltered = False
        AcousticFilterFrom = Nothing
        AcousticFilterTo = Nothing
        SeismicFilterFrom = Nothing
        SeismicFilterTo = Nothing
        ' The Analyze tab is collapsed and the Review tab selected, so the ribbon matches the
        ' review window that takes over.
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabAnalyze").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        ReviewRecords.Show()
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabReview")
        ReviewRecords.DataGridView1.Focus()
    End Sub

    ' Mono lays out no hidden anchored control, and takes every control's distances to the form's
    ' edges afresh from where it stands: a tool strip or the Auto Animate box hidden while the
    ' window was maximised or resized kept its old place and showed under or over the analysis
    ' graph. On each resize they are put at their distances to the right and bottom edges as loaded.
    Private LoadedGaps As New Dictionary(Of Control, Size)

    ''' <summary>
    ''' Each tracked control is put back at the gap to the right and bottom edges recorded at load;
    ''' an empty LoadedGaps, before Load runs, makes this a no-op.
    ''' </summary>
    Private Sub Analyze_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each c As Control In LoadedGaps.Keys
            ' Without a Left anchor the control keeps its width and moves, e.g. client width 800,
            ' gap 10, width 200 gives Left 590; with a Left anchor it keeps its Left and
            ' stretches, e.g. Left 20 gives Width 770.
            If (c.Anchor And AnchorStyles.Left) = 0 Then c.Left = ClientSize.Width - LoadedGaps(c).Width - c.Width Else c.Width = ClientSize.Width - LoadedGaps(c).Width - c.Left
            ' Top always moves to keep the bottom gap, e.g. client height 600, gap 20, height 30
            ' gives Top 550.
            c.Top = ClientSize.Height - LoadedGaps(c).Height - c.Height
        Next
    End Sub

    Private Sub Analyze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialize setup
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\" & "SDAV10.chm"
        ' Mono sizes a tool strip text box to its text when first laid out, so the boxes, empty
        ' then, would vanish; each is kept at least 50 pixels wide.
        For Each strip As ToolStrip In New ToolStrip() {WaveformToolStrip, ToolStripFFT, ToolStripCurves, ToolStripConvert, ToolStripResponse}
            For Each item As ToolStripItem In strip.Items
                If TypeOf item Is ToolStripTextBox Then CType(item, ToolStripTextBox).TextBox.MinimumSize = New Size(50, 0)
            Next
        Next
        ' The gap is ClientSize minus the control's right-bottom corner, e.g. 800x600 client and a
        ' control ending at (790, 580) stores (10, 20); later changes to these controls' sizes
        ' keep this gap.
        For Each c As Control In New Control() {ToolStripFFT, ToolStripCurves, ToolStripConvert, ToolStripResponse, GroupBoxAnimate}
            LoadedGaps(c) = ClientSize - New Size(c.Right, c.Bottom)
        Next
        ' With OriginAtMargins, drawing coordinates on printed pages start at the margin corner
        ' rather than the paper corner.
        docToPrint.OriginAtMargins = True
        UseStoredHeadings = True
        Me.WindowState = FormWindowState.Normal
        ' The locator data box is made a direct child of the form, so it is positioned against the
        ' form rather than a container.
        GroupBoxLocatorData.Parent = Me
        Process_Type = DataType.Standard
        PanelWaveform.AutoScroll = True
        ' The scrolling panel is placed above the picture box in z-order.
        PanelWaveform.BringToFront()
        PictureBoxWaveform.SendToBack()
        MainForm.RRBAcoustic.IsChecked = My.Settings.ShowAcoustic
        MainForm.RRBRadial.IsChecked = My.Settings.ShowRadial
        MainForm.RRBVertical.IsChecked = My.Settings.ShowVertical
        MainForm.RRBTransverse.IsChecked = My.Settings.ShowTransverse
        MainForm.RRBVectorSum.IsChecked = My.Settings.ShowVS
        ' MultiPage defaults to true, and only "1x1" turns it off; an unmatched MultiRecord value
        ' leaves RecordsPerPageX and RecordsPerPageY unchanged and checks no menu item.
        MultiPage = True
        Select Case My.Settings.MultiRecord
            Case "1x1"
                MainForm.RadMenuItem1x1.IsChecked = True
                RecordsPerPageX = 1
                RecordsPerPageY = 1
                MultiPage = False
            Case "1x2"
                MainForm.RadMenuItem1x2.IsChecked = True
                RecordsPerPageX = 1
                RecordsPerPageY = 2
            Case "2x2"
                MainForm.RadMenuItem2x2.IsChecked = True
                RecordsPerPageX = 2
                RecordsPerPageY = 2
            Case "2x3"
                MainForm.RadMenuItem2x3.IsChecked = True
                RecordsPerPageX = 2
                RecordsPerPageY = 3
            Case "2x4"
                MainForm.RadMenuItem2x4.IsChecked = True
                RecordsPerPageX = 2
                RecordsPerPageY = 4
            Case "3x3"
                MainForm.RadMenuItem3x3.IsChecked = True
                RecordsPerPageX = 3
                RecordsPerPageY = 3
            Case "3x4"
                MainForm.RadMenuItem3x4.IsChecked = True
                RecordsPerPageX = 3
                RecordsPerPageY = 4
            Case "3x5"
                MainForm.RadMenuItem3x5.IsChecked = True
                RecordsPerPageX = 3
                RecordsPerPageY = 5
        End Select
        RichTextBoxRecord.ForeColor = My.Settings.ReportSeisSetupColor
        RichTextBoxRecord.Font = My.Settings.ReportSeisSetupFont
        SetupToolTips()

        ' PrintDocument margins are in hundredths of an inch, so the saved margin values are taken
        ' in those units.
        With docToPrint.DefaultPageSettings
            .Margins.Left = My.Settings.ReportMarginLeft
            .Margins.Right = My.Settings.ReportMarginRight
            .Margins.Bottom = My.Settings.ReportMarginBottom
            .Margins.Top = My.Settings.ReportMarginTop
            .Landscape = My.Settings.ReportLandscape
        End With

        ' The button font and Checked state mirror the saved FFTPower setting here.
        RemoveHandler FFTButtonPower.CheckedChanged, AddressOf FFTButtonPower_CheckedChanged
        ' The handler is detached while Checked is restored, so loading the saved value neither
        ' writes the setting back nor calls DrawFFTAnalysis during load.
        FFTButtonPower.Checked = My.Settings.FFTPower
        AddHandler FFTButtonPower.CheckedChanged, AddressOf FFTButtonPower_CheckedChanged
        ' Because the handler did not run, the bold or regular font is set here to match.
        If My.Settings.FFTPower Then
            FFTButtonPower.Font = New Font(FFTButtonPower.Font.Name, FFTButtonPower.Font.Size, FontStyle.Bold)
        Else
            FFTButtonPower.Font = New Font(FFTButtonPower.Font.Name, FFTButtonPower.Font.Size, FontStyle.Regular)
        End If

        ' The eight image formats share one Click handler and differ only in their Text.
        Dim tsmi As ToolStripMenuItem
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "BMP"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "EMF"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "EXIF"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "GIF"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "JPEG"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "PNG"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "TIFF"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)
        tsmi = New ToolStripMenuItem
        AddHandler tsmi.Click, AddressOf ToolStripMenuItemImage_Click
        tsmi.Text = "WMF"
        ToolStripMenuItemImage.DropDownItems.Add(tsmi)

        ' Units 0 means inches per second; any other value shows millimetres per second.
        If My.Settings.Units = 0 Then
            WaveformLabelSeismicUnits.Text = "in/s"
        Else
            WaveformLabelSeismicUnits.Text = "mm/s"
        End If

        ' Any exception here is swallowed, leaving the scale box and unit labels as they were.
        Try
            If Not UseAdvancedSensors Then
                Select Case My.Settings.AirUnits
                    Case 0
                        ' FixedAcousticScale is held in millibars, judging by the conversions
                        ' below, and this turns it to decibels against 0.0000002 mb; e.g. 0.02 mb
                        ' gives 20 * log10(100000) = 100 dBL.
                        WaveformTextBoxAcousticScale.Text = Format(20.0 * Math.Log10(My.Settings.FixedAcousticScale / 0.0000002), "0")
                        WaveformLabelAirUnits.Text = "dBL"
                    Case 1
                        WaveformTextBoxAcousticScale.Text = Format(My.Settings.FixedAcousticScale, "0.00")
                        WaveformLabelAirUnits.Text = "Mb"
                    Case 2
                        ' 1 mb is taken as 0.0145 psi, e.g. 0.02 mb shows as 0.0003.
                        WaveformTextBoxAcousticScale.Text = Format(My.Settings.FixedAcousticScale * 0.0145, "0.0000")
                        WaveformLabelAirUnits.Text = "psi"
                    Case 3
                        ' 1 mb is 100 Pa, e.g. 0.02 mb shows as 2.
                        WaveformTextBoxAcousticScale.Text = Format(My.Settings.FixedAcousticScale * 100, "0")
                        WaveformLabelAirUnits.Text = "Pa"
                End Select
            Else
                ' With advanced sensors the fixed scales do not apply, so both scale boxes are
                ' disabled and the unit labels cleared; an AirUnits value outside 0 to 3 leaves
                ' the box and label unchanged.
                WaveformTextBoxAcousticScale.Enabled = False
                WaveformTextBoxSeismicScale.Enabled = False
                WaveformLabelAirUnits.Text = ""
                WaveformLabelSeismicUnits.Text = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetupToolTips()
        ' A new ToolTip is made on every call, and Load calls this once; the delays are in
        ' milliseconds, and ShowAlways lets tips appear even when the window is inactive.
        Dim toolTip As ToolTip = New ToolTip()
        toolTip.AutoPopDelay = 5000
        toolTip.InitialDelay = 1000
        toolTip.ReshowDelay = 500
        toolTip.ShowAlways = True
        ' ToolTip needs a Control, so each tool strip text box's hosted TextBox is passed rather
        ' than the strip item itself.
        toolTip.SetToolTip(WaveformTextBoxWindowFrom.Control, "Starting Window Time" & vbCrLf & vbCrLf & _
               "Specifies the starting time of the waveform window.")
        toolTip.SetToolTip(WaveformTextBoxWindowTo.Control, "Ending Window Time" & vbCrLf & vbCrLf & _
               "Specifies the ending time of the waveform window.")
        toolTip.SetToolTip(WaveformTextBoxSeismicScale.Control, "Seismic Scale" & vbCrLf & vbCrLf & _
               "Sets the seismic scaling value for the displayed waveform.")
        toolTip.SetToolTip(WaveformTextBoxAcousticScale.Control, "Acoustic Scale" & vbCrLf & vbCrLf & _
               "Sets the acoustic scaling value for the displayed waveform.")
        toolTip.SetToolTip(WaveformTextBoxLocator.Control, "Locator Time" & vbCrLf & vbCrLf & _
               "Shows the time location of the locator bar in the waveform window." & vbLf & _
               "The waveform values are displayed at the bottom of the screen.")
        toolTip.SetToolTip(FFTTextBoxFrom.Control, "Start FFT Range" & vbCrLf & vbCrLf & _
               "Specifies the first displayed frequency.  The value can" & vbLf & _
               "be from 1 to 50.")
        toolTip.SetToolTip(FFTTextBoxTo.Control, "End FFT Range" & vbCrLf & vbCrLf & _
               "Specifies the last displayed frequency.  The value can" & vbLf & _
               "be from 51 to half the sample rate.")
        toolTip.SetToolTip(FFTTextBoxScale.Control, "Fixed FFT Scale" & vbCrLf & vbCrLf & _
               "If left blank, the program scales the FFT results automatically.  If" & vbLf & _
               "a value is supplied, it is used for all FFT results until the text box is cleared.")
        toolTip.SetToolTip(PictureBoxWaveform, "Left click to zoom in, right click to zoom out.  If displaying an analysis (FFT, curves, etc.), after zooming or scrolling, click Apply to reflect changes.")
    End Sub

    Private Sub FFTButtonPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FFTButtonPower.CheckedChanged
        ' Only the in-memory setting changes here; it reaches disk when the form closes and calls
        ' My.Settings.Save.
        If FFTButtonPower.Checked Then
            My.Settings.FFTPower = True
            FFTButtonPower.Font = New Font(FFTButtonPower.Font.Name, FFTButtonPower.Font.Size, FontStyle.Bold)
        Else
            My.Settings.FFTPower = False
            FFTButtonPower.Font = New Font(FFTButtonPower.Font.Name, FFTButtonPower.Font.Size, FontStyle.Regular)
        End If
        ' The FFT view is redrawn at once in the new mode.
        DrawFFTAnalysis()
    End Sub

    Private Sub NumericUpDownRecords_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRecords.ValueChanged
        ' Value changes made before FormLoaded is set are ignored, so setup does not trigger a
        ' record load.
        If FormLoaded Then
            ' A Process_Type of 60 or more falls back to Standard for the next record; smaller
            ' values carry over.
            If Process_Type >= 60 Then
                Process_Type = DataType.Standard
            End If
            ' A filter belongs to the record it was applied to; the next record loads unfiltered.
            IsFiltered = False : AcousticFilterFrom = 0 : AcousticFilterTo = 0 : SeismicFilterFrom = 0 : SeismicFilterTo = 0
            ' GetRecord runs after the resets, so it sees the new record number with no filter
            ' applied.
            GetRecord()
        End If
    End Sub

End Class
