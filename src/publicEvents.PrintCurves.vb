' Draws one curve section of a printed report onto a graphics surface. It loads curve definitions
' from VFCurves.xml, finds the title row for the selected curve, prints a heading, then lays out
' equal-width boxes side by side for the enabled radial, vertical and transverse axes in the
' sequence held in Order. Each box goes to DrawCurves with a code that separates the first
' waveform (1–3) from the second (4–6). The chosen row's units and index are written to
' module-level CurvesUnits and Criteria_Index.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports System.Threading
Imports Telerik.WinControls.UI

Partial Module publicEvents
#Region "Variables"


    ' Thread safe variables, initialized to nothing
#End Region

#Region "Curve Stuff"

    ''' <summary>
    ''' g is late bound as Object, so each DrawLine, DrawString and MeasureString call is resolved
    ''' at run time.
    ''' </summary>
    Public Sub PrintCurves(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal First As Boolean)
        Dim boxBottom As Integer
        Dim Box_Top As Integer
        Dim BoxWidth As Integer
        Dim Start As Integer
        Dim format As StringFormat
        Dim TextPlacement2 As Integer
        Dim RadialBox, VerticalBox, TransverseBox As Rectangle
        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim dMetric As Curves
        dMetric = New Curves
        Dim Row As DataRow = Nothing
        dMetric.ReadXml("VFCurves.xml")

        ' If no row matches the selected curve, Row keeps the last row visited; if Titles is
        ' empty, Row stays Nothing and the next line fails.
        For Each Row In dMetric.Titles
            If Row("Criteria") = My.Settings.SelectedCurve Then Exit For
        Next
        CurvesUnits = Row("Units")
        Criteria_Index = Row("Index")
        format = New StringFormat
        format.Alignment = StringAlignment.Center
        TextPlacement2 = Center
        Box_Top = GraphTop

        Dim MyPen As New Pen(Color.Black, 1)

        Dim TextFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, FontStyle.Bold)
        ' On the first pass with Process_Type 62, the separator line is left out and the title
        ' gets the "Waveform #1" suffix; the second pass always draws the line and the "Waveform
        ' #2" suffix.
        If First Then
            If Process_Type <> 62 Then

                g.DrawLine(MyPen, 0, Box_Top, PrintAreaWidth, Box_Top)
                g.DrawString(Row.Item("Title"), TextFont, BlackBrush, TextPlacement2, Box_Top, format)
            Else
                g.DrawString(Row.Item("Title") + " - Waveform #1", TextFont, BlackBrush, TextPlacement2, Box_Top, format)
            End If
        Else
            g.DrawLine(MyPen, 0, Box_Top, PrintAreaWidth, Box_Top)
            g.DrawString(Row.Item("Title") + " - Waveform #2", TextFont, BlackBrush, TextPlacement2, Box_Top, format)
        End If
        ' Moves below the heading by 1.25 text heights; the Double result is rounded to Integer on
        ' assignment.
        Box_Top = Box_Top + 1.25 * g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Dim shows As Integer = 0
        If My.Settings.ShowRadial Then shows += 1
        If My.Settings.ShowVertical Then shows += 1
        If My.Settings.ShowTransverse Then shows += 1

        ' "/" divides as Double and rounds on assignment, for example 1000 / 3 gives 333. If no
        ' axis is enabled the full width is used and no box is drawn.
        If shows = 0 Then shows = 1
        Dim boxSpace As Integer = PrintAreaWidth / shows

        MyPen.Dispose()
        MyPen = New Pen(Color.Black, 1)


        Dim Offset_Index As Integer = 0
        TextFont.Dispose()
        TextFont = New Font(My.Settings.ReportGraphFont.FontFamily, 9, My.Settings.ReportGraphFont.Style)
        Start = Box_Top + g.MeasureString("I", TextFont).Height
        ' Narrows each box by twice the width of "0.01" so neighbouring boxes keep a gap.
        BoxWidth = boxSpace - 2 * g.MeasureString("0.01", TextFont).Width
        ' Used as the rectangle height: with Box_Top 100, GraphBottom 500 and a text height of 10,
        ' Start is 110 and the height is 500 - 100 - 21 = 379, so the box ends at 489, above the
        ' label drawn at GraphBottom.
        boxBottom = GraphBottom - Box_Top - 2.1 * g.MeasureString("I", TextFont).Height

        ' The first letter of each Order entry picks the box for that slot, and each drawn box
        ' moves Offset_Index right by boxSpace; a letter that appears twice draws that box twice.
        For i As Integer = 0 To 3
            '' each i = per Order of graphs shown
            If Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                ' The width of "00000" is kept free on the left of every box.
                RadialBox = New Rectangle(Offset_Index + g.MeasureString("00000", TextFont).Width, Start, BoxWidth, boxBottom)
                g.DrawRectangle(MyPen, RadialBox)
                If First Then
                    DrawCurves(1, "Radial", My.Settings.ColorRadial, RadialBox, g)
                Else
                    DrawCurves(4, "Radial", My.Settings.ColorRadial, RadialBox, g)
                End If
                Offset_Index += boxSpace
            End If

            If Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                VerticalBox = New Rectangle(Offset_Index + g.MeasureString("00000", TextFont).Width, Start, BoxWidth, boxBottom)
                g.DrawRectangle(MyPen, VerticalBox)
                If First Then
                    DrawCurves(2, "Vertical", My.Settings.ColorVertical, VerticalBox, g)
                Else
                    DrawCurves(5, "Vertical", My.Settings.ColorVertical, VerticalBox, g)
                End If
                Offset_Index += boxSpace
            End If

            If Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                TransverseBox = New Rectangle(Offset_Index + g.MeasureString("00000", TextFont).Width, Start, BoxWidth, boxBottom)
                g.DrawRectangle(MyPen, TransverseBox)
                If First Then
                    DrawCurves(3, "Transverse", My.Settings.ColorTransverse, TransverseBox, g)
                Else
                    DrawCurves(6, "Transverse", My.Settings.ColorTransverse, TransverseBox, g)
                End If
                Offset_Index += boxSpace
            End If
        Next
        g.DrawString("Frequency (Hz)", TextFont, BlackBrush, Center, GraphBottom, format)
        ' Releases the pen, font, brush and format created in this method.
        MyPen.Dispose()
        TextFont.Dispose()
        BlackBrush.Dispose()
        format.Dispose()
    End Sub
#End Region

End Module
