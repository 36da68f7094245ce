' Redraws one recorded event on the form: the stacked channel traces go into a new bitmap for
' PictureBoxWaveform, their calibration marks go into a second bitmap for PictureBoxCals, and the
' analysis panel is then filled for the current Process_Type. Each trace gets a band of 2 *
' AmplitudeScale pixels, and PrevY moves down band by band in the order given by the Order array.
' For the combined process types the graph is split in two: the upper half holds the raw traces
' from DoTrace, and the lower half holds the traces from DoConversion, with peak summaries written
' into the matching text box. The method reads shared form state that must be set before it runs,
' including Process_Type, Window_Left, Window_Right, Samples, Order, the scale fields and the peak
' arrays. It also reuses the form-level Graphics g, which it creates and disposes itself.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Math
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drawing order matters: the graph height is reduced and halved before AmplitudeScale is
    ''' derived, the first graph is drawn in full before the second graph recomputes its own scale,
    ''' and both graphics objects are disposed only after the bitmaps are assigned.
    ''' </summary>
    Sub DrawRecord()

        ' draws the waveform on the screen

        Dim CalsImage As Image
        ' Pixels per half band, so each full channel occupies 2 * AmplitudeScale vertically around
        ' its PrevY centre line; the value is recomputed for the lower graph in combined modes.
        Dim AmplitudeScale As Single
        ' Stays 0 for a single graph; in combined modes it becomes the Y offset of the lower
        ' graph, which is half the graph height plus a 5 pixel gap.
        Dim CalWidth As Integer
        Dim g2 As Graphics
        Dim GraphHeight As Integer
        Dim h As Integer
        ' Declared Single because the vector sum adds only 0.5 to the count.
        Dim NumSelectedChannels As Single
        Dim sFont As Font
        ' Y centre of the next trace; it starts at AmplitudeScale so the top of the first band
        ' sits at Y = 0.
        Dim PrevY As Single
        ' Scale passed to DoConversion for the seismic channels of the lower graph: ConvertScale
        ' for most combined types, SeisScale for types 60 to 62.
        Dim ConversionScale As Single

        ' Width of the displayed sample window; it is computed again just before GetTimeScale.
        DisplayedWindowWidth = Window_Right - Window_Left

        ' The 2D/3D graph controls stay untouched for process types of 200 and above and are
        ' hidden for every lower type.
        If Process_Type < 200 Then
            Super2d3dGraphDRT.Visible = False
            Super2d3dGraphDRV.Visible = False
            Super2d3dGraphDTV.Visible = False
            Super2d3dGraphVR.Visible = False
            Super2d3dGraphVT.Visible = False
            Super2d3dGraphVV.Visible = False
        End If

        ' A fresh bitmap sized to the current PictureBox on every call, so a resized control is
        ' redrawn at its new size.
        PictureBoxWaveform.Image = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
        ' g is a form field, not a local; it is reused later for the blank analysis image and must
        ' be disposed before that reuse.
        g = Graphics.FromImage(PictureBoxWaveform.Image)   ' get ready to draw
        g.Clear(Color.White)

        ' setup the graphics for the amplitude scale
        CalsImage = New Bitmap(PictureBoxCals.Width, PictureBoxCals.Height)
        g2 = Graphics.FromImage(CalsImage) ' get ready to draw
        g2.Clear(Color.White)  ' clear background
        CalWidth = 0

        ' Reserves two text lines at the bottom for the time scale; for example, a 400 pixel box
        ' with a 13 pixel font height leaves 374 pixels for traces.
        GraphHeight = PictureBoxWaveform.Height - 2 * g.MeasureString("I", My.Settings.ReportGraphFont).Height ' this is the graph height

        ' now set up the number of channels that we will be plotting, to properly scale
        NumSelectedChannels = 0
        ' With the standard instrument the count follows the display settings; with advanced
        ' sensors it follows which channel multipliers are positive, whatever the Show settings
        ' say.
        If UseAdvancedSensors = False Then
            If My.Settings.ShowAcoustic Then
                NumSelectedChannels = NumSelectedChannels + 1
            End If
            If My.Settings.ShowRadial Then
                NumSelectedChannels = NumSelectedChannels + 1
            End If
            If My.Settings.ShowVertical Then
                NumSelectedChannels = NumSelectedChannels + 1
            End If
            If My.Settings.ShowTransverse Then
                NumSelectedChannels = NumSelectedChannels + 1
            End If
            If My.Settings.ShowVS Then NumSelectedChannels = NumSelectedChannels + 0.5 ' vector sum only counts as half a channel
        Else ' using more than default instrument
            If Channel1Mult > 0 Then NumSelectedChannels = NumSelectedChannels + 1
            If Channel2Mult > 0 Then NumSelectedChannels = NumSelectedChannels + 1
            If Channel3Mult > 0 Then NumSelectedChannels = NumSelectedChannels + 1
            If Channel4Mult > 0 Then NumSelectedChannels = NumSelectedChannels + 1
        End If

        ' These combined types stack two graphs, so each graph gets half the height; this set must
        ' match the later Select Case that draws the lower graph, or the halved space would never
        ' be filled.
        Select Case Process_Type
            Case 3, 31, 4, 41, 51, 10, 60, 61, 62, 103, 131, 104, 141, 151, 110  ' if we are analyzing a combined waveforms, then
                'we are using two graphs drawn on top of each other

                ' to display two waveforms on one display, split the graph in half
                GraphHeight = CInt(GraphHeight / 2)

        End Select

        ' Example: 374 pixels with A, R, V, T and VS shown gives 374 / (2 * 4.5) = 41.6 pixels, so
        ' each channel band is 83.1 pixels; halved to 187, the same channels get 20.8. A count of
        ' zero makes this Single division return infinity instead of throwing.
        AmplitudeScale = GraphHeight / (2 * NumSelectedChannels)  ' this is the amplitude scale per unit of amplitude

        ' draw the amplitude scale
        DrawAmplitudeScale(g, 0, GraphHeight, AmplitudeScale, PictureBoxWaveform.Width)

        ' add a time scale for all waveforms
        If Samples > 50 Then
            DisplayedWindowWidth = Window_Right - Window_Left
            GetTimeScale()
            DoTimeScale(g, CSng(PictureBoxWaveform.Height - 1.5 * g.MeasureString("I", My.Settings.ReportGraphFont).Height), PictureBoxWaveform.Width)
        End If

        ' add a marker for the channels
        sFont = New Font("MS Sans Serif", CSng(6), FontStyle.Regular)
        If (Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62) Then g.DrawString("Waveform #1", sFont, Brushes.Black, 0, 0)
        PrevY = AmplitudeScale
        ' Each Order slot's first letter chooses the next channel, so Order fixes the
        ' top-to-bottom stacking. DoTrace channel indexes are 0 for A, 1 for R, 2 for V, 3 for T
        ' and 4 for VS; a letter repeated in Order draws that channel twice.
        For h = 0 To 3

            If My.Settings.ShowAcoustic And Strings.Left(Order(h), 1) = "A" Then

                If UseAdvancedSensors = False Then
                    ' Standard acoustic traces use AirScale, and calibration marks are drawn into
                    ' the cals bitmap at the same PrevY so they line up with the trace;
                    ' simulations get no marks.
                    DoTrace(g, 0, My.Settings.ColorAcoustic, PictureBoxWaveform.Width, AmplitudeScale, AirScale, PrevY, "A")
                    If IsSimulation = False Then AcousticCalibration(g2, My.Settings.ColorAcoustic, AmplitudeScale, PrevY)
                    ' adjust the Y position for the next trace
                    PrevY = PrevY + 2 * AmplitudeScale
                Else
                    ' In advanced mode a channel is drawn only when its multiplier is positive,
                    ' using its own scale and name and no calibration mark; PrevY advances only
                    ' when something is drawn.
                    If Channel1Mult > 0 Then
                        DoTrace(g, 0, My.Settings.ColorAcoustic, PictureBoxWaveform.Width, AmplitudeScale, Channel1Scale, PrevY, Channel1Name)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If
                End If
            End If

            If My.Settings.ShowRadial And Strings.Left(Order(h), 1) = "R" Then

                If UseAdvancedSensors = False Then
                    ' Radial, vertical and transverse share SeisScale in standard mode, so their
                    ' amplitudes compare directly.
                    DoTrace(g, 1, My.Settings.ColorRadial, PictureBoxWaveform.Width, AmplitudeScale, SeisScale, PrevY, "R")
                    If IsSimulation = False Then SeismicCalibration(g2, 1, My.Settings.ColorRadial, AmplitudeScale, PrevY)
                    ' adjust the Y position for the next trace
                    PrevY = PrevY + 2 * AmplitudeScale
                Else
                    If Channel2Mult > 0 Then
                        DoTrace(g, 1, My.Settings.ColorRadial, PictureBoxWaveform.Width, AmplitudeScale, Channel2Scale, PrevY, Channel2Name)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If
                End If
            End If

            If My.Settings.ShowVertical And Strings.Left(Order(h), 1) = "V" Then

                If UseAdvancedSensors = False Then
                    DoTrace(g, 2, My.Settings.ColorVertical, PictureBoxWaveform.Width, AmplitudeScale, SeisScale, PrevY, "V")
                    If IsSimulation = False Then SeismicCalibration(g2, 2, My.Settings.ColorVertical, AmplitudeScale, PrevY)
                    PrevY = PrevY + 2 * AmplitudeScale
                Else
                    If Channel3Mult > 0 Then
                        DoTrace(g, 2, My.Settings.ColorVertical, PictureBoxWaveform.Width, AmplitudeScale, Channel3Scale, PrevY, Channel3Name)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If
                End If
            End If

            If My.Settings.ShowTransverse And Strings.Left(Order(h), 1) = "T" Then
                If UseAdvancedSensors = False Then
                    DoTrace(g, 3, My.Settings.ColorTransverse, PictureBoxWaveform.Width, AmplitudeScale, SeisScale, PrevY, "T")
                    If IsSimulation = False Then SeismicCalibration(g2, 3, My.Settings.ColorTransverse, AmplitudeScale, PrevY)
                    PrevY = PrevY + 2 * AmplitudeScale
                Else
                    If Channel4Mult > 0 Then
                        DoTrace(g, 3, My.Settings.ColorTransverse, PictureBoxWaveform.Width, AmplitudeScale, Channel4Scale, PrevY, Channel4Name)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If
                End If


            End If

        Next h
        ' The vector sum always goes below the four channels and advances PrevY by only half a
        ' band. Example with four channels at 41.6: PrevY runs 41.6, 124.7, 207.8, 291.0, so VS is
        ' drawn at 374.0.
        If My.Settings.ShowVS And UseAdvancedSensors = False Then
            DoTrace(g, 4, My.Settings.ColorVS, PictureBoxWaveform.Width, AmplitudeScale, SeisScale, PrevY, "VS")
            PrevY = PrevY + AmplitudeScale
        End If
        ' The lower graph recounts channels: acoustic counts only for types 10, 110 and 60 to 62,
        ' matching the channels the conversion loop actually draws, and advanced mode is not
        ' considered.
        Select Case Process_Type
            Case 3, 4, 10, 31, 41, 51, 60, 61, 62, 103, 104, 110, 131, 141, 151
                NumSelectedChannels = 0
                If My.Settings.ShowAcoustic And (Process_Type = 10 Or Process_Type = 110 Or Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62) Then NumSelectedChannels = NumSelectedChannels + 1
                If My.Settings.ShowRadial Then NumSelectedChannels = NumSelectedChannels + 1
                If My.Settings.ShowVertical Then NumSelectedChannels = NumSelectedChannels + 1
                If My.Settings.ShowTransverse Then NumSelectedChannels = NumSelectedChannels + 1
                If My.Settings.ShowVS Then NumSelectedChannels = NumSelectedChannels + 0.5
                ' Example: a halved height of 187 gives CalWidth 192; the height is restored to
                ' 374, and with R, V, T and VS shown the scale is (374 - 192) / 7 = 26 pixels.
                CalWidth = GraphHeight + 5

                GraphHeight = GraphHeight * 2
                AmplitudeScale = (GraphHeight - CalWidth) / (2 * NumSelectedChannels) ' smallest maximum that the trace can reach.

                ' draw the amplitude scale
                DrawAmplitudeScale(g, CalWidth, GraphHeight, AmplitudeScale, PictureBoxWaveform.Width)

                ' The branch label is drawn at the top edge of the lower graph, and a summary is
                ' built in the text box that belongs to this type.
                If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Then
                    g.DrawString("Displacement", sFont, Brushes.Black, 0, CalWidth)
                    ConversionScale = ConvertScale
                    Dim ConvertStr As String = ""
                    ' The number of decimals grows as ConvertScale shrinks, for example 2.5 gives
                    ' "0.0" and 0.05 gives "0.000"; a scale below 0.00000001 leaves the format
                    ' string empty.
                    If ConvertScale >= 10 Then
                        ConvertStr = "0"
                    ElseIf ConvertScale >= 1 Then
                        ConvertStr = "0.0"
                    ElseIf ConvertScale >= 0.1F Then
                        ConvertStr = "0.00"
                    ElseIf ConvertScale >= 0.01F Then
                        ConvertStr = "0.000"
                    ElseIf ConvertScale >= 0.001F Then
                        ConvertStr = "0.0000"
                    ElseIf ConvertScale >= 0.0001F Then
                        ConvertStr = "0.00000"
                    ElseIf ConvertScale >= 0.000001F Then
                        ConvertStr = "0.000000"
                    ElseIf ConvertScale >= 0.00000001F Then
                        ConvertStr = "0.0000000"
                    End If
                    TextBoxDisplacement.Text = ""
                    ' One entry per seismic channel in Order sequence, using indexes 1 to 3 of the
                    ' peak arrays. The time is measured from the trigger: a peak pointer of 1500
                    ' with PreTrigger 500 at 1024 samples per second shows 0.9766 sec.
                    For h = 0 To 3
                        If My.Settings.ShowRadial And Strings.Left(Order(h), 1) = "R" Then
                            TextBoxDisplacement.Text &= "R: " & Format(Xmax(1), ConvertStr) & " " & My.Settings.DisplacementUnitsLabel & _
                            " @ " & Format(XmaxHz(1), "0.0") & "Hz (" & _
                            Format((XPeakPointer(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowVertical And Strings.Left(Order(h), 1) = "V" Then
                            TextBoxDisplacement.Text &= "V: " & Format(Xmax(2), ConvertStr) & " " & My.Settings.DisplacementUnitsLabel & _
                            " @ " & Format(XmaxHz(2), "0.0") & "Hz (" & _
                            Format((XPeakPointer(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowTransverse And Strings.Left(Order(h), 1) = "T" Then
                            TextBoxDisplacement.Text &= "T: " & Format(Xmax(3), ConvertStr) & " " & My.Settings.DisplacementUnitsLabel & _
                            " @ " & Format(XmaxHz(3), "0.0") & "Hz (" & _
                            Format((XPeakPointer(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        End If
                    Next
                    ' The vector sum entry has no frequency and no trailing blank lines, so it
                    ' always ends the text.
                    If My.Settings.ShowVS Then TextBoxDisplacement.Text &= "VS: " & Format(Xmax(4), ConvertStr) & " " & My.Settings.DisplacementUnitsLabel & _
                       " (" & Format((XPeakPointer(4) - PreTrigger) / SampleRate, "0.0000") & " sec)"

                    ' The scale box uses the same decimal format as the peak values.
                    TextBoxDisplacementScale.Text = Format(ConvertScale, ConvertStr)

                ElseIf Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                    ' Same layout as the displacement branch, but labelled with the acceleration
                    ' units.
                    g.DrawString("Acceleration", sFont, Brushes.Black, 0, CalWidth)
                    ConversionScale = ConvertScale
                    Dim ConvertStr As String = ""
                    If ConvertScale >= 10 Then
                        ConvertStr = "0"
                    ElseIf ConvertScale >= 1 Then
                        ConvertStr = "0.0"
                    ElseIf ConvertScale >= 0.1F Then
                        ConvertStr = "0.00"
                    ElseIf ConvertScale >= 0.01F Then
                        ConvertStr = "0.000"
                    ElseIf ConvertScale >= 0.001F Then
                        ConvertStr = "0.0000"
                    ElseIf ConvertScale >= 0.0001F Then
                        ConvertStr = "0.00000"
                    ElseIf ConvertScale >= 0.000001F Then
                        ConvertStr = "0.000000"
                    ElseIf ConvertScale >= 0.00000001F Then
                        ConvertStr = "0.0000000"
                    End If
                    TextBoxAcceleration.Text = ""
                    For h = 0 To 3
                        If My.Settings.ShowRadial And Strings.Left(Order(h), 1) = "R" Then
                            TextBoxAcceleration.Text &= "R: " & Format(Xmax(1), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                            " @ " & Format(XmaxHz(1), "0.0") & "Hz (" & _
                            Format((XPeakPointer(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowVertical And Strings.Left(Order(h), 1) = "V" Then
                            TextBoxAcceleration.Text &= "V: " & Format(Xmax(2), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                            " @ " & Format(XmaxHz(2), "0.0") & "Hz (" & _
                            Format((XPeakPointer(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowTransverse And Strings.Left(Order(h), 1) = "T" Then
                            TextBoxAcceleration.Text &= "T: " & Format(Xmax(3), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                            " @ " & Format(XmaxHz(3), "0.0") & "Hz (" & _
                            Format((XPeakPointer(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        End If
                    Next
                    If My.Settings.ShowVS Then TextBoxAcceleration.Text &= "VS: " & Format(Xmax(4), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                       " (" & Format((XPeakPointer(4) - PreTrigger) / SampleRate, "0.0000") & " sec)"

                    TextBoxAccelerationScale.Text = Format(ConvertScale, ConvertStr)

                ElseIf Process_Type = 10 OrElse Process_Type = 110 Then
                    ' Ponderation is the only summary that also lists the acoustic channel, and
                    ' its seismic entries use the general UnitsLabel.
                    g.DrawString("Ponderation", sFont, Brushes.Black, 0, CalWidth)
                    ConversionScale = ConvertScale
                    Dim ConvertStr As String = ""
                    If ConvertScale >= 10 Then
                        ConvertStr = "0"
                    ElseIf ConvertScale >= 1 Then
                        ConvertStr = "0.0"
                    ElseIf ConvertScale >= 0.1F Then
                        ConvertStr = "0.00"
                    ElseIf ConvertScale >= 0.01F Then
                        ConvertStr = "0.000"
                    ElseIf ConvertScale >= 0.001F Then
                        ConvertStr = "0.0000"
                    ElseIf ConvertScale >= 0.0001F Then
                        ConvertStr = "0.00000"
                    ElseIf ConvertScale >= 0.000001F Then
                        ConvertStr = "0.000000"
                    ElseIf ConvertScale >= 0.00000001F Then
                        ConvertStr = "0.0000000"
                    End If
                    TextBoxPonderation.Text = ""
                    For h = 0 To 3
                        If My.Settings.ShowAcoustic And Strings.Left(Order(h), 1) = "A" Then
                            TextBoxPonderation.Text &= "A: "
                            If MaxAmpRange(0) > 0 Then
                                ' Example: MaxAmpRange 0.2 gives 20 * Log10(0.2 / 0.0000002) = 120
                                ' dBL, 0.0029 psi and 20 Pa.
                                If My.Settings.ShowDB Then TextBoxPonderation.Text &= Format(20 * Log10(MaxAmpRange(0) / (0.0002 / 1000)), "0") & " dBL  "
                                If My.Settings.ShowMb Then TextBoxPonderation.Text &= Format(MaxAmpRange(0), "0.00") & " Mb  "
                                If My.Settings.ShowPSI Then TextBoxPonderation.Text &= Format(0.0145 * MaxAmpRange(0), "0.0000") & " psi  "
                                If My.Settings.ShowkPa Then TextBoxPonderation.Text &= Format(100 * MaxAmpRange(0), "0") & " Pa  "
                                TextBoxPonderation.Text &= "@ " & Format(MaxHzRange(0), "0.0") & " Hz (" & Format((PeakPointerRange(0) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                            Else
                                If My.Settings.ShowDB Then TextBoxPonderation.Text &= "<100 dBL  "
                                If My.Settings.ShowMb Then TextBoxPonderation.Text &= "<0.02 Mb  "
                                If My.Settings.ShowPSI Then TextBoxPonderation.Text &= "<0.0003 psi  "
                                If My.Settings.ShowkPa Then TextBoxPonderation.Text &= "<2 Pa"
                                TextBoxPonderation.Text &= vbNewLine & vbNewLine
                            End If
                        ElseIf My.Settings.ShowRadial And Strings.Left(Order(h), 1) = "R" Then
                            TextBoxPonderation.Text &= "R: " & Format(Xmax(1), ConvertStr) & " " & My.Settings.UnitsLabel & _
                            " @ " & Format(XmaxHz(1), "0.0") & "Hz (" & Format((XPeakPointer(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowVertical And Strings.Left(Order(h), 1) = "V" Then
                            TextBoxPonderation.Text &= "V: " & Format(Xmax(2), ConvertStr) & " " & My.Settings.UnitsLabel & _
                            " @ " & Format(XmaxHz(2), "0.0") & "Hz (" & Format((XPeakPointer(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowTransverse And Strings.Left(Order(h), 1) = "T" Then
                            TextBoxPonderation.Text &= "T: " & Format(Xmax(3), ConvertStr) & " " & My.Settings.UnitsLabel & _
                            " @ " & Format(XmaxHz(3), "0.0") & "Hz (" & Format((XPeakPointer(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        End If
                    Next
                    If My.Settings.ShowVS Then TextBoxPonderation.Text &= "VS: " & Format(Xmax(4), ConvertStr) & " " & My.Settings.UnitsLabel & _
                       " (" & Format((XPeakPointer(4) - PreTrigger) / SampleRate, "0.0000") & " sec)"

                    TextBoxPonderationScale.Text = Format(ConvertScale, ConvertStr)

                ElseIf Process_Type = 51 OrElse Process_Type = 151 Then
                    ' The response waveform summary reuses the acceleration units label.
                    g.DrawString("Response Waveform", sFont, Brushes.Black, 0, CalWidth)
                    ConversionScale = ConvertScale
                    ConversionScale = ConvertScale
                    Dim ConvertStr As String = ""
                    If ConvertScale >= 10 Then
                        ConvertStr = "0"
                    ElseIf ConvertScale >= 1 Then
                        ConvertStr = "0.0"
                    ElseIf ConvertScale >= 0.1F Then
                        ConvertStr = "0.00"
                    ElseIf ConvertScale >= 0.01F Then
                        ConvertStr = "0.000"
                    ElseIf ConvertScale >= 0.001F Then
                        ConvertStr = "0.0000"
                    ElseIf ConvertScale >= 0.0001F Then
                        ConvertStr = "0.00000"
                    ElseIf ConvertScale >= 0.000001F Then
                        ConvertStr = "0.000000"
                    ElseIf ConvertScale >= 0.00000001F Then
                        ConvertStr = "0.0000000"
                    End If
                    TextBoxResponseWaveform.Text = ""
                    For h = 0 To 3
                        If My.Settings.ShowRadial And Strings.Left(Order(h), 1) = "R" Then
                            TextBoxResponseWaveform.Text &= "R: " & Format(Xmax(1), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                            " @ " & Format(XmaxHz(1), "0.0") & "Hz (" & _
                            Format((XPeakPointer(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowVertical And Strings.Left(Order(h), 1) = "V" Then
                            TextBoxResponseWaveform.Text &= "V: " & Format(Xmax(2), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                            " @ " & Format(XmaxHz(2), "0.0") & "Hz (" & _
                            Format((XPeakPointer(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        ElseIf My.Settings.ShowTransverse And Strings.Left(Order(h), 1) = "T" Then
                            TextBoxResponseWaveform.Text &= "T: " & Format(Xmax(3), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                            " @ " & Format(XmaxHz(3), "0.0") & "Hz (" & _
                            Format((XPeakPointer(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbNewLine & vbNewLine
                        End If
                    Next
                    If My.Settings.ShowVS Then TextBoxResponseWaveform.Text &= "VS: " & Format(Xmax(4), ConvertStr) & " " & My.Settings.AccelerationUnitsLabel & _
                       " (" & Format((XPeakPointer(4) - PreTrigger) / SampleRate, "0.0000") & " sec)"

                    TextBoxResponseWaveformScale.Text = Format(ConvertScale, ConvertStr)

                ElseIf Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62 Then
                    ' Types 60 to 62 write no text summary; their lower-graph seismic traces are
                    ' scaled with SeisScale.
                    g.DrawString("Waveform #2", sFont, Brushes.Black, 0, CalWidth)

                    ConversionScale = SeisScale

                End If

                ' do the conversion for the second waveform
                PrevY = CalWidth + AmplitudeScale

                ' PrevY has restarted one half band below CalWidth, and the same Order sequence is
                ' used so both graphs stack channels alike. Acoustic uses AirScale and is drawn
                ' only for types 10, 110 and 60 to 62. The second-set calibration marks are drawn
                ' only for types 60 to 62.
                For h = 0 To 3
                    If Strings.Left(Order(h), 1) = "A" And My.Settings.ShowAcoustic And (Process_Type = 10 Or Process_Type = 110 Or (Process_Type >= 60 And Process_Type <= 62)) Then
                        DoConversion(g, 0, My.Settings.ColorAcoustic, PictureBoxWaveform.Width, AmplitudeScale, AirScale, PrevY, "A")
                        If (Process_Type >= 60 And Process_Type <= 62) Then AcousticCalibration2(g2, My.Settings.ColorAcoustic, AmplitudeScale, PrevY)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If

                    If Strings.Left(Order(h), 1) = "R" And My.Settings.ShowRadial Then
                        DoConversion(g, 1, My.Settings.ColorRadial, PictureBoxWaveform.Width, AmplitudeScale, ConversionScale, PrevY, "R")
                        If Process_Type >= 60 And Process_Type <= 62 Then SeismicCalibration2(g2, 1, My.Settings.ColorRadial, AmplitudeScale, PrevY)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If

                    If Strings.Left(Order(h), 1) = "V" And My.Settings.ShowVertical Then
                        DoConversion(g, 2, My.Settings.ColorVertical, PictureBoxWaveform.Width, AmplitudeScale, ConversionScale, PrevY, "V")
                        If Process_Type >= 60 And Process_Type <= 62 Then SeismicCalibration2(g2, 2, My.Settings.ColorVertical, AmplitudeScale, PrevY)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If

                    If Strings.Left(Order(h), 1) = "T" And My.Settings.ShowTransverse Then
                        DoConversion(g, 3, My.Settings.ColorTransverse, PictureBoxWaveform.Width, AmplitudeScale, ConversionScale, PrevY, "T")
                        If Process_Type >= 60 And Process_Type <= 62 Then SeismicCalibration2(g2, 3, My.Settings.ColorTransverse, AmplitudeScale, PrevY)
                        PrevY = PrevY + 2 * AmplitudeScale
                    End If

                Next h
                ' The converted vector sum is drawn last in the lower graph and advances by half a
                ' band, as in the upper graph.
                If My.Settings.ShowVS Then

                    DoConversion(g, 4, My.Settings.ColorVS, PictureBoxWaveform.Width, AmplitudeScale, ConversionScale, PrevY, "VS")
                    PrevY = PrevY + AmplitudeScale
                End If
        End Select


        sFont.Dispose()

        ' WaveImage keeps a reference to the finished bitmap for use elsewhere; disposing g
        ' afterwards frees only the drawing surface, not the image.
        WaveImage = PictureBoxWaveform.Image
        g.Dispose()

        ' The cals bitmap is shown only after both graphs have added their marks.
        PictureBoxCals.Image = CalsImage   ' show the acceleration scale
        g2.Dispose()

        ' Process types that match no case leave the analysis panel as it was.
        Select Case Process_Type
            Case 0, 3, 4, 10, 51, 60, 100, 103, 104, 110, 151
                ' draw a blank for the analysis spot

                Dim EmptyAnalysisImage As Object
                Dim CenterFormat As StringFormat
                Dim TextLabelFont As Font

                ' g is reassigned to draw this placeholder, then disposed again at the end of this
                ' case.
                EmptyAnalysisImage = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
                g = Graphics.FromImage(EmptyAnalysisImage)
                g.Clear(Color.White) ' clear background
                CenterFormat = New StringFormat ' center the text
                CenterFormat.Alignment = StringAlignment.Center
                TextLabelFont = New Font("Arial", 20, FontStyle.Bold)

                ' Centre alignment positions the text horizontally on the midpoint; the Y value is
                ' the top of the text, so it sits just below the vertical centre.
                g.DrawString("No Analysis to Display", TextLabelFont, Brushes.Black, CSng(PictureBoxAnalysis.Width / 2), CSng(PictureBoxAnalysis.Height / 2), CenterFormat)
                TextLabelFont.Dispose()
                PictureBoxAnalysis.Image = EmptyAnalysisImage ' put this bitmap on the display

                g.Dispose()

            ' Spectrum-style types get an FFT plot, curve types get the curves plot, and types 5
            ' and 105 get response spectra.
            Case 1, 31, 41, 61, 101, 131, 141
                DrawFFTAnalysis()
            Case 2, 62, 102
                DrawCurvesAnalysis()

            Case 5, 105
                ShowResponseSpectra()
        End Select
        ' The locator is drawn last for every type, including those with no analysis.
        DrawLocator() ' show the pointer to the horizontal location of the waveform, OK to do this with no analysis

    End Sub



End Class
