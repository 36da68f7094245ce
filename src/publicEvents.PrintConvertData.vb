' Draws the converted-data section of a printed report onto a Graphics surface, taking all its
' values from module-level state such as Process_Type, XmaxRange, XmaxHzRange, XPeakPointerRange,
' PreTrigger, SampleRate, Order and ConvertScale. The section is laid out top-down. A two-column
' text panel, split at Center, is written first: peak values on the left and graph information on
' the right. The bottom of its taller column becomes the top of the graph. Channel traces are then
' spaced between that top and Graphbottom, and FFT data is added below for some process types. The
' panel must be measured before the graph area is divided, and GetTimeScale must run before
' TimeScale is read.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Module publicEvents

#Region " Public Declarations"

#End Region

    'Draws Convert Data
    Private Sub PrintConvertData(ByVal Graphbottom As Single, ByVal g As Graphics, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal PrintAreaHeight As Integer, ByVal ShowChannels As Integer, ByVal ChannelSpacing As Single, ByVal GraphEnd As Integer, ByVal Ypoint As Single)

        ' Sample index of the largest of the three directional peaks; it is reused further down to
        ' print the peak time.
        Dim MaxX As Integer
        Dim MaxValue As Single

        ' A new Font is built from the settings font so it can be disposed at the end without
        ' touching the settings object.
        Dim TextFont As New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        ' This brush is recoloured for each channel row and set back to the report colour before
        ' the right-hand column is drawn.
        Dim TextBrush As New System.Drawing.SolidBrush(My.Settings.ReportGraphColor)

        ' Center is the x position of the column divider, so Center / 2 centres the left heading
        ' in its column, e.g. Center 400 gives 200.
        Dim Xpoint As Single = Center / 2
        Dim Ypoint1 As Single
        ' Ypoint1 holds the panel top for now; later it holds the bottom of the left column and
        ' finally the bottom of the whole panel.
        Ypoint1 = Ypoint
        g.DrawLine(Pens.Black, 0, Ypoint, PrintAreaWidth, Ypoint)

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center


        ' Process_Type codes 3, 31, 103, 131 and 203 get displacement wording and units, 4, 41,
        ' 104 and 141 get acceleration, and any other code gets response. The same grouping is
        ' repeated in every test below, so a new code must be added to each one.
        If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
            g.DrawString("Displacement Peaks and Frequencies", TextFont, TextBrush, Xpoint, Ypoint, sf)
        Else
            If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                g.DrawString("Acceleration Peaks and Frequencies", TextFont, TextBrush, Xpoint, Ypoint, sf)
            Else
                g.DrawString("Response Peaks and Frequencies", TextFont, TextBrush, Xpoint, Ypoint, sf)
            End If
        End If

        ' The height of "T" serves as the line height; a heading advances 1.25 lines and each
        ' ordinary row advances 1.1.
        Ypoint += 1.25 * g.MeasureString("T", TextFont).Height

        sf.Alignment = StringAlignment.Near
        Xpoint = 0
        ' Only indices 1 to 3 take part, so the vector sum at index 4 never sets the maximum. When
        ' indices 1 and 2 are equal, index 2 wins, and index 3 wins only if it is strictly
        ' greater. For example, 0.5, 0.8, 0.8 gives MaxValue 0.8 with MaxX taken from index 2.
        If XmaxRange(1) > XmaxRange(2) Then
            MaxValue = XmaxRange(1)
            MaxX = XPeakPointerRange(1)
        Else
            MaxValue = XmaxRange(2)
            MaxX = XPeakPointerRange(2)
        End If
        If XmaxRange(3) > MaxValue Then
            MaxValue = XmaxRange(3)
            MaxX = XPeakPointerRange(3)
        End If

        If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
            g.DrawString("PPD Maximum: " & Format(MaxValue, My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel, TextFont, TextBrush, Xpoint, Ypoint, sf)
        Else
            If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                g.DrawString("PPA Maximum: " & Format(MaxValue, My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel, TextFont, TextBrush, Xpoint, Ypoint, sf)
            Else
                g.DrawString("Response Maximum: " & Format(MaxValue, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, TextFont, TextBrush, Xpoint, Ypoint, sf)
            End If
        End If
        Ypoint += 1.1 * g.MeasureString("T", TextFont).Height

        ' Rows appear in the order that Order lists them, matched on the first letter only. An
        ' entry starting with R, V or T prints its channel once for each time it appears, and any
        ' other entry prints nothing.
        For i As Integer = 0 To 3
            If My.Settings.ShowRadial And Left(Order(i), 1) = "R" Then
                TextBrush.Color = My.Settings.ColorRadial
                If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
                    ' Peak time in seconds is (peak sample - PreTrigger) / SampleRate. For
                    ' example, sample 1500, PreTrigger 500 and rate 1000 give 1.0000 sec; a peak
                    ' before the trigger gives a negative time.
                    g.DrawString("Radial: " + Format(XmaxRange(1), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & "Hz (" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                Else
                    If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                        g.DrawString("Radial: " + Format(XmaxRange(1), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & "Hz (" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                    Else
                        g.DrawString("Radial: " + Format(XmaxRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & "Hz (" & Format((XPeakPointerRange(1) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                    End If
                End If
                Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
            End If
            If My.Settings.ShowVertical And Left(Order(i), 1) = "V" Then
                TextBrush.Color = My.Settings.ColorVertical
                If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
                    g.DrawString("Vertical: " & Format(XmaxRange(2), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & "Hz (" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                Else
                    If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                        g.DrawString("Vertical: " & Format(XmaxRange(2), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & "Hz (" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                    Else
                        g.DrawString("Vertical: " & Format(XmaxRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & "Hz (" & Format((XPeakPointerRange(2) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                    End If
                End If
                Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
            End If
            If My.Settings.ShowTransverse And Left(Order(i), 1) = "T" Then
                TextBrush.Color = My.Settings.ColorTransverse
                If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
                    g.DrawString("Transverse: " & Format(XmaxRange(3), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & "Hz (" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                Else
                    If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                        g.DrawString("Transverse: " & Format(XmaxRange(3), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & "Hz (" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                    Else
                        g.DrawString("Transverse: " & Format(XmaxRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & "Hz (" & Format((XPeakPointerRange(3) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                    End If
                End If
                Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
            End If
        Next
        ' The vector-sum row comes after the loop, so it is always last whatever Order holds.
        If My.Settings.ShowVS Then
            TextBrush.Color = My.Settings.ColorVS
            If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
                g.DrawString("Vector Sum: " + Format(XmaxRange(4), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(XmaxHzRange(4), "0.0") & "Hz (" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
            Else
                If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                    g.DrawString("Vector Sum: " + Format(XmaxRange(4), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(XmaxHzRange(4), "0.0") & "Hz (" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                Else
                    g.DrawString("Vector Sum: " + Format(XmaxRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(4), "0.0") & "Hz (" & Format((XPeakPointerRange(4) - PreTrigger) / SampleRate, "0.0000") & " sec)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                End If
            End If
            Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
        End If

        ' YpointTemp keeps the panel top for the right column, and Ypoint1 now records where the
        ' left column ended. Xpoint centres the heading over the right column, e.g. Center 400 and
        ' width 1000 give 700.
        TextBrush.Color = My.Settings.ReportGraphColor : Dim YpointTemp As Single : YpointTemp = Ypoint1 : Ypoint1 = Ypoint : Xpoint = (Center + PrintAreaWidth) / 2
        sf.Alignment = StringAlignment.Center
        g.DrawString("Graph Information", TextFont, TextBrush, Xpoint, YpointTemp, sf)
        ' Right-column rows start one unit to the right of the divider line.
        Ypoint = YpointTemp + 1.25 * g.MeasureString("T", TextFont).Height : Xpoint = Center + 1

        sf.Alignment = StringAlignment.Near
        ' When Duration exceeds 50, the displayed window edges are converted to seconds with the
        ' same PreTrigger offset; otherwise a fixed text is printed.
        If Duration > 50 Then
            g.DrawString("Duration: " & Format((DisplayedWindowLeft - PreTrigger) / SampleRate, "0.000") & " s To: " & Format((DisplayedWindowRight - PreTrigger) / SampleRate, "0.000") & " s", TextFont, TextBrush, Xpoint, Ypoint, sf)
        Else
            g.DrawString("Duration: 0 sec to 0.05 sec", TextFont, TextBrush, Xpoint, Ypoint, sf)
        End If
        Ypoint += 1.1 * g.MeasureString("T", TextFont).Height

        ' The scale row is printed only when at least one trace is shown. Each division is a
        ' quarter of ConvertScale, e.g. 2.0 gives 0.5 per division.
        If My.Settings.ShowRadial Or My.Settings.ShowVertical Or My.Settings.ShowTransverse Or My.Settings.ShowVS Then
            If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
                g.DrawString("Scale: " & Format(ConvertScale, My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " (" & Format(ConvertScale / 4, My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & "/div)", TextFont, TextBrush, Xpoint, Ypoint, sf)
            Else
                If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                    g.DrawString("Scale: " & Format(ConvertScale, My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " (" & Format(ConvertScale / 4, My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & "/div)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                Else
                    g.DrawString("Scale: " & Format(ConvertScale, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(ConvertScale / 4, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & "/div)", TextFont, TextBrush, Xpoint, Ypoint, sf)
                End If
            End If
            Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
        End If

        ' GetTimeScale sets TimeScale, which is read on the next line. The interval is 1 /
        ' TimeScale, e.g. 4 gives 0.25 sec.
        Call GetTimeScale()
        g.DrawString("Time Intervals: " & Format(1 / TimeScale, "0.00") & " sec", TextFont, TextBrush, Xpoint, Ypoint, sf)
        Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
        If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
            ' MaxX comes from the three-way comparison above, so this reports the time of the
            ' largest directional peak.
            g.DrawString("Peak Displacement Time: " & Format((MaxX - PreTrigger) / SampleRate, "0.0000") & " sec", TextFont, TextBrush, Xpoint, Ypoint, sf)
        Else
            If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                g.DrawString("Peak Acceleration Time: " & Format((MaxX - PreTrigger) / SampleRate, "0.0000") & " sec", TextFont, TextBrush, Xpoint, Ypoint, sf)
            Else
                ' The response group has no peak time here and prints the damping and natural
                ' frequency from settings instead.
                g.DrawString("Damping: " & My.Settings.Damping & "%, Natural Frequency: " & My.Settings.NaturalFrequency & " Hz", TextFont, TextBrush, Xpoint, Ypoint, sf)
            End If
        End If
        Ypoint += 1.1 * g.MeasureString("T", TextFont).Height
        ' The taller of the two columns decides where the panel ends and the graph begins.
        If Ypoint > Ypoint1 Then Ypoint1 = Ypoint
        g.DrawLine(Pens.Black, 0, Ypoint1, PrintAreaWidth, Ypoint1)

        ' The divider runs at Center from the panel top down to the panel's closing line.
        g.DrawLine(Pens.Black, Center, YpointTemp, Center, Ypoint1)
        sf.Alignment = StringAlignment.Center
        If Process_Type = 3 Or Process_Type = 31 Or Process_Type = 103 Or Process_Type = 131 Or Process_Type = 203 Then
            ' The graph title uses the settings font directly, which is not one of the objects
            ' disposed at the end.
            g.DrawString("Displacement", My.Settings.ReportGraphFont, Brushes.Black, Center, Ypoint1, sf)
        Else
            If Process_Type = 4 Or Process_Type = 41 Or Process_Type = 104 Or Process_Type = 141 Then
                g.DrawString("Acceleration", My.Settings.ReportGraphFont, Brushes.Black, Center, Ypoint1, sf)
            Else
                g.DrawString("Response", My.Settings.ReportGraphFont, Brushes.Black, Center, Ypoint1, sf)
            End If
        End If

        ' For codes 31 and 41, the graph bottom moves up to the midpoint of the panel bottom and
        ' the old bottom, less two line heights, leaving room for the FFT data. For example,
        ' bottom 1000, top 200 and a line height of 20 give 560.
        If Process_Type = 31 Or Process_Type = 41 Then Graphbottom = ((Graphbottom + Ypoint1) / 2) - 2 * g.MeasureString("T", TextFont).Height

        ' ShowChannels is recounted from settings, so the value passed in is ignored; being ByVal,
        ' the caller's copy is unchanged.
        ShowChannels = 0
        If My.Settings.ShowRadial Then ShowChannels += 1
        If My.Settings.ShowVertical Then ShowChannels += 1
        If My.Settings.ShowTransverse Then ShowChannels += 1
        Dim ChannelCount As Single = ShowChannels
        ' Each directional channel takes two spacing units, while the vector sum adds only half a
        ' channel, that is one unit.
        If My.Settings.ShowVS Then ChannelCount += 0.5
        ' Example: top 200, bottom 900, three channels plus the vector sum. The count is 3.5 and
        ' the spacing is 700 / 7 = 100, so the centrelines fall at 300, 500 and 700, and the
        ' vector sum falls at 900.
        ChannelSpacing = (Graphbottom - Ypoint1) / (2 * ChannelCount)
        Dim YPoint2 As Single
        YPoint2 = Ypoint1 + ChannelSpacing

        ' The time scale is drawn only when there are more than 50 samples; the amplitude scale is
        ' always drawn over the same band.
        If Samples > 50 Then DrawTimeScale(g, Graphbottom, 0, GraphEnd)
        DrawAmplitudeScale(g, Ypoint1, Graphbottom, ChannelSpacing, GraphEnd)

        For i As Integer = 0 To 3
            If Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                ' The channel number passed (1 radial, 2 vertical, 3 transverse, 4 vector sum)
                ' matches the XmaxRange indices used in the text panel.
                DrawConversion(g, 1, My.Settings.ColorRadial, GraphEnd, ChannelSpacing, ConvertScale, YPoint2, "R")
                YPoint2 += 2 * ChannelSpacing
            End If
            If Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                DrawConversion(g, 2, My.Settings.ColorVertical, GraphEnd, ChannelSpacing, ConvertScale, YPoint2, "V")
                YPoint2 += 2 * ChannelSpacing
            End If
            If Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                DrawConversion(g, 3, My.Settings.ColorTransverse, GraphEnd, ChannelSpacing, ConvertScale, YPoint2, "T")
                YPoint2 += 2 * ChannelSpacing
            End If
        Next
        If My.Settings.ShowVS Then
            DrawConversion(g, 4, My.Settings.ColorVS, GraphEnd, ChannelSpacing, ConvertScale, YPoint2, "VS")
            YPoint2 += ChannelSpacing
        End If

        ' Codes 31, 41, 131 and 141 get FFT data starting 1.1 lines of the report font below
        ' Graphbottom. Only 31 and 41 had Graphbottom raised earlier to make room for it.
        If Process_Type = 31 Or Process_Type = 41 Or Process_Type = 131 Or Process_Type = 141 Then
            Ypoint = Graphbottom + 1.1 * g.MeasureString("T", My.Settings.ReportGraphFont).Height
            PrintFFTData(g, Center, Ypoint, PrintAreaWidth, PrintAreaHeight, Graphbottom + 1.1 * g.MeasureString("T", My.Settings.ReportGraphFont).Height, Process_Type)

        End If

        ' Only the objects created in this method are disposed; the settings font and the stock
        ' pens and brushes are left alone.
        sf.Dispose()
        TextBrush.Dispose()
        TextFont.Dispose()

    End Sub

End Module
