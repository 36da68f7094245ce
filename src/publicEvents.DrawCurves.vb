' Draws one channel's graph inside a rectangle. It first draws log-scale axes: four Y decade
' labels picked from the unit setting and SeisScale, and X ticks between the StartCurvesHz and
' EndCurvesHz settings. It then reloads VFCurves.xml and draws one polyline per curve table for
' the rows that match Criteria_Index. Finally it marks "x" points from module-level arrays chosen
' by ArrayIndex. Every pixel position uses the same mapping: the log of the value minus the log of
' the axis start, divided by the decades spanned, times the rectangle size.
Partial Module publicEvents



#Region "Curve Amplitude Variables"

#End Region

#Region "Subrutina DrawCurves"
    ''' <summary>
    ''' ArrayIndex selects which marker array row is plotted. Channel is drawn as the title, in
    ''' ChannelColor, which also colours the curve and markers. All drawing goes to g, bounded by
    ''' MyRectangle.
    ''' </summary>
    Public Sub DrawCurves(ByVal ArrayIndex As Integer _
                       , ByVal Channel As String _
                       , ByVal ChannelColor As Color _
                       , ByVal MyRectangle As Rectangle _
                       , ByVal g As Graphics)
        Dim i As Integer
        Dim dcY As Single
        Dim Unit_Factor As Single
        Dim Font As Font
        Dim drawBrush As SolidBrush
        Dim StringHeight As Object
        Dim cx As Single, cy As Single
        Dim NewY As Single
        Dim drawPen As Pen
        Dim dcCurrentPoint As Point
        Dim drawFormat As StringFormat
        Dim LogDeltaY As Object
        Dim LogDeltaX As Object
        Dim ChannelYLabels() As String
        Dim Octave As Integer
        Dim J As Integer

        Dim FoundFreqStart As Boolean

        Dim ReportDatabase As Curves
        Dim Dr As DataRow
        Dim CurvesRows() As DataRow

        ' Unit_Factor scales only the amplitudes read from the XML tables, not the markers.
        ' 0.03937008 is the reciprocal of 25.4, so the two non-unit branches convert in opposite
        ' directions.
        If My.Settings.Units = CurvesUnits Then
            Unit_Factor = 1
        ElseIf My.Settings.Units = Unit.English And CurvesUnits = 1 Then
            Unit_Factor = 0.03937008
        Else
            Unit_Factor = 25.4
        End If

        ' Each set holds four labels one decade apart. Every set therefore spans exactly three
        ' decades from bottom to top.
        ReDim ChannelYLabels(3)

        'This If is used to know where to start displaying the values in the Y axis
        If My.Settings.Units = Unit.English And SeisScale <= 10 Then
            ChannelYLabels(0) = "0.01"
            ChannelYLabels(1) = "0.10"
            ChannelYLabels(2) = "1.0"
            ChannelYLabels(3) = "10"
        ElseIf My.Settings.Units = Unit.English And SeisScale > 10 Then
            ChannelYLabels(0) = "0.10"
            ChannelYLabels(1) = "1.0"
            ChannelYLabels(2) = "10"
            ChannelYLabels(3) = "100"
        ElseIf My.Settings.Units = Unit.Metric And SeisScale <= 100 Then
            ChannelYLabels(0) = "0.10"
            ChannelYLabels(1) = "1.0"
            ChannelYLabels(2) = "10"
            ChannelYLabels(3) = "100"
        Else
            ChannelYLabels(0) = "1.0"
            ChannelYLabels(1) = "10"
            ChannelYLabels(2) = "100"
            ChannelYLabels(3) = "1000"
        End If

        Font = New Font(My.Settings.ReportGraphFont.FontFamily, 9, My.Settings.ReportGraphFont.Style)
        drawBrush = New SolidBrush(ChannelColor)
        drawFormat = New StringFormat()
        drawFormat.Alignment = StringAlignment.Far
        ' Each decade gets a third of the height. With a height of 300, DeltaY is 100, and the J=2
        ' minor tick sits log10(2)*100, about 30 pixels, above its decade line.
        Dim DeltaY As Single = MyRectangle.Height / 3

        drawFormat.Alignment = StringAlignment.Far
        StringHeight = g.MeasureString("I", Font).Height
        Octave = 0
        For i = 0 To 3
            g.DrawString(ChannelYLabels(Octave), Font, Brushes.Black, MyRectangle.Left, _
                MyRectangle.Bottom - (DeltaY * Octave) - 0.5 * StringHeight, drawFormat)
            For J = 2 To 9
                If Not i = 3 Then
                    dcY = MyRectangle.Bottom - (DeltaY * Octave) - Math.Log10(J) * DeltaY
                    g.DrawLine(Pens.Black, MyRectangle.Left, dcY, MyRectangle.Left + 5, dcY)
                End If
            Next
            If Octave = 1 Or Octave = 2 Then
                g.DrawLine(Pens.Black, MyRectangle.Left, MyRectangle.Bottom - (DeltaY * Octave), MyRectangle.Left + 8, MyRectangle.Bottom - (DeltaY * Octave))
            End If
            Octave = Octave + 1
        Next i
        drawFormat.Alignment = StringAlignment.Center
        ' LogDeltaX is the number of decades in the frequency range. With a start of 1 and an end
        ' of 100 it is 2, so 10 Hz maps to 0.5, the middle of the width.
        LogDeltaX = Math.Log10(My.Settings.EndCurvesHz) - Math.Log10(My.Settings.StartCurvesHz)
        cx = 0
        cy = MyRectangle.Width / 2
        g.DrawString(Format(My.Settings.StartCurvesHz, "0"), Font, Brushes.Black, MyRectangle.Left, MyRectangle.Bottom, drawFormat)
        g.DrawString(Format(My.Settings.EndCurvesHz, "0"), Font, Brushes.Black, MyRectangle.Left + MyRectangle.Width, MyRectangle.Bottom, drawFormat)
        ' Only the decades 1, 10 and 100 are considered. A decade label is skipped when it equals
        ' the start or end, because those values were already printed at the two edges. Major
        ' ticks are 8 pixels tall.
        For Octave = 0 To 2
            If 10 ^ Octave >= My.Settings.StartCurvesHz And 10 ^ Octave < My.Settings.EndCurvesHz Then

                cx = (Octave - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX

                If Not (10 ^ Octave) = My.Settings.StartCurvesHz And Not (10 ^ Octave) = My.Settings.EndCurvesHz Then
                    g.DrawString(Format(10 ^ Octave, "0"), Font, Brushes.Black, MyRectangle.Left + cx * MyRectangle.Width, MyRectangle.Bottom, drawFormat)
                End If
                g.DrawLine(Pens.Black, MyRectangle.Left + cx * MyRectangle.Width, MyRectangle.Bottom, MyRectangle.Left + cx * MyRectangle.Width, MyRectangle.Bottom - 8)
            End If
            ' i from 1 to 8 gives multiples 2 to 9 of the decade. Each multiple inside the range
            ' gets a 3-pixel minor tick.
            For i = 1 To 8
                If (10 ^ Octave) + ((10 ^ Octave) * i) < My.Settings.EndCurvesHz And (10 ^ Octave) + ((10 ^ Octave) * i) >= My.Settings.StartCurvesHz Then
                    cx = (Math.Log10((10 ^ Octave) + ((10 ^ Octave) * i)) - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX
                    g.DrawLine(Pens.Black, MyRectangle.Left + cx * MyRectangle.Width, MyRectangle.Bottom, MyRectangle.Left + cx * MyRectangle.Width, MyRectangle.Bottom - 3)
                End If
            Next i

        Next Octave
        ' The title is centred horizontally and lifted one report-font line above the rectangle.
        g.DrawString(Channel, Font, drawBrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - g.MeasureString("I", My.Settings.ReportGraphFont).Height, drawFormat)
        drawPen = New Pen(ChannelColor)
        dcCurrentPoint = New Point(0, 0)
        ' Given the four label sets, this always equals 3. It is the decade span used to scale
        ' every Y position below.
        LogDeltaY = Math.Log10(CSng(ChannelYLabels(3))) - Math.Log10(CSng(ChannelYLabels(0)))
        NewY = 0

        ReportDatabase = New Curves()
        Dr = Nothing

        ' The curve file is read again on every call from the working folder, where Preferences
        ' writes it.
        ReportDatabase.ReadXml("VFCurves.xml")

        For Octave = 0 To 2

            If Octave = 0 Then
                ' Zero amplitudes are filtered out, and rows come in ascending frequency, so each
                ' polyline runs left to right.
                CurvesRows = ReportDatabase.Set_1_Curves.Select("Index = " & Criteria_Index & " and Amplitude > 0", "Frequency ASC", DataViewRowState.CurrentRows)
            ElseIf Octave = 1 Then
                CurvesRows = ReportDatabase.Set_2_Curves.Select("Index = " & Criteria_Index & " and Amplitude > 0", "Frequency ASC", DataViewRowState.CurrentRows)
            Else
                CurvesRows = ReportDatabase.Set_3_Curves.Select("Index = " & Criteria_Index & " and Amplitude > 0", "Frequency ASC", DataViewRowState.CurrentRows)
            End If
            ' The start flag is reset for each table, so no segment joins the end of one table to
            ' the start of the next.
            FoundFreqStart = False
            ' Rows below the start are skipped. A row exactly at the start anchors the curve. Rows
            ' past the start draw a segment only once an anchor exists. The final Else catches the
            ' first in-range row when no row sat exactly at the start, and it anchors there
            ' without drawing.
            For Each Dr In CurvesRows
                If Dr("Frequency") < My.Settings.StartCurvesHz Then
                    Continue For
                ElseIf (Dr("Frequency") = My.Settings.StartCurvesHz) Or (Dr("Amplitude") = 0) Then
                    FoundFreqStart = True
                    dcCurrentPoint.X = MyRectangle.Left + ((Math.Log10(Dr("Frequency")) - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX) * MyRectangle.Width
                    If Dr("Amplitude") > 0 Then
                        ' Example: height 300, lowest label 0.10, amplitude 10 with factor 1. That
                        ' gives (1 - (-1)) / 3 = 2/3, so the point sits 200 pixels above the
                        ' bottom. Point holds integers, so the coordinates become whole pixels.
                        dcCurrentPoint.Y = (MyRectangle.Bottom) - ((Math.Log10(Dr("Amplitude") * Unit_Factor) - Math.Log10(CSng(ChannelYLabels(0)))) / LogDeltaY * MyRectangle.Height)
                    Else
                        dcCurrentPoint.Y = Math.Log10(CSng(ChannelYLabels(0)))
                    End If

                ElseIf (Dr("Frequency") > My.Settings.StartCurvesHz) And (Dr("Frequency") <= My.Settings.EndCurvesHz) And FoundFreqStart Then

                    cx = MyRectangle.Left + ((Math.Log10(Dr("Frequency")) - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX) * MyRectangle.Width
                    NewY = (MyRectangle.Bottom) - ((Math.Log10(Dr("Amplitude") * Unit_Factor) - Math.Log10(CSng(ChannelYLabels(0)))) / LogDeltaY * MyRectangle.Height)

                    g.DrawLine(drawPen, dcCurrentPoint.X, dcCurrentPoint.Y, cx, NewY)

                    ' The new end point becomes the start of the next segment.
                    dcCurrentPoint.X = cx
                    dcCurrentPoint.Y = NewY

                ElseIf Dr("Frequency") > My.Settings.EndCurvesHz Then
                    ' Because rows are sorted ascending, every later row is also past the end, so
                    ' the table stops here.
                    Exit For
                Else

                    If FoundFreqStart = False Then
                        FoundFreqStart = True
                        dcCurrentPoint.X = MyRectangle.Left + ((Math.Log10(Dr("Frequency")) - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX) * MyRectangle.Width
                        If Dr("Amplitude") > 0 Then
                            dcCurrentPoint.Y = (MyRectangle.Bottom) - ((Math.Log10(Dr("Amplitude") * Unit_Factor) - Math.Log10(CSng(ChannelYLabels(0)))) / LogDeltaY * MyRectangle.Height)
                        Else
                            dcCurrentPoint.Y = Math.Log10(CSng(ChannelYLabels(0)))
                        End If
                    End If

                End If
            Next

        Next

        drawFormat.Alignment = StringAlignment.Center
        drawFormat.LineAlignment = StringAlignment.Center

        ' Indices below 4 read row ArrayIndex of CurvesAmplitude and CurvesAnalysis. Larger
        ' indices read row ArrayIndex - 3 of the special arrays, so 4 maps to row 1. The centre
        ' alignment set above puts each "x" on its point.
        If ArrayIndex < 4 Then
            ' Column 0 is skipped. A marker appears only when its amplitude is above the
            ' lowest label and its frequency lies strictly between the start and end settings.
            For i = 1 To UBound(CurvesAmplitude, 2)
                If CurvesAmplitude(ArrayIndex, i) > CSng(ChannelYLabels(0)) Then

                    If CurvesAnalysis(ArrayIndex, i) > My.Settings.StartCurvesHz And CurvesAnalysis(ArrayIndex, i) < My.Settings.EndCurvesHz Then
                        dcCurrentPoint.X = MyRectangle.Left + ((Math.Log10(CurvesAnalysis(ArrayIndex, i)) - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX) * MyRectangle.Width
                        ' Marker amplitudes are plotted as stored, without Unit_Factor.
                        dcCurrentPoint.Y = (MyRectangle.Bottom) - ((Math.Log10(CurvesAmplitude(ArrayIndex, i)) - Math.Log10(CSng(ChannelYLabels(0)))) / LogDeltaY * MyRectangle.Height)
                        g.DrawString("x", My.Settings.ReportGraphFont, drawBrush, dcCurrentPoint.X, dcCurrentPoint.Y, drawFormat)
                    End If
                End If
            Next
        Else
            ' Column 0 is skipped here too. Markers need an amplitude above the lowest label and a
            ' frequency strictly between the start and end settings.
            For i = 1 To UBound(CurvesSpecialAmplitude, 2)
                If CurvesSpecialAmplitude(ArrayIndex - 3, i) > CSng(ChannelYLabels(0)) Then

                    If CurvesSpecialAmplitude(ArrayIndex - 3, i) > CSng(ChannelYLabels(0)) Then
                        If CurvesSpecialHz(ArrayIndex - 3, i) > My.Settings.StartCurvesHz And CurvesSpecialHz(ArrayIndex - 3, i) < My.Settings.EndCurvesHz Then
                            dcCurrentPoint.X = MyRectangle.Left + ((Math.Log10(CurvesSpecialHz(ArrayIndex - 3, i)) - Math.Log10(My.Settings.StartCurvesHz)) / LogDeltaX) * MyRectangle.Width
                            dcCurrentPoint.Y = (MyRectangle.Bottom) - ((Math.Log10(CurvesSpecialAmplitude(ArrayIndex - 3, i)) - Math.Log10(CSng(ChannelYLabels(0)))) / LogDeltaY * MyRectangle.Height)
                            g.DrawString("x", My.Settings.ReportGraphFont, drawBrush, dcCurrentPoint.X, dcCurrentPoint.Y, drawFormat)
                        End If
                    End If
                End If
            Next
        End If

        ' Only the objects created in this method are disposed. The shared Brushes.Black and
        ' Pens.Black belong to the system and are left alone.
        drawPen.Dispose()
        drawFormat.Dispose()
        drawBrush.Dispose()
        Font.Dispose()

    End Sub

#End Region

End Module
