' Prints the pseudo response spectrum section of a report. The section is a title rule across the
' top, then one log-log graph per enabled channel, placed left to right in the sequence given by
' the Order array. PrintResponseSpectra sizes the boxes and calls DrawResponseSpectra for each
' one. That method draws the axis labels and ticks, a caption with the channel's peak, and the
' curve for 1 to 50 Hz. Both methods read module-level Hzamp, Hzmax, Analysis and Order, plus
' My.Settings for units, colours, fonts and which channels show.
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel


Partial Module publicEvents

#Region "Custom Report Printing"
    ''' <summary>
    ''' GraphTop and GraphBottom bound the vertical band the section may use, and Center is the x
    ''' used for centred text. g is late-bound as Object but is passed on where a Graphics is
    ''' expected.
    ''' </summary>
    Public Sub PrintResponseSpectra(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer)
        Dim PrintWidthSegments As Integer
        Dim _
            Ymax, XOffset As Integer
        Dim BackBrush As New SolidBrush(Drawing.Color.Black)
        Dim EachFont As Object
        Dim Box1 As Rectangle
        Dim Pen1 As Pen
        Dim BoxWidth, BoxHeight As Integer
        Dim BoxTop, GraphWidth As Integer
        Dim StringFormat As New StringFormat()
        Dim Box2, Box3 As Rectangle
        Dim Ycount As Integer

        StringFormat.Alignment = StringAlignment.Center

        XOffset = Center
        Ymax = GraphTop
        Pen1 = New Pen(Drawing.Color.Black, 1)
        EachFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, FontStyle.Bold)
        g.DrawLine(Pen1, 0, Ymax, PrintAreaWidth, Ymax)
        g.DrawString("Pseudo Response Spectrum - Damping = " & My.Settings.Damping & "%", EachFont, BackBrush, Center, Ymax, StringFormat)
        ' Moves the layout cursor 1.25 report-font line heights below the title, where the channel
        ' boxes begin.
        Ymax = Ymax + g.MeasureString("I", My.Settings.ReportGraphFont).Height * 1.25
        PrintWidthSegments = 0
        If My.Settings.ShowRadial = True Then PrintWidthSegments = PrintWidthSegments + 1
        If My.Settings.ShowVertical = True Then PrintWidthSegments = PrintWidthSegments + 1
        If My.Settings.ShowTransverse = True Then PrintWidthSegments = PrintWidthSegments + 1
        ' Splits the print width evenly among the enabled channels. For example, 900 with all
        ' three enabled gives boxes 300 wide. The Integer assignment rounds the quotient.
        BoxWidth = PrintAreaWidth / PrintWidthSegments
        Pen1.Dispose()
        Pen1 = New Pen(Drawing.Color.Black, 1)
        XOffset = 0
        DirectCast(EachFont, Font).Dispose()
        EachFont = New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        BoxTop = Ymax + g.MeasureString("I", EachFont).Height
        ' Each graph is narrower than its slot by twice the width of "0.01", leaving room for the
        ' Y-axis labels. The box is also shifted right by the width of "00000" when it is drawn.
        GraphWidth = BoxWidth - (2 * g.MeasureString("0.01", EachFont).Width) 'Compensate for Y axis scale numbers.
        ' Leaves about two small-font lines under the boxes for the X-axis numbers and the
        ' "Frequency (Hz)" caption.
        BoxHeight = GraphBottom - Ymax - 2.1 * g.MeasureString("I", EachFont).Height 'Compensate for X axis scale numbers.

        ' Walks the four Order entries and matches each on its first letter. XOffset advances only
        ' when a box is drawn, so visible channels pack leftward in Order's sequence with no empty
        ' slots.
        For Ycount = 0 To 3
            If Left(Order(Ycount), 1) = "R" And My.Settings.ShowRadial = True Then
                Box1 = New Rectangle(XOffset + g.MeasureString("00000", EachFont).Width, BoxTop, GraphWidth, BoxHeight)
                g.DrawRectangle(Pen1, Box1)
                Call DrawResponseSpectra(1, "Radial", My.Settings.ColorRadial, Box1, g)
                XOffset = XOffset + BoxWidth
            End If
            If Left(Order(Ycount), 1) = "V" And My.Settings.ShowVertical = True Then
                Box2 = New Rectangle(XOffset + g.MeasureString("00000", EachFont).Width, BoxTop, GraphWidth, BoxHeight)
                g.DrawRectangle(Pen1, Box2)
                Call DrawResponseSpectra(2, "Vertical", My.Settings.ColorVertical, Box2, g)
                XOffset = XOffset + BoxWidth
            End If
            If Left(Order(Ycount), 1) = "T" And My.Settings.ShowTransverse = True Then
                Box3 = New Rectangle(XOffset + g.MeasureString("00000", EachFont).Width, BoxTop, GraphWidth, BoxHeight)
                g.DrawRectangle(Pen1, Box3)
                Call DrawResponseSpectra(3, "Transverse", My.Settings.ColorTransverse, Box3, g)
                XOffset = XOffset + BoxWidth
            End If
        Next

        g.DrawString("Frequency (Hz)", EachFont, BackBrush, Center, GraphBottom, StringFormat)
        Pen1.Dispose()
        DirectCast(EachFont, Font).Dispose()
        BackBrush.Dispose()
        StringFormat.Dispose()
    End Sub
    ''' <summary>
    ''' ArrayIndex 1 to 3 selects the channel's entry in Hzamp, Hzmax and the first dimension of
    ''' Analysis. MyRectangle is the plot area, and labels are drawn outside its left and bottom
    ''' edges.
    ''' </summary>
    Public Sub DrawResponseSpectra(ByVal ArrayIndex As Integer, ByVal Channel As String, ByVal ChannelColor As Color, ByVal MyRectangle As Rectangle, ByVal g As Graphics)

        ' Uses the largest peak of all three channels, not just this one, so every box gets the
        ' same Y decades even if some channels are hidden.
        Dim HzMaxAmp As Single = Max(Hzamp(1), Hzamp(2))
        HzMaxAmp = Max(HzMaxAmp, Hzamp(3))
        Dim XlineStart As Single
        Dim ylim As Integer
        Dim TextLine As Integer
        Dim BackBrush As SolidBrush
        Dim LabelFont As Font
        Dim Pen1 As Pen
        Dim sPoint As Point
        Dim TDA_String(3) As String
        Dim count As Integer
        Dim LastlogY As Single
        Dim LogY As Object
        Dim XLogSpacing As Single
        Dim StringFormat As StringFormat
        Dim LogX, YOffset As Single
        Dim XCountingTotal As Single
        Dim HzLogRange As Object


        '=========Yaxis width - or maximum values for yaxis==================
        If My.Settings.Units = Unit.English And HzMaxAmp <= 10 Then
            ' The four labels mark the edges of three decades, and TDA_String(0) is the bottom of
            ' the plot. For example, English units with a peak of 25 choose 0.10, 1.0, 10 and 100.
            TDA_String(0) = "0.01"
            TDA_String(1) = "0.10"
            TDA_String(2) = "1.0"
            TDA_String(3) = "10"
        ElseIf My.Settings.Units = Unit.English And HzMaxAmp > 10 Then
            TDA_String(0) = "0.10"
            TDA_String(1) = "1.0"
            TDA_String(2) = "10"
            TDA_String(3) = "100"
        ElseIf My.Settings.Units = Unit.Metric And HzMaxAmp <= 100 Then
            TDA_String(0) = "0.10"
            TDA_String(1) = "1.0"
            TDA_String(2) = "10"
            TDA_String(3) = "100"
        Else
            TDA_String(0) = "10"
            TDA_String(1) = "100"
            TDA_String(2) = "1000"
            TDA_String(3) = "10000"
        End If
        LabelFont = New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)


        BackBrush = New SolidBrush(ChannelColor)
        StringFormat = New StringFormat()
        StringFormat.Alignment = StringAlignment.Far
        ' Each of the three Y decades gets one third of the box height.
        ylim = MyRectangle.Height / 3
        StringFormat.Alignment = StringAlignment.Center
        ' The X axis is logarithmic from 1 Hz at the left edge to 50 Hz at the right, spanning
        ' Log10(50), about 1.699 decades. With a width of 300, XLogSpacing is about 176.6 px per
        ' decade, so "10" lands about 176.6 px from the left.
        HzLogRange = Log10(50)
        XCountingTotal = 0

        g.DrawString("1", LabelFont, Brushes.Black, MyRectangle.Left, MyRectangle.Bottom, StringFormat) ' add one at left end of graph
        g.DrawString("50", LabelFont, Brushes.Black, MyRectangle.Right, MyRectangle.Bottom, StringFormat) ' add fifty at right end of graph


        XLogSpacing = MyRectangle.Width / HzLogRange
        g.DrawString("10", LabelFont, Brushes.Black, MyRectangle.Left + XLogSpacing, MyRectangle.Bottom, StringFormat)

        ' Minor ticks for 2 to 9 Hz inside the first decade.
        For LogTenth = 2 To 9
            XlineStart = MyRectangle.Left + Log10(LogTenth) * XLogSpacing
            g.DrawLine(Pens.Black, XlineStart, MyRectangle.Bottom, XlineStart, MyRectangle.Bottom - 5)
        Next

        g.DrawLine(Pens.Black, MyRectangle.Left + XLogSpacing, MyRectangle.Bottom, MyRectangle.Left + XLogSpacing, MyRectangle.Bottom - 8)

        ' Minor ticks for 20, 30 and 40 Hz. 50 Hz is the right edge, already labelled.
        For LogTenth = 2 To 4
            XlineStart = MyRectangle.Left + XLogSpacing + Log10(LogTenth) * XLogSpacing
            g.DrawLine(Pens.Black, XlineStart, MyRectangle.Bottom, XlineStart, MyRectangle.Bottom - 5)
        Next

        StringFormat.Alignment = StringAlignment.Far

        ' Each decade label is right-aligned against the left edge and raised by half a
        ' report-font line so it centres on its gridline.
        For TextLine = 0 To 3
            g.DrawString(TDA_String(TextLine), LabelFont, Brushes.Black, MyRectangle.Left, MyRectangle.Bottom - (ylim * TextLine) - 0.5 * g.MeasureString("0", My.Settings.ReportGraphFont).Height, StringFormat)

            If TextLine = 1 Or TextLine = 2 Then
                g.DrawLine(Pens.Black, MyRectangle.Left, MyRectangle.Bottom - (ylim * TextLine), MyRectangle.Left + 5, MyRectangle.Bottom - (ylim * TextLine))
            End If

            ' Minor ticks at 2 to 9 times each decade base. TextLine 3 is the top edge, which has
            ' no decade above it.
            For count = 2 To 9
                If Not TextLine = 3 Then
                    YOffset = MyRectangle.Bottom - (ylim * TextLine) - (Log10(count) * ylim)
                    g.DrawLine(Pens.Black, MyRectangle.Left, YOffset, MyRectangle.Left + 5, YOffset)
                End If
            Next
            ' Redraws the interior decade ticks 8 px long so they stand out from the 5 px minor
            ' ticks.
            If TextLine = 1 Or TextLine = 2 Then
                g.DrawLine(Pens.Black, MyRectangle.Left, MyRectangle.Bottom - (ylim * TextLine), MyRectangle.Left + 8, MyRectangle.Bottom - (ylim * TextLine))
            End If
        Next

        StringFormat.Alignment = StringAlignment.Center
        ' Caption above the box in the channel colour: the channel name, its peak amplitude in the
        ' configured units and the frequency of that peak.
        g.DrawString(Channel & " - " & Format(Hzamp(ArrayIndex), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(Hzmax(ArrayIndex), "0.0") & " Hz", LabelFont, BackBrush, MyRectangle.Left + MyRectangle.Width / 2, MyRectangle.Top - g.MeasureString("I", My.Settings.ReportGraphFont).Height, StringFormat)



        Pen1 = New Pen(ChannelColor)
        ' The curve starts at the bottom-left corner, which is 1 Hz at the lowest Y label.
        sPoint = New Point(MyRectangle.Left, MyRectangle.Bottom)
        ' The number of decades the Y axis spans, which is 3 for every label set above.
        LogY = Log10(CSng(TDA_String(3))) - Log10(CSng(TDA_String(0)))  'Use the last one, and the associated value for the downscale of the graph.
        LastlogY = 0
        For count = 1 To 50
            ' Only values above the bottom label are plotted. A skipped frequency is bridged by a
            ' straight segment from the last plotted point. For example, a value of 1.0 with a
            ' 0.01 baseline sits (0 − (−2)) / 3, which is two thirds of the height, above the
            ' bottom. The index count is the frequency in Hz, so count 10 lines up with the "10"
            ' label.
            If Analysis(ArrayIndex, count) > CSng(TDA_String(0)) Then
                LogX = MyRectangle.Left + Log10(count) / HzLogRange * MyRectangle.Width
                LastlogY = MyRectangle.Bottom - (Log10(Analysis(ArrayIndex, count)) - Log10(CSng(TDA_String(0)))) / LogY * MyRectangle.Height
                g.DrawLine(Pen1, sPoint.X, sPoint.Y, LogX, LastlogY)
                ' The next segment starts from these rounded integer coordinates, not from the
                ' exact Single values.
                sPoint.X = CInt(LogX) : sPoint.Y = CInt(LastlogY)
            End If
        Next

        Pen1.Dispose()
        LabelFont.Dispose()
        BackBrush.Dispose()
        StringFormat.Dispose()
    End Sub
#End Region

End Module
