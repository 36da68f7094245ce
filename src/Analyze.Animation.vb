' Shows the motion at the sample picked by HScrollLocator as charts placed across
' PictureBoxAnalysis, and handles the animate and apply buttons. DrawVelocity sets up up to three
' gauges, one for each of the radial, vertical and transverse channels of PublicEvents.Wave.
' DrawDisplacement sets up up to three two-axis point charts from PublicEvents.Analysis, each
' divided by PublicEvents.ConvertScale. The animate handler steps HScrollLocator through the
' displayed window, and the stop button ends the loop through the shared StopAnimate flag. The
' apply handlers check the toolbar text, store it into PublicEvents.ConvertScale or My.Settings,
' and then call DrawRecord.
Imports Super2d3dGraphLibrary

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Velocity Drawing"

    ''' <summary>
    ''' Draws one gauge per slot 1 to 3. The first letter of PublicEvents.Order(slot) picks the
    ''' channel for that slot. A slot is left empty when its letter matches no case or when that
    ''' channel's Show setting is off. Each channel has one gauge control, so if Order names a
    ''' channel twice, that control is set up twice and ends in the later slot.
    ''' </summary>
    Sub DrawVelocity()
        Dim count As Integer
        Dim MaxAmp As Single

        ' All three gauges share the largest of the three channel maxima as their top value, so
        ' their needles can be compared directly.
        MaxAmp = Math.Max(PublicEvents.MaxAmp(1), PublicEvents.MaxAmp(2))
        MaxAmp = Math.Max(MaxAmp, PublicEvents.MaxAmp(3))
        Dim CentralCircleRadius(0) As Single
        CentralCircleRadius(0) = 0.25

        Animate = True

        For count = 1 To 3
            If Microsoft.VisualBasic.Left(PublicEvents.Order(count), 1) = "R" And My.Settings.ShowRadial Then
                Dim VRSeries As New SeriesFactory

                ' The reading is the absolute value of channel 1 at the locator position, because
                ' the gauge scale starts at 0.
                VRSeries.AddValue(Math.Abs(PublicEvents.Wave(1, HScrollLocator.Value)))

                With Super2d3dGraphVR
                    .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                    ' Each gauge takes a third of the picture box width. For a width of 900, the
                    ' slots sit at x = Left, 300 and 600, each 300 wide.
                    .Width = PictureBoxAnalysis.Width / 3

                    Select Case count
                        Case 1
                            .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                        Case 2
                            ' Slots 2 and 3 are placed from the width alone, while slot 1 uses
                            ' PictureBoxAnalysis.Left.
                            .Location = New Point(PictureBoxAnalysis.Width / 3, PictureBoxAnalysis.Top)
                        Case 3
                            .Location = New Point(2 * PictureBoxAnalysis.Width / 3, PictureBoxAnalysis.Top)
                    End Select

                    .Height = PictureBoxAnalysis.Height
                    .Title = "Radial"
                    .YAxisScaleMinimum = 0
                    .YAxisScaleMaximum = MaxAmp
                    .YAxisColor = Color.Black

                    .GaugeNeedleStyle = {New Pen(My.Settings.ColorRadial, 4)}
                    .GaugeBackStyle = {New SolidBrush(Color.White)}
                    .GaugeBorderStyle = {New Pen(Color.Black, 3)}
                    .GaugeCentralCircleBackStyle = {New SolidBrush(My.Settings.ColorRadial)}
                    .GaugeCentralCircleBorderStyle = {New Pen(My.Settings.ColorRadial, 1)}
                    .GaugeCentralCircleRadius = CentralCircleRadius
                    .GaugeBigTickStyle = {New Pen(My.Settings.ColorRadial, 5)}
                    .GaugeSmallTickStyle = {New Pen(My.Settings.ColorRadial, 1)}
                    .GaugeMarginFactor = 0.05
                    .SeriesColor = New Color() {My.Settings.ColorRadial}
                    .Series = VRSeries.Series

                    .Visible = True
                    Try
                        ' If the refresh fails, the message is shown and the loop ends, so gauges
                        ' in later slots are not redrawn on this call.
                        .RefreshChart()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit For
                    End Try
                End With

            ElseIf Microsoft.VisualBasic.Left(PublicEvents.Order(count), 1) = "V" And My.Settings.ShowVertical Then
                Dim VVSeries As New SeriesFactory

                ' Channel 2 of Wave drives the vertical gauge, using the same absolute-value rule
                ' as the radial gauge.
                VVSeries.AddValue(Math.Abs(PublicEvents.Wave(2, HScrollLocator.Value)))

                With Super2d3dGraphVV
                    .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                    .Width = PictureBoxAnalysis.Width / 3

                    Select Case count
                        Case 1
                            .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                        Case 2
                            .Location = New Point(PictureBoxAnalysis.Width / 3, PictureBoxAnalysis.Top)
                        Case 3
                            .Location = New Point(2 * PictureBoxAnalysis.Width / 3, PictureBoxAnalysis.Top)
                    End Select

                    .Height = PictureBoxAnalysis.Height
                    .Title = "Vertical"
                    .YAxisScaleMinimum = 0
                    .YAxisScaleMaximum = MaxAmp
                    .YAxisColor = Color.Black


                    .GaugeNeedleStyle = {New Pen(My.Settings.ColorVertical, 4)}
                    .GaugeBackStyle = {New SolidBrush(Color.White)}
                    .GaugeBorderStyle = {New Pen(Color.Black, 3)}
                    .GaugeCentralCircleBackStyle = {New SolidBrush(My.Settings.ColorVertical)}
                    .GaugeCentralCircleBorderStyle = {New Pen(My.Settings.ColorVertical, 1)}
                    .GaugeCentralCircleRadius = CentralCircleRadius
                    .GaugeBigTickStyle = {New Pen(My.Settings.ColorVertical, 5)}
                    .GaugeSmallTickStyle = {New Pen(My.Settings.ColorVertical, 1)}
                    .SeriesColor = New Color() {My.Settings.ColorVertical}
                    .GaugeMarginFactor = 0.05
                    .Series = VVSeries.Series

                    .Visible = True
                    Try
                        .RefreshChart()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit For
                    End Try
                End With

            ElseIf Microsoft.VisualBasic.Left(PublicEvents.Order(count), 1) = "T" And My.Settings.ShowTransverse Then
                Dim VTSeries As New SeriesFactory

                ' Channel 3 of Wave drives the transverse gauge.
                VTSeries.AddValue(Math.Abs(PublicEvents.Wave(3, HScrollLocator.Value)))

                With Super2d3dGraphVT
                    .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                    .Width = PictureBoxAnalysis.Width / 3

                    Select Case count
                        Case 1
                            .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                        Case 2
                            .Location = New Point(PictureBoxAnalysis.Width / 3, PictureBoxAnalysis.Top)
                        Case 3
                            .Location = New Point(2 * PictureBoxAnalysis.Width / 3, PictureBoxAnalysis.Top)
                    End Select

                    .Height = PictureBoxAnalysis.Height
                    .Title = "Transverse"
                    .YAxisScaleMinimum = 0
                    .YAxisScaleMaximum = MaxAmp
                    .YAxisColor = Color.Black

                    .GaugeNeedleStyle = {New Pen(My.Settings.ColorTransverse, 4)}
                    .GaugeBackStyle = {New SolidBrush(Color.White)}
                    .GaugeBorderStyle = {New Pen(Color.Black, 3)}
                    .GaugeCentralCircleBackStyle = {New SolidBrush(My.Settings.ColorTransverse)}
                    .GaugeCentralCircleBorderStyle = {New Pen(My.Settings.ColorTransverse, 1)}
                    .GaugeCentralCircleRadius = CentralCircleRadius
                    .GaugeBigTickStyle = {New Pen(My.Settings.ColorTransverse, 5)}
                    .GaugeSmallTickStyle = {New Pen(My.Settings.ColorTransverse, 1)}
                    .SeriesColor = New Color() {My.Settings.ColorTransverse}
                    .GaugeMarginFactor = 0.05
                    .Series = VTSeries.Series

                    .Visible = True
                    Try
                        .RefreshChart()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit For
                    End Try
                End With

            End If
        Next
    End Sub
#End Region

#Region "Displacement Drawing"
    ''' <summary>
    ''' Draws one point chart for each pair of enabled channels: R-V, then T-V, then R-T. Each chart
    ''' is placed in the next column, using count as the column index.
    ''' </summary>
    Sub DrawDisplacement()
        Dim count As Integer

        Animate = True

        ' Count how many columns are needed
        Dim NumberOfCharts As Integer = 1
        If My.Settings.ShowRadial And My.Settings.ShowVertical Then NumberOfCharts = NumberOfCharts + 1
        If My.Settings.ShowTransverse And My.Settings.ShowVertical Then NumberOfCharts = NumberOfCharts + 1
        If My.Settings.ShowRadial And My.Settings.ShowTransverse Then NumberOfCharts = NumberOfCharts + 1

        ' Each chart is centred at count × ColumnWidth. For a width of 1200 with all three
        ' enabled, ColumnWidth is 300 and the centres are 300, 600 and 900.
        Dim ColumnWidth As Single = PictureBoxAnalysis.Width / NumberOfCharts

        count = 1

        If My.Settings.ShowRadial And My.Settings.ShowVertical Then

            Dim DRVSeries As New SeriesFactory

            ' Each coordinate is 1 minus the sample divided by ConvertScale. A radial sample of
            ' 0.5 with a scale of 2 gives x = 0.75.
            DRVSeries.AddPoint(1.0F - PublicEvents.Analysis(1, HScrollLocator.Value) / PublicEvents.ConvertScale, 1.0F - PublicEvents.Analysis(2, HScrollLocator.Value) / PublicEvents.ConvertScale)
            With Super2d3dGraphDRV
                .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                ' The chart is a square whose side equals the picture box height, so its left edge
                ' is the column centre minus half that height.
                .Width = PictureBoxAnalysis.Height
                .Height = PictureBoxAnalysis.Height
                .MarginLeft = 10
                .MarginRight = 10
                .Location = New Point(count * ColumnWidth - Super2d3dGraphDRV.Width / 2, 0)
                .SeriesColor = New Color() {Color.Black}
                .Title = "2D R-V Motion Graph"
                .XAxisTitle = "Radial"
                .YAxisTitle = "Vertical"

                .Series = DRVSeries.Series

                .Visible = True
                .RefreshChart()
            End With
            ' After the chart is refreshed, the series is also applied to the control through
            ' SeriesFactory.ApplyTo, and the control is made visible again.
            DRVSeries.ApplyTo(Super2d3dGraphDRV)
            Super2d3dGraphDRV.Visible = True
            ' The column index moves on only after a chart is drawn, so enabled pairs take
            ' adjacent columns with no gaps.
            count = count + 1
        End If

        If My.Settings.ShowTransverse And My.Settings.ShowVertical Then

            Dim DTVSeries As New SeriesFactory

            ' For the T-V chart, channel 3 is the x value and channel 2 is the y value.
            DTVSeries.AddPoint(1.0F - PublicEvents.Analysis(3, HScrollLocator.Value) / PublicEvents.ConvertScale, 1.0F - PublicEvents.Analysis(2, HScrollLocator.Value) / PublicEvents.ConvertScale)

            With Super2d3dGraphDTV
                .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                .Width = PictureBoxAnalysis.Height
                .Height = PictureBoxAnalysis.Height
                .MarginLeft = 10
                .MarginRight = 10


                .Location = New Point(count * ColumnWidth - Super2d3dGraphDTV.Width / 2, 0)
                .SeriesColor = New Color() {Color.Black}
                .Title = "2D T-V Motion Graph"
                .XAxisTitle = "Transverse"
                .YAxisTitle = "Vertical"
                .Series = DTVSeries.Series

                .Visible = True
                .RefreshChart()
            End With
            DTVSeries.ApplyTo(Super2d3dGraphDTV)
            Super2d3dGraphDTV.Visible = True
            count = count + 1
        End If

        If My.Settings.ShowRadial And My.Settings.ShowTransverse Then

            Dim DRTSeries As New SeriesFactory

            ' For the R-T chart, channel 1 is the x value and channel 3 is the y value. This is
            ' the last chart, so count is not advanced.
            DRTSeries.AddPoint(1.0F - PublicEvents.Analysis(1, HScrollLocator.Value) / PublicEvents.ConvertScale, 1.0F - PublicEvents.Analysis(3, HScrollLocator.Value) / PublicEvents.ConvertScale)

            With Super2d3dGraphDRT
                .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                .Width = PictureBoxAnalysis.Height
                .Height = PictureBoxAnalysis.Height
                .MarginLeft = 10
                .MarginRight = 10


                .Location = New Point(count * ColumnWidth - Super2d3dGraphDRT.Width / 2, 0)
                .SeriesColor = New Color() {Color.Black}
                .Title = "2D R-T Motion Graph"
                .XAxisTitle = "Radial"
                .YAxisTitle = "Transverse"
                .Series = DRTSeries.Series

                .Visible = True
                .RefreshChart()
            End With

            DRTSeries.ApplyTo(Super2d3dGraphDRT)
            Super2d3dGraphDRT.Visible = True

        End If
    End Sub
#End Region

#Region "Animate Events"

    ' Animate wave form
    Private Sub ButtonAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnimateStart.Click
        ' The selected speed is the step between scroll positions. Slowest visits every sample,
        ' Medium every fifth, and any other choice every tenth.
        Dim SimulationSpeed As Integer

        If RadioButtonSlowest.Checked Then
            SimulationSpeed = 1
        ElseIf RadioButtonMedium.Checked Then
            SimulationSpeed = 5
        Else
            SimulationSpeed = 10
        End If

        ' Start is disabled while the loop runs so it cannot be clicked again, and Stop is enabled
        ' so the loop can be interrupted.
        ButtonAnimateStart.Enabled = False
        ButtonAnimateStop.Enabled = True

        ' For a window of 100 to 120 at Medium speed, the positions visited are 100, 105, 110, 115
        ' and 120. The window bounds must lie inside the scroll bar's Minimum to Maximum range,
        ' because setting Value outside it throws.
        For I As Integer = PublicEvents.DisplayedWindowLeft To PublicEvents.DisplayedWindowRight Step SimulationSpeed
            HScrollLocator.Value = I
            ' DoEvents lets pending messages run during the loop, including the Stop click that
            ' sets StopAnimate.
            My.Application.DoEvents()
            If StopAnimate Then Exit For
        Next I

        ' The flag is cleared after the loop ends, whether it was stopped or ran to the end, so
        ' the next animation does not stop at once.
        StopAnimate = False

        ButtonAnimateStart.Enabled = True
        ButtonAnimateStop.Enabled = False
        ' The locator returns to the start of the window when the animation finishes.
        HScrollLocator.Value = PublicEvents.DisplayedWindowLeft
    End Sub

    Private Sub ButtonAnimateStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnimateStop.Click
        ' Only sets the flag. The running loop checks it after each DoEvents and exits on its own.
        StopAnimate = True
    End Sub
#End Region

    ''' <summary>
    ''' Accepts the scale only if the text is numeric and greater than zero. OrElse skips the CSng
    ''' conversion when the text is not numeric.
    ''' </summary>
    Private Sub ConvertToolStripButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertToolStripButtonApply.Click

        ' Show warning if parameters not within range
        If Not IsNumeric(ConvertToolStripTextBoxScale.Text) OrElse CSng(ConvertToolStripTextBoxScale.Text) <= 0 Then
            MsgBox("The analysis Scale is invalid.", MsgBoxStyle.Exclamation)
            Return
        Else
            PublicEvents.ConvertScale = CSng(ConvertToolStripTextBoxScale.Text)

            ' The record is redrawn with the new scale.
            DrawRecord()

        End If

    End Sub

    ''' <summary>
    ''' Checks scale, damping and natural frequency in that order. Each value is stored before the
    ''' next one is checked, so a later rejection leaves the earlier values already changed.
    ''' </summary>
    Private Sub ResponseToolStripButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResponseToolStripButtonApply.Click

        ' Show warning if parameters not within range
        If Not IsNumeric(ResponseToolStripTextBoxScale.Text) OrElse CSng(ResponseToolStripTextBoxScale.Text) <= 0 And PublicEvents.Process_Type = 51 Then
            MsgBox("The analysis Scale is invalid.", MsgBoxStyle.Exclamation)
            Return
        Else
            PublicEvents.ConvertScale = CSng(ResponseToolStripTextBoxScale.Text)
            ' Show warning if parameters not within range
            If Not IsNumeric(ResponseToolStripTextBoxDamping.Text) OrElse (CInt(ResponseToolStripTextBoxDamping.Text) < 2 Or CInt(ResponseToolStripTextBoxDamping.Text) > 50) Then
                MsgBox("The damping value is invalid.", MsgBoxStyle.Exclamation)
                Return
            Else
                My.Settings.Damping = CInt(ResponseToolStripTextBoxDamping.Text)
                ' Show warning if parameters not within range
                If Not IsNumeric(ResponseToolStripTextBoxFrequency.Text) OrElse (CInt(ResponseToolStripTextBoxFrequency.Text) < 2 Or (CInt(ResponseToolStripTextBoxFrequency.Text) > 50 And PublicEvents.Process_Type = 5)) Then
                    MsgBox("The natural frequency value is invalid.", MsgBoxStyle.Exclamation)
                    Return
                Else

                    My.Settings.NaturalFrequency = CInt(ResponseToolStripTextBoxFrequency.Text)


                    ' Process type 5 runs ResponseSpectra, and any other type runs
                    ' ResponseWaveform. The record is then redrawn, and for type 5 the spectra are
                    ' shown after the redraw.
                    If PublicEvents.Process_Type = 5 Then ResponseSpectra() Else ResponseWaveform()
                    DrawRecord()
                    If PublicEvents.Process_Type = 5 Then ShowResponseSpectra()

                End If
            End If

        End If

    End Sub

End Class
