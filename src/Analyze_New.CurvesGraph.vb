Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form
#Region "Print reports B. Print Curves multi-event"

    ''' <summary>
    ''' g arrives as Object, so with Option Strict Off its calls are late-bound and resolved at run
    ''' time.
    ''' </summary>
    Private Sub DoPrintCurves(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal Fontscale As Integer)
        'draw the curves graph as part of printing a report with miniature curve graphs on the side
        If Fontscale = 0 Then Fontscale = 1
        Dim Brush As New SolidBrush(Color.Black)
        Dim CurveTitle As Curves = New Curves()

        Dim aRow As DataRow = Nothing

        CurveTitle.ReadXml("VFCurves.xml")

        ' Exit For leaves aRow on the row whose Criteria matches the selected curve; with no match
        ' it holds the last row read, and with no rows it stays Nothing.
        For Each aRow In CurveTitle.Titles
            If aRow("Criteria") = My.Settings.SelectedCurve Then Exit For
        Next

        CurvesUnits = aRow("Units")           'what is the DB units are: mm/s, inches/s or g
        Criteria_Index = aRow("Index")        'what is the index for the selected curve

       Dim   cF As New StringFormat
        cF.Alignment = StringAlignment.Center
        '****************************  CENTER HEADING
        Dim   CenterX As Integer = Center
        ' TopY starts half a line of the report font below GraphTop.
        Dim   TopY As Integer = GraphTop + 0.5 * g.MeasureString("I", My.Settings.ReportGraphFont).Height          'one half a line under the top
        Dim   AxisPen As Pen = New Pen(Color.Black, 1)
        Dim   TextBoxFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size / Fontscale, FontStyle.Bold)
        '                Curve Title
        g.drawstring(aRow("Title"), TextBoxFont, Brush, CenterX, TopY, cF)
        TopY = TopY + 1.25 * g.MeasureString("I", My.Settings.ReportGraphFont).Height         'one and a quarter lines for T and V

        '********************************** count the number of curves selected **********************************
        Dim NumberOfCurvePositions As Integer = 0                                                           'to determine how many page can carry
        If My.Settings.ShowRadial Then NumberOfCurvePositions = NumberOfCurvePositions + 1                  'count radial
        If My.Settings.ShowVertical Then NumberOfCurvePositions = NumberOfCurvePositions + 1                'count vertical
        If My.Settings.ShowTransverse Then NumberOfCurvePositions = NumberOfCurvePositions + 1              'count transverse
        ' When Process_Type is 62, each selected direction takes a second slot, for six slots at
        ' most.
        If Process_Type = 62 Then                                                                             'in combination, output up to six curves
            If My.Settings.ShowRadial Then NumberOfCurvePositions = NumberOfCurvePositions + 1                  'count radial
            If My.Settings.ShowVertical Then NumberOfCurvePositions = NumberOfCurvePositions + 1                'count vertical
            If My.Settings.ShowTransverse Then NumberOfCurvePositions = NumberOfCurvePositions + 1              'count transverse
        End If
        ' Each slot gets an equal share of the width, e.g. 600 wide with three directions gives
        ' 200, or 100 when doubled. With no direction selected the count is taken as one, so only
        ' the title and the frequency label are drawn.
        Dim   SpaceBetweenTitles As Integer = CInt(PrintAreaWidth / Math.Max(NumberOfCurvePositions, 1))
        '****************************************************************************************
        AxisPen = New Pen(Color.Black, 1)

        Dim   LeftX As Integer = 0
        TextBoxFont = New Font(My.Settings.ReportGraphFont.FontFamily, CSng(7 / Fontscale), My.Settings.ReportGraphFont.Style)
        Dim   CurveTopY As Integer = TopY + g.MeasureString("I", TextBoxFont).Height
        ' Leaves two widths of "0.01" of each slot outside the graph box.
        Dim   CenterTextBoxWidth As Integer = SpaceBetweenTitles - 2 * g.MeasureString("0.01", TextBoxFont).Width
        ' The box starts one small-font line below TopY, so its bottom lands about 1.1 lines above
        ' GraphBottom, where the frequency label goes.
        Dim   CurveHeading_Y As Integer = GraphBottom - TopY - (2.1 * g.MeasureString("I", TextBoxFont).Height)
        '*********************************** Print Curves *************************************************************************************
        Dim   i As Integer = 0
        'output individual curves twice, in the combined mode, output the selected curves a second time
        For i = 0 To 3
            If Strings.Left(publicEvents.Order(i), 1) = "R" And My.Settings.ShowRadial = True Then
                ' Each box is inset by the width of "00000" from the left edge of its slot.
                Dim   CurveLeftX As Integer = LeftX + g.MeasureString("00000", TextBoxFont).Width
                Dim   TitleRectangle As Rectangle = New Rectangle(CurveLeftX, CurveTopY, CenterTextBoxWidth, CurveHeading_Y)     'define the text box
                g.drawrectangle(AxisPen, TitleRectangle)                               'put a rectangle for the axes

                If Process_Type = 62 Then
                    publicEvents.DrawCurves(1, "Radial (#1)", My.Settings.ColorRadial, TitleRectangle, g)
                Else
                    publicEvents.DrawCurves(1, "Radial", My.Settings.ColorRadial, TitleRectangle, g)
                End If

                ' LeftX moves on only when a curve is drawn, so unselected directions leave no
                ' gaps.
                LeftX = LeftX + SpaceBetweenTitles
            End If

            If Strings.Left(publicEvents.Order(i), 1) = "V" And My.Settings.ShowVertical = True Then
                Dim   CurveLeftX As Integer = LeftX + g.MeasureString("00000", TextBoxFont).Width
                Dim   TitleRectangle As Rectangle = New Rectangle(CurveLeftX, CurveTopY, CenterTextBoxWidth, CurveHeading_Y)     'define the text box
                g.drawrectangle(AxisPen, TitleRectangle)                               'put a rectangle for the axes

                If Process_Type = 62 Then
                    publicEvents.DrawCurves(2, "Vertical (#1)", My.Settings.ColorVertical, TitleRectangle, g)
                Else
                    publicEvents.DrawCurves(2, "Vertical", My.Settings.ColorVertical, TitleRectangle, g)
                End If

                LeftX = LeftX + SpaceBetweenTitles
            End If

            If Strings.Left(publicEvents.Order(i), 1) = "T" And My.Settings.ShowTransverse = True Then
                Dim   CurveLeftX As Integer = LeftX + g.MeasureString("00000", TextBoxFont).Width
                Dim   TitleRectangle As Rectangle = New Rectangle(CurveLeftX, CurveTopY, CenterTextBoxWidth, CurveHeading_Y)     'define the text box
                g.drawrectangle(AxisPen, TitleRectangle)                               'put a rectangle for the axes

                If Process_Type = 62 Then
                    publicEvents.DrawCurves(3, "Transverse (#1)", My.Settings.ColorTransverse, TitleRectangle, g)
                Else
                    publicEvents.DrawCurves(3, "Transverse", My.Settings.ColorTransverse, TitleRectangle, g)
                End If

                LeftX = LeftX + SpaceBetweenTitles
            End If
        Next
        '****************************************************************************************
        If Process_Type = 62 Then
            ' This pass carries on from where the first one stopped, so the #2 curves follow the
            ' #1 curves in the same order, using curve numbers 4 to 6 instead of 1 to 3.
            For i = 0 To 3
                If Strings.Left(publicEvents.Order(i), 1) = "R" And My.Settings.ShowRadial = True Then
                    Dim   CurveLeftX As Integer = LeftX + g.MeasureString("00000", TextBoxFont).Width
                    Dim   TitleRectangle As Rectangle = New Rectangle(CurveLeftX, CurveTopY, CenterTextBoxWidth, CurveHeading_Y)     'define the text box
                    g.drawrectangle(AxisPen, TitleRectangle)                               'put a rectangle for the axes

                    '            Curve Caption
                    Call publicEvents.DrawCurves(4, "Radial (#2)", My.Settings.ColorRadial, TitleRectangle, g)

                    LeftX = LeftX + SpaceBetweenTitles
                End If
                If Strings.Left(publicEvents.Order(i), 1) = "V" And My.Settings.ShowVertical = True Then
                    Dim   CurveLeftX As Integer = LeftX + g.MeasureString("00000", TextBoxFont).Width
                    Dim   TitleRectangle As Rectangle = New Rectangle(CurveLeftX, CurveTopY, CenterTextBoxWidth, CurveHeading_Y)     'define the text box
                    g.drawrectangle(AxisPen, TitleRectangle)                               'put a rectangle for the axes

                    '            Curve Caption
                    Call publicEvents.DrawCurves(5, "Vertical (#2)", My.Settings.ColorVertical, TitleRectangle, g)

                    LeftX = LeftX + SpaceBetweenTitles
                End If
                If Strings.Left(publicEvents.Order(i), 1) = "T" And My.Settings.ShowTransverse = True Then
                    Dim   CurveLeftX As Integer = LeftX + g.MeasureString("00000", TextBoxFont).Width
                    Dim   TitleRectangle As Rectangle = New Rectangle(CurveLeftX, CurveTopY, CenterTextBoxWidth, CurveHeading_Y)     'define the text box
                    g.drawrectangle(AxisPen, TitleRectangle)                               'put a rectangle for the axes

                    '            Curve Caption
                    Call publicEvents.DrawCurves(6, "Transverse (#2)", My.Settings.ColorTransverse, TitleRectangle, g)

                    LeftX = LeftX + SpaceBetweenTitles
                End If
            Next
        End If
        '****************************************************************************************
        '****************************                 Core Frequency
        g.DrawString("Frequency (Hz)", TextBoxFont, Brush, Center, GraphBottom, cF)
    End Sub
#End Region
End Class
