' Renders the FFT and curve views of the Analyze form into a new bitmap shown in
' PictureBoxAnalysis, and toggles the quake locator panel. Each Draw…Analysis method follows the
' same steps: it hides the 3D graph controls and the other tool strips, shows its own tool strip,
' fills its range boxes from My.Settings, then draws through the class-level g. For FFT,
' DoPrintFFT gives each displayed channel its own column, in the sequence set by Order, and hands
' each box to DrawFFT. The Apply button parses the boxes into My.Settings and redraws, so
' My.Settings is the state that links the input boxes to the drawing.
Imports Super2d3dGraphLibrary

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region " Creating FFT "

    Public Sub DrawFFTAnalysis()

        Animate = False

        'Turn off analysis graphs
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False

        GroupBoxAnimate.Visible = False
        ToolStripCurves.Visible = False
        ToolStripConvert.Visible = False
        ToolStripResponse.Visible = False

        ' The range boxes are refilled from My.Settings on every redraw. After Apply they
        ' therefore show the values as stored, such as CInt-rounded integers.
        FFTTextBoxFrom.Text = My.Settings.StartFFTHz
        FFTTextBoxTo.Text = My.Settings.EndFFTHz

        ToolStripFFT.Visible = True

        Dim b As New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)

        g = Graphics.FromImage(b)
        g.Clear(Color.White)

        ' GraphBottom is the bitmap height minus one text line, which leaves room for the caption
        ' drawn there. The print width keeps one "O" width free at the right. Example: an 800x400
        ' box with 14-pixel lines and a 10-pixel "O" gives GraphBottom 386, Center 400 and
        ' PrintAreaWidth 790.
        DoPrintFFT(0, PictureBoxAnalysis.Height - g.MeasureString("I", My.Settings.ReportGraphFont).Height, g, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Width - g.MeasureString("O", My.Settings.ReportGraphFont).Width, 1)
        g.Dispose()

        ' The new bitmap is installed before the old image is disposed, so the PictureBox never
        ' refers to a disposed image.
        Dim OldImage As Image = PictureBoxAnalysis.Image
        PictureBoxAnalysis.Image = b
        If OldImage IsNot Nothing Then OldImage.Dispose()

    End Sub

    ''' <summary>
    ''' g is late bound As Object, so MeasureString, DrawRectangle and DrawString are resolved at
    ''' run time against whatever object is passed, here the bitmap's Graphics. Columns fill left to
    ''' right from x 0, and the axis caption goes at GraphBottom.
    ''' </summary>
    Private Sub DoPrintFFT(ByVal GraphTop As Integer, ByVal GraphBottom As Integer, ByVal g As Object, ByVal Center As Integer, ByVal PrintAreaWidth As Integer, ByVal FontScale As Integer)

        If FontScale = 0 Then FontScale = 1

        Dim FFTTextHeight As Single = g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Dim FFTTextWidth As Single = g.MeasureString("00", My.Settings.ReportGraphFont).Width

        Dim BrushBlack As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim PrintFormat As New StringFormat()
        PrintFormat.Alignment = StringAlignment.Center
        Dim PenBlack As System.Drawing.Pen
        PenBlack = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Dim FontFrequency As New System.Drawing.Font(My.Settings.ReportGraphFont, Drawing.FontStyle.Bold)
        Dim i As Integer

        ' The first pass gives one column to each shown channel. Types 31 and 41 add a second
        ' column for each shown radial, vertical and transverse channel, and type 61 adds a second
        ' column for all four, matching the second drawing pass below. Example: all four channels
        ' shown with type 31 gives 7 columns.
        Dim NumGraphs As Integer = 0

        If My.Settings.ShowAcoustic Then NumGraphs += 1
        If My.Settings.ShowRadial Then NumGraphs += 1
        If My.Settings.ShowVertical Then NumGraphs += 1
        If My.Settings.ShowTransverse Then NumGraphs += 1

        If Process_Type = 31 Or Process_Type = 41 Then
            If My.Settings.ShowRadial Then NumGraphs += 1
            If My.Settings.ShowVertical Then NumGraphs += 1
            If My.Settings.ShowTransverse Then NumGraphs += 1
        ElseIf 61 = Process_Type Then
            If My.Settings.ShowAcoustic Then NumGraphs += 1
            If My.Settings.ShowRadial Then NumGraphs += 1
            If My.Settings.ShowVertical Then NumGraphs += 1
            If My.Settings.ShowTransverse Then NumGraphs += 1
        End If

        ' At least one channel must be shown, because the quotient is a Double converted to
        ' Integer. With PrintAreaWidth 790 and 7 columns, 112.86 rounds to 113.
        Dim GraphWidth As Integer = PrintAreaWidth / NumGraphs

        PenBlack.Dispose()
        PenBlack = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Dim GraphLeft As Integer = 0
        Dim ReportTop As Integer
        ' ReportTop is never assigned and stays 0, so the boxes start 1.5 text lines from the top.
        ' With 14-pixel lines that is 21.
        Dim GraphTopAnalysis As Integer = ReportTop + (1.5 * FFTTextHeight)
        ' Each box is narrower than its column by 1.75 "00" widths: with a 113-pixel column and a
        ' 16-pixel "00", 113 - 28 = 85. The height leaves 2.2 text lines: 386 - 30.8 = 355.2,
        ' stored as 355.
        Dim BoxWidth As Integer = GraphWidth - (1.75 * FFTTextWidth)
        Dim BoxHeight As Integer = GraphBottom - ReportTop - 2.2 * FFTTextHeight
        Dim BoxLeft As Integer = 0

        Dim GraphBounds As Rectangle = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)

        ' Order sets the left-to-right sequence of channels. For each slot, the first letter picks
        ' A, R, V or T, and only shown channels take a column. Columns were counted from settings,
        ' not from Order, so each letter should appear once in the first four entries for the
        ' boxes to fit PrintAreaWidth.
        For i = 0 To 3

            If Microsoft.VisualBasic.Left(Order(i), 1) = "A" And My.Settings.ShowAcoustic = True Then
                ' BoxLeft is passed as the rectangle's left edge. It is shifted right by one
                ' "00" width from the column start.
                BoxLeft = GraphLeft + FFTTextWidth
                GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                g.DrawRectangle(PenBlack, GraphBounds)
                ' Type 61 titles the first data set of each channel with #1. Other types label
                ' acoustic plainly and the other three channels as (Vel).
                If Process_Type <> 61 Then
                    DrawFFT(0, "Acoustic", My.Settings.ColorAcoustic, GraphBounds, g)
                Else
                    DrawFFT(0, "Acoustic #1", My.Settings.ColorAcoustic, GraphBounds, g)
                End If
                GraphLeft += GraphWidth
            End If

            If Microsoft.VisualBasic.Left(Order(i), 1) = "R" And My.Settings.ShowRadial = True Then
                BoxLeft = GraphLeft + FFTTextWidth
                GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                g.DrawRectangle(PenBlack, GraphBounds)
                If Process_Type <> 61 Then
                    DrawFFT(1, "Radial (Vel)", My.Settings.ColorRadial, GraphBounds, g)
                Else
                    DrawFFT(1, "Radial #1", My.Settings.ColorRadial, GraphBounds, g)
                End If
                GraphLeft += GraphWidth
            End If

            If Microsoft.VisualBasic.Left(Order(i), 1) = "V" And My.Settings.ShowVertical = True Then
                BoxLeft = GraphLeft + FFTTextWidth
                GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                g.DrawRectangle(PenBlack, GraphBounds)
                If Process_Type <> 61 Then
                    DrawFFT(2, "Vertical (Vel)", My.Settings.ColorVertical, GraphBounds, g)
                Else
                    DrawFFT(2, "Vertical #1", My.Settings.ColorVertical, GraphBounds, g)
                End If
                GraphLeft += GraphWidth
            End If

            If Microsoft.VisualBasic.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse = True Then
                BoxLeft = GraphLeft + FFTTextWidth
                GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                g.DrawRectangle(PenBlack, GraphBounds)
                If Process_Type <> 61 Then
                    DrawFFT(3, "Transverse (Vel)", My.Settings.ColorTransverse, GraphBounds, g)
                Else
                    DrawFFT(3, "Transverse #1", My.Settings.ColorTransverse, GraphBounds, g)
                End If
                GraphLeft += GraphWidth
            End If
        Next i

        ' The second pass runs after all first-pass columns, so the second data sets sit to their
        ' right in the same Order. DrawFFT indexes 4 to 7 mirror 0 to 3, and acoustic gets a
        ' second column only for type 61.
        If Process_Type = 31 Or Process_Type = 41 Or Process_Type = 61 Then

            For i = 0 To 3

                If Microsoft.VisualBasic.Left(Order(i), 1) = "A" And My.Settings.ShowAcoustic = True And Process_Type = 61 Then
                    BoxLeft = GraphLeft + FFTTextWidth
                    GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                    g.DrawRectangle(PenBlack, GraphBounds)
                    DrawFFT(4, "Acoustic #2", My.Settings.ColorAcoustic, GraphBounds, g)
                    GraphLeft += GraphWidth
                End If

                If Microsoft.VisualBasic.Left(Order(i), 1) = "R" And My.Settings.ShowRadial = True Then
                    BoxLeft = GraphLeft + FFTTextWidth
                    GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                    g.DrawRectangle(PenBlack, GraphBounds)
                    ' The title names the second quantity: Dis for type 31, Acc for type 41 and #2
                    ' for type 61.
                    If Process_Type = 31 Then
                        DrawFFT(5, "Radial (Dis)", My.Settings.ColorRadial, GraphBounds, g)
                    ElseIf Process_Type = 41 Then
                        DrawFFT(5, "Radial (Acc)", My.Settings.ColorRadial, GraphBounds, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(5, "Radial #2", My.Settings.ColorRadial, GraphBounds, g)
                    End If
                    GraphLeft += GraphWidth
                End If

                If Microsoft.VisualBasic.Left(Order(i), 1) = "V" And My.Settings.ShowVertical = True Then
                    BoxLeft = GraphLeft + FFTTextWidth
                    GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                    g.DrawRectangle(PenBlack, GraphBounds)
                    If Process_Type = 31 Then
                        DrawFFT(6, "Vertical (Dis)", My.Settings.ColorVertical, GraphBounds, g)
                    ElseIf Process_Type = 41 Then
                        DrawFFT(6, "Vertical (Acc)", My.Settings.ColorVertical, GraphBounds, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(6, "Vertical #2", My.Settings.ColorVertical, GraphBounds, g)
                    End If
                    GraphLeft += GraphWidth
                End If

                If Microsoft.VisualBasic.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse = True Then
                    BoxLeft = GraphLeft + FFTTextWidth
                    GraphBounds = New Rectangle(BoxLeft, GraphTopAnalysis, BoxWidth, BoxHeight)
                    g.DrawRectangle(PenBlack, GraphBounds)
                    If Process_Type = 31 Then
                        DrawFFT(7, "Transverse (Dis)", My.Settings.ColorTransverse, GraphBounds, g)
                    ElseIf Process_Type = 41 Then
                        DrawFFT(7, "Transverse (Acc)", My.Settings.ColorTransverse, GraphBounds, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(7, "Transverse #2", My.Settings.ColorTransverse, GraphBounds, g)
                    End If
                    GraphLeft += GraphWidth
                End If

            Next i

        End If

        FontFrequency.Dispose()
        ' The caption uses a 7-point font in the report font's family and style. It is centered on
        ' Center just below the boxes.
        FontFrequency = New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)

        g.DrawString("Frequency (Hz)", FontFrequency, BrushBlack, Center, GraphBottom, PrintFormat)

        FontFrequency.Dispose()
        PenBlack.Dispose()
        BrushBlack.Dispose()
        PrintFormat.Dispose()

    End Sub

    Private Sub FFTButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FFTButtonApply.Click

        Dim StartHz As Integer
        Dim EndHz As Integer

        Try
            ' CInt throws on non-numeric text and rounds decimals, so "12.6" becomes 13. Any
            ' failure skips the settings writes and goes straight to the message box.
            StartHz = CInt(FFTTextBoxFrom.Text)
            EndHz = CInt(FFTTextBoxTo.Text)

            Dim ScaleValue As Single

            ' An empty scale box is saved as 0.0 rather than treated as an error.
            If Len(FFTTextBoxScale.Text) > 0 Then
                ScaleValue = CSng(FFTTextBoxScale.Text)
            Else
                ScaleValue = 0.0
            End If

            ' Settings are written only after all three values parse, so a bad entry leaves the
            ' stored range unchanged.
            My.Settings.StartFFTHz = StartHz
            My.Settings.EndFFTHz = EndHz
            My.Settings.FFTScaleValue = ScaleValue

            ' The view is redrawn from the new settings. Exceptions thrown while drawing are
            ' reported by the same message box.
            DrawFFTAnalysis()

        Catch Ex As Exception

            MsgBox("The following error has occurred:" & vbLf & vbLf & Ex.Message & vbLf & vbLf & "Please recheck the values you supplied.", MsgBoxStyle.Exclamation)

        End Try

    End Sub

#End Region

#Region " Creating Curves "

    Public Sub DrawCurvesAnalysis()

        Animate = False

        'Turn off analysis graphs
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False

        GroupBoxAnimate.Visible = False
        ToolStripFFT.Visible = False
        ToolStripConvert.Visible = False
        ToolStripResponse.Visible = False

        ' ZeroCross runs on index 0 every time, and on index 1 only for type 62, before the curves
        ' are drawn.
        ZeroCross(0)

        If Process_Type = 62 Then
            ZeroCross(1)
        End If

        CurvesTextBoxFrom.Text = My.Settings.StartCurvesHz
        CurvesTextBoxTo.Text = My.Settings.EndCurvesHz

        ToolStripCurves.Visible = True

        Dim b As New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)

        g = Graphics.FromImage(b)
        g.Clear(Color.White)

        ' The curves view uses the same geometry as the FFT view: the bottom sits one text line
        ' above the bitmap edge, the caption is centered at half width, and one "O" width is kept
        ' free on the right.
        DoPrintCurves(0, PictureBoxAnalysis.Height - g.MeasureString("I", My.Settings.ReportGraphFont).Height, g, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Width - g.MeasureString("O", My.Settings.ReportGraphFont).Width, 1)

        PictureBoxAnalysis.Image = b

    End Sub

#End Region

#Region " Locate Quake "

    Private Sub CheckBoxShowLocator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxShowLocator.CheckedChanged

        ' The setting is saved on every change, including when the box is unchecked.
        My.Settings.ShowLocatorData = CheckBoxShowLocator.Checked

        ' Drawing waits on FormLoaded. Until then only the setting is stored and the data group
        ' box stays hidden.
        If FormLoaded = True And CheckBoxShowLocator.Checked = True Then

            ' NumericUpDownRecords is 1-based and SelectedRecords is 0-based. The last three
            ' characters, compared in lower case, choose the drawer: a name ending in bar or mbr,
            ' such as "X.BAR", goes to DrawBarLocator, and all others go to DrawLocator.
            If LCase(Microsoft.VisualBasic.Right(SelectedRecords(CInt(NumericUpDownRecords.Value - 1)), 3)) = "bar" Or LCase(Microsoft.VisualBasic.Right(SelectedRecords(CInt(NumericUpDownRecords.Value - 1)), 3)) = "mbr" Then
                DrawBarLocator()
            Else
                DrawLocator()
            End If

            GroupBoxLocatorData.Visible = True
        Else
            GroupBoxLocatorData.Visible = False
        End If

        Me.Focus()

    End Sub

#End Region

End Class
