' Draws the FFT part of a printed graph as a row of framed panels, one for each channel that is
' switched on, and handles the FFT controls on the analysis tab. DoPrintFFT counts the panels from
' the Show settings and Process_Type, splits the print width into equal slots, and walks Order
' twice. The first pass draws the primary channels (DrawFFT indices 0–3), and the second draws the
' secondary ones (4–7) for some process types. ButtonFFTApply checks the entered range and scale,
' writes them to My.Settings and then calls the FFT menu handler. The tab handler keeps the
' selected tab tied to Process_Type or the file extension.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Management
Imports System.ComponentModel

Partial Public Class Analyze_New

    Inherits System.Windows.Forms.Form

#Region "Graph Functions"

    Private Sub DoPrintFFT(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal FontScale As Integer)
        Dim i As Integer
        Dim SlotWidth As Integer
        Dim PanelWidth As Integer
        Dim tfont As System.Drawing.Font
        Dim PanelTop As Integer
        Dim rect As Rectangle
        Dim PB As System.Drawing.SolidBrush
        Dim PP As System.Drawing.Pen
        Dim Thick As Single
        Dim Thick2 As Single
        Dim DrawFormatCenter As System.Drawing.StringFormat
        Dim GraphTopOffset As Integer = GraphTop

        If FontScale = 0 Then FontScale = 1
        ' Thick is the height of one text line and Thick2 the width of two digits. They set the
        ' margins: 1.5 lines above each panel, and a left inset of Thick2 on every panel for axis
        ' labels.
        Thick = g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Thick2 = g.MeasureString("00", My.Settings.ReportGraphFont).Width
        PB = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        DrawFormatCenter = New System.Drawing.StringFormat
        DrawFormatCenter.Alignment = StringAlignment.Center

        PP = New System.Drawing.Pen(Color.Black, 1)

        tfont = New System.Drawing.Font(My.Settings.ReportGraphFont, FontStyle.Bold)
        Dim PanelCount As Integer = 0
        If My.Settings.ShowAcoustic = True Then PanelCount += 1
        If My.Settings.ShowRadial = True Then PanelCount += 1
        If My.Settings.ShowVertical = True Then PanelCount += 1
        If My.Settings.ShowTransverse = True Then PanelCount += 1

        ' The second count must match the second drawing pass below. For 31/41/131/141 only
        ' Radial, Vertical and Transverse get a second panel, while 61 doubles all four channels,
        ' including Acoustic.
        If Process_Type = 31 Or Process_Type = 41 Or Process_Type = 131 Or Process_Type = 141 Then
            If My.Settings.ShowRadial = True Then PanelCount += 1
            If My.Settings.ShowVertical = True Then PanelCount += 1
            If My.Settings.ShowTransverse = True Then PanelCount += 1
        ElseIf Process_Type = 61 Then
            If My.Settings.ShowAcoustic = True Then PanelCount += 1
            If My.Settings.ShowRadial = True Then PanelCount += 1
            If My.Settings.ShowVertical = True Then PanelCount += 1
            If My.Settings.ShowTransverse = True Then PanelCount += 1
        End If
        ' With nothing to show, this returns before the width is divided by a zero panel count,
        ' and the drawing objects are released first.
        If PanelCount = 0 Then
            PP.Dispose() : tfont.Dispose() : PB.Dispose() : DrawFormatCenter.Dispose()
            Exit Sub
        End If
        ' "/" gives a Double that is rounded when stored in the Integer. For example, 1000 across
        ' 3 panels gives 333.33, so SlotWidth is 333.
        SlotWidth = PrintAreaWidth / PanelCount
        PP.Dispose()
        PP = New System.Drawing.Pen(Color.Black, 1)


        '*****************  FFT Drawing ******************
        Dim LeftStart As Integer = 0
        ' With GraphTop 100, GraphBottom 500 and Thick 12, PanelTop is 118 and heightFFT rounds
        ' 373.6 to 374. The panel then ends at 492, and the caption is drawn from GraphBottom
        ' down.
        PanelTop = GraphTopOffset + 1.5 * Thick
        PanelWidth = SlotWidth - 1.75 * Thick2
        Dim heightFFT As Integer = GraphBottom - GraphTopOffset - 2.2 * Thick
        Dim leftFFT As Integer = 0
        rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
        ' Position i in Order sets the left-to-right order by its first letter. LeftStart moves by
        ' one slot only when a panel is drawn, so hidden channels leave no gap.
        For i = 0 To 3
            If Microsoft.VisualBasic.Left(Order(i), 1) = "A" And My.Settings.ShowAcoustic Then
                leftFFT = LeftStart + Thick2
                rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                g.DrawRectangle(PP, rect)
                ' Process type 61 labels the first set "#1" to tell it from the second set drawn
                ' later. The other types label these panels as velocity.
                If Process_Type <> 61 Then
                    DrawFFT(0, "Acoustic", My.Settings.ColorAcoustic, rect, g)
                Else
                    DrawFFT(0, "Acoustic #1", My.Settings.ColorAcoustic, rect, g)
                End If
                LeftStart = LeftStart + SlotWidth

            End If
            If Microsoft.VisualBasic.Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                leftFFT = LeftStart + Thick2
                rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                g.DrawRectangle(PP, rect)
                If Process_Type <> 61 Then
                    DrawFFT(1, "Radial (Vel)", My.Settings.ColorRadial, rect, g)
                Else
                    DrawFFT(1, "Radial #1", My.Settings.ColorRadial, rect, g)
                End If

                LeftStart = LeftStart + SlotWidth

            End If
            If Microsoft.VisualBasic.Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                leftFFT = LeftStart + Thick2
                rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                g.DrawRectangle(PP, rect)
                If Process_Type <> 61 Then
                    DrawFFT(2, "Vertical (Vel)", My.Settings.ColorVertical, rect, g)
                Else
                    DrawFFT(2, "Vertical #1", My.Settings.ColorVertical, rect, g)
                End If

                LeftStart = LeftStart + SlotWidth

            End If
            If Microsoft.VisualBasic.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                leftFFT = LeftStart + Thick2
                rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                g.DrawRectangle(PP, rect)
                If Process_Type <> 61 Then
                    DrawFFT(3, "Transverse (Vel)", My.Settings.ColorTransverse, rect, g)
                Else
                    DrawFFT(3, "Transverse #1", My.Settings.ColorTransverse, rect, g)
                End If

                LeftStart = LeftStart + SlotWidth

            End If
        Next

        ' The second pass appends the secondary panels after all the primary ones, in the same
        ' Order sequence. Each DrawFFT index is the primary index plus 4.
        If Process_Type = 31 Or Process_Type = 41 Or Process_Type = 61 Or Process_Type = 131 Or Process_Type = 141 Then
            For i = 0 To 3

                ' Acoustic gets a second panel only for process type 61, which matches the panel
                ' count above.
                If Microsoft.VisualBasic.Left(Order(i), 1) = "A" And My.Settings.ShowAcoustic And Process_Type = 61 Then
                    leftFFT = LeftStart + Thick2
                    rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                    g.DrawRectangle(PP, rect)
                    DrawFFT(4, "Acoustic #2", My.Settings.ColorAcoustic, rect, g)
                    LeftStart = LeftStart + SlotWidth

                End If
                If Microsoft.VisualBasic.Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                    leftFFT = LeftStart + Thick2
                    rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                    g.DrawRectangle(PP, rect)
                    ' The label tracks the process type. 31/131 are shown as displacement, 41/141
                    ' as acceleration and 61 as the second set, using the same index 5 in each
                    ' case.
                    If Process_Type = 31 Or Process_Type = 131 Then
                        DrawFFT(5, "Radial (Dis)", My.Settings.ColorRadial, rect, g)
                    ElseIf Process_Type = 41 Or Process_Type = 141 Then
                        DrawFFT(5, "Radial (Acc)", My.Settings.ColorRadial, rect, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(5, "Radial #2", My.Settings.ColorRadial, rect, g)
                    End If

                    LeftStart = LeftStart + SlotWidth

                End If
                If Microsoft.VisualBasic.Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                    leftFFT = LeftStart + Thick2
                    rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                    g.DrawRectangle(PP, rect)
                    If Process_Type = 31 Or Process_Type = 131 Then
                        DrawFFT(6, "Vertical (Dis)", My.Settings.ColorVertical, rect, g)
                    ElseIf Process_Type = 41 Or Process_Type = 141 Then
                        DrawFFT(6, "Vertical (Acc)", My.Settings.ColorVertical, rect, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(6, "Vertical #2", My.Settings.ColorVertical, rect, g)
                    End If

                    LeftStart = LeftStart + SlotWidth

                End If
                If Microsoft.VisualBasic.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                    leftFFT = LeftStart + Thick2
                    rect = New Rectangle(leftFFT, PanelTop, PanelWidth, heightFFT)
                    g.DrawRectangle(PP, rect)
                    If Process_Type = 31 Or Process_Type = 131 Then
                        DrawFFT(7, "Transverse (Dis)", My.Settings.ColorTransverse, rect, g)
                    ElseIf Process_Type = 41 Or Process_Type = 141 Then
                        DrawFFT(7, "Transverse (Acc)", My.Settings.ColorTransverse, rect, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(7, "Transverse #2", My.Settings.ColorTransverse, rect, g)
                    End If
                    LeftStart = LeftStart + SlotWidth
                End If
            Next
        End If

        tfont.Dispose()
        ' The axis caption uses a fixed 7-point font in the report font's family and style. It is
        ' centered horizontally on Center, with its top at GraphBottom.
        tfont = New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        g.DrawString("Frequency (Hz)", tfont, PB, Center, GraphBottom, DrawFormatCenter)
        ' Every pen, brush, font and format created in this method is disposed here. The Graphics
        ' object passed in is left to the caller.
        PP.Dispose() : tfont.Dispose() : PB.Dispose() : DrawFormatCenter.Dispose()

    End Sub

#Region "Graphic Functions"


    Private Sub ButtonFFTApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFFTApply.Click
        ' The array starts as 0, 0. Non-numeric text leaves it unchanged, so the check below
        ' rejects it because the start must be at least 1.
        Dim StartEndValues(1) As Single
        If IsNumeric(FFTTextBoxFrom.Text) And IsNumeric(FFTTextBoxTo.Text) Then
            StartEndValues(0) = CType(FFTTextBoxFrom.Text, Single)
            StartEndValues(1) = CType(FFTTextBoxTo.Text, Single)
        End If

        'Check For Valid Values
        If StartEndValues(0) >= 1 And StartEndValues(1) > 0 And StartEndValues(1) > StartEndValues(0) And StartEndValues(1) <= SampleRate / 2 Then
            My.Settings.StartFFTHz = StartEndValues(0)
            My.Settings.EndFFTHz = StartEndValues(1)
        Else
            MsgBox("The FFT range is invalid. The starting value can be no less than 1. The ending value must be greater than the starting value and no more than 1/2 the sample rate.", MsgBoxStyle.Exclamation, "FFT Range")
            Exit Sub
        End If

        ' A fixed scale is stored only when the Fixed option is checked and the text is numeric.
        ' Otherwise the scale is reset to 0 and FFTScaled is cleared.
        If RadioButtonFFTFixed.Checked = True And IsNumeric(FFTTextBoxScale.Text) = True Then
            My.Settings.FFTScaleValue = CType(FFTTextBoxScale.Text, Single)
            My.Settings.FFTScaled = True
        Else
            My.Settings.FFTScaleValue = 0
            My.Settings.FFTScaled = False
        End If


        My.Settings.FFTPower = CheckBoxFFTPower.Checked

        ' Settings are saved before this call, so the FFT menu handler sees the new range, scale
        ' and power option. It gets the same sender and event arguments.
        Call ToolStripMenuItemFFT_Click(sender, e)
    End Sub

    Private Sub TabControlAnalysis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlAnalysis.SelectedIndexChanged

        ' LCase makes the extension test case-insensitive. Files with a .bar or .mbr extension
        ' always go to the bar graph page.
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then


            ' Setting SelectedTab here raises this event again. The second call picks the same
            ' page and changes nothing, which ends the repeat. Process types not listed here leave
            ' the user's choice as it is.
            Select Case Process_Type
                Case 0
                    TabControlAnalysis.SelectedTab = TabPageNone
                Case 1
                    TabControlAnalysis.SelectedTab = TabPageFFT
                Case 2
                    TabControlAnalysis.SelectedTab = TabPageCurves
                Case 3
                    TabControlAnalysis.SelectedTab = TabPageDisplacement
                ' The range 60 To 62 includes 61, the process type that DoPrintFFT draws as two
                ' sets.
                Case 60 To 62
                    TabControlAnalysis.SelectedTab = TabPageCompare
                Case 100 To 104
                    TabControlAnalysis.SelectedTab = TabPageFilter
                Case 200, 203
                    ' Besides switching to the animation page, process types 200 and 203 move
                    ' focus to PictureBoxWaveform.
                    TabControlAnalysis.SelectedTab = TabPageAnimation
                    PictureBoxWaveform.Focus()
            End Select
        Else
            TabControlAnalysis.SelectedTab = TabPageBarGraph
        End If

    End Sub

#End Region


#End Region

    Private Sub RadioButtonFFTFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonFFTFixed.CheckedChanged
        ' Unchecking clears the scale text. ButtonFFTApply's numeric check then fails on the next
        ' apply, which resets the stored scale to 0.
        If RadioButtonFFTFixed.Checked = True Then
            FFTTextBoxScale.ReadOnly = False
        Else
            FFTTextBoxScale.Text = ""
            FFTTextBoxScale.ReadOnly = True
        End If
    End Sub
End Class
