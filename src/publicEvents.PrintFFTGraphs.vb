' Places the FFT graph frames for a printed report in one row between GraphTop and GraphBottom.
' Option Strict Off lets g be used late-bound and lets Double arithmetic results be stored in
' Integer variables with rounding. The routine walks the four slots of Order, draws a bordered
' rectangle for each channel that is enabled, and hands it to DrawFFT with a data index, a caption
' and the channel colour. The index and caption depend on pt and on UseAdvancedSensors. One
' "Frequency (Hz)" caption is centred under the whole row.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Partial Module publicEvents


    Public Sub PrintFFT(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, _
                        ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal pt As Integer, ByVal ChannelsShown As Integer) 'This subroutine is responsible for placing the FFT graphs on the report.  Tt takes the coordinates of the seismograph's graph, and it figures out the size that makes the FFT graph
        Dim i As Integer
        Dim BlackBrush As SolidBrush
        Dim GraphFont As Font
        Dim Pen1 As Pen
        Dim rec As Rectangle
        Dim RectTop, RectHeight, RectWidth As Integer
        Dim StringHeight As Single
        Dim RectLeft As Integer
        Dim StringWidth As Single
        Dim sf2 As StringFormat
        Dim AdditionToCenter As Integer
        Dim TopofGraphSection As Integer
        ' g is late-bound, so MeasureString and the drawing calls are resolved at run time; g must
        ' expose them with these argument lists. The height of "I" and the width of "0" serve as
        ' the vertical and horizontal spacing units below.
        StringHeight = g.MeasureString("I", My.Settings.ReportGraphFont).Height
        StringWidth = g.MeasureString("0", My.Settings.ReportGraphFont).Width
        BlackBrush = New SolidBrush(Color.Black)
        sf2 = New StringFormat
        sf2.Alignment = StringAlignment.Center
        AdditionToCenter = Center
        Pen1 = New Pen(Color.Black, 1)
        TopofGraphSection = GraphTop
        GraphFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim GraphWidth As Integer
        ' The division gives a Double that is rounded into the Integer, so 1000 / 3 = 333.33
        ' becomes 333. ChannelsShown must be non-zero, because Infinity cannot be converted to
        ' Integer. The width is split evenly, so the row fills PrintAreaWidth exactly only when
        ' ChannelsShown equals the number of frames drawn below.
        GraphWidth = PrintAreaWidth / ChannelsShown 'this is the width of each of the graphs.


        Pen1.Dispose()
        Pen1 = New Pen(Color.Black, 1)
        Dim GraphLeft As Integer
        GraphLeft = 0
        ' With GraphTop 100, GraphBottom 400 and StringHeight 20, RectTop is 130 and RectHeight is
        ' 400 - 100 - 44 = 256. The frame then ends at 386, which leaves 14 units above
        ' GraphBottom.
        RectTop = TopofGraphSection + 1.5 * StringHeight
        ' One digit width is subtracted on each side, so neighbouring frames are separated by two
        ' digit widths.
        RectWidth = GraphWidth - (2 * StringWidth)
        RectHeight = GraphBottom - TopofGraphSection - 2.2 * StringHeight
        RectLeft = 0

        rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
        ' Frames appear left to right in the order of the Order entries. An entry whose first
        ' letter is not A, R, V or T draws nothing. A letter that repeats in Order draws that
        ' channel again.
        For i = 0 To 3 'Goes through the possible graph orders
            If Left(Order(i), 1) = "A" And My.Settings.ShowAcoustic And (pt = 1 Or pt = 61) Then  'Only draw the FFT of the acoustic channel if we are drawing a normal graph (not event m/s, and event db)
                ' The pt test above also applies when UseAdvancedSensors is set. In that case the
                ' frame uses Channel1Name and index 0 whatever pt is, and it is drawn only when
                ' Channel1Mult is positive.
                If UseAdvancedSensors = False Then
                    ' GraphLeft is the running left edge. It only advances when a frame is
                    ' drawn, so hidden or skipped channels leave no gap. For example, with
                    ' GraphWidth 250 and StringWidth 8, frames start at 8, 258 and 508, each 234
                    ' wide.
                    RectLeft = GraphLeft + StringWidth
                    rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                    g.DrawRectangle(Pen1, rec)
                    ' pt 1 selects index 0. The only other value that can reach this point is 61,
                    ' which selects index 4.
                    If pt = 1 Then
                        DrawFFT(0, "Acoustic", My.Settings.ColorAcoustic, rec, g)
                    Else
                        DrawFFT(4, "Acoustic", My.Settings.ColorAcoustic, rec, g)
                    End If
                    GraphLeft = GraphLeft + GraphWidth
                Else
                    If (Channel1Mult > 0) Then
                        RectLeft = GraphLeft + StringWidth
                        rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                        g.DrawRectangle(Pen1, rec)
                        DrawFFT(0, Channel1Name, My.Settings.ColorAcoustic, rec, g)
                        GraphLeft = GraphLeft + GraphWidth
                    End If
                End If

            End If
            If Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                If UseAdvancedSensors = False Then
                    RectLeft = GraphLeft + StringWidth
                    rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                    g.DrawRectangle(Pen1, rec)
                    ' pt 1 uses index 1. Every other pt uses index 5, and only the caption
                    ' changes: 31 gives Dis, 41 gives Acc, and any other value gives Vel.
                    If pt = 1 Then
                        DrawFFT(1, "Radial (Vel)", My.Settings.ColorRadial, rec, g)
                    ElseIf pt = 31 Then
                        DrawFFT(5, "Radial (Dis)", My.Settings.ColorRadial, rec, g)
                    ElseIf pt = 41 Then
                        DrawFFT(5, "Radial (Acc)", My.Settings.ColorRadial, rec, g)
                    Else
                        DrawFFT(5, "Radial (Vel)", My.Settings.ColorRadial, rec, g)
                    End If

                    GraphLeft = GraphLeft + GraphWidth
                Else
                    ' In advanced mode the caption is Channel2Name and the index stays at 1,
                    ' whatever pt is.
                    If (Channel2Mult > 0) Then
                        RectLeft = GraphLeft + StringWidth
                        rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                        g.DrawRectangle(Pen1, rec)
                        DrawFFT(1, Channel2Name, My.Settings.ColorRadial, rec, g)
                        GraphLeft = GraphLeft + GraphWidth
                    End If
                End If
            End If
            If Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                If UseAdvancedSensors = False Then
                    RectLeft = GraphLeft + StringWidth
                    rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                    g.DrawRectangle(Pen1, rec)
                    ' Indices 2 and 6 are chosen with the same pt rules as the radial channel.
                    If pt = 1 Then
                        DrawFFT(2, "Vertical (Vel)", My.Settings.ColorVertical, rec, g)
                    ElseIf pt = 31 Then
                        DrawFFT(6, "Vertical (Dis)", My.Settings.ColorVertical, rec, g)
                    ElseIf pt = 41 Then
                        DrawFFT(6, "Vertical (Acc)", My.Settings.ColorVertical, rec, g)
                    Else
                        DrawFFT(6, "Vertical (Vel)", My.Settings.ColorVertical, rec, g)
                    End If

                    GraphLeft = GraphLeft + GraphWidth
                Else
                    ' The frame is drawn only for a positive Channel3Mult, using Channel3Name and
                    ' index 2.
                    If (Channel3Mult > 0) Then
                        RectLeft = GraphLeft + StringWidth
                        rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                        g.DrawRectangle(Pen1, rec)
                        DrawFFT(2, Channel3Name, My.Settings.ColorVertical, rec, g)
                        GraphLeft = GraphLeft + GraphWidth
                    End If
                End If
            End If
            If Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                If UseAdvancedSensors = False Then
                    RectLeft = GraphLeft + StringWidth
                    rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                    g.DrawRectangle(Pen1, rec)
                    ' Indices 3 and 7 are chosen with the same pt rules as the radial channel.
                    If pt = 1 Then
                        DrawFFT(3, "Transverse (Vel)", My.Settings.ColorTransverse, rec, g)
                    ElseIf pt = 31 Then
                        DrawFFT(7, "Transverse (Dis)", My.Settings.ColorTransverse, rec, g)
                    ElseIf pt = 41 Then
                        DrawFFT(7, "Transverse (Acc)", My.Settings.ColorTransverse, rec, g)
                    Else
                        DrawFFT(7, "Transverse (Vel)", My.Settings.ColorTransverse, rec, g)
                    End If
                    GraphLeft = GraphLeft + GraphWidth
                Else
                    ' The frame is drawn only for a positive Channel4Mult, using Channel4Name and
                    ' index 3.
                    If (Channel4Mult > 0) Then
                        RectLeft = GraphLeft + StringWidth
                        rec = New Rectangle(RectLeft, RectTop, RectWidth, RectHeight)
                        g.DrawRectangle(Pen1, rec)
                        DrawFFT(3, Channel4Name, My.Settings.ColorTransverse, rec, g)
                        GraphLeft = GraphLeft + GraphWidth
                    End If
                End If
            End If
        Next
        GraphFont.Dispose()
        ' The axis caption keeps the report font's family and style but always uses size 7.
        GraphFont = New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        ' Center is the x coordinate and sf2 centres the text on it. The text starts at
        ' GraphBottom, which places it below the whole row of frames.
        g.DrawString("Frequency (Hz)", GraphFont, BlackBrush, Center, GraphBottom, sf2)
        GraphFont.Dispose()
        ' The pen, string format and brush were created here, so they are released here before
        ' returning.
        Pen1.Dispose()
        sf2.Dispose()
        BlackBrush.Dispose()
    End Sub


End Module
