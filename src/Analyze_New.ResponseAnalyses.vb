' Draws calibration pulses and runs the response analyses for the record shown on this form. The
' menu handlers reject records of 50 samples or fewer, or those using advanced sensors. Otherwise
' they fill the shared Analysis array, call DrawRecord and switch to the matching tab.
' ResponseSpectra finds, for traces 1 to 3, the peak oscillator response at each whole frequency
' from 1 to 50 Hz. ResponseWaveform records the full response at one natural frequency, adds a
' vector sum and estimates the dominant frequency near each peak. The Apply buttons check their
' text boxes, store the values in ConvertScale or My.Settings, rerun the calculation where needed
' and redraw.
Option Explicit On

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Plots trace 0 across PictureBoxCals from the 41 samples Samples2-50 through Samples2-10,
    ''' scaled so that a value equal to CalMult moves the line one ChannelSpacing, then labels the
    ''' peak-to-peak amplitude as OK, LO or HI.
    ''' </summary>
    Private Sub AcousticCalibration2(ByVal gfx As Graphics, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim TextFont As New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim TextBrush As Brush = New SolidBrush(TraceColor)
        Dim TracePen As New Pen(TraceColor, 1)
        Dim p1 As Point
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        Dim AmplitudeMax, AmplitudeMin, Peak, Trough As Single
        ' Peak and Trough start at 0, so the measured span always includes zero even if every
        ' sample has the same sign.
        Peak = 0
        Trough = 0
        p1 = New Point(0, TraceZero)
        Dim m As Single
        ' Each pass draws from the previous point to sample m, so consecutive segments join; the
        ' first segment starts on the baseline at TraceZero.
        For m = 0 To 40
            p1.X = m / 40 * PictureBoxCals.Width
            gfx.DrawLine(TracePen, p1.X, p1.Y, (m + 1) / 40 * PictureBoxCals.Width, TraceZero + Analysis(0, Samples2 - 50 + m) / CalMult * ChannelSpacing)
            p1.Y = TraceZero + Analysis(0, Samples2 - 50 + m) / CalMult * ChannelSpacing
            If Analysis(0, Samples2 - 50 + m) > Peak Then
                Peak = Analysis(0, Samples2 - 50 + m)
            End If
            If Analysis(0, Samples2 - 50 + m) < Trough Then
                Trough = Analysis(0, Samples2 - 50 + m)
            End If

        Next m
        AmplitudeMax = Peak
        AmplitudeMin = Trough
        ' For example, a peak of 0.6 and a trough of -0.4 give a peak-to-peak amplitude of 1.0.
        AmplitudeMax = AmplitudeMax - AmplitudeMin 'Find peak to peak amplitude
        p1.X = PictureBoxCals.Width / 2
        p1.Y = TraceZero - ChannelSpacing
        ' The pulse passes within 6% of CalMult. With CalMult at 2 the OK band is 1.88 to 2.12, so
        ' 2.2 prints HI; the letters after "0.00" appear as literal text.
        If AmplitudeMax >= 0.94 * CalMult And AmplitudeMax <= 1.06 * CalMult Then
            gfx.DrawString("Cal " & Format(AmplitudeMax, "0.00 OK"), TextFont, TextBrush, p1.X, p1.Y, sf)
        ElseIf AmplitudeMax < 0.94 * CalMult Then
            gfx.DrawString("Cal " & Format(AmplitudeMax, "0.00 LO"), TextFont, TextBrush, p1.X, p1.Y, sf)
        Else
            gfx.DrawString("Cal " & Format(AmplitudeMax, "0.00 HI"), TextFont, TextBrush, p1.X, p1.Y, sf)
        End If

    End Sub

    ''' <summary>
    ''' Plots one seismic trace's calibration pulse from samples Samples2-49 through Samples2-10.
    ''' Values whose magnitude reaches CalPulse are clipped to one ChannelSpacing above or below
    ''' TraceZero, and the peak-to-peak amplitude is labelled against the expected pulse size.
    ''' </summary>
    Public Sub SeismicCalibration2(ByVal gfx As Graphics, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim TextFont As New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim TextBrush As Brush = New SolidBrush(TraceColor)
        Dim TracePen As New Pen(TraceColor, 1)
        Dim p1, p2 As Point
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        Dim AmplitudeMax, AmplitudeMin, Peak, Trough, CalPulse As Single
        Dim m As Single
        Peak = 0
        Trough = 0
        If My.Settings.Units = Unit.English Then
            CalPulse = 0.5
        Else
            ' 12.7 is 0.5 × 25.4, so both unit systems expect the same half-unit pulse scaled by
            ' the Target used below.
            CalPulse = 12.7
        End If
        p1 = New Point(0, TraceZero)
        For m = 1 To 40
            ' Because m starts at 1, the first segment runs from x = 0 to 2/40 of the width.
            p2.X = (m + 1) / 40 * PictureBoxCals.Width
            If Math.Abs(Analysis(Trace, Samples2 - 50 + m)) / CalPulse < 1 Then
                p2.Y = TraceZero + Analysis(Trace, Samples2 - 50 + m) / CalPulse * ChannelSpacing
            ElseIf Analysis(Trace, Samples2 - 50 + m) < 0 Then
                p2.Y = TraceZero - ChannelSpacing
            Else
                p2.Y = TraceZero + ChannelSpacing
            End If
            gfx.DrawLine(TracePen, p1.X, p1.Y, p2.X, p2.Y)
            ' Point is a structure, so this copies the coordinates and the next segment starts
            ' where this one ended.
            p1 = p2
            If Analysis(Trace, Samples2 - 50 + m) > Peak Then
                Peak = Analysis(Trace, Samples2 - 50 + m)
            End If
            If Analysis(Trace, Samples2 - 50 + m) < Trough Then
                Trough = Analysis(Trace, Samples2 - 50 + m)
            End If

        Next m
        AmplitudeMax = Peak
        AmplitudeMin = Trough
        AmplitudeMax = AmplitudeMax - AmplitudeMin 'Find peak to peak amplitude
        p1.X = PictureBoxCals.Width / 2
        p1.Y = TraceZero - ChannelSpacing
        Dim Target As Single = 1
        If My.Settings.Units = Unit.Metric Then Target = 25.4
        ' Dividing by Target puts both unit systems on the inch scale, and the band is 0.5 ± 6%.
        ' For example, a metric span of 12.5 gives 0.492, which is OK, and an English span of 0.55
        ' gives HI.
        If (AmplitudeMax / Target >= 0.47 And AmplitudeMax / Target <= 0.53) Then
            gfx.DrawString("Cal " & Format(AmplitudeMax, My.Settings.UnitsFormat & " OK"), TextFont, TextBrush, p1.X, p1.Y, sf)
        ElseIf AmplitudeMax / Target < 0.47 Then
            gfx.DrawString("Cal " & Format(AmplitudeMax, My.Settings.UnitsFormat & " LO"), TextFont, TextBrush, p1.X, p1.Y, sf)
        Else
            gfx.DrawString("Cal " & Format(AmplitudeMax, My.Settings.UnitsFormat & " HI"), TextFont, TextBrush, p1.X, p1.Y, sf)
        End If


    End Sub

    ''' <summary>
    ''' All four analysis menus use the same guard, so each calculation can rely on more than 50
    ''' samples and on the standard sensor layout.
    ''' </summary>
    Private Sub ToolStripMenuItemDisplacement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDisplacement.Click
        If Samples <= 50 Or UseAdvancedSensors Then
            MsgBox("A displacement analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Displacement()
        DrawRecord()
        TabControlAnalysis.SelectedTab = TabPageDisplacement
    End Sub

    Private Sub ButtonDisplacementApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisplacementApply.Click
        ' CSng throws on text that is not numeric, so only a readable number reaches the range
        ' check.
        If CSng(TextBoxDisplacementScale.Text) <= 0 Then
            MsgBox("The displacement scale is not valid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' ConvertScale is shared by the displacement, acceleration and response waveform views, so
        ' the last Apply decides the scale for whichever one is drawn.
        ConvertScale = TextBoxDisplacementScale.Text
        DrawRecord()
    End Sub

    Private Sub ToolStripMenuItemAcceleration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAcceleration.Click
        If Samples <= 50 Or UseAdvancedSensors Then
            MsgBox("An acceleration analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Acceleration()
        DrawRecord()
        TabControlAnalysis.SelectedTab = TabPageAcceleration
    End Sub

    Private Sub ButtonAccelerationApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAccelerationApply.Click
        If CSng(TextBoxAccelerationScale.Text) <= 0 Then
            MsgBox("The acceleration scale is not valid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ConvertScale = TextBoxAccelerationScale.Text
        DrawRecord()
    End Sub

    Private Sub ToolStripMenuItemResponseSpectra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemResponseSpectra.Click
        If Samples <= 50 Or UseAdvancedSensors Then
            MsgBox("A response spectra analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ResponseSpectra()
        DrawRecord()
        TabControlAnalysis.SelectedTab = TabPageResponseSpectra
    End Sub

    ''' <summary>
    ''' Builds a response spectrum for traces 1 to 3 over the displayed window, at each whole
    ''' frequency from 1 to 50 Hz with damping from My.Settings.Damping. Each trace's largest
    ''' spectral value and its frequency go into Hzmax and Hzamp.
    ''' </summary>
    Public Sub ResponseSpectra()
        Me.Cursor = Cursors.WaitCursor
        With ProgressDialog
            .Label1.Text = "Calculating Response Spectra"
            ' The maximum of 150 is 3 traces × 50 frequencies, because the bar advances once per
            ' frequency.
            .ProgressBar1.Maximum = 150
            .ProgressBar1.Value = 0
            .ProgressBar1.Style = ProgressBarStyle.Continuous
            Try
                ' Wrapping Show lets the calculation continue even if the dialog cannot be
                ' displayed.
                .Show(Me)
            Catch Ex As Exception
            End Try
            My.Application.DoEvents()
        End With

        Dim ProgressCount As Integer
        Dim Trace As Integer
        Dim FreqAmplitude, PeakAmplitude, PeakFrequency, DampedFrequency As Single
        Dim hznum As Integer

        Const Two_Pi As Double = Math.PI * 2
        Dim CosTerm, SinTerm, DecayFactor, DecayRate, DampedOmega As Single
        Dim r As Integer
        Dim sum1, sum2, sum4 As Double
        Dim omega As Single
        Dim T As Single
        ' ReDim discards the previous analysis. Row 0 and column 0 stay zero, and column hznum
        ' holds the value for hznum Hz.
        ReDim Analysis(3, 50) 'Along with calculating the response spectra, this process sets the analysis
        ReDim Hzmax(3)
        ReDim Hzamp(3)

        For Trace = 1 To 3

            ' This is the ratio of damped to undamped frequency. For example, 5% gives 0.99875,
            ' and the 50% limit allowed by the Apply button gives 0.866.
            DampedFrequency = Math.Sqrt(1 - ((My.Settings.Damping / 100) ^ 2))
            PeakAmplitude = 0
            PeakFrequency = 0
            For hznum = 1 To 50
                ProgressCount += 1
                ProgressDialog.ProgressBar1.Value = ProgressCount
                My.Application.DoEvents()
                omega = Two_Pi * hznum
                sum1 = 0
                sum2 = 0
                FreqAmplitude = 0
                sum4 = 0
                ' DampedOmega is the damped angular frequency and DecayRate the decay rate. For
                ' example, at 10 Hz and 5%: omega = 62.83, DecayRate = 3.14 and DampedOmega = 62.75.
                DampedOmega = omega * DampedFrequency
                DecayRate = My.Settings.Damping / 100 * omega
                ' Time restarts at 0 at DisplayedWindowLeft, so only samples inside the displayed
                ' window affect the spectrum.
                For r = DisplayedWindowLeft To DisplayedWindowRight
                    T = (r - DisplayedWindowLeft) / SampleRate 'Assigns the time based on the sample number
                    DecayFactor = Math.Exp(-DecayRate * T)
                    CosTerm = Math.Cos(DampedOmega * T)
                    SinTerm = Math.Sin(DampedOmega * T)
                    ' The sums weight the input by exp(+DecayRate*T), and sum4 multiplies by
                    ' DecayFactor = exp(-DecayRate*T). This gives the Duhamel response at time T
                    ' without summing again over earlier samples. At 50% and 50 Hz, DecayRate is
                    ' about 157, so exp(DecayRate*T) passes the Double range after about 4.5 s and
                    ' the sums become infinite.
                    sum1 = sum1 + Math.Exp(DecayRate * T) * CosTerm * Wave(Trace, r)
                    sum2 = sum2 + Math.Exp(DecayRate * T) * SinTerm * Wave(Trace, r)
                    sum4 = DecayFactor * ((CosTerm - My.Settings.Damping / 100 / DampedFrequency * SinTerm) * sum1 + (SinTerm + My.Settings.Damping / 100 / DampedFrequency * CosTerm) * sum2)
                    ' FreqAmplitude keeps the largest absolute response reached anywhere in the
                    ' window at this frequency.
                    If Math.Abs(sum4) > FreqAmplitude Then FreqAmplitude = Math.Abs(sum4)
                Next r
                ' Dividing by SampleRate supplies the time step that the sums leave out, and the
                ' result is then scaled by omega. For example, at 10 Hz with SampleRate 1024 and
                ' FreqAmplitude 100, the value is 62.83 × 100 / 1024 ≈ 6.14.
                Analysis(Trace, hznum) = omega * FreqAmplitude / SampleRate 'Sets the analysis to the appropriate portion of the Analysis array
                ' The strict comparison keeps the lowest frequency when values tie. If every value
                ' is zero, the peak frequency stays 0.
                If Analysis(Trace, hznum) > PeakAmplitude Then PeakAmplitude = Analysis(Trace, hznum) : PeakFrequency = hznum
            Next hznum
            Hzmax(Trace) = PeakFrequency
            Hzamp(Trace) = PeakAmplitude
        Next Trace
        ' This keeps whether Process_Type was 100 or more, mapping it to 105, or to 5 otherwise.
        If Process_Type < 100 Then Process_Type = 5 Else Process_Type = 105

        Me.Cursor = Cursors.Default

        ProgressDialog.Close()
    End Sub

    ''' <summary>
    ''' Hides the six graph controls and draws one spectrum panel on a new bitmap for each enabled
    ''' component. Panels appear in the order their first letters appear in Order, and the bitmap
    ''' then becomes the PictureBoxAnalysis image.
    ''' </summary>
    Public Sub ShowResponseSpectra()
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False
        TextBoxPVRSDamping.Text = My.Settings.Damping
        Dim Spacing As Integer
        Dim nRows As Integer
        Dim tr As Integer

        Dim Pic As New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
        ' g is a form-level Graphics, and DrawResponseSpectra receives it so that every panel
        ' draws on the same bitmap.
        g = System.Drawing.Graphics.FromImage(Pic)
        g.Clear(Color.White)
        Dim TextHeight As Single = g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Dim AdjWidth As Single = g.MeasureString("0.01", My.Settings.ReportGraphFont).Width
        Dim TextBrush As Brush = New SolidBrush(Color.Black)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        Dim TracePen As Pen
        Dim textfont As Font
        TracePen = New Pen(Color.Black, 1)
        textfont = New Font(My.Settings.ReportGraphFont, FontStyle.Bold)
        'Now we will determine the spacing and size of each graph
        nRows = 0
        Dim j, left, top As Integer
        Dim TopMargin As Integer
        Dim Width, Height As Integer
        If My.Settings.ShowRadial = True Then nRows += 1
        If My.Settings.ShowVertical = True Then nRows += 1
        If My.Settings.ShowTransverse = True Then nRows += 1
        ' The width is split evenly among the enabled components. For example, 900 pixels with all
        ' three shown gives 300 per panel.
        Spacing = PictureBoxAnalysis.Width / nRows
        TracePen = New Pen(Color.Black, 1)
        tr = 0
        ' TopMargin is 0 here, so panels start 1.5 text heights down, leaving room for a heading
        ' above each one.
        top = TopMargin + 1.5 * TextHeight
        ' Each panel gives up 1.75 widths of "0.01" for its axis labels. For example, a Spacing of
        ' 300 with AdjWidth 20 leaves 265.
        Width = Spacing - 1.75 * AdjWidth
        Height = PictureBoxAnalysis.Height - TopMargin - 2.2 * TextHeight
        left = 0
        Dim rectC As New Rectangle(left, top, Width, Height)

        ' Each match takes the next slot tr. If a letter appears in more than one Order entry,
        ' that component is drawn in more than one slot.
        For j = 0 To 3
            If Microsoft.VisualBasic.Left(Order(j), 1) = "R" And My.Settings.ShowRadial = True Then
                left = CInt(tr * Spacing + AdjWidth)
                ' The height loses one more text height so the frequency caption at the bottom
                ' does not overlap the panel.
                rectC = New Rectangle(left, top, Width, Height - TextHeight)
                g.DrawRectangle(TracePen, rectC)
                DrawResponseSpectra(1, "Radial", My.Settings.ColorRadial, rectC, g)
                tr += 1
            End If
            If Microsoft.VisualBasic.Left(Order(j), 1) = "V" And My.Settings.ShowVertical = True Then
                left = CInt(tr * Spacing + AdjWidth)
                rectC = New Rectangle(left, top, Width, Height - TextHeight)
                g.DrawRectangle(TracePen, rectC)
                DrawResponseSpectra(2, "Vertical", My.Settings.ColorVertical, rectC, g)
                tr += 1
            End If
            If Microsoft.VisualBasic.Left(Order(j), 1) = "T" And My.Settings.ShowTransverse = True Then
                left = CInt(tr * Spacing + AdjWidth)
                rectC = New Rectangle(left, top, Width, Height - TextHeight)
                g.DrawRectangle(TracePen, rectC)
                DrawResponseSpectra(3, "Transverse", My.Settings.ColorTransverse, rectC, g)
                tr += 1
            End If

        Next j
        textfont = New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        ' The caption is centred horizontally and sits one text height above the bottom edge.
        g.DrawString("Frequency (Hz)", textfont, TextBrush, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Height - TextHeight, sf)

        PictureBoxAnalysis.Image = Pic

    End Sub

    Private Sub ButtonPVRSApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPVRSApply.Click
        ' CInt rounds halves to even, so "2.5" becomes 2 and passes, while "50.5" becomes 50 and
        ' also passes.
        If CInt(TextBoxPVRSDamping.Text) < 2 Or CInt(TextBoxPVRSDamping.Text) > 50 Then
            MsgBox("The damping value must be from 2 to 50.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The setting is written before the recalculation because ResponseSpectra reads the
        ' damping from My.Settings.
        My.Settings.Damping = TextBoxPVRSDamping.Text
        ResponseSpectra()
        DrawRecord()
    End Sub

    Private Sub ToolStripMenuItemResponseWaveform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemResponseWaveform.Click
        If Samples <= 50 Or UseAdvancedSensors Then
            MsgBox("A response waveform analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A zero scale tells ResponseWaveform to choose its own magnification from the new peaks.
        ConvertScale = 0
        ResponseWaveform()
        DrawRecord()
        TabControlAnalysis.SelectedTab = TabPageResponseWaveform
    End Sub

    ''' <summary>
    ''' Records the full response of a single damped oscillator, at My.Settings.NaturalFrequency, to
    ''' traces 1 to 3 across Window_Left to Window_Right. It adds the vector sum in row 4, stores
    ''' the peaks in Xmax and XPeakPointerRange, and estimates each component's frequency near its
    ''' peak in XmaxHz.
    ''' </summary>
    Public Sub ResponseWaveform()
        Me.Cursor = Cursors.WaitCursor
        Dim PeakMaxCounter As Integer
        With ProgressDialog
            .Label1.Text = "Calculating Response Waveform"
            ' The seven steps are three traces, the vector sum and three frequency estimates.
            .ProgressBar1.Maximum = 7
            .ProgressBar1.Value = 0
            .ProgressBar1.Style = ProgressBarStyle.Continuous
            .Show(Me)
            My.Application.DoEvents()
        End With

        Dim Trace As Integer
        Dim m, PointerLeft, PointerRight As Integer
        Dim DampedFrequency As Single

        Const Two_Pi As Double = Math.PI * 2
        Dim CosTerm, SinTerm, DecayFactor, DecayRate, DampedOmega As Single
        Dim r As Integer
        Dim h As Integer
        Dim sum1, sum2, sum4, omega As Single
        Dim T As Single
        ' Rows 1 to 3 hold the components and row 4 holds their magnitude. Samples outside the
        ' window stay zero.
        ReDim Analysis(4, Samples)
        Xmax(0) = 0
        Xmax(1) = 0
        Xmax(2) = 0
        Xmax(3) = 0
        Xmax(4) = 0

        For Trace = 1 To 3
            ProgressDialog.ProgressBar1.Value = Trace
            My.Application.DoEvents()
            DampedFrequency = Math.Sqrt(1 - ((My.Settings.Damping / 100) ^ 2))
            omega = Two_Pi * My.Settings.NaturalFrequency
            sum1 = 0
            sum2 = 0
            sum4 = 0
            DampedOmega = omega * DampedFrequency
            DecayRate = My.Settings.Damping / 100 * omega
            ' This uses the same recursion as ResponseSpectra at one frequency, but it stores
            ' every time step instead of only the maximum.
            For r = Window_Left To Window_Right
                T = (r - Window_Left) / SampleRate 'Assigns the time based on the sample number
                DecayFactor = Math.Exp(-DecayRate * T)
                CosTerm = Math.Cos(DampedOmega * T)
                SinTerm = Math.Sin(DampedOmega * T)
                sum1 = sum1 + Math.Exp(DecayRate * T) * Math.Cos(DampedOmega * T) * Wave(Trace, r)
                sum2 = sum2 + Math.Exp(DecayRate * T) * Math.Sin(DampedOmega * T) * Wave(Trace, r)
                sum4 = DecayFactor * ((CosTerm - My.Settings.Damping / 100 / DampedFrequency * SinTerm) * sum1 + (SinTerm + My.Settings.Damping / 100 / DampedFrequency * CosTerm) * sum2)
                Analysis(Trace, r) = sum4 * omega / SampleRate 'Sets the analysis to the appropriate portion of the Analysis array
                If Math.Abs(Analysis(Trace, r)) > Xmax(Trace) Then
                    Xmax(Trace) = Math.Abs(Analysis(Trace, r))
                    ' The peak position is stored relative to PreTrigger, so it must have
                    ' PreTrigger added back before it can index Analysis.
                    XPeakPointerRange(Trace) = r - PreTrigger
                End If
            Next r
        Next Trace
        ProgressDialog.ProgressBar1.Value = 4
        My.Application.DoEvents()
        For h = Window_Left To Window_Right
            ' For example, components 3, 4 and 0 give a magnitude of 5.
            Analysis(4, h) = Math.Sqrt(Analysis(1, h) ^ 2 + Analysis(2, h) ^ 2 + Analysis(3, h) ^ 2)
            If Analysis(4, h) > Xmax(4) Then
                Xmax(4) = Analysis(4, h)
                XPeakPointerRange(4) = h - PreTrigger
            End If
        Next h

        'Set the conversion/magnification
        If ConvertScale = 0 Then
            ' Only the component peaks set the scale, not the vector sum.
            ConvertScale = Math.Max(Xmax(1), Xmax(2))
            ConvertScale = Math.Max(ConvertScale, Xmax(3))
            ' The scale rounds the largest peak up to the next multiple of 0.002. For example,
            ' 0.0135 gives Int(6.75) = 6, so the scale is 7 × 0.002 = 0.014.
            ConvertScale = (Int(ConvertScale / 0.002) + 1) * 0.002
        End If
        For PeakMaxCounter = 1 To 3
            PointerLeft = 0
            PointerRight = 0
            ProgressDialog.ProgressBar1.Value = 4 + PeakMaxCounter
            My.Application.DoEvents()
            ' This walks left from the peak (kept relative to the trigger above) to the first
            ' change of sign. Math.Sign(0) is 0, so a zero sample counts as a change.
            For m = XPeakPointerRange(PeakMaxCounter) + PreTrigger To 1 Step -1
                If Math.Sign(Analysis(PeakMaxCounter, m)) <> Math.Sign(Analysis(PeakMaxCounter, m - 1)) Then
                    PointerLeft = m - 1
                    Exit For
                End If
            Next m
            ' The right-hand scan stops at DisplayedWindowRight, not at Window_Right.
            For m = XPeakPointerRange(PeakMaxCounter) + PreTrigger To DisplayedWindowRight
                If Math.Sign(Analysis(PeakMaxCounter, m)) <> Math.Sign(Analysis(PeakMaxCounter, m + 1)) Then
                    PointerRight = m + 1
                    Exit For
                End If
            Next m
            ' The span between the two sign changes is taken as half a cycle. For example, 64
            ' samples at 1024 samples per second gives 1024 / 128 = 8 Hz. If no right crossing is
            ' found, PointerRight stays 0, the difference is not positive and the frequency is
            ' reported as 0.
            If (PointerRight - PointerLeft) > 0 Then
                XmaxHz(PeakMaxCounter) = SampleRate / (2 * (PointerRight - PointerLeft))
            Else
                XmaxHz(PeakMaxCounter) = 0
            End If
        Next PeakMaxCounter
        ' As in ResponseSpectra, this keeps whether Process_Type was 100 or more, mapping it to
        ' 151, or to 51 otherwise.
        If Process_Type < 100 Then Process_Type = 51 Else Process_Type = 151
        Me.Cursor = Cursors.Default
        ProgressDialog.Close()
        ' The text boxes are refreshed from My.Settings so they show the values actually used.
        TextBoxResponseWaveformDamping.Text = My.Settings.Damping
        TextBoxResponseWaveformHz.Text = My.Settings.NaturalFrequency
    End Sub

    Private Sub ButtonResponseWaveformApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResponseWaveformApply.Click
        ' Unlike the other scales, zero is accepted here, because a zero ConvertScale makes
        ' ResponseWaveform pick the scale automatically.
        If CSng(TextBoxResponseWaveformScale.Text) < 0 Then
            MsgBox("The response waveform scale is not valid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(TextBoxResponseWaveformDamping.Text) < 2 Or CInt(TextBoxResponseWaveformDamping.Text) > 50 Then
            MsgBox("The damping value must be from 2 to 50.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(TextBoxResponseWaveformHz.Text) < 2 Or CInt(TextBoxResponseWaveformHz.Text) > 50 Then
            MsgBox("The natural frequency value must be from 2 to 50.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ConvertScale = TextBoxResponseWaveformScale.Text
        ' The settings are written before ResponseWaveform runs because it reads damping and
        ' natural frequency from My.Settings, not from the text boxes.
        My.Settings.Damping = TextBoxResponseWaveformDamping.Text
        My.Settings.NaturalFrequency = TextBoxResponseWaveformHz.Text
        ResponseWaveform()
        DrawRecord()
    End Sub

End Class
