' Draws the bar-graph parts of a chart: acoustic and seismic/VS peak bars with quarter-scale
' gridlines and unit labels, a text line for the acoustic maximum, a time-scale choice and the
' left amplitude scale. The bar routines read the shared Bar_Data, Bar_DateTime and window bounds.
' They fold each group of BarSkipSamples samples into its largest value and plot that value as a
' vertical line rising from the Zero baseline. While scanning, they reset and refill
' BarRangeMaxAir, BarRangeMaxSeismic, BarRangeMaxVS and BarPeakPointerRange, so those values
' describe only the most recent draw. The bar routines create their own brush, font and pen and
' dispose them before returning.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Partial Module publicEvents

    ''' <summary>
    ''' Plots column 0 of Bar_Data as acoustic bars in a band of height ChannelSpacing above Zero,
    ''' between StartGraph and EndGraph. Y grows downward, so upward offsets are subtracted from
    ''' Zero.
    ''' </summary>
    Public Sub DrawBarAcoustic(ByVal Zero As Single, ByVal StartGraph As Single, ByVal EndGraph As Single,
                     ByVal g As System.Drawing.Graphics, ByVal ChannelSpacing As Single)
        Dim PeakLeft As Long
        Dim PeakPointX As Long
        Dim i As Long
        Dim Peak As Single
        Dim GridFraction As Single
        Dim myplace As New System.Drawing.Point 'used for Y axis points
        Dim AirThresholdMb As Single
        Dim mystringformat As New System.Drawing.StringFormat
        mystringformat.Alignment = StringAlignment.Near
        Dim mybrush As New System.Drawing.SolidBrush(My.Settings.ColorBarAcoustic)
        Dim myfont As New System.Drawing.Font("Arial", 7, Drawing.FontStyle.Regular)
        Dim mypen As New System.Drawing.Pen(My.Settings.ColorBarAcoustic)
        mypen.DashStyle = Drawing2D.DashStyle.Dash
        ' Gridlines sit at 0, 0.25, 0.5, 0.75 and 1 of ChannelSpacing above Zero, since the
        ' negative fractions move upward. Each label is the absolute fraction times AirScale in
        ' the unit chosen by AirUnits, drawn at x = 0 and centred on its line.
        For GridFraction = 0.0 To -1 Step -0.25
            g.DrawLine(mypen, StartGraph, Zero + (GridFraction * ChannelSpacing), EndGraph, Zero + (GridFraction * ChannelSpacing))
            myplace.X = 0
            myplace.Y = Zero + (GridFraction * ChannelSpacing) - (g.MeasureString("A", myfont).Height / 2)
            If My.Settings.AirUnits = enumAir.dB Then
                If GridFraction <> 0.0 Then
                    ' The dB label is 20·log10 of the level divided by 2e-7. With AirScale = 1 and
                    ' fraction -0.5, 0.5 / 2e-7 = 2.5e6, log10 ≈ 6.398, and times 20 ≈ 127.96,
                    ' shown as 128. The zero line gets a fixed label because Log10(0) has no
                    ' finite value.
                    g.DrawString(Format(20 * System.Math.Log10((System.Math.Abs(GridFraction) * AirScale) / ((2 * 10 ^ -4) / 1000)), "0"), _
                     myfont, _
                     mybrush, _
                    myplace.X, myplace.Y, _
                     mystringformat)
                Else
                    g.DrawString("100", myfont, mybrush, myplace.X, myplace.Y, mystringformat)
                End If
            ElseIf My.Settings.AirUnits = enumAir.mbar Then
                ' The mbar label shows AirScale unscaled, so AirScale and the bar data share that
                ' unit. The psi and Pa labels multiply it by 0.0145 and 100.
                g.DrawString(Format(System.Math.Abs(GridFraction) * AirScale, "0.00"), myfont, mybrush, myplace.X, myplace.Y, _
                             mystringformat)
            ElseIf My.Settings.AirUnits = enumAir.psi Then
                g.DrawString(Format(System.Math.Abs(GridFraction) * AirScale * 0.0145, "0.000"), myfont, mybrush, myplace.X, myplace.Y, _
                             mystringformat)
            ElseIf My.Settings.AirUnits = enumAir.Pa_z Then
                g.DrawString(Format(System.Math.Abs(GridFraction) * 100 * AirScale, "0"), myfont, mybrush, myplace.X, myplace.Y, _
                             mystringformat)
            End If
        Next
        ' The baseline is redrawn dotted over the dashed gridline at fraction 0.
        mypen.DashStyle = Drawing2D.DashStyle.Dot
        g.DrawLine(mypen, StartGraph, Zero, EndGraph, Zero)

        If My.Settings.AirUnits = enumAir.dB Then
            ' The threshold is entered in the display unit and converted back to the data unit so
            ' it can be compared with Bar_Data. The dB branch inverts the label formula and rounds
            ' to two decimals through Format before conversion to Single. For example, 120 dB
            ' gives 2e-7 · 1e6 = 0.2, while anything that rounds to 0.00 becomes 0.
            AirThresholdMb = Format(((2 * 10 ^ -4) / 1000) * (10 ^ (BarAirThreshold / 20)), "0.00")
        ElseIf My.Settings.AirUnits = enumAir.mbar Then
            AirThresholdMb = BarAirThreshold
        ElseIf My.Settings.AirUnits = enumAir.psi Then    'psi
            AirThresholdMb = BarAirThreshold / 0.0145
        Else
            AirThresholdMb = BarAirThreshold / 100
        End If
        ' A step of zero would never advance k, so the shared BarSkipSamples is set to 1, and that
        ' change stays for later calls.
        If BarSkipSamples = 0 Then BarSkipSamples = 1
        ' The range results are cleared first so they reflect only this scan.
        BarRangeMaxAir = 0
        BarPeakPointerRange(0) = Nothing
        ' Samples are walked in groups of BarSkipSamples. Only the first sample of a group is
        ' tested against BarStartDateTime..BarEndDateTime, and the group then contributes its
        ' single largest value. Ties keep the earliest sample, because only a strictly larger
        ' value replaces Peak.
        For k As Long = 0 To Bar_Samples Step BarSkipSamples
            If Bar_DateTime(k) >= BarStartDateTime And Bar_DateTime(k) <= BarEndDateTime Then
                Peak = Bar_Data(0, k)
                ' PeakLeft is whole seconds from the window start and later becomes the x
                ' position.
                PeakLeft = DateDiff("s", BarStartDateTime, Bar_DateTime(k))
                PeakPointX = k
                ' The i <= Bar_Samples test keeps a final, partial group from reading past the
                ' data.
                For i = k + 1 To k + BarSkipSamples - 1
                    If i <= Bar_Samples Then
                        If Bar_Data(0, i) > Peak Then
                            Peak = Bar_Data(0, i)
                            PeakLeft = DateDiff("s", BarStartDateTime, Bar_DateTime(i))
                            PeakPointX = i
                        End If
                    End If
                Next
                ' The range maximum is taken before the threshold test, so peaks too small to draw
                ' still count. Only peaks above 0 register, and index 0 is cleared first, so no
                ' earlier time survives when no peak registers.
                If Peak > BarRangeMaxAir Then
                    BarRangeMaxAir = Peak
                    BarPeakPointerRange(0) = Bar_DateTime(PeakPointX)
                End If
                ' Peaks below the threshold are not drawn. Peaks up to Bar_AirMb get a solid line
                ' and larger ones a dotted line. Height is Peak / AirScale of ChannelSpacing,
                ' capped at the full band. For x, a 600-pixel span with GraphSeconds = 3600 and
                ' PeakLeft = 900 gives StartGraph + 150.
                If Peak >= AirThresholdMb And Peak <= Bar_AirMb Then
                    mypen.DashStyle = DashStyle.Solid
                    If Peak <= AirScale Then
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - (ChannelSpacing * Peak / AirScale))

                    Else
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - ChannelSpacing)
                    End If
                ElseIf Peak >= AirThresholdMb Then
                    mypen.DashStyle = DashStyle.Dot
                    If Peak <= AirScale Then

                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - (ChannelSpacing * Peak / AirScale))
                    Else
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - ChannelSpacing)
                    End If
                End If
            End If

        Next
        mypen.DashStyle = DashStyle.Solid

        ' The channel letter is drawn just past the right edge, with its bottom on the baseline.
        g.DrawString("A", myfont, mybrush, EndGraph, Zero - g.MeasureString("A", myfont).Height, mystringformat)
        mybrush.Dispose()
        myfont.Dispose()
        mypen.Dispose()
    End Sub
    ''' <summary>
    ''' Works like DrawBarAcoustic but plots column ArrayIndex of Bar_Data. Index 1 uses the seismic
    ''' colour and label S; any other index uses the VS colour and label VS. Range maxima are
    ''' updated only for indexes 1 and 2.
    ''' </summary>
    Public Sub DrawBarSeismic(ByVal Zero As Single, ByVal ArrayIndex As Integer, _
          ByVal StartGraph As Single, ByVal EndGraph As Single, _
            ByVal g As System.Drawing.Graphics, ByVal ChannelSpacing As Single)
        Dim PeakLeft As Long
        Dim PeakPointX As Long
        Dim Peak As Single
        Dim i As Long
        Dim myplace As New System.Drawing.Point 'used for Y axis points
        Dim GridFraction As Single
        Dim mystringformat As New System.Drawing.StringFormat
        mystringformat.Alignment = StringAlignment.Near
        ' The black brush is disposed at once and replaced by the channel-coloured brush chosen
        ' below.
        Dim mybrush As New System.Drawing.SolidBrush(Color.Black)
        mybrush.Dispose()
        If ArrayIndex = 1 Then
            mybrush = New System.Drawing.SolidBrush(My.Settings.ColorBarSeismic)
        Else
            mybrush = New System.Drawing.SolidBrush(My.Settings.ColorBarVS)
        End If
        Dim myfont As New System.Drawing.Font("Arial", 7, Drawing.FontStyle.Regular)
        Dim mypen As System.Drawing.Pen
        If ArrayIndex = 1 Then
            mypen = New System.Drawing.Pen(My.Settings.ColorBarSeismic)
        Else
            mypen = New System.Drawing.Pen(My.Settings.ColorBarVS)
        End If
        mypen.DashStyle = Drawing2D.DashStyle.Dash
        For GridFraction = 0.0 To -1 Step -0.25
            ' The usable height here is ChannelSpacing minus one text-line height, so the top
            ' gridline and full-scale bars stop that far below the band's top. Labels are the
            ' fraction times SeisScale, with no unit conversion.
            g.DrawLine(mypen, StartGraph, Zero + (GridFraction * (ChannelSpacing - g.MeasureString("A", myfont).Height)), EndGraph, Zero + (GridFraction * (ChannelSpacing - g.MeasureString("A", myfont).Height)))
            myplace.X = 0
            myplace.Y = Zero + (GridFraction * (ChannelSpacing - g.MeasureString("A", myfont).Height)) - (g.MeasureString("A", myfont).Height / 2)
            g.DrawString(Format(System.Math.Abs(GridFraction) * SeisScale, "0.00"), myfont, mybrush, myplace.X, myplace.Y, mystringformat)
        Next
        mypen.DashStyle = Drawing2D.DashStyle.Dot
        g.DrawLine(mypen, StartGraph, Zero, EndGraph, Zero)
        ' This is the same zero-step guard as in the acoustic routine, and it also writes the
        ' shared setting.
        If BarSkipSamples = 0 Then BarSkipSamples = 1
        ' Only the maximum and peak time belonging to this index are cleared, so drawing one
        ' seismic channel leaves the other's results intact.
        If ArrayIndex = 1 Then
            BarRangeMaxSeismic = 0
            BarPeakPointerRange(1) = Nothing
        ElseIf ArrayIndex = 2 Then
            BarRangeMaxVS = 0
            BarPeakPointerRange(2) = Nothing
        End If

        For k As Long = 0 To Bar_Samples Step BarSkipSamples
            If Bar_DateTime(k) >= BarStartDateTime And Bar_DateTime(k) <= BarEndDateTime Then
                Peak = Bar_Data(ArrayIndex, k)
                PeakLeft = DateDiff("s", BarStartDateTime, Bar_DateTime(k))
                PeakPointX = k

                For i = k + 1 To k + BarSkipSamples - 1
                    If i <= Bar_Samples Then
                        If Bar_Data(ArrayIndex, i) > Peak Then
                            Peak = Bar_Data(ArrayIndex, i)
                            PeakLeft = DateDiff("s", BarStartDateTime, Bar_DateTime(i))
                            PeakPointX = i
                        End If
                    End If
                Next
                If ArrayIndex = 1 Then
                    If Peak > BarRangeMaxSeismic Then
                        BarRangeMaxSeismic = Peak
                        BarPeakPointerRange(1) = Bar_DateTime(PeakPointX)
                    End If
                ElseIf ArrayIndex = 2 Then
                    If Peak > BarRangeMaxVS Then
                        BarRangeMaxVS = Peak
                        BarPeakPointerRange(2) = Bar_DateTime(PeakPointX)
                    End If
                End If

                ' BarSeisThreshold and Bar_VS are compared directly with the data. Peaks are solid
                ' up to Bar_VS and dotted above it, and bar height is capped once Peak exceeds
                ' SeisScale.
                If Peak >= BarSeisThreshold And Peak <= Bar_VS Then
                    mypen.DashStyle = DashStyle.Solid
                    If Peak <= SeisScale Then
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - (ChannelSpacing - g.MeasureString("A", myfont).Height) * Peak / SeisScale)
                    Else
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - (ChannelSpacing - (g.MeasureString("A", myfont).Height)))
                    End If
                ElseIf Peak >= BarSeisThreshold Then
                    mypen.DashStyle = DashStyle.Dot
                    If Peak <= SeisScale Then
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - (ChannelSpacing - g.MeasureString("A", myfont).Height) * Peak / SeisScale)
                    Else
                        g.DrawLine(mypen, StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero, _
                                StartGraph + (((EndGraph - StartGraph) * PeakLeft) / GraphSeconds), Zero - (ChannelSpacing - (g.MeasureString("A", myfont).Height)))
                    End If
                End If
            End If

        Next
        mypen.DashStyle = DashStyle.Solid


        If ArrayIndex = 1 Then
            g.DrawString("S", myfont, mybrush, EndGraph, Zero - g.MeasureString("A", myfont).Height, mystringformat)
        Else
            g.DrawString("VS", myfont, mybrush, EndGraph, Zero - g.MeasureString("A", myfont).Height, mystringformat)
        End If
        mybrush.Dispose()
        myfont.Dispose()
        mypen.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the wave text from GetAcousticValues at XPoint, YPoint. For Process_Type 60 to 69
    ''' only, it also writes the maximum Xmax(0) and its frequency XmaxHz(0) at x = Center on the
    ''' same YPoint. Because e is late-bound, any object with a matching DrawString works. The brush
    ''' and format belong to the caller and are not disposed here.
    ''' </summary>
    Public Sub PrintAcousticMax(ByVal e As Object, ByVal XPoint As Integer, ByVal YPoint As Integer, ByVal mybrush As System.Drawing.Brush, ByVal textformat As System.Drawing.StringFormat, ByVal Center As Integer)
        Dim MaxString As String
        Dim myfont As System.Drawing.Font
        ' A new Font is built from the setting's family, size and style, and only this new font is
        ' disposed at the end.
        myfont = New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        e.DrawString(GetAcousticValues("Wave"), myfont, mybrush, XPoint, YPoint, textformat)
        If Process_Type >= 60 And Process_Type < 70 Then
            XPoint = Center
            MaxString = "Acoustic: "
            ' Each enabled unit appends a value and a trailing comma. With Xmax(0) = 0.5 the text
            ' is 128dB, 0.50Mb, 0.0073psi, 50Pa. A value of 0 or below cannot go through Log10, so
            ' every unit then gets a fixed below-range text instead.
            If My.Settings.ShowDB Then
                If Xmax(0) > 0 Then
                    MaxString = MaxString & Format(20 * System.Math.Log10(Xmax(0) / ((2 * 10 ^ -4) / 1000)), "0") & "dB, "
                Else
                    MaxString = MaxString & "<100dB, "
                End If

            End If
            If My.Settings.ShowMb Then
                If Xmax(0) > 0 Then
                    MaxString = MaxString & Format(Xmax(0), "0.00") & "Mb, "
                Else
                    MaxString = MaxString & "<0.02Mb, "
                End If

            End If
            If My.Settings.ShowPSI Then
                If Xmax(0) > 0 Then
                    MaxString = MaxString & Format(0.0145 * Xmax(0), "0.0000") & "psi, "
                Else
                    MaxString = MaxString & "<0.0003psi, "
                End If

            End If
            If My.Settings.ShowkPa Then
                If Xmax(0) > 0 Then
                    MaxString = MaxString & Format(100 * Xmax(0), "0") & "Pa, "
                Else
                    MaxString = MaxString & "<2Pa, "
                End If

            End If
            e.DrawString(MaxString & " @ " & Format(XmaxHz(0), "0.0") & " Hz", myfont, mybrush, XPoint, YPoint, textformat)

        End If
        myfont.Dispose()
    End Sub
    ''' <summary>
    ''' Picks TimeScale from DisplayedWindowWidth / SampleRate, and a larger quotient gives a
    ''' smaller scale. The range runs from 20 at 0.5 or below down to 0.125 above 80. Every bound is
    ''' inclusive, so exactly 5 gives 2 while 5.1 gives 1.
    ''' </summary>
    Public Sub GetTimeScale()
        Dim Calc As Double
        Calc = DisplayedWindowWidth / SampleRate
        If Calc <= 0.5 Then                                         ' *.25 second/0.5 second sample rate
            TimeScale = 20
        ElseIf Calc <= 1 Then                                       ' 1 second sample rate
            TimeScale = 10
        ElseIf Calc <= 2 Then                                       ' 2 second sample rate
            TimeScale = 4
        ElseIf Calc <= 5 Then                                       ' 5 second sample rate - most common
            TimeScale = 2
        ElseIf Calc <= 20 Then                                      ' 10, 15, 20 second sample rate
            TimeScale = 1
        ElseIf Calc <= 40 Then
            TimeScale = 0.5
        ElseIf Calc <= 80 Then
            TimeScale = 0.25
        Else
            TimeScale = 0.125
        End If
    End Sub
    ''' <summary>
    ''' Draws the left amplitude scale as horizontal marks every quarter ChannelSpacing from
    ''' YBasePoint toward GraphBottom, followed by a solid line across GraphBottom.
    ''' </summary>
    Public Sub DrawAmplitudeScale(ByVal e As Object, ByVal YBasePoint As Integer, ByVal GraphBottom As Integer, ByVal ChannelSpacing As Single, ByVal GraphEnd As Integer)
        Dim NumberofAxis As Integer, ctr As Integer
        Dim i As Single
        Dim mypen As New Pen(Color.Black)
        ' Sub prepares the graphic amplitude scales  
        'ChannelSpacing = Total/number of channels
        NumberofAxis = 0
        ' Each shown channel allows eight more marks, and this count also bounds the loop below.
        If My.Settings.ShowAcoustic Then NumberofAxis = NumberofAxis + 8
        If My.Settings.ShowRadial Then NumberofAxis = NumberofAxis + 8

        If My.Settings.ShowVertical Then NumberofAxis = NumberofAxis + 8

        If My.Settings.ShowTransverse Then NumberofAxis = NumberofAxis + 8

        If My.Settings.ShowVS Then NumberofAxis = NumberofAxis + 8

        ctr = 0
        ' Every eighth mark (ctr 0, 8, 16, and so on) is a full-width dotted line, and the rest
        ' are 5-pixel ticks. The loop ends at GraphBottom or after NumberofAxis + 1 marks. With
        ' two channels shown, marks 0 to 16 are drawn, dotted at 0, 8 and 16. With none shown,
        ' only the dotted line at YBasePoint appears.
        For i = YBasePoint To GraphBottom Step ChannelSpacing / 4
            If ctr Mod 8 = 0 Then                                              ' Mod divides ctr & 8 - returns remainder 0
                                                                               'creates a dotted line for major axis divisions
                mypen.DashStyle = Drawing2D.DashStyle.Dot
                e.DrawLine(mypen, 0, i, GraphEnd, i)
            Else
                'creates a solid tick for minor axis divisions
                mypen.DashStyle = Drawing2D.DashStyle.Solid
                e.DrawLine(Pens.Black, 0, i, 5, i)
            End If
            ctr = ctr + 1
            If ctr > NumberofAxis Then Exit For
        Next
        mypen.DashStyle = Drawing2D.DashStyle.Solid
        ' The closing line at GraphBottom is drawn whether or not the loop reached it.
        e.DrawLine(Pens.Black, 0, GraphBottom, GraphEnd, GraphBottom)
    End Sub
End Module
