' Draws the FFT section of a printed report onto a Graphics surface. It prints a title, then a
' boxed header split by a vertical line at Center: per-channel peak frequencies on the left and
' range and scale details on the right. It then hands the area below the box to PrintFFT to draw
' the spectrum graph. Ypoint is a running vertical cursor that moves down after each printed row
' by a multiple of the height of "T". All peak values, scales, channel settings and process state
' come from module-level variables, and in power-spectrum mode every amplitude and scale is
' squared before it is printed.
Option Strict Off
Option Explicit On

Partial Module publicEvents

    ''' <summary>
    ''' pt selects both the title and the data set: 1, 31 and 41 count as the first waveform, and
    ''' any other value gets the "Waveform #2" title. GraphBottom is passed ByVal, so the values
    ''' assigned to it below never reach the caller.
    ''' </summary>
    Private Sub PrintFFTData(ByVal g As Graphics, ByVal Center As Integer, ByVal Ypoint As Single, _
        ByVal PrintAreaWidth As Integer, ByVal PrintAreaHeight As Integer, ByVal GraphBottom As Single, _
        ByVal pt As Integer)

        ' The brush starts in the report colour, takes each channel's colour in the peak loop, is
        ' reset to the report colour before the right column, and is disposed at the end.
        Dim SBrush As New SolidBrush(My.Settings.ReportGraphColor)
        Dim Font As Font
        Dim HalfX As Single
        Dim HalfY As Single
        Dim TopY As Single
        Dim SF As New StringFormat
        Dim Channels As Integer
        SF.Alignment = StringAlignment.Center
        ' This bold font is used only for the title and the line beneath it, and is disposed and
        ' replaced before the body text.
        Font = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, FontStyle.Bold)
        If My.Settings.FFTPower Then
            ' The title reflects the FFTPower setting and the waveform chosen by pt. For example,
            ' pt = 61 always gives the "(Waveform #2)" title, while pt = 1 adds "(Waveform #1)"
            ' only when Process_Type is 61.
            If pt = 1 Or pt = 31 Or pt = 41 Then
                If Process_Type = 61 Then
                    g.DrawString("Fast Fourier Transform - Power Spectrum (Waveform #1)", Font, SBrush, Center, Ypoint, SF)
                Else
                    g.DrawString("Fast Fourier Transform - Power Spectrum", Font, SBrush, Center, Ypoint, SF)
                End If
            Else
                g.DrawString("Fast Fourier Transform - Power Spectrum (Waveform #2)", Font, SBrush, Center, Ypoint, SF)
            End If
        Else
            If pt = 1 Or pt = 31 Or pt = 41 Then
                If Process_Type = 61 Then
                    g.DrawString("Fast Fourier Transform - Amplitude Spectrum (Waveform #1)", Font, SBrush, Center, Ypoint, SF)
                Else
                    g.DrawString("Fast Fourier Transform - Amplitude Spectrum", Font, SBrush, Center, Ypoint, SF)
                End If
            Else
                g.DrawString("Fast Fourier Transform - Amplitude Spectrum (Waveform #2)", Font, SBrush, Center, Ypoint, SF)
            End If
        End If

        ' Center is the x of the dividing line, so the left heading is centred in the left half.
        ' For example, Center = 400 puts the heading at x = 200.
        HalfX = Center / 2

        'Line across the top
        Ypoint += 1.25 * g.MeasureString("T", Font).Height
        ' HalfY holds the y of the top border. It is copied into TopY later, so both columns and
        ' the middle line start there.
        HalfY = Ypoint
        g.DrawLine(Pens.Black, 0, HalfY, PrintAreaWidth, HalfY)

        'Peak Frequencies
        Font.Dispose()
        ' The regular-style font used here also sets the line spacing for the rest of the method
        ' through MeasureString.
        Font = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        g.DrawString("FFT Peak Frequencies", Font, SBrush, HalfX, Ypoint, SF)
        ' The heading gets 1.5 line heights of spacing, while each data row below it gets 1.25.
        Ypoint += 1.5 * g.MeasureString("T", Font).Height

        SF.Alignment = StringAlignment.Near
        HalfX = 0
        ' Each of the four Order entries is matched by its first letter (A, R, V or T), so rows
        ' print in the sequence Order lists them. The array index is fixed per channel (0
        ' acoustic, 1 radial, 2 vertical, 3 transverse) and does not depend on i. A letter that
        ' appears twice in Order prints twice, and a letter that is absent prints nothing.
        For i As Integer = 0 To 3
            ' The acoustic row is the only one limited to pt 1 or 61. The other three channels
            ' print for any pt.
            If My.Settings.ShowAcoustic And Microsoft.VisualBasic.Left(Order(i), 1) = "A" And (pt = 1 Or pt = 61) Then
                SBrush.Color = My.Settings.ColorAcoustic
                ' In standard-sensor mode the label is fixed, the format is "0.00", and pt = 1
                ' reads Hzmax/Hzamp while other pt values read XHzmax/XHzamp. In advanced-sensor
                ' mode the row uses the channel name and unit format, always reads Hzmax/Hzamp,
                ' and prints only when the channel multiplier is positive.
                If UseAdvancedSensors = False Then
                    If pt = 1 Then
                        If My.Settings.FFTPower Then
                            ' In power mode the printed amplitude is the square of the stored one.
                            ' For example, Hzamp(0) = 3 prints as "Amp = 9.00".
                            g.DrawString("Acoustic: " & Format(Hzmax(0), "0.00") & " Hz (Amp = " & Format((Hzamp(0) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Acoustic: " & Format(Hzmax(0), "0.00") & " Hz (Amp = " & Format(Hzamp(0), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    Else
                        If My.Settings.FFTPower Then
                            g.DrawString("Acoustic: " & Format(XHzmax(0), "0.00") & " Hz (Amp = " & Format((XHzamp(0) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Acoustic: " & Format(XHzmax(0), "0.00") & " Hz (Amp = " & Format(XHzamp(0), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    End If
                    ' The cursor moves only when a row was drawn, so hidden channels leave no
                    ' blank lines.
                    Ypoint += 1.25 * g.MeasureString("T", Font).Height
                Else
                    ' A multiplier of zero or less means the channel is skipped entirely.
                    If Channel1Mult > 0 Then
                        If My.Settings.FFTPower Then
                            g.DrawString(Channel1Name & ": " & Format(Hzmax(0), "0.00") & " Hz (Amp = " & Format((Hzamp(0) ^ 2), Channel1UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString(Channel1Name & ": " & Format(Hzmax(0), "0.00") & " Hz (Amp = " & Format(Hzamp(0), Channel1UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                        Ypoint += 1.25 * g.MeasureString("T", Font).Height
                    End If
                End If
            End If
            If My.Settings.ShowRadial And Microsoft.VisualBasic.Left(Order(i), 1) = "R" Then
                SBrush.Color = My.Settings.ColorRadial
                If UseAdvancedSensors = False Then
                    If pt = 1 Then
                        If My.Settings.FFTPower Then
                            g.DrawString("Radial: " & Format(Hzmax(1), "0.00") & " Hz (Amp = " & Format((Hzamp(1) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Radial: " & Format(Hzmax(1), "0.00") & " Hz (Amp = " & Format(Hzamp(1), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    Else
                        If My.Settings.FFTPower Then
                            g.DrawString("Radial: " & Format(XHzmax(1), "0.00") & " Hz (Amp = " & Format((XHzamp(1) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Radial: " & Format(XHzmax(1), "0.00") & " Hz (Amp = " & Format(XHzamp(1), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    End If
                    ' The same row advance as the acoustic case keeps the spacing uniform.
                    Ypoint += 1.25 * g.MeasureString("T", Font).Height
                Else
                    If Channel2Mult > 0 Then
                        If My.Settings.FFTPower Then
                            g.DrawString(Channel2Name & ": " & Format(Hzmax(1), "0.00") & " Hz (Amp = " & Format((Hzamp(1) ^ 2), Channel2UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString(Channel2Name & ": " & Format(Hzmax(1), "0.00") & " Hz (Amp = " & Format(Hzamp(1), Channel2UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                        Ypoint += 1.25 * g.MeasureString("T", Font).Height
                    End If
                End If
            End If
            If My.Settings.ShowVertical And Microsoft.VisualBasic.Left(Order(i), 1) = "V" Then
                SBrush.Color = My.Settings.ColorVertical
                If UseAdvancedSensors = False Then
                    If pt = 1 Then
                        If My.Settings.FFTPower Then
                            g.DrawString("Vertical: " & Format(Hzmax(2), "0.00") & " Hz (Amp = " & Format((Hzamp(2) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Vertical: " & Format(Hzmax(2), "0.00") & " Hz (Amp = " & Format(Hzamp(2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    Else
                        If My.Settings.FFTPower Then
                            g.DrawString("Vertical: " & Format(XHzmax(2), "0.00") & " Hz (Amp = " & Format((XHzamp(2) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Vertical: " & Format(XHzmax(2), "0.00") & " Hz (Amp = " & Format(XHzamp(2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    End If
                    Ypoint += 1.25 * g.MeasureString("T", Font).Height
                Else
                    ' This is the same pattern as the other channels, using the third channel's
                    ' name, format and multiplier.
                    If Channel3Mult > 0 Then
                        If My.Settings.FFTPower Then
                            g.DrawString(Channel3Name & ": " & Format(Hzmax(2), "0.00") & " Hz (Amp = " & Format((Hzamp(2) ^ 2), Channel3UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString(Channel3Name & ": " & Format(Hzmax(2), "0.00") & " Hz (Amp = " & Format(Hzamp(2), Channel3UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                        Ypoint += 1.25 * g.MeasureString("T", Font).Height
                    End If
                End If
            End If
            If My.Settings.ShowTransverse And Microsoft.VisualBasic.Left(Order(i), 1) = "T" Then
                SBrush.Color = My.Settings.ColorTransverse
                If UseAdvancedSensors = False Then
                    If pt = 1 Then
                        If My.Settings.FFTPower Then
                            g.DrawString("Transverse: " & Format(Hzmax(3), "0.00") & " Hz (Amp = " & Format((Hzamp(3) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Transverse: " & Format(Hzmax(3), "0.00") & " Hz (Amp = " & Format(Hzamp(3), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    Else
                        If My.Settings.FFTPower Then
                            g.DrawString("Transverse: " & Format(XHzmax(3), "0.00") & " Hz (Amp = " & Format((XHzamp(3) ^ 2), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString("Transverse: " & Format(XHzmax(3), "0.00") & " Hz (Amp = " & Format(XHzamp(3), "0.00") & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                    End If
                    Ypoint += 1.25 * g.MeasureString("T", Font).Height
                Else
                    ' This is the same pattern again, using the fourth channel's name, format and
                    ' multiplier.
                    If Channel4Mult > 0 Then
                        If My.Settings.FFTPower Then
                            g.DrawString(Channel4Name & ": " & Format(Hzmax(3), "0.00") & " Hz (Amp = " & Format((Hzamp(3) ^ 2), Channel4UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        Else
                            g.DrawString(Channel4Name & ": " & Format(Hzmax(3), "0.00") & " Hz (Amp = " & Format(Hzamp(3), Channel4UnitsFormat) & ")", Font, SBrush, HalfX, Ypoint, SF)
                        End If
                        Ypoint += 1.25 * g.MeasureString("T", Font).Height
                    End If
                End If
            End If
        Next i

        ' The colour is reset so the right column prints in the report colour rather than the last
        ' channel's colour.
        SBrush.Color = My.Settings.ReportGraphColor
        ' TopY keeps the top border, and HalfY now marks where the left column ended so it can be
        ' compared with the right column's end later.
        TopY = HalfY
        HalfY = Ypoint

        'Graph Information
        HalfX = (Center + PrintAreaWidth) / 2
        SF.Alignment = StringAlignment.Center
        ' The right-column heading is centred between the divider and the right edge.
        g.DrawString("FFT Graph Information", Font, SBrush, HalfX, TopY, SF)
        ' Restarting from TopY lines the right column up with the left one.
        Ypoint = TopY + 1.5 * g.MeasureString("T", Font).Height

        'Start Frequency
        HalfX = Center + 1
        ' The right-column text is left-aligned one unit right of the divider line.
        SF.Alignment = StringAlignment.Near
        ' The start and end frequencies are concatenated exactly as stored in settings, without a
        ' number format.
        g.DrawString("Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz", Font, SBrush, HalfX, Ypoint, SF)
        Ypoint += 1.25 * g.MeasureString("T", Font).Height

        'Axis Type
        If UseAdvancedSensors = False Then
            ' Scale rows print only in standard-sensor mode, and the acoustic scale appears only
            ' for pt 1 or 61.
            If My.Settings.ShowAcoustic And (pt = 1 Or pt = 61) Then
                If My.Settings.FFTPower Then
                    g.DrawString("Acoustic Scale: " & Format((FFTAirScale ^ 2), "0.00"), Font, SBrush, HalfX, Ypoint, SF)
                Else
                    g.DrawString("Acoustic Scale: " & Format(FFTAirScale, "0.00"), Font, SBrush, HalfX, Ypoint, SF)
                End If
                Ypoint += 1.25 * g.MeasureString("T", Font).Height
            End If

            If My.Settings.ShowRadial Or My.Settings.ShowVertical Or My.Settings.ShowTransverse Then
                ' pt 1 and 61 use FFTSeisScale, and other pt values use XFFTAnalysisScale. In
                ' power mode the value is squared, so a scale of 1.5 prints as "2.25".
                If pt = 1 Or pt = 61 Then
                    If My.Settings.FFTPower Then
                        g.DrawString("Seismic Scale: " & Format((FFTSeisScale ^ 2), "0.00"), Font, SBrush, HalfX, Ypoint, SF)
                    Else
                        g.DrawString("Seismic Scale: " & Format(FFTSeisScale, "0.00"), Font, SBrush, HalfX, Ypoint, SF)
                    End If
                Else
                    If My.Settings.FFTPower Then
                        g.DrawString("Seismic Scale: " & Format((XFFTAnalysisScale ^ 2), "0.00"), Font, SBrush, HalfX, Ypoint, SF)
                    Else
                        g.DrawString("Seismic Scale: " & Format(XFFTAnalysisScale, "0.00"), Font, SBrush, HalfX, Ypoint, SF)
                    End If
                End If
                Ypoint += 1.25 * g.MeasureString("T", Font).Height
            End If
        End If

        ' The bottom border goes under whichever column is taller. For example, if the left column
        ' ends at 300 and the right at 260, the line is drawn at 300.
        If Ypoint > HalfY Then HalfY = Ypoint
        'bottom line
        g.DrawLine(Pens.Black, 0, HalfY, PrintAreaWidth, HalfY)

        'Line down the middle
        g.DrawLine(Pens.Black, Center, TopY, Center, HalfY)

        'Print Data
        Channels = 0
        ' Channels counts the visible channels, and PrintFFT receives this count together with
        ' HalfY as the top of the graph area.
        If pt = 1 Then
            ' For pt = 1, GraphBottom is recalculated only when Process_Type is 1 or 101;
            ' otherwise the value passed in is used.
            If Process_Type = 1 Or Process_Type = 101 Then
                GraphBottom = PrintAreaHeight - 1.5 * g.MeasureString("T", Font).Height
            End If

            ' The count follows the Show settings in standard-sensor mode and the channel
            ' multipliers in advanced-sensor mode, which matches the rules used for printing rows.
            If UseAdvancedSensors = False Then
                If My.Settings.ShowAcoustic Then Channels += 1
                If My.Settings.ShowRadial Then Channels += 1
                If My.Settings.ShowVertical Then Channels += 1
                If My.Settings.ShowTransverse Then Channels += 1
            Else
                If Channel1Mult > 0 Then Channels += 1
                If Channel2Mult > 0 Then Channels += 1
                If Channel3Mult > 0 Then Channels += 1
                If Channel4Mult > 0 Then Channels += 1
            End If
            PrintFFT(HalfY, GraphBottom, g, Center, PrintAreaWidth, 1, Channels)
        ElseIf pt = 61 Then
            ' For pt = 61, PrintFFT is called in mode 61 with a bottom one line height, measured
            ' in the settings font, above the print area bottom. The count comes from the Show
            ' settings regardless of sensor mode.
            GraphBottom = PrintAreaHeight - 1.5 * g.MeasureString("T", Font).Height
            If My.Settings.ShowAcoustic Then Channels += 1
            If My.Settings.ShowRadial Then Channels += 1
            If My.Settings.ShowVertical Then Channels += 1
            If My.Settings.ShowTransverse Then Channels += 1
            PrintFFT(HalfY, PrintAreaHeight - g.MeasureString("T", My.Settings.ReportGraphFont).Height, g, Center, PrintAreaWidth, 61, Channels)
        ElseIf pt = 31 Or pt = 41 Then
            ' Both pt 31 and pt 41 call PrintFFT in mode 31, and the acoustic channel is excluded
            ' from the count.
            GraphBottom = PrintAreaHeight - 1.5 * g.MeasureString("T", Font).Height
            If My.Settings.ShowRadial Then Channels += 1
            If My.Settings.ShowVertical Then Channels += 1
            If My.Settings.ShowTransverse Then Channels += 1
            PrintFFT(HalfY, PrintAreaHeight - g.MeasureString("T", My.Settings.ReportGraphFont).Height, g, Center, PrintAreaWidth, 31, Channels)
        End If
        ' The font, brush and string format created here are disposed. Pens.Black is a shared
        ' system pen and is left alone.
        Font.Dispose()
        SBrush.Dispose()
        SF.Dispose()

    End Sub


End Module
