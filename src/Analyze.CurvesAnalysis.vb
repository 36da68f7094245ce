' Prints the curves analysis section of a report and applies a user-chosen frequency range.
' DoPrintCurves loads curve definitions from VFCurves.xml and picks the one matching the saved
' selection. It draws that curve's title, then places one framed chart per enabled channel across
' the print width, leaving each chart's contents to DrawCurves. For process type 62, a second set
' of charts, channels 4 to 6, follows the first. The Apply handler saves the typed start and end
' frequencies to settings and redraws through DrawCurvesAnalysis.
Imports Microsoft.Office.Interop
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.Primitives
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Curves Analysis"



    Private Sub DoPrintCurves(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal Fontscale As Integer)
        Dim SF As New StringFormat
        Dim b As New SolidBrush(Color.Black)
        Dim CurvesDT As New Curves
        Dim Criteria_row As DataRow = Nothing
        ' Font sizes below are divided by Fontscale, so zero is replaced by one.
        If Fontscale = 0 Then Fontscale = 1
        CurvesDT.ReadXml("VFCurves.xml")
        ' The loop stops on the first title whose Criteria equals the saved selection. If none
        ' matches, it runs to the end and Criteria_row keeps the last row visited.
        For Each Criteria_row In CurvesDT.Titles
            If Criteria_row.Item("Criteria") = My.Settings.SelectedCurve Then
                Exit For
            End If

        Next


        ' Units and Index of the chosen curve are stored in the form fields CurvesUnits and
        ' Criteria_Index rather than passed as arguments.
        CurvesUnits = Criteria_row.Item("Units")
        Criteria_Index = Criteria_row.Item("Index")
        SF.Alignment = StringAlignment.Center
        Dim yUnits As Integer = Center
        ' The title is centred horizontally at Center and placed half a report-font line below
        ' GraphTop.
        Dim yUnitsMax As Integer = GraphTop + 0.5 * g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Using TitleFont As New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size / Fontscale, FontStyle.Bold)
            g.DrawString(Criteria_row.Item("Title"), TitleFont, b, yUnits, yUnitsMax, SF)
        End Using
        ' The title is followed by a gap of 1.25 report-font lines, and this value becomes the
        ' reference for the chart area below.
        yUnitsMax += 1.25 * g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Dim Count As Integer = 0
        If My.Settings.ShowRadial Then Count += 1
        If My.Settings.ShowVertical Then Count += 1
        If My.Settings.ShowTransverse Then Count += 1
        ' Process type 62 gets a second chart per enabled channel, so each enabled channel counts
        ' twice. For example, radial and vertical enabled gives a Count of 4.
        If Process_Type = 62 Then
            If My.Settings.ShowRadial Then Count += 1
            If My.Settings.ShowVertical Then Count += 1
            If My.Settings.ShowTransverse Then Count += 1
        End If
        ' With no channel enabled, Count is taken as one for the division. The / yields a Double
        ' that is rounded to Integer, so a width of 900 gives 300 per column for three channels,
        ' or 150 for two-sensor records with six columns.
        Dim ColumnWidth As Integer = (PrintAreaWidth / Math.Max(Count, 1))
        Dim p As New Pen(Color.Black, 1.0F)
        Dim ColumnLeft As Integer = 0
        Dim FontTitle As New Font(My.Settings.ReportGraphFont.FontFamily, CSng(7 / Fontscale), My.Settings.ReportGraphFont.Style)
        Dim TitleHeight As Integer = yUnitsMax + g.MeasureString("I", FontTitle).Height

        ' Each column keeps room for two "0.01"-wide labels beside the chart. ChartLeft then
        ' shifts each chart right by the width of "00000".
        Dim ChartWidth As Integer = ColumnWidth - (2 * g.MeasureString("0.01", FontTitle).Width)
        ' The height stops 2.1 small-font lines above GraphBottom, which leaves room for the
        ' "Frequency (Hz)" label drawn at GraphBottom. The charts themselves start one line lower,
        ' at TitleHeight.
        Dim ChartHeight As Integer = GraphBottom - yUnitsMax - (2.1 * g.MeasureString("I", FontTitle).Height)

        Dim i As Integer = 0
        Dim ChartLeft As Integer
        ' Panes follow the sequence in Order, matched on the first letter only. ColumnLeft moves
        ' one column only when a pane is drawn, so enabled panes pack from the left.
        For i = 0 To 3
            If Strings.Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                ChartLeft = ColumnLeft + g.MeasureString("00000", FontTitle).Width
                Dim ChartBounds As New Rectangle(ChartLeft, TitleHeight, ChartWidth, ChartHeight)
                g.DrawRectangle(p, ChartBounds)
                ' The first DrawCurves argument selects the channel: 1, 2 and 3 for the first set.
                ' For type 62 the labels are suffixed "(#1)".
                If Process_Type = 62 Then DrawCurves(1, "Radial (#1)", My.Settings.ColorRadial, ChartBounds, g) Else DrawCurves(1, "Radial", My.Settings.ColorRadial, ChartBounds, g)

                ColumnLeft += ColumnWidth
            End If
            If Strings.Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                ChartLeft = ColumnLeft + g.MeasureString("00000", FontTitle).Width
                Dim ChartBounds As New Rectangle(ChartLeft, TitleHeight, ChartWidth, ChartHeight)
                g.DrawRectangle(p, ChartBounds)
                If Process_Type = 62 Then DrawCurves(2, "Vertical (#1)", My.Settings.ColorVertical, ChartBounds, g) Else DrawCurves(2, "Vertical", My.Settings.ColorVertical, ChartBounds, g)
                ColumnLeft += ColumnWidth
            End If
            If Strings.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                ChartLeft = ColumnLeft + g.MeasureString("00000", FontTitle).Width
                Dim ChartBounds As New Rectangle(ChartLeft, TitleHeight, ChartWidth, ChartHeight)
                g.DrawRectangle(p, ChartBounds)
                If Process_Type = 62 Then DrawCurves(3, "Transverse (#1)", My.Settings.ColorTransverse, ChartBounds, g) Else DrawCurves(3, "Transverse", My.Settings.ColorTransverse, ChartBounds, g)
                ColumnLeft += ColumnWidth
            End If


        Next
        ' This second pass starts where the first left ColumnLeft and walks Order again. The
        ' second-sensor charts, channels 4 to 6, therefore sit to the right in the same sequence.
        If Process_Type = 62 Then
            For i = 0 To 3
                If Strings.Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                    ChartLeft = ColumnLeft + g.MeasureString("00000", FontTitle).Width
                    Dim ChartBounds As New Rectangle(ChartLeft, TitleHeight, ChartWidth, ChartHeight)
                    g.DrawRectangle(p, ChartBounds)
                    DrawCurves(4, "Radial (#2)", My.Settings.ColorRadial, ChartBounds, g)
                    ColumnLeft += ColumnWidth
                End If
                If Strings.Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                    ChartLeft = ColumnLeft + g.MeasureString("00000", FontTitle).Width
                    Dim ChartBounds As New Rectangle(ChartLeft, TitleHeight, ChartWidth, ChartHeight)
                    g.DrawRectangle(p, ChartBounds)
                    DrawCurves(5, "Vertical (#2)", My.Settings.ColorVertical, ChartBounds, g)
                    ColumnLeft += ColumnWidth
                End If
                If Strings.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                    ChartLeft = ColumnLeft + g.MeasureString("00000", FontTitle).Width
                    Dim ChartBounds As New Rectangle(ChartLeft, TitleHeight, ChartWidth, ChartHeight)
                    g.DrawRectangle(p, ChartBounds)
                    DrawCurves(6, "Transverse (#2)", My.Settings.ColorTransverse, ChartBounds, g)
                    ColumnLeft += ColumnWidth
                End If


            Next
        End If
        ' The axis label is centred on Center at GraphBottom, below every chart.
        g.DrawString("Frequency (Hz)", FontTitle, b, Center, GraphBottom, SF)
        FontTitle.Dispose()
        p.Dispose()
        b.Dispose()
    End Sub

    Private Sub CurvesButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurvesButtonApply.Click
        Try

            ' CInt throws on text that is not numeric, and decimals are rounded, so "12.7" becomes
            ' 13. Both conversions run before either setting is written, so a bad entry leaves
            ' both settings unchanged.
            Dim StartHz As Integer = CInt(CurvesTextBoxFrom.Text)
            Dim EndHz As Integer = CInt(CurvesTextBoxTo.Text)
            My.Settings.StartCurvesHz = StartHz
            My.Settings.EndCurvesHz = EndHz
            ' The analysis is redrawn using the range just saved.
            DrawCurvesAnalysis()
        Catch ex As Exception
            ' Any exception in the block lands here, including one from DrawCurvesAnalysis, and is
            ' shown as a single message box asking the user to recheck the values.
            MsgBox("The following error has occurred:" & ControlChars.Lf & ControlChars.Lf & ex.Message & ControlChars.Lf & ControlChars.Lf & "Please recheck the values you supplied.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

End Class
