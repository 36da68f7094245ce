' Filters the four traces in the displayed window through a transform, writes the results back,
' and records each trace's peak amplitude and the frequency at that peak. For process types 60 to
' 62 the Analysis traces get the same treatment, and that path ends with Process_Type at 61. The
' Animate menu handler turns an unfiltered Process_Type into 200 or 203 and then draws either
' velocity gauges or displacement. DrawVelocity shows the value at locator as up to three gauges.
' MaxAmp, which DoFilter fills, sets the shared scale of those gauges.
Imports Super2d3dGraphLibrary

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

#Region " Filter "
    ''' <summary>
    ''' Runs the whole-window pass in a fixed order: copy out, transform, copy back with peak
    ''' tracking, an optional second pass on Analysis, the Process_Type adjustment, and finally a
    ''' redraw.
    ''' </summary>
    Private Sub DoFilter()
        Dim Sample As Long
        Dim Trace As Integer
        publicEvents.msg = ""
        Me.Cursor = Cursors.WaitCursor
        ' The window is inclusive at both ends. With Window_Left 100 and Window_Right 612 the
        ' width is 512, so samples 100 to 612 (513 values) are copied into FFTDataArray columns 0
        ' to 512.
        DisplayedWindowWidth = Window_Right - Window_Left
        DisplayedWindowLeft = Window_Left
        DisplayedWindowRight = Window_Right
        ReDim FFTDataArray(4, DisplayedWindowWidth)
        Dim StartType As Integer = Process_Type
        For Trace = 0 To 3
            For Sample = 0 To DisplayedWindowWidth
                FFTDataArray(Trace, Sample) = Wave(Trace, Sample + DisplayedWindowLeft)
            Next Sample
        Next Trace
        ' The results are read back from FFTDataArray afterwards, so the transform works on that
        ' shared array and is given the same width that sized it.
        FFT(DisplayedWindowWidth)

        ' Peaks restart at zero and use a strict greater-than. On a tie the first sample wins, and
        ' an all-zero trace leaves its PeakPointer at 0 rather than at the window's left edge.
        MaxAmp(0) = 0 : MaxAmp(1) = 0 : MaxAmp(2) = 0 : MaxAmp(3) = 0 : PeakPointer(0) = 0 : PeakPointer(1) = 0 : PeakPointer(2) = 0 : PeakPointer(3) = 0
        For Sample = 0 To DisplayedWindowWidth
            Wave(0, Sample + DisplayedWindowLeft) = FFTDataArray(0, Sample)
            ' PeakPointer holds an absolute index into Wave, not a window offset. For example, a
            ' peak at window sample 10 with DisplayedWindowLeft 100 is stored as 110.
            If Math.Abs(Wave(0, Sample + DisplayedWindowLeft)) > MaxAmp(0) Then MaxAmp(0) = Math.Abs(Wave(0, Sample + DisplayedWindowLeft)) : PeakPointer(0) = Sample + DisplayedWindowLeft
            Wave(1, Sample + DisplayedWindowLeft) = FFTDataArray(1, Sample)
            If Math.Abs(Wave(1, Sample + DisplayedWindowLeft)) > MaxAmp(1) Then MaxAmp(1) = Math.Abs(Wave(1, Sample + DisplayedWindowLeft)) : PeakPointer(1) = Sample + DisplayedWindowLeft
            Wave(2, Sample + DisplayedWindowLeft) = FFTDataArray(2, Sample)
            If Math.Abs(Wave(2, Sample + DisplayedWindowLeft)) > MaxAmp(2) Then MaxAmp(2) = Math.Abs(Wave(2, Sample + DisplayedWindowLeft)) : PeakPointer(2) = Sample + DisplayedWindowLeft
            Wave(3, Sample + DisplayedWindowLeft) = FFTDataArray(3, Sample)
            If Math.Abs(Wave(3, Sample + DisplayedWindowLeft)) > MaxAmp(3) Then MaxAmp(3) = Math.Abs(Wave(3, Sample + DisplayedWindowLeft)) : PeakPointer(3) = Sample + DisplayedWindowLeft
        Next
        ' Each trace's frequency is looked up at its own absolute peak index, so it depends on the
        ' peak search above.
        MaxHz(0) = GetLocatorFrequency(0, PeakPointer(0)) : MaxHz(1) = GetLocatorFrequency(1, PeakPointer(1)) : MaxHz(2) = GetLocatorFrequency(2, PeakPointer(2)) : MaxHz(3) = GetLocatorFrequency(3, PeakPointer(3))
        ' StartType was captured before any change, because this branch rewrites Process_Type to
        ' 61. Testing Process_Type directly here would not give the same result.
        If StartType = 60 Or StartType = 61 Or StartType = 62 Then
            ' Set before the second transform, so 60 and 62 both end as 61. By the rule below, 61
            ' is never reduced.
            Process_Type = 61
            For Trace = 0 To 3
                For Sample = 0 To DisplayedWindowWidth
                    FFTDataArray(Trace, Sample) = Analysis(Trace, Sample + DisplayedWindowLeft)
                Next Sample
            Next Trace
            FFT(DisplayedWindowWidth)
            ' The Analysis pass keeps its own peak arrays, so Wave's MaxAmp and PeakPointer from
            ' the first pass stay intact. The same tie and all-zero rules apply.
            Xmax(0) = 0 : Xmax(1) = 0 : Xmax(2) = 0 : Xmax(3) = 0 : XPeakPointer(0) = 0 : XPeakPointer(1) = 0 : XPeakPointer(2) = 0 : XPeakPointer(3) = 0
            For Sample = 0 To DisplayedWindowWidth
                Analysis(0, Sample + DisplayedWindowLeft) = FFTDataArray(0, Sample)
                If Math.Abs(Analysis(0, Sample + DisplayedWindowLeft)) > Xmax(0) Then Xmax(0) = Math.Abs(Analysis(0, Sample + DisplayedWindowLeft)) : XPeakPointer(0) = Sample + DisplayedWindowLeft
                Analysis(1, Sample + DisplayedWindowLeft) = FFTDataArray(1, Sample)
                If Math.Abs(Analysis(1, Sample + DisplayedWindowLeft)) > Xmax(1) Then Xmax(1) = Math.Abs(Analysis(1, Sample + DisplayedWindowLeft)) : XPeakPointer(1) = Sample + DisplayedWindowLeft
                Analysis(2, Sample + DisplayedWindowLeft) = FFTDataArray(2, Sample)
                If Math.Abs(Analysis(2, Sample + DisplayedWindowLeft)) > Xmax(2) Then Xmax(2) = Math.Abs(Analysis(2, Sample + DisplayedWindowLeft)) : XPeakPointer(2) = Sample + DisplayedWindowLeft
                Analysis(3, Sample + DisplayedWindowLeft) = FFTDataArray(3, Sample)
                If Math.Abs(Analysis(3, Sample + DisplayedWindowLeft)) > Xmax(3) Then Xmax(3) = Math.Abs(Analysis(3, Sample + DisplayedWindowLeft)) : XPeakPointer(3) = Sample + DisplayedWindowLeft
            Next
            XmaxHz(0) = GetLocatorFrequency(0, XPeakPointer(0)) : XmaxHz(1) = GetLocatorFrequency(1, XPeakPointer(1)) : XmaxHz(2) = GetLocatorFrequency(2, XPeakPointer(2)) : XmaxHz(3) = GetLocatorFrequency(3, XPeakPointer(3))
        End If

        ' With no cutoff set on either band, 100 is taken off a filtered Process_Type, so 101
        ' would become 1; 61 has no filtered form and stays. The animate handler treats values
        ' above 99 as filtered.
        If SeismicFilterFrom > 0 Or SeismicFilterTo > 0 Or AcousticFilterFrom > 0 Or AcousticFilterTo > 0 Then
        ElseIf Process_Type > 99 Then
            ' This is reached only when all four cutoffs are zero or below. If any cutoff is above
            ' zero, the empty branch above leaves Process_Type unchanged.
            Process_Type = Process_Type - 100
        End If

        ' Drawn only after Process_Type has reached its final value for this pass.
        DrawRecord()
        Me.Cursor = Cursors.Default
    End Sub
#End Region
    ''' <summary>
    ''' The checks run in order. Records of 50 samples or fewer are refused first, then any filtered
    ''' type (above 99), and only then is the type mapped to an animation.
    ''' </summary>
    Private Sub ToolStripMenuItemAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAnimate.Click
        If Samples <= 50 Then
            MsgBox("The animate analysis is not available for a dynamic cal test.", MsgBoxStyle.Information)
        ElseIf Process_Type > 99 Then
            MsgBox("The animate analysis is not available when a filter is applied.", MsgBoxStyle.Information)
        Else
            Select Case Process_Type
                Case 0, 1, 2
                    ' 200 and 203 are both above 99. A second click while in either state
                    ' therefore gets the filter message until Process_Type is set back.
                    Process_Type = 200
                    DrawVelocity()
                Case 3, 31
                    Process_Type = 203
                    DrawDisplacement()
                Case Else
                    MsgBox("The animation cannot be used with the current analysis.", MsgBoxStyle.Information)
            End Select
        End If
    End Sub

#Region " Draw Graphs "
    ''' <summary>
    ''' Each gauge shows one value: the absolute sample at locator for its own trace. Radial reads
    ''' trace 1, Vertical trace 2 and Transverse trace 3.
    ''' </summary>
    Sub DrawVelocity()
        ' Trace 0 is left out. All three gauges share the largest of MaxAmp(1) to MaxAmp(3) as
        ' their top, so their needles can be compared directly. If all three maxima are 0, the
        ' scale runs from 0 to 0.
        Dim Ythreshold = System.Math.Max(MaxAmp(1), MaxAmp(2))
        Ythreshold = System.Math.Max(Ythreshold, MaxAmp(3))
        ' The gauge property takes an array. A one-element array holding 0.25 is shared by every
        ' gauge.
        Dim CentralCircleRadius(0) As Single : CentralCircleRadius(0) = 1 / 4
        Dim I As Integer
        For I = 0 To 3
            If Microsoft.VisualBasic.Left(Order(I), 1) = "R" And My.Settings.ShowRadial Then
                Dim R As New Super2d3dGraphLibrary.SeriesFactory
                R.AddValue(Math.Abs(Wave(1, locator)))
                With Super2d3dGraphVR
                    .LicenseeIdentifier = "YOUR_LICENSEE_ID"
                    .Width = PictureBoxAnalysis.Width / 3
                    ' Slots split PictureBoxAnalysis into thirds. With a width of 900 each gauge
                    ' is 300 wide: I=1 sits at Left, I=2 at Left+300 and I=3 at Left+600. I=0 has
                    ' no case, so it keeps the control's existing Location.
                    Select Case I
                        Case 1 : .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                        Case 2 : .Location = New Point(PictureBoxAnalysis.Left + .Width, PictureBoxAnalysis.Top)
                        Case 3 : .Location = New Point(PictureBoxAnalysis.Left + PictureBoxAnalysis.Width - .Width, PictureBoxAnalysis.Top)
                    End Select
                    .Height = PictureBoxAnalysis.Height
                    .Title = "Radial"
                    .YAxisScaleMinimum = 0
                    .YAxisScaleMaximum = Ythreshold
                    .YAxisColor = Color.Black
                    .GaugeNeedleStyle = New Pen() {New Pen(My.Settings.ColorRadial, 4)}
                    .GaugeBackStyle = New SolidBrush() {New SolidBrush(Color.White)}
                    .GaugeBorderStyle = New Pen() {New Pen(Color.Black, 3)}
                    .GaugeCentralCircleBackStyle = New SolidBrush() {New SolidBrush(My.Settings.ColorRadial)}
                    .GaugeCentralCircleBorderStyle = New Pen() {New Pen(My.Settings.ColorRadial, 1)}
                    .GaugeCentralCircleRadius = CentralCircleRadius
                    .GaugeBigTickStyle = New Pen() {New Pen(My.Settings.ColorRadial, 5)}
                    .GaugeSmallTickStyle = New Pen() {New Pen(My.Settings.ColorRadial, 1)}
                    .GaugeMarginFactor = 0.05
                    .SeriesColor = New Color() {My.Settings.ColorRadial}
                    .Series = R.Series
                    .Visible = True
                    ' A refresh failure shows the message and leaves the method. Gauges later in
                    ' the loop are skipped, and the Animation tab is not selected.
                    Try
                        .RefreshChart()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                End With
            End If
            ' Same layout and scale as the Radial gauge, with the vertical colour and trace 2.
            If Microsoft.VisualBasic.Left(Order(I), 1) = "V" And My.Settings.ShowVertical Then
                Dim V As New Super2d3dGraphLibrary.SeriesFactory
                V.AddValue(Math.Abs(Wave(2, locator)))
                With Super2d3dGraphVV
                    .LicenseeIdentifier = "YOUR_LICENSEE_ID"
                    .Width = PictureBoxAnalysis.Width / 3
                    Select Case I
                        Case 1 : .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                        Case 2 : .Location = New Point(PictureBoxAnalysis.Left + .Width, PictureBoxAnalysis.Top)
                        Case 3 : .Location = New Point(PictureBoxAnalysis.Left + PictureBoxAnalysis.Width - .Width, PictureBoxAnalysis.Top)
                    End Select
                    .Height = PictureBoxAnalysis.Height
                    .Title = "Vertical"
                    .YAxisScaleMinimum = 0
                    .YAxisScaleMaximum = Ythreshold
                    .YAxisColor = Color.Black
                    .GaugeNeedleStyle = New Pen() {New Pen(My.Settings.ColorVertical, 4)}
                    .GaugeBackStyle = New SolidBrush() {New SolidBrush(Color.White)}
                    .GaugeBorderStyle = New Pen() {New Pen(Color.Black, 3)}
                    .GaugeCentralCircleBackStyle = New SolidBrush() {New SolidBrush(My.Settings.ColorVertical)}
                    .GaugeCentralCircleBorderStyle = New Pen() {New Pen(My.Settings.ColorVertical, 1)}
                    .GaugeCentralCircleRadius = CentralCircleRadius
                    .GaugeBigTickStyle = New Pen() {New Pen(My.Settings.ColorVertical, 5)}
                    .GaugeSmallTickStyle = New Pen() {New Pen(My.Settings.ColorVertical, 1)}
                    .SeriesColor = New Color() {My.Settings.ColorVertical}
                    .GaugeMarginFactor = 0.05
                    .Series = V.Series
                    .Visible = True
                    Try
                        .RefreshChart()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                End With
            End If
            ' Same layout and scale as the Radial gauge, with the transverse colour and trace 3.
            If Microsoft.VisualBasic.Left(Order(I), 1) = "T" And My.Settings.ShowTransverse Then
                Dim T As New Super2d3dGraphLibrary.SeriesFactory
                T.AddValue(Math.Abs(Wave(3, locator)))
                With Super2d3dGraphVT
                    .LicenseeIdentifier = "YOUR_LICENSEE_ID"
                    .Width = PictureBoxAnalysis.Width / 3
                    Select Case I
                        Case 1 : .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                        Case 2 : .Location = New Point(PictureBoxAnalysis.Left + .Width, PictureBoxAnalysis.Top)
                        Case 3 : .Location = New Point(PictureBoxAnalysis.Left + PictureBoxAnalysis.Width - .Width, PictureBoxAnalysis.Top)
                    End Select
                    .Height = PictureBoxAnalysis.Height
                    .Title = "Transverse"
                    .YAxisScaleMinimum = 0
                    .YAxisScaleMaximum = Ythreshold
                    .YAxisColor = Color.Black
                    .GaugeNeedleStyle = New Pen() {New Pen(My.Settings.ColorTransverse, 4)}
                    .GaugeBackStyle = New SolidBrush() {New SolidBrush(Color.White)}
                    .GaugeBorderStyle = New Pen() {New Pen(Color.Black, 3)}
                    .GaugeCentralCircleBackStyle = New SolidBrush() {New SolidBrush(My.Settings.ColorTransverse)}
                    .GaugeCentralCircleBorderStyle = New Pen() {New Pen(My.Settings.ColorTransverse, 1)}
                    .GaugeCentralCircleRadius = CentralCircleRadius
                    .GaugeBigTickStyle = New Pen() {New Pen(My.Settings.ColorTransverse, 5)}
                    .GaugeSmallTickStyle = New Pen() {New Pen(My.Settings.ColorTransverse, 1)}
                    .SeriesColor = New Color() {My.Settings.ColorTransverse}
                    .GaugeMarginFactor = 0.05
                    .Series = T.Series
                    .Visible = True
                    Try
                        .RefreshChart()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                End With
            End If
        Next
        ' Reached only when every attempted refresh succeeded. The tab is selected even if no
        ' gauge was shown because the settings or Order matched none.
        Me.TabControlAnalysis.SelectedTab = Me.TabPageAnimation
    End Sub
#End Region
End Class
