' Renders the Analyze form's record views into bitmaps and then assigns them to picture boxes.
' DrawRecord gives each displayed channel a vertical slot on the waveform image and draws its
' trace through DoTrace. For certain Process_Type values it also draws a second stacked set
' through DoConversion, then chooses what the analysis panel shows and refreshes the locator and
' summaries. DrawBarRecord draws a bar chart between BarStartDateTime and BarEndDateTime, with
' time marks at a fixed interval and the acoustic, seismic and VS bar panels stacked above them.
' Both methods point the form-level Graphics field g at a new bitmap and dispose it once the image
' has been assigned.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Threading.Thread
Imports System.Math
Imports Microsoft.Office.Interop
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports System.Convert

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Redraws the current record: the waveform and calibration images, the analysis panel for the
    ''' current Process_Type, and then the locator and summaries.
    ''' </summary>
    Sub DrawRecord()
        ' Clears the animation flag, because a static record is about to be drawn; the animation
        ' group box is hidden just below.
        Animate = False

        ' Hides every optional view and tool strip. The ones that apply to the current
        ' Process_Type, such as ToolStripConvert or ToolStripResponse, are shown again further
        ' down.
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False
        GroupBoxAnimate.Visible = False
        RichTextBoxRecord2.Visible = False
        ToolStripFFT.Visible = False
        ToolStripCurves.Visible = False
        ToolStripConvert.Visible = False
        ToolStripResponse.Visible = False

        ' Everything is drawn off screen into WaveImage through the shared g. The picture box
        ' keeps its old image until the assignment after both trace sets are finished.
        WaveImage = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
        g = Graphics.FromImage(WaveImage)
        g.Clear(Color.White)

        ' Calibration marks go on a separate bitmap but use the same Location values, so each mark
        ' lines up with its trace.
        Dim CalImage As Image = New Bitmap(PictureBoxCals.Width, PictureBoxCals.Height)
        Dim gCal As Graphics = Graphics.FromImage(CalImage)
        gCal.Clear(Color.White)

        Dim MidHeight As Integer
        Dim TopHeight As Integer = 0

        ' Reserves two lines of the report font at the bottom for the time scale, which
        ' DoTimeScale draws 1.5 lines above the bottom edge.
        MidHeight = PictureBoxWaveform.Height - 2 * g.MeasureString("I", My.Settings.ReportGraphFont).Height

        Dim s As Font
        Dim Frames As Single = 0.0
        Dim SecondSetScale As Single
        Dim BlockHeight As Single
        Dim Location As Single
        Dim i As Integer

        ' Frames counts vertical slots. Each shown channel takes one and VS takes half. In
        ' advanced mode a channel counts only when its multiplier is positive, and VS is not
        ' counted.
        If Not UseAdvancedSensors Then
            If My.Settings.ShowAcoustic Then Frames += 1
            If My.Settings.ShowRadial Then Frames += 1
            If My.Settings.ShowVertical Then Frames += 1
            If My.Settings.ShowTransverse Then Frames += 1
            If My.Settings.ShowVS Then Frames += 0.5
        Else
            If Channel1Mult > 0 Then Frames += 1
            If Channel2Mult > 0 Then Frames += 1
            If Channel3Mult > 0 Then Frames += 1
            If Channel4Mult > 0 Then Frames += 1
        End If

        ' These process types stack a second set of traces below the first, so the first set gets
        ' only the top half of the height.
        Select Case Process_Type
            Case 3, 4, 10, 31, 41, 51, 60, 61, 62
                MidHeight = MidHeight / 2
        End Select

        ' Each trace gets 2*BlockHeight of height. For example, MidHeight 420 with Frames 3.5
        ' gives BlockHeight 60, so three traces are centred at 60, 180 and 300, and VS is passed
        ' Location 420.
        BlockHeight = MidHeight / (2 * Frames)

        Call DrawAmplitudeScale(g, 0, MidHeight, BlockHeight, PictureBoxWaveform.Width)
        ' The time scale is drawn only when the record has more than 50 samples.
        If Samples > 50 Then
            Call GetTimeScale()
            Call DoTimeScale(g, PictureBoxWaveform.Height - 1.5 * g.MeasureString("I", My.Settings.ReportGraphFont).Height, PanelWaveform.Width)
        End If

        s = New Font("MS Sans Serif", 6, FontStyle.Regular)

        If Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62 Then g.DrawString("Waveform #1", s, Brushes.Black, 0.0, 0.0)

        ' Location is the centre line of the current slot. It starts one BlockHeight down and
        ' moves two BlockHeights per drawn trace.
        Location = BlockHeight
        ' The first letter of each Order entry picks which channel fills that position, so Order
        ' sets the top-to-bottom sequence. A channel that is not shown does not advance Location,
        ' so the remaining traces close up.
        For i = 0 To 3
            If My.Settings.ShowAcoustic And Strings.Left(Order(i), 1) = "A" Then
                ' In advanced mode ShowAcoustic must still be set. The trace then uses the
                ' Channel1 scale and name and gets no calibration mark, and it is skipped entirely
                ' when Channel1Mult is not positive.
                If Not UseAdvancedSensors Then
                    Call DoTrace(g, 0, My.Settings.ColorAcoustic, PanelWaveform.Width, BlockHeight, AirScale, Location, "A")
                    If Not IsSimulation Then Call AcousticCalibration(gCal, My.Settings.ColorAcoustic, BlockHeight, Location)
                    Location = Location + 2 * BlockHeight
                Else
                    If Channel1Mult > 0 Then
                        Call DoTrace(g, 0, My.Settings.ColorAcoustic, PanelWaveform.Width, BlockHeight, Channel1Scale, Location, Channel1Name)
                        Location = Location + 2 * BlockHeight
                    End If
                End If
            End If

            If My.Settings.ShowRadial And Strings.Left(Order(i), 1) = "R" Then
                If Not UseAdvancedSensors Then
                    ' Radial, vertical and transverse all share SeisScale. The index 1 to 3 tells
                    ' DoTrace and SeismicCalibration which channel's data to use.
                    Call DoTrace(g, 1, My.Settings.ColorRadial, PanelWaveform.Width, BlockHeight, SeisScale, Location, "R")
                    If Not IsSimulation Then Call SeismicCalibration(gCal, 1, My.Settings.ColorRadial, BlockHeight, Location)
                    Location = Location + 2 * BlockHeight
                Else
                    If Channel2Mult > 0 Then
                        Call DoTrace(g, 1, My.Settings.ColorRadial, PanelWaveform.Width, BlockHeight, Channel2Scale, Location, Channel2Name)
                        Location = Location + 2 * BlockHeight
                    End If
                End If
            End If

            If My.Settings.ShowVertical And Strings.Left(Order(i), 1) = "V" Then
                If Not UseAdvancedSensors Then
                    Call DoTrace(g, 2, My.Settings.ColorVertical, PanelWaveform.Width, BlockHeight, SeisScale, Location, "V")
                    If Not IsSimulation Then Call SeismicCalibration(gCal, 2, My.Settings.ColorVertical, BlockHeight, Location)
                    Location = Location + 2 * BlockHeight
                Else
                    If Channel3Mult > 0 Then
                        Call DoTrace(g, 2, My.Settings.ColorVertical, PanelWaveform.Width, BlockHeight, Channel3Scale, Location, Channel3Name)
                        Location = Location + 2 * BlockHeight
                    End If
                End If
            End If

            If My.Settings.ShowTransverse And Strings.Left(Order(i), 1) = "T" Then
                If Not UseAdvancedSensors Then
                    Call DoTrace(g, 3, My.Settings.ColorTransverse, PanelWaveform.Width, BlockHeight, SeisScale, Location, "T")
                    If Not IsSimulation Then Call SeismicCalibration(gCal, 3, My.Settings.ColorTransverse, BlockHeight, Location)
                    Location = Location + 2 * BlockHeight
                Else
                    If Channel4Mult > 0 Then
                        Call DoTrace(g, 3, My.Settings.ColorTransverse, PanelWaveform.Width, BlockHeight, Channel4Scale, Location, Channel4Name)
                        Location = Location + 2 * BlockHeight
                    End If
                End If
            End If
        Next
        ' VS is drawn after the ordered channels and only in standard mode. It advances Location
        ' by a single BlockHeight, matching the half frame it was given.
        If My.Settings.ShowVS And Not UseAdvancedSensors Then
            Call DoTrace(g, 4, My.Settings.ColorVS, PanelWaveform.Width, BlockHeight, SeisScale, Location, "VS")
            Location = Location + BlockHeight
        End If

        Select Case Process_Type
            Case 3, 4, 10, 31, 41, 51, 60, 61, 62
                ' The slot count is rebuilt for the second set. Acoustic is included here only for
                ' type 10 and types 60 to 62, while the other channels follow their Show settings
                ' in both modes.
                Frames = 0
                If My.Settings.ShowAcoustic And (Process_Type = 10 Or Process_Type >= 60) Then Frames += 1
                If My.Settings.ShowRadial Then Frames += 1
                If My.Settings.ShowVertical Then Frames += 1
                If My.Settings.ShowTransverse Then Frames += 1
                If My.Settings.ShowVS Then Frames += 0.5

                ' The second set starts 5 pixels below the first. Doubling MidHeight restores the
                ' full height, for example halved 210 becomes TopHeight 215 and MidHeight 420, so
                ' with Frames 3 BlockHeight is 205/6, about 34.2.
                TopHeight = MidHeight + 5
                MidHeight = MidHeight * 2
                BlockHeight = (MidHeight - TopHeight) / (2 * Frames)

                Call DrawAmplitudeScale(g, TopHeight, MidHeight, BlockHeight, PictureBoxWaveform.Width)
                ' Each conversion type labels the second set and shows its own tool strip, with
                ' ConvertScale formatted in the units that suit that type.
                If Process_Type = 3 Or Process_Type = 31 Then
                    g.DrawString("Displacement", s, Brushes.Black, 0.0, TopHeight)
                    ' SecondSetScale holds the scale passed to DoConversion: ConvertScale for the
                    ' converted waveforms, SeisScale when a second recorded waveform is compared.
                    SecondSetScale = ConvertScale
                    ConvertLabelTools.Text = "Displacement Tools"
                    ToolStripConvert.Visible = True
                    ConvertToolStripTextBoxScale.Text = Format(ConvertScale, My.Settings.DisplacementUnitsFormat)
                ElseIf Process_Type = 4 Or Process_Type = 41 Then
                    g.DrawString("Acceleration", s, Brushes.Black, 0.0, TopHeight)
                    SecondSetScale = ConvertScale
                    ConvertLabelTools.Text = "Acceleration Tools"
                    ToolStripConvert.Visible = True
                    ConvertToolStripTextBoxScale.Text = Format(ConvertScale, My.Settings.AccelerationUnitsFormat)
                ElseIf Process_Type = 10 Then
                    g.DrawString("Ponderation", s, Brushes.Black, 0.0, TopHeight)
                    SecondSetScale = ConvertScale
                    ConvertLabelTools.Text = "Ponderation Tools"
                    ToolStripConvert.Visible = True
                    ConvertToolStripTextBoxScale.Text = Format(ConvertScale, My.Settings.UnitsFormat)
                ElseIf Process_Type = 51 Then
                    ' The response type also fills the damping and natural frequency boxes from
                    ' the saved settings.
                    g.DrawString("Response Waveform", s, Brushes.Black, 0.0, TopHeight)
                    SecondSetScale = ConvertScale
                    ResponseLabelTools.Text = "Response Waveform Tools"
                    ToolStripResponse.Visible = True
                    ResponseToolStripTextBoxScale.Enabled = True
                    ResponseToolStripTextBoxScale.Text = Format(ConvertScale, My.Settings.UnitsFormat)
                    ResponseToolStripTextBoxDamping.Text = My.Settings.Damping.ToString
                    ResponseToolStripTextBoxFrequency.Enabled = True
                    ResponseToolStripTextBoxFrequency.Text = My.Settings.NaturalFrequency.ToString
                ElseIf Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62 Then
                    ' Types 60 to 62 compare a second recorded waveform. It is drawn at SeisScale
                    ' and no conversion tool strip is shown.
                    g.DrawString("Waveform #2", s, Brushes.Black, 0.0, TopHeight)
                    SecondSetScale = SeisScale
                End If
                ' Location restarts one BlockHeight below the top of the second area.
                Location = TopHeight + BlockHeight
                For i = 0 To 3
                    ' Acoustic always uses AirScale, not SecondSetScale. Calibration marks for the
                    ' second set are drawn only for types 60 and above.
                    If Strings.Left(Order(i), 1) = "A" And My.Settings.ShowAcoustic And (Process_Type = 10 Or Process_Type >= 60) Then
                        Call DoConversion(g, 0, My.Settings.ColorAcoustic, PanelWaveform.Width, BlockHeight, AirScale, Location, "A")
                        If Process_Type >= 60 Then Call AcousticCalibration2(gCal, My.Settings.ColorAcoustic, BlockHeight, Location)
                        Location = Location + 2 * BlockHeight
                    End If

                    If Strings.Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                        Call DoConversion(g, 1, My.Settings.ColorRadial, PanelWaveform.Width, BlockHeight, SecondSetScale, Location, "R")
                        If Process_Type >= 60 Then Call SeismicCalibration2(gCal, 1, My.Settings.ColorRadial, BlockHeight, Location)
                        Location = Location + 2 * BlockHeight
                    End If

                    If Strings.Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                        Call DoConversion(g, 2, My.Settings.ColorVertical, PanelWaveform.Width, BlockHeight, SecondSetScale, Location, "V")
                        If Process_Type >= 60 Then Call SeismicCalibration2(gCal, 2, My.Settings.ColorVertical, BlockHeight, Location)
                        Location = Location + 2 * BlockHeight
                    End If

                    If Strings.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                        Call DoConversion(g, 3, My.Settings.ColorTransverse, PanelWaveform.Width, BlockHeight, SecondSetScale, Location, "T")
                        If Process_Type >= 60 Then Call SeismicCalibration2(gCal, 3, My.Settings.ColorTransverse, BlockHeight, Location)
                        Location = Location + 2 * BlockHeight
                    End If
                Next
                ' Unlike the first set, the VS conversion here depends only on ShowVS and not on
                ' UseAdvancedSensors.
                If My.Settings.ShowVS Then
                    Call DoConversion(g, 4, My.Settings.ColorVS, PanelWaveform.Width, BlockHeight, SecondSetScale, Location, "VS")
                    Location = Location + BlockHeight
                End If
        End Select

        ' The images are assigned before their Graphics objects are disposed. The small label font
        ' is released only after both sets have used it.
        PictureBoxWaveform.Image = WaveImage
        g.Dispose()
        s.Dispose()
        PictureBoxCals.Image = CalImage
        gCal.Dispose()

        ' Types 0, 3, 4, 10, 51 and 60 get a placeholder message, FFT types draw a spectrum, and
        ' types 2 and 62 draw curves. Any other value leaves the analysis panel unchanged.
        Select Case Process_Type
            Case 0, 3, 4, 10, 51, 60
                Dim Img As Image
                Img = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
                g = Graphics.FromImage(Img)
                g.Clear(Color.White)

                ' Centre alignment centres the text horizontally on the panel's midpoint. Line
                ' alignment keeps its default, so the text's top edge sits at mid-height.
                Dim textFormat As StringFormat = New StringFormat()
                textFormat.Alignment = StringAlignment.Center
                Dim drawFont As Font = New Font("Arial", 20)

                Using boldFont As New Font("Arial", 20, FontStyle.Bold), blackBrush As New SolidBrush(Color.Black)
                    g.DrawString("No Analysis to Display", boldFont, blackBrush, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Height / 2, textFormat)
                End Using
                PictureBoxAnalysis.Image = Img
                g.Dispose()
                drawFont.Dispose()

            Case 1, 31, 41, 61
                Call DrawFFTAnalysis()

            Case 2, 62
                Call DrawCurvesAnalysis()

        End Select

        ' The locator and first summary are always refreshed. A second summary is added for the
        ' two-set types and also for type 5.
        Call DrawLocator()
        Call ShowRecordSummary()

        Select Case Process_Type
            Case 3, 4, 5, 10, 31, 41, 51, 60, 61, 62
                Call ShowRecordSummary2()
        End Select
    End Sub

    ''' <summary>
    ''' Draws the bar chart for the span from BarStartDateTime to BarEndDateTime: a time axis with
    ''' marks, up to three bar panels, and a placeholder in the analysis panel.
    ''' </summary>
    Sub DrawBarRecord()
        Dim TimeMark As Long
        Dim Corner As Point
        Dim Height As Single
        Dim Bottom As Integer
        Dim BaseLine As Single
        Dim BarIndex As Long
        Dim LabelWidth As Integer
        Dim TextFont As Font
        Dim Minutes As Long
        Dim Frames As Single
        Dim CompareTime As Date
        Dim tf As StringFormat
        Dim TimeFormat As String
        Dim TimeIntervalText As String

        Dim i As Long
        Dim Img As Image
        Dim drawFont As Font
        Try
            WaveImage = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            g = Graphics.FromImage(WaveImage)
            g.Clear(Color.White)

            TimeFormat = ""
            ' GraphSeconds is the span in whole seconds. It is the denominator for every
            ' horizontal position below.
            GraphSeconds = DateDiff(DateInterval.Second, BarStartDateTime, BarEndDateTime)
            ' When fixed marks are on, the interval index is chosen from the span. For example, 3
            ' hours is 10800 seconds, which falls under 18000 and picks index 2, that is 30-minute
            ' marks. Otherwise the existing BarTimeMarkIndex is kept.
            If UseFixedTimeMarks Then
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

            TimeIntervalText = ""
            ' Maps the index to the minutes between marks and the label format. Labels show hours
            ' and minutes up to 1-hour marks, hours only from 2 hours, and a short date from 1
            ' day.
            Select Case BarTimeMarkIndex
                Case 0
                    Minutes = 1
                    TimeFormat = "HH:mm"
                    TimeIntervalText = "1 Minute"
                Case 1
                    Minutes = 15
                    TimeFormat = "HH:mm"
                    TimeIntervalText = "15 Minutes"
                Case 2
                    Minutes = 30
                    TimeFormat = "HH:mm"
                    TimeIntervalText = "30 Minutes"
                Case 3
                    Minutes = 45
                    TimeFormat = "HH:mm"
                    TimeIntervalText = "45 Minutes"
                Case 4
                    Minutes = 60
                    TimeFormat = "HH:mm"
                    TimeIntervalText = "1 Hour"
                Case 5
                    Minutes = 120
                    TimeFormat = "HH"
                    TimeIntervalText = "2 Hours"
                Case 6
                    Minutes = 240
                    TimeFormat = "HH"
                    TimeIntervalText = "4 Hours"
                Case 7
                    Minutes = 360
                    TimeFormat = "HH"
                    TimeIntervalText = "6 Hours"
                Case 8
                    Minutes = 720
                    TimeFormat = "HH"
                    TimeIntervalText = "12 Hours"
                Case 9
                    Minutes = 1440
                    TimeFormat = "short date"
                    TimeIntervalText = "1 Day"
                Case 10
                    Minutes = 10080
                    TimeFormat = "short date"
                    TimeIntervalText = "1 Week"
            End Select
            ' The form-level Counter counts mark steps from BarTimeMarkStart, so mark n falls at
            ' BarTimeMarkStart plus n times Minutes.
            Counter = 0

            BarIndex = 1
            Dim brush As New SolidBrush(Color.Black)
            TextFont = New Font("Arial", 7, FontStyle.Regular)
            tf = New StringFormat()
            ' Far alignment makes each time label end at its tick.
            tf.Alignment = StringAlignment.Far
            ' Bottom is the top of the label row, 1.2 text lines above the image bottom. The plot
            ' runs from LabelWidth to RightX, each margin being the width of five characters.
            Bottom = PictureBoxWaveform.Height - 1.2 * g.MeasureString("T", TextFont).Height
            LabelWidth = g.MeasureString("TTTTT", TextFont).Width
            Dim RightX As Integer = PictureBoxWaveform.Width - g.MeasureString("TTTTT", TextFont).Width

            ' Marks that fall before BarStartDateTime are skipped. The loop ends only at the first
            ' mark after BarEndDateTime.
            Do
                CompareTime = DateAdd(DateInterval.Minute, Counter * Minutes, CDate(BarTimeMarkStart))
                If CompareTime >= BarStartDateTime And CompareTime <= BarEndDateTime Then
                    ' Mark times only increase, so the search for the first sample at or after the
                    ' mark resumes from the previous BarIndex instead of restarting at 1.
                    For i = BarIndex To Bar_Samples
                        If Bar_DateTime(i) >= CompareTime Then Exit For
                    Next
                    BarIndex = i
                    TimeMark = DateDiff(DateInterval.Second, BarStartDateTime, CompareTime)
                    If TimeMark <= GraphSeconds And TimeMark >= 0 Then
                        ' Position is linear in elapsed seconds. For example, with LabelWidth 40,
                        ' RightX 760 and GraphSeconds 10800, a mark at 5400 seconds lands at 40 +
                        ' 720 * 0.5 = 400.
                        Corner.X = LabelWidth + (RightX - LabelWidth) * TimeMark / GraphSeconds
                        Corner.Y = Bottom
                        g.DrawString(Format(CompareTime, TimeFormat), TextFont, brush, Corner.X, Corner.Y, tf)
                        Corner.X = LabelWidth + (RightX - LabelWidth) * TimeMark / GraphSeconds
                        Corner.Y = Bottom
                        g.DrawLine(Pens.Black, Corner.X, Corner.Y, Corner.X, Corner.Y + g.MeasureString("A", TextFont).Height)
                    End If
                ElseIf CompareTime > BarEndDateTime Then
                    ' The closing label shows the actual end time, left-aligned so it starts at
                    ' the RightX tick, and then the loop exits.
                    tf.Alignment = StringAlignment.Near
                    Corner.X = RightX
                    Corner.Y = Bottom
                    g.DrawString(Format(BarEndDateTime, TimeFormat), TextFont, brush, Corner.X, Corner.Y, tf)
                    Corner.X = RightX
                    Corner.Y = Bottom
                    g.DrawLine(Pens.Black, Corner.X, Corner.Y, Corner.X, Corner.Y + g.MeasureString("A", TextFont).Height)
                    Exit Do
                End If
                Counter = Counter + 1
            Loop
            brush.Dispose()
            TextFont.Dispose()

            ' One panel per enabled bar type. BaseLine is each panel's bottom edge; for example,
            ' Bottom 300 with three panels gives Height 100 and baselines at 100, 200 and 300.
            Frames = 0
            If My.Settings.ShowBarAcoustic Then Frames += 1
            If My.Settings.ShowBarSeismic Then Frames += 1
            If My.Settings.ShowBarVS Then Frames += 1
            Height = Bottom / Frames
            BaseLine = Height

            If My.Settings.ShowBarAcoustic Then
                Call DrawBarAcoustic(BaseLine, LabelWidth, RightX, g, Height)
                BaseLine = BaseLine + Height
            End If

            If My.Settings.ShowBarSeismic Then
                ' DrawBarSeismic draws the seismic panel with index 1 and the VS panel with index
                ' 2.
                Call DrawBarSeismic(BaseLine, 1, LabelWidth, RightX, g, Height)
                BaseLine = BaseLine + Height
            End If

            If My.Settings.ShowBarVS Then
                Call DrawBarSeismic(BaseLine, 2, LabelWidth, RightX, g, Height)
            End If

            PictureBoxWaveform.Image = WaveImage
            g.Dispose()

            Img = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
            g = Graphics.FromImage(Img)
            g.Clear(Color.White)

            ' The same StringFormat is reused with centre alignment for the placeholder text in
            ' the analysis panel.
            tf.Alignment = StringAlignment.Center
            drawFont = New Font("Arial", 20)
            Using boldFont As New Font("Arial", 20, FontStyle.Bold), blackBrush As New SolidBrush(Color.Black)
                g.DrawString("No Analysis to Display", boldFont, blackBrush, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Height / 2, tf)
            End Using
            PictureBoxAnalysis.Image = Img
            g.Dispose()
            drawFont.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
