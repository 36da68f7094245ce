' Handles two menu choices on the analysis form: going back to the standard record view, and
' running an FFT over the visible window of samples, which is then drawn into the analysis picture
' box. Process_Type is the shared state. Values from 100 to 199 form one family and all others
' form a second, and the FFT handler rewrites Process_Type before each FFT call. Data goes from
' Wave or Analysis, sliced from Window_Left, into FFTDataArray, through FFT, and finally to
' DoPrintFFT via DrawFFTAnalysis.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the six 3D graphs, resets Process_Type to the base code of its family, clears the
    ''' analysis tab and redraws the record.
    ''' </summary>
    Private Sub ToolStripMenuItemStandard_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemStandard.Click
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False

        ' For example, 41 and 203 both become 0, while 131 becomes 100.
        If Process_Type < 100 Or Process_Type >= 200 Then
            Process_Type = 0
        Else
            Process_Type = 100
        End If
        TabControlAnalysis.SelectedTab = TabPageNone

        DrawRecord()

    End Sub

    Private Sub ToolStripMenuItemFFT_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemFFT.Click

        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False

        ' A record of 50 samples or fewer is refused here, after the graphs are already hidden but
        ' before Process_Type changes.
        If Samples <= 50 Then
            MsgBox("An FFT analysis is not available for a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Codes not listed here skip every FFT, but DrawFFTAnalysis below still runs.
        Select Case Process_Type
            Case 0, 1, 2, 5, 10, 51, 100, 101, 102, 105, 110, 151, 200

                If Process_Type < 100 Or Process_Type >= 200 Then
                    Process_Type = 1
                Else
                    Process_Type = 101
                End If

                ' ReDim discards the old contents and gives columns 0 to DisplayedWindowWidth,
                ' matching the loop; row 4 is not filled by this handler.
                ReDim FFTDataArray(4, DisplayedWindowWidth)

                For A As Integer = 0 To DisplayedWindowWidth
                    ' With Window_Left = 200 and DisplayedWindowWidth = 511, Wave columns 200
                    ' through 711 are copied.
                    FFTDataArray(0, A) = Wave(0, A + Window_Left)
                    FFTDataArray(1, A) = Wave(1, A + Window_Left)
                    FFTDataArray(2, A) = Wave(2, A + Window_Left)
                    FFTDataArray(3, A) = Wave(3, A + Window_Left)
                Next A
                FFT(DisplayedWindowWidth)

            Case 3, 31, 103, 131, 203
                If Process_Type < 100 Or Process_Type >= 200 Then
                    Process_Type = 1
                Else
                    Process_Type = 101
                End If

                ReDim FFTDataArray(4, DisplayedWindowWidth)
                For A As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(0, A) = Wave(0, A + Window_Left)
                    FFTDataArray(1, A) = Wave(1, A + Window_Left)
                    FFTDataArray(2, A) = Wave(2, A + Window_Left)
                    FFTDataArray(3, A) = Wave(3, A + Window_Left)
                Next A
                FFT(DisplayedWindowWidth)

                ' In the second pass only Analysis rows 1 to 3 are copied, so row 0 stays at the
                ' zeros left by ReDim. A starting code of 203 goes 1 and then 31.
                If Process_Type = 1 Then
                    Process_Type = 31
                Else
                    Process_Type = 131
                End If
                ReDim FFTDataArray(4, DisplayedWindowWidth)

                For A As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(1, A) = Analysis(1, A + Window_Left)
                    FFTDataArray(2, A) = Analysis(2, A + Window_Left)
                    FFTDataArray(3, A) = Analysis(3, A + Window_Left)
                Next A
                FFT(DisplayedWindowWidth)

            Case 4, 41, 104, 141
                ' Unlike the other cases this tests only below 100, so 104 and 141 run as 101 and
                ' then 141.
                If Process_Type < 100 Then
                    Process_Type = 1
                Else
                    Process_Type = 101
                End If

                ReDim FFTDataArray(4, DisplayedWindowWidth)
                For A As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(0, A) = Wave(0, A + Window_Left)
                    FFTDataArray(1, A) = Wave(1, A + Window_Left)
                    FFTDataArray(2, A) = Wave(2, A + Window_Left)
                    FFTDataArray(3, A) = Wave(3, A + Window_Left)
                Next A
                FFT(DisplayedWindowWidth)

                If Process_Type < 100 Then
                    Process_Type = 41
                Else
                    Process_Type = 141
                End If
                ReDim FFTDataArray(4, DisplayedWindowWidth)

                For A As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(1, A) = Analysis(1, A + Window_Left)
                    FFTDataArray(2, A) = Analysis(2, A + Window_Left)
                    FFTDataArray(3, A) = Analysis(3, A + Window_Left)
                Next A
                FFT(DisplayedWindowWidth)

            Case 60, 61, 62
                ' This family has no 100-range variant and always runs as 1 and then 61.
                Process_Type = 1
                ReDim FFTDataArray(4, DisplayedWindowWidth)
                For A As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(0, A) = Wave(0, A + Window_Left)
                    FFTDataArray(1, A) = Wave(1, A + Window_Left)
                    FFTDataArray(2, A) = Wave(2, A + Window_Left)
                    FFTDataArray(3, A) = Wave(3, A + Window_Left)
                Next A
                FFT(DisplayedWindowWidth)

                Process_Type = 61
                ReDim FFTDataArray(4, DisplayedWindowWidth)

                For B As Integer = 0 To DisplayedWindowWidth
                    ' On the first failed read the copy stops, and the remaining columns stay zero
                    ' before the FFT runs.
                    Try
                        FFTDataArray(0, B) = Analysis(0, B + Window_Left)
                        FFTDataArray(1, B) = Analysis(1, B + Window_Left)
                        FFTDataArray(2, B) = Analysis(2, B + Window_Left)
                        FFTDataArray(3, B) = Analysis(3, B + Window_Left)
                    Catch ex As Exception
                        Exit For
                    End Try
                Next B
                FFT(DisplayedWindowWidth)

        End Select

        DrawFFTAnalysis()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the stored frequency range and scale mode into the controls, draws the FFT off screen
    ''' onto a bitmap the size of the picture box, and swaps the bitmap in.
    ''' </summary>
    Sub DrawFFTAnalysis()
        Dim MyImage As Image
        Dim SavedDPI As Single

        FFTTextBoxFrom.Text = My.Settings.StartFFTHz
        FFTTextBoxTo.Text = My.Settings.EndFFTHz
        ' A fixed scale checks the Fixed button and shows the stored value; auto scale leaves the
        ' scale box blank.
        If My.Settings.FFTScaled Then
            RadioButtonFFTFixed.Checked = True
            FFTTextBoxScale.Text = My.Settings.FFTScaleValue
        Else
            RadioButtonFFTAuto.Checked = True
            FFTTextBoxScale.Text = ""
        End If

        ' Set up with image & graphics:
        MyImage = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
        ' g is a form-level Graphics, so it is disposed once DoPrintFFT has finished drawing.
        g = Graphics.FromImage(MyImage)

        g.Clear(Color.White)
        SavedDPI = My.Settings.DPI
        ' DPI is forced to 1 for the screen drawing and put back at the end of this method.
        My.Settings.DPI = 1

        ' The height is reduced by one line of the report font and the width by one character,
        ' with half the width passed as well.
        DoPrintFFT(0, CInt(PictureBoxAnalysis.Height - g.MeasureString("I", My.Settings.ReportGraphFont).Height), g, CInt(PictureBoxAnalysis.Width / 2), CInt(PictureBoxAnalysis.Width - g.MeasureString("O", My.Settings.ReportGraphFont).Width), 1)

        g.Dispose()

        ' The new image is assigned before the old one is disposed, so the box never shows a
        ' disposed image.
        Dim OldImage As Image = PictureBoxAnalysis.Image
        PictureBoxAnalysis.Image = MyImage
        If OldImage IsNot Nothing Then OldImage.Dispose()
        ' FFT codes below 100 open the FFT tab, and any other code opens the Filter tab.
        If Process_Type < 100 Then
            TabControlAnalysis.SelectedTab = TabPageFFT
        Else
            TabControlAnalysis.SelectedTab = TabPageFilter
        End If
        My.Settings.DPI = SavedDPI

    End Sub


End Class
