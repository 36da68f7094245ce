''' <summary>
''' Shows three linked pictures: a layout of holes, the loaded signature waveforms with their
''' spectra, and a simulated trace built by adding each signature at every firing time. DoTiming
''' builds the sorted list of firing times and a map from each sorted position back to hole order.
''' DrawHoles lays out hole positions in that same hole order and resets the simulation to the first
''' firing. DoSimulations sums shifted copies of each signature into MySimulation and refills the
''' spectrum, peak and ratio arrays that DrawSimulation plots. The timing control and the Animate
''' button choose how many sorted firings enter the sum, and fired holes are painted red.
''' </summary>
Public Class Animation
    ''' <summary>
    ''' Simulated trace per signature file, channel 0 to 2 and sample 0 to SimulationWindow. Every
    ''' array field starts with one element so UBound calls work before the first ReDim.
    ''' </summary>
    Dim MySimulation(,,) As Single = New Single(0, 0, 0) {}
    ''' <summary>
    ''' Spectrum per file and channel, holding bins from 0 up to ABWFilterEnd times MaxFFTDuration
    ''' divided by SampleRate.
    ''' </summary>
    Dim MySimulationFFT(,,) As Single = New Single(0, 0, 0) {}
    ''' <summary>
    ''' Largest absolute simulated sample per file and channel, shown in the waveform labels.
    ''' </summary>
    Dim MySimulationAmplitude(,) As Single = New Single(0, 0) {}
    ''' <summary>
    ''' Per file, the largest of its three channel peaks; all three traces of that file are scaled
    ''' against it, so their relative sizes are kept.
    ''' </summary>
    Dim MySimulationMaximum() As Single = New Single(0) {}
    ''' <summary>
    ''' Per file, the largest Hzamp of the three channels, used as the shared vertical scale of that
    ''' file's spectra.
    ''' </summary>
    Dim MySimulationFFTAmplitude() As Single = New Single(0) {}
    Dim MySimulationFFTHz(,) As Single = New Single(0, 0) {}
    ''' <summary>
    ''' Per file and channel, the spectrum summed above HLPivot divided by the sum at or below it.
    ''' </summary>
    Dim MySimulationHL(,) As Single = New Single(0, 0) {}
    ''' <summary>
    ''' Firing times in ascending order once DoTiming has run; position k is the k-th firing, not
    ''' hole k.
    ''' </summary>
    Dim MyTiming() As Integer = New Integer(0) {}
    ''' <summary>
    ''' Latest firing time; it sets the timing control's Maximum and the range of the Animate loop.
    ''' </summary>
    Dim MaxTime As Integer
    ''' <summary>
    ''' Pixel positions in hole order, the same order DoTiming counts holes, so the k-th firing is
    ''' drawn at HoleX(SortIndex(k)).
    ''' </summary>
    Dim HoleX() As Integer = New Integer(0) {}
    Dim HoleY() As Integer = New Integer(0) {}
    ''' <summary>
    ''' True while Animate runs; ValueChanged then returns at once, so the loop can set the
    ''' control's value without starting a second full redraw.
    ''' </summary>
    Dim AutoAnimate As Boolean
    ''' <summary>
    ''' SortIndex(k) is the hole index of the k-th sorted firing; it is reordered in step with
    ''' MyTiming.
    ''' </summary>
    Dim SortIndex() As Integer = New Integer(0) {}

    Private Sub Animation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Writes user settings such as colours, units and filter band to storage when the window
        ' closes.
        My.Settings.Save()
    End Sub

    Private Sub Animation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm" 'pulls help path

        IsSimulation = True
        ' DoTiming runs first so the sorted times and hole map exist before anything draws.
        ' DrawHoles also produces the first simulation.
        DoTiming()
        DrawHoles()
        DrawSignature()
    End Sub
    ''' <summary>
    ''' Computes a pixel position for every hole entry, draws the outlines on a new bitmap, then
    ''' resets the simulation to the first firing only.
    ''' </summary>
    Private Sub DrawHoles()
        Dim NoHoles As Int64
        Dim MaxX, MaxY As Integer
        Dim i, x, MinX As Integer
        Dim j, MinY As Integer

        Cursor = Cursors.WaitCursor

        Dim MyBitmap As Image = New Bitmap(PictureBoxHoles.Width, PictureBoxHoles.Height)
        Dim g As Graphics = Graphics.FromImage(MyBitmap)
        g.Clear(Color.White)


        ' ECoordinate is read from index 1, so an upper bound of 0 means no coordinates are loaded
        ' and a grid from settings is used. Each hole adds SignatureDecks+1 entries; rows of 4 and
        ' 5 holes with 1 deck give (4+5)*2 = 18.
        If UBound(ECoordinate) = 0 Then
            For x = 0 To SignatureHolesperRow.GetUpperBound(0)
                NoHoles = NoHoles + SignatureHolesperRow(x)
            Next
            NoHoles = NoHoles * (My.Settings.SignatureDecks + 1)
        Else
            NoHoles = UBound(ECoordinate)
        End If
        ReDim HoleX(NoHoles - 1)
        ReDim HoleY(NoHoles - 1)
        Dim n As Integer = -1

        ' Entries are made row, then hole, then deck, the same order DoTiming uses, so index n
        ' matches timing entry n. All decks of a hole share one position and the outline is drawn
        ' once per hole. Hole x of H in row j of R sits at x/(H+1) of the width and j/(R+1) of the
        ' height; with H=3 in a 400 px box the holes land at 100, 200 and 300.
        If UBound(ECoordinate) = 0 Then
            For j = 1 To My.Settings.SignatureRows
                For x = 1 To SignatureHolesperRow(j - 1)
                    For i = 1 To (My.Settings.SignatureDecks + 1)
                        n = n + 1
                        HoleX(n) = x / (SignatureHolesperRow(j - 1) + 1) * PictureBoxHoles.Width
                        HoleY(n) = j / (My.Settings.SignatureRows + 1) * PictureBoxHoles.Height
                    Next
                    g.DrawEllipse(Pens.Black, HoleX(n), HoleY(n), 10, 10)
                Next
            Next
            ' Entry 0 is the first hole of the first row at deck 1, whose grid delay is 0, so it
            ' is shown as already fired.
            g.FillEllipse(Brushes.Red, HoleX(0), HoleY(0), 10, 10)
        Else
            ' Large starting values let the first coordinate become the minimum; MaxX and MaxY
            ' start at 0.
            MinX = 99999999
            MinY = 99999999
            For i = 1 To UBound(ECoordinate)
                If ECoordinate(i) < MinX Then
                    MinX = ECoordinate(i)
                End If
                If ECoordinate(i) > MaxX Then
                    MaxX = ECoordinate(i)
                End If
                If NCoordinate(i) < MinY Then
                    MinY = NCoordinate(i)
                End If
                If NCoordinate(i) > MaxY Then
                    MaxY = NCoordinate(i)
                End If
            Next
            ' Turns the maxima into spans measured from the minima.
            MaxX = MaxX - MinX
            MaxY = MaxY - MinY
            'adjust coordinates
            For i = 1 To UBound(ECoordinate)
                ' This writes back to the shared coordinate arrays, so later calls from resize or
                ' Reset find a minimum of 0 and the shift changes nothing.
                ECoordinate(i) = ECoordinate(i) - MinX
                NCoordinate(i) = NCoordinate(i) - MinY
            Next
            'define scale to reasonably fit picturebox
            For i = 0 To UBound(ECoordinate) - 1

                ' Hole i uses coordinate i+1 because the source is 1-based. Coordinates are scaled
                ' into the box size minus 30 and offset by 10; at width 330, a coordinate halfway
                ' along the span gives 10 + 150 = 160.
                HoleX(i) = 10 + CInt(ECoordinate(i + 1) / MaxX * (PictureBoxHoles.Width - 30))
                HoleY(i) = 10 + CInt(NCoordinate(i + 1) / MaxY * (PictureBoxHoles.Height - 30))

                g.DrawEllipse(Pens.Black, HoleX(i), HoleY(i), 10, 10)
            Next
        End If
        ' Rebuilds the simulation with only the first sorted firing. After a resize or Reset, the
        ' simulation therefore shows one signature whatever the control's value is.
        DoSimulations(0)
        DrawSimulation()
        g.Dispose()
        PictureBoxHoles.Image = MyBitmap
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Draws one horizontal band per signature file. Each band holds three time traces over
    ''' SignatureWindow_Left to SignatureWindow_Right and then three spectra, each scaled to that
    ''' file's maxima, with a shared axis row at the bottom.
    ''' </summary>
    Private Sub DrawSignature()

        Dim MyShiftX, MyShiftY, LineHeight, LineLength, SpaceLength, j, i, n As Integer
        Dim MyPosition, Temp, Original As Point
        Dim MyY As Single
        Dim BandHeight, MyBorder As Integer
        Dim BinsPerHz As Single
        Dim drawFont As Font

        Dim MyBitmap As Image = New Bitmap(PictureBoxSignature.Width, PictureBoxSignature.Height)
        Dim g As Graphics = Graphics.FromImage(MyBitmap)
        g.Clear(Color.White)

        Dim MyPen As Pen
        Dim MyGraphLoc As Point = New Point(0, 0)
        Dim FirstPass As Boolean

        Dim MyStr As New StringFormat
        With MyStr
            .Alignment = StringAlignment.Center
        End With
        drawFont = New Font("Arial", 10, FontStyle.Bold)
        g.DrawString("Signature Waveforms", drawFont, Brushes.Black, PictureBoxSignature.Width / 2, 0, MyStr)

        MyBorder = 10
        MyGraphLoc.X = 0
        MyGraphLoc.Y = MyGraphLoc.Y + g.MeasureString("I", My.Settings.ReportHeadingsFont).Height

        drawFont.Dispose()
        drawFont = New Font("Arial", 7, FontStyle.Regular)
        g.DrawString("Time in Seconds", drawFont, Brushes.Black, (MyBorder + PictureBoxSignature.Width / 2) / 2, PictureBoxSignature.Height - 1.5 * g.MeasureString("I", drawFont).Height, MyStr)
        g.DrawString("Frequency in Hz", drawFont, Brushes.Black, (MyBorder + PictureBoxSignature.Width / 2 + PictureBoxSignature.Width) / 2, PictureBoxSignature.Height - 1.5 * g.MeasureString("I", drawFont).Height, MyStr)

        LineHeight = g.MeasureString("I", drawFont).Height
        ' The height below the heading is split evenly among the files; 500 px for 4 files gives
        ' bands of 125 px.
        BandHeight = (PictureBoxSignature.Height - g.MeasureString("I", My.Settings.ReportHeadingsFont).Height) / (UBound(SignaturePath) + 1)


        ' Six columns: they start every Width/6 pixels and each plot is Width/6.8 wide, leaving a
        ' gap. At a width of 680, columns start every 113 px and plots are 100 px wide.
        LineLength = PictureBoxSignature.Width / 6
        SpaceLength = PictureBoxSignature.Width / 6.8
        MyShiftX = 0
        MyPen = New Pen(Color.Black)
        ' MyShiftY is the centre line of the current band, beginning half a band down.
        MyShiftY = BandHeight / 2
        For j = 0 To UBound(SignaturePath)
            With MyStr
                .Alignment = StringAlignment.Center
            End With
            ' Moves the shared progress dialog forward one step per file.
            ProgressDialog.ProgressBar1.PerformStep()
            g.DrawString(My.Computer.FileSystem.GetName(SignaturePath(j)), drawFont, Brushes.Black, PictureBoxSignature.Width / 2, LineHeight + j * BandHeight, MyStr)
            MyGraphLoc.Y = LineHeight + j * BandHeight + g.MeasureString("I", drawFont).Height

            With MyStr
                ' Far alignment makes each channel label end at the right edge of its plot, which
                ' is left edge plus SpaceLength.
                .Alignment = StringAlignment.Far
            End With

            For i = 0 To 2
                MyPen.Dispose()
                If i = 0 Then 'radial
                    g.DrawString("Radial - " & Format(SignatureAmplitude(j, i), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                    MyPen = New Pen(My.Settings.ColorRadial)
                ElseIf i = 1 Then 'vertical
                    g.DrawString("Vertical - " & Format(SignatureAmplitude(j, i), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                    MyPen = New Pen(My.Settings.ColorVertical)
                ElseIf i = 2 Then 'transverse
                    g.DrawString("Transverse - " & Format(SignatureAmplitude(j, i), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                    MyPen = New Pen(My.Settings.ColorTransverse)
                End If
                MyPosition = New Point(MyBorder + MyShiftX, LineHeight + MyShiftY + Signature(j, i, SignatureWindow_Left) / SignatureMaximum(j) * BandHeight / 2.8)
                FirstPass = True
                ' 999 acts as the previous value, so the first sample counts as a change unless it
                ' equals 999 exactly.
                MyY = 999
                For n = SignatureWindow_Left To SignatureWindow_Right
                    ' Processes window messages on every sample so the form keeps responding
                    ' during long windows.
                    My.Application.DoEvents()
                    Temp.X = MyBorder + MyShiftX + ((n - SignatureWindow_Left) / (SignatureWindow_Right - SignatureWindow_Left)) * SpaceLength
                    ' The trace is drawn as steps: when the value changes, the pen moves across to
                    ' the new x and then vertically to the new y. A run of equal samples skips
                    ' this, and the final DrawLine only lengthens the flat segment.
                    If Signature(j, i, n) <> MyY Then
                        FirstPass = True
                        ' Normalised to the file's largest channel peak, so full scale swings
                        ' ±BandHeight/2.8 about the band centre, with positive values plotted downward.
                        Temp.Y = LineHeight + MyShiftY + ((Signature(j, i, n) / SignatureMaximum(j)) * BandHeight / 2.8)
                        MyY = Signature(j, i, n)
                    ElseIf Signature(j, i, n) = MyY Then
                        FirstPass = False
                    Else
                        Temp.X = MyBorder + MyShiftX + SpaceLength
                        MyPosition.Y = LineHeight + MyShiftY
                        Temp.Y = LineHeight + MyShiftY
                        GoTo NextLoop_1
                    End If
                    If FirstPass = True Then
                        ' A sample larger in magnitude than the file's maximum is not drawn at its
                        ' scaled height but stepped toward the band edge instead.
                        If Math.Abs(Signature(j, i, n)) / SignatureMaximum(j) <= 1 Then
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyPosition.Y)
                            MyPosition.X = Temp.X
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, Temp.Y)
                            MyPosition.Y = Temp.Y
                        ElseIf Signature(j, i, n) < 0 Then
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyPosition.Y)
                            MyPosition.X = Temp.X
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyShiftY + CInt(BandHeight / 2.5))
                            MyPosition.Y = LineHeight + MyShiftY + (BandHeight / 2)
                        Else
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyPosition.Y)
                            MyPosition.X = Temp.X
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyShiftY - CInt(BandHeight / 2.5))
                            MyPosition.Y = LineHeight + MyShiftY - (BandHeight / 2)
                        End If
                    End If
                    g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, Temp.Y)
                Next
' Moves to the next column; after the three traces, the spectra begin in column 3.
NextLoop_1:     MyShiftX = MyShiftX + LineLength
            Next

            For i = 0 To 2
                If i = 0 Then
                    g.DrawString("Radial FFT - " & Format(SignatureFFTHz(j, i), "0.00 Hz"), drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                ElseIf i = 1 Then
                    g.DrawString("Vertical FFT - " & Format(SignatureFFTHz(j, i), "0.00 Hz"), drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                ElseIf i = 2 Then
                    g.DrawString("Transverse FFT - " & Format(SignatureFFTHz(j, i), "0.00 Hz"), drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                End If
                ' The last bin of SignatureFFT is taken to be ABWFilterEnd Hz. An upper bound of
                ' 400 with an end of 100 gives 4 bins per Hz, so a start of 5 Hz begins at bin 20.
                BinsPerHz = UBound(SignatureFFT, 3) / My.Settings.ABWFilterEnd
                ' Each spectrum starts on the band centre and is plotted upward, so its first
                ' segment rises from the baseline.
                Original = New Point(MyBorder + MyShiftX, LineHeight + MyShiftY)
                Temp = New Point(MyBorder + MyShiftX, LineHeight + MyShiftY)
                ' The Single bounds are rounded to Integer for the loop.
                For n = My.Settings.ABWFilterStart * BinsPerHz To My.Settings.ABWFilterEnd * BinsPerHz
                    Temp.X = MyBorder + MyShiftX + ((n - My.Settings.ABWFilterStart * BinsPerHz) / (My.Settings.ABWFilterEnd * BinsPerHz - My.Settings.ABWFilterStart * BinsPerHz) * SpaceLength)
                    Temp.Y = LineHeight + MyShiftY - ((SignatureFFT(j, i, n) / SignatureFFTMaximum(j)) * BandHeight / 2.8)
                    g.DrawLine(MyPen, Original.X, Original.Y, Temp.X, Temp.Y)
                    Original = Temp
                Next
                MyShiftX = MyShiftX + LineLength
            Next
            MyShiftX = 0
            MyShiftY = MyShiftY + BandHeight
        Next
        ' The axis row sits two text lines above the bottom edge.
        MyShiftY = PictureBoxSignature.Height - 2 * g.MeasureString("I", drawFont).Height
        With MyStr
            .Alignment = StringAlignment.Center
        End With
        For i = 0 To 2
            ' Time columns are labelled in seconds; a left edge of 2000 samples at a SampleRate of
            ' 1000 reads 2.0. The spectrum columns show the filter start and end in Hz.
            g.DrawString(Format(SignatureWindow_Left / SampleRate, "0.0"), drawFont, Brushes.Black, MyBorder + i * LineLength, MyShiftY, MyStr)
            g.DrawString(Format(SignatureWindow_Right / SampleRate, "0.0"), drawFont, Brushes.Black, MyBorder + i * LineLength + SpaceLength, MyShiftY, MyStr)
            g.DrawLine(MyPen, MyBorder + i * LineLength, MyShiftY, MyBorder + i * LineLength + SpaceLength, MyShiftY)
            g.DrawString(My.Settings.ABWFilterStart, drawFont, Brushes.Black, MyBorder + (i + 3) * LineLength, MyShiftY, MyStr)
            g.DrawString(My.Settings.ABWFilterEnd, drawFont, Brushes.Black, MyBorder + (i + 3) * LineLength + SpaceLength, MyShiftY, MyStr)
            g.DrawLine(MyPen, MyBorder + (i + 3) * LineLength, MyShiftY, MyBorder + (i + 3) * LineLength + SpaceLength, MyShiftY)
        Next
        MyPen.Dispose()
        drawFont.Dispose()
        g.Dispose()
        PictureBoxSignature.Image = MyBitmap

    End Sub
    ''' <summary>
    ''' Uses the same layout as DrawSignature but plots MySimulation over its whole length. Traces
    ''' are scaled with MySimulationMaximum and spectra with MySimulationFFTAmplitude. DoSimulations
    ''' must run first because it sizes and fills these arrays.
    ''' </summary>
    Private Sub DrawSimulation()

        Dim MyShiftX, MyShiftY, LineHeight, LineLength, SpaceLength, j, i, n As Integer
        Dim MyPosition, Temp, Original As Point
        Dim MyY As Single
        Dim BandHeight, MyBorder As Integer
        Dim BinsPerHz As Single
        Dim drawFont As Font

        Dim MyBitmap As Image = New Bitmap(PictureBoxSimulation.Width, PictureBoxSimulation.Height)
        Dim g As Graphics = Graphics.FromImage(MyBitmap)
        g.Clear(Color.White)

        Dim MyPen As Pen
        Dim MyGraphLoc As Point = New Point(0, 0)
        Dim FirstPass As Boolean

        Dim MyStr As New StringFormat
        With MyStr
            .Alignment = StringAlignment.Center
        End With
        drawFont = New Font("Arial", 10, FontStyle.Bold)
        g.DrawString("Simulation Waveforms", drawFont, Brushes.Black, PictureBoxSimulation.Width / 2, 0, MyStr)

        MyBorder = 10
        MyGraphLoc.X = 0
        MyGraphLoc.Y = MyGraphLoc.Y + g.MeasureString("I", My.Settings.ReportHeadingsFont).Height

        drawFont.Dispose()
        drawFont = New Font("Arial", 7, FontStyle.Regular)
        g.DrawString("Time in Seconds", drawFont, Brushes.Black, (MyBorder + PictureBoxSimulation.Width / 2) / 2, PictureBoxSimulation.Height - 1.5 * g.MeasureString("I", drawFont).Height, MyStr)
        g.DrawString("Frequency in Hz", drawFont, Brushes.Black, (MyBorder + PictureBoxSimulation.Width / 2 + PictureBoxSimulation.Width) / 2, PictureBoxSimulation.Height - 1.5 * g.MeasureString("I", drawFont).Height, MyStr)

        LineHeight = g.MeasureString("I", drawFont).Height
        BandHeight = (PictureBoxSimulation.Height - g.MeasureString("I", My.Settings.ReportHeadingsFont).Height) / (UBound(SignaturePath) + 1)


        LineLength = PictureBoxSimulation.Width / 6
        SpaceLength = PictureBoxSimulation.Width / 6.8
        MyShiftX = 0
        MyPen = New Pen(Color.Black)
        MyShiftY = BandHeight / 2
        For j = 0 To UBound(SignaturePath)
            With MyStr
                .Alignment = StringAlignment.Center
            End With
            ProgressDialog.ProgressBar1.PerformStep()
            g.DrawString(My.Computer.FileSystem.GetName(SignaturePath(j)), drawFont, Brushes.Black, PictureBoxSimulation.Width / 2, LineHeight + j * BandHeight, MyStr)
            MyGraphLoc.Y = LineHeight + j * BandHeight + g.MeasureString("I", drawFont).Height

            With MyStr
                .Alignment = StringAlignment.Far
            End With

            For i = 0 To 2
                MyPen.Dispose()
                If i = 0 Then 'radial
                    g.DrawString("Radial - " & Format(MySimulationAmplitude(j, i), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                    MyPen = New Pen(My.Settings.ColorRadial)
                ElseIf i = 1 Then 'vertical
                    g.DrawString("Vertical - " & Format(MySimulationAmplitude(j, i), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                    MyPen = New Pen(My.Settings.ColorVertical)
                ElseIf i = 2 Then 'transverse
                    g.DrawString("Transverse - " & Format(MySimulationAmplitude(j, i), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                    MyPen = New Pen(My.Settings.ColorTransverse)
                End If
                MyPosition = New Point(MyBorder + MyShiftX, LineHeight + MyShiftY + MySimulation(j, i, 0) / MySimulationMaximum(j) * BandHeight / 2.8)
                FirstPass = True
                MyY = 999
                For n = 0 To UBound(MySimulation, 3)
                    ' Samples are spread over the full plot width; sample 2000 of 4000 lands at
                    ' mid-width.
                    Temp.X = MyBorder + MyShiftX + ((n / UBound(MySimulation, 3)) * SpaceLength)
                    If MySimulation(j, i, n) <> MyY Then
                        FirstPass = True
                        Temp.Y = LineHeight + MyShiftY + ((MySimulation(j, i, n) / MySimulationMaximum(j)) * BandHeight / 2.8)
                        MyY = MySimulation(j, i, n)
                    ElseIf MySimulation(j, i, n) = MyY Then
                        FirstPass = False
                    Else
                        Temp.X = MyBorder + MyShiftX + SpaceLength
                        MyPosition.Y = LineHeight + MyShiftY
                        Temp.Y = LineHeight + MyShiftY
                        GoTo NextLoop_1
                    End If
                    If FirstPass = True Then
                        If Math.Abs(MySimulation(j, i, n)) / MySimulationMaximum(j) <= 1 Then
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyPosition.Y)
                            MyPosition.X = Temp.X
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, Temp.Y)
                            MyPosition.Y = Temp.Y
                        ElseIf MySimulation(j, i, n) < 0 Then
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyPosition.Y)
                            MyPosition.X = Temp.X
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyShiftY + CInt(BandHeight / 2.5))
                            MyPosition.Y = LineHeight + MyShiftY + (BandHeight / 2)
                        Else
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyPosition.Y)
                            MyPosition.X = Temp.X
                            g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, MyShiftY - CInt(BandHeight / 2.5))
                            MyPosition.Y = LineHeight + MyShiftY - (BandHeight / 2)
                        End If
                    End If
                    g.DrawLine(MyPen, MyPosition.X, MyPosition.Y, Temp.X, Temp.Y)
                Next
NextLoop_1:     MyShiftX = MyShiftX + LineLength
            Next

            For i = 0 To 2
                If i = 0 Then
                    g.DrawString("Radial FFT - " & Format(MySimulationFFTHz(j, i), "0.00 Hz"), drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                ElseIf i = 1 Then
                    g.DrawString("Vertical FFT - " & Format(MySimulationFFTHz(j, i), "0.00 Hz"), drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                ElseIf i = 2 Then
                    g.DrawString("Transverse FFT - " & Format(MySimulationFFTHz(j, i), "0.00 Hz"), drawFont, Brushes.Black, MyBorder + MyShiftX + SpaceLength, MyGraphLoc.Y, MyStr)
                End If
                ' As in DrawSignature, the last bin is taken to be ABWFilterEnd Hz.
                BinsPerHz = UBound(MySimulationFFT, 3) / My.Settings.ABWFilterEnd
                Original = New Point(MyBorder + MyShiftX, LineHeight + MyShiftY)
                Temp = New Point(MyBorder + MyShiftX, LineHeight + MyShiftY)
                For n = My.Settings.ABWFilterStart * BinsPerHz To My.Settings.ABWFilterEnd * BinsPerHz
                    Temp.X = MyBorder + MyShiftX + ((n - My.Settings.ABWFilterStart * BinsPerHz) / (My.Settings.ABWFilterEnd * BinsPerHz - My.Settings.ABWFilterStart * BinsPerHz) * SpaceLength)
                    Temp.Y = LineHeight + MyShiftY - ((MySimulationFFT(j, i, n) / MySimulationFFTAmplitude(j)) * BandHeight / 2.8)
                    g.DrawLine(MyPen, Original.X, Original.Y, Temp.X, Temp.Y)
                    Original = Temp
                Next
                MyShiftX = MyShiftX + LineLength
            Next
            MyShiftX = 0
            MyShiftY = MyShiftY + BandHeight
        Next
        MyShiftY = PictureBoxSimulation.Height - 2 * g.MeasureString("I", drawFont).Height
        With MyStr
            .Alignment = StringAlignment.Center
        End With
        For i = 0 To 2
            g.DrawString("0", drawFont, Brushes.Black, MyBorder + i * LineLength, MyShiftY, MyStr)
            ' The time axis runs from 0 to the simulation window length in seconds.
            g.DrawString(Format(SimulationWindow / SampleRate, "0.0"), drawFont, Brushes.Black, MyBorder + i * LineLength + SpaceLength, MyShiftY, MyStr)
            g.DrawLine(MyPen, MyBorder + i * LineLength, MyShiftY, MyBorder + i * LineLength + SpaceLength, MyShiftY)
            g.DrawString(My.Settings.ABWFilterStart, drawFont, Brushes.Black, MyBorder + (i + 3) * LineLength, MyShiftY, MyStr)
            g.DrawString(My.Settings.ABWFilterEnd, drawFont, Brushes.Black, MyBorder + (i + 3) * LineLength + SpaceLength, MyShiftY, MyStr)
            g.DrawLine(MyPen, MyBorder + (i + 3) * LineLength, MyShiftY, MyBorder + (i + 3) * LineLength + SpaceLength, MyShiftY)
        Next
        MyPen.Dispose()
        drawFont.Dispose()
        g.Dispose()
        PictureBoxSimulation.Image = MyBitmap

    End Sub


    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds one firing time per hole entry, either from the grid delays in settings or from
    ''' Timing. It then sorts the times and keeps a map from each sorted position back to its hole
    ''' index.
    ''' </summary>
    Private Sub DoTiming()
        Dim NoHoles As Int64
        Dim i, j, x As Object
        Dim MyCounter As Integer

        If UBound(ECoordinate) = 0 Then
            For i = 0 To SignatureHolesperRow.GetUpperBound(0)
                NoHoles = NoHoles + SignatureHolesperRow(i)
            Next
            NoHoles = NoHoles * (My.Settings.SignatureDecks + 1)
        Else
            NoHoles = UBound(ECoordinate)
        End If
        ReDim MyTiming(NoHoles - 1)
        ReDim SortIndex(NoHoles - 1)
        If UBound(ECoordinate) = 0 Then
            Dim HoleDelay As Integer = My.Settings.SignatureHoleDelayStart
            Dim RowDelay As Integer = My.Settings.SignatureRowDelayStart
            Dim DeckDelay As Integer = My.Settings.SignatureDeckDelayStart
            MyCounter = -1
            For j = 1 To My.Settings.SignatureRows
                For x = 1 To SignatureHolesperRow(j - 1)
                    For i = 1 To (My.Settings.SignatureDecks + 1)
                        MyCounter = MyCounter + 1
                        ' Delay grows with hole, row and deck. With hole delay 25, row delay 100
                        ' and deck delay 9, row 2, hole 3, deck 2 fires at 50+100+9 = 159. The
                        ' counting order matches DrawHoles.
                        MyTiming(MyCounter) = ((x - 1) * HoleDelay) + ((j - 1) * RowDelay) + ((i - 1) * DeckDelay)
                        SortIndex(MyCounter) = MyCounter
                        If MyTiming(MyCounter) > MaxTime Then MaxTime = MyTiming(MyCounter)
                    Next
                Next
            Next
        Else
            MaxTime = 0
            MyCounter = -1
            For i = 0 To UBound(MyTiming)
                MyCounter = MyCounter + 1
                ' Timing is read from second index 1, matching the 1-based ECoordinate, so entry i
                ' belongs to hole i.
                MyTiming(MyCounter) = Timing(1, i + 1)
                SortIndex(MyCounter) = MyCounter
                If MyTiming(MyCounter) > MaxTime Then MaxTime = MyTiming(MyCounter)
            Next
        End If
        ' Sorts the times in ascending order and applies the same permutation to SortIndex.
        ' Array.Sort is not stable, so entries with equal times may come out in any order.
        System.Array.Sort(MyTiming, SortIndex)
        NumericUpDownTiming.Maximum = MaxTime
    End Sub
    ''' <summary>
    ''' Rebuilds the simulation from scratch for sorted firings 0 through LastTime. It adds each
    ''' file's windowed signature at each firing's offset, passes the result through FFT, and
    ''' refills the peak, spectrum and ratio arrays.
    ''' </summary>
    Private Sub DoSimulations(ByVal LastTime As Integer)
        Dim i, x, y As Integer
        Dim j As Long
        Dim Multiplier As Single = 1.024


        ' ReDim without Preserve zeroes these arrays, so each call starts from an empty sum.
        ReDim MySimulation(UBound(SignaturePath), 2, SimulationWindow)
        ReDim MySimulationAmplitude(UBound(SignaturePath), 2)
        ReDim MySimulationMaximum(UBound(SignaturePath))

        ' MaxFFTDuration becomes the smallest power of two not below SimulationWindow. For 3000, x
        ' = 11 and 2048 < 3000, so it is 4096. If rounding puts log2 of 4096 just under 12, x = 11
        ' still leads to 4096.
        x = Int(Math.Log10(SimulationWindow) / Math.Log10(2)) 'get exponent 
        If 2 ^ x < SimulationWindow Then
            MaxFFTDuration = 2 ^ (x + 1)
        Else
            MaxFFTDuration = 2 ^ x
        End If

        ' Bins cover 0 to ABWFilterEnd Hz; with a SampleRate of 1024, MaxFFTDuration 4096 and an
        ' end of 100, the upper bound is 400.
        ReDim MySimulationFFT(UBound(SignaturePath), 2, (My.Settings.ABWFilterEnd * MaxFFTDuration) / SampleRate)
        ReDim MySimulationFFTAmplitude(UBound(SignaturePath))
        ReDim MySimulationFFTHz(UBound(SignaturePath), 2)
        ReDim MySimulationHL(UBound(SignaturePath), 2)

        Dim HLPivot As Integer = My.Settings.HLPivot

        For i = 0 To UBound(SignaturePath)
            ' The first sorted firing is always placed at offset 0; its own time is not used.
            For j = 0 To (SignatureWindow_Right - SignatureWindow_Left)
                MySimulation(i, 0, j) = MySimulation(i, 0, j) + Signature(i, 0, j + SignatureWindow_Left)
                MySimulation(i, 1, j) = MySimulation(i, 1, j) + Signature(i, 1, j + SignatureWindow_Left)
                MySimulation(i, 2, j) = MySimulation(i, 2, j) + Signature(i, 2, j + SignatureWindow_Left)
            Next
            ' Firings 1 to LastTime are added at MyTiming(x) times Multiplier samples. The Single
            ' offset is rounded when used as an index, so time 100 gives 102.4 and lands at j+102.
            ' The offset plus the window length must fit within SimulationWindow. With LastTime 0
            ' or below, this loop does not run.
            For x = 1 To LastTime
                For j = 0 To (SignatureWindow_Right - SignatureWindow_Left)
                    MySimulation(i, 0, j + (MyTiming(x) * Multiplier)) = MySimulation(i, 0, j + (MyTiming(x) * Multiplier)) + Signature(i, 0, j + SignatureWindow_Left)
                    MySimulation(i, 1, j + (MyTiming(x) * Multiplier)) = MySimulation(i, 1, j + (MyTiming(x) * Multiplier)) + Signature(i, 1, j + SignatureWindow_Left)
                    MySimulation(i, 2, j + (MyTiming(x) * Multiplier)) = MySimulation(i, 2, j + (MyTiming(x) * Multiplier)) + Signature(i, 2, j + SignatureWindow_Left)
                Next
            Next
            ' Rows 1 to 3 of the shared buffer carry the three channels; the ReDim clears the
            ' buffer for each file.
            ReDim FFTDataArray(3, SimulationWindow)

            For j = 0 To SimulationWindow
                FFTDataArray(1, j) = MySimulation(i, 0, j)
                FFTDataArray(2, j) = MySimulation(i, 1, j)
                FFTDataArray(3, j) = MySimulation(i, 2, j)
            Next
            FFT(SimulationWindow)
            For j = 0 To SimulationWindow
                ' Copies the buffer back, so the plotted trace is whatever FFT leaves in
                ' FFTDataArray.
                MySimulation(i, 0, j) = FFTDataArray(1, j)
                MySimulation(i, 1, j) = FFTDataArray(2, j)
                MySimulation(i, 2, j) = FFTDataArray(3, j)
            Next

            ' The largest Hzamp of the three channels becomes the shared spectrum scale for this
            ' file.
            If Hzamp(1) > Hzamp(2) Then
                MySimulationFFTAmplitude(i) = Hzamp(1)
            Else
                MySimulationFFTAmplitude(i) = Hzamp(2)
            End If
            If Hzamp(3) > MySimulationFFTAmplitude(i) Then MySimulationFFTAmplitude(i) = Hzamp(3)
            MySimulationFFTHz(i, 0) = Hzmax(1)
            MySimulationFFTHz(i, 1) = Hzmax(2)
            MySimulationFFTHz(i, 2) = Hzmax(3)
            For j = 0 To 2
                ' A Dim inside a loop without an initializer keeps its value between passes in VB,
                ' which is why both sums are set to 0 after each ratio.
                Dim LowSum As Single
                Dim HighSum As Single
                For y = 0 To (My.Settings.ABWFilterEnd * MaxFFTDuration) / SampleRate

                    MySimulationFFT(i, j, y) = FFTAnalysis(j + 1, y)
                    ' Dividing the bin by bins-per-Hz gives its frequency; at 4 bins per Hz with a
                    ' pivot of 10, bins 0 to 40 count as low.
                    If y / (MaxFFTDuration / SampleRate) <= HLPivot Then
                        LowSum = LowSum + MySimulationFFT(i, j, y)
                    Else
                        HighSum = HighSum + MySimulationFFT(i, j, y)
                    End If
                Next
                ' High sum over low sum. If nothing falls at or below the pivot, LowSum is 0 and
                ' Single division gives Infinity or NaN rather than an exception.
                MySimulationHL(i, j) = HighSum / LowSum
                LowSum = 0
                HighSum = 0
            Next

            ' Peaks are taken from the traces after they are copied back from FFT.
            For j = 0 To UBound(MySimulation, 3)
                If Math.Abs(MySimulation(i, 0, j)) > MySimulationAmplitude(i, 0) Then MySimulationAmplitude(i, 0) = Math.Abs(MySimulation(i, 0, j))
                If Math.Abs(MySimulation(i, 1, j)) > MySimulationAmplitude(i, 1) Then MySimulationAmplitude(i, 1) = Math.Abs(MySimulation(i, 1, j))
                If Math.Abs(MySimulation(i, 2, j)) > MySimulationAmplitude(i, 2) Then MySimulationAmplitude(i, 2) = Math.Abs(MySimulation(i, 2, j))
            Next
            If MySimulationAmplitude(i, 0) > MySimulationMaximum(i) Then MySimulationMaximum(i) = MySimulationAmplitude(i, 0)
            If MySimulationAmplitude(i, 1) > MySimulationMaximum(i) Then MySimulationMaximum(i) = MySimulationAmplitude(i, 1)
            If MySimulationAmplitude(i, 2) > MySimulationMaximum(i) Then MySimulationMaximum(i) = MySimulationAmplitude(i, 2)
        Next

    End Sub


    ''' <summary>
    ''' Replays the firings in time order, painting each hole red and rebuilding the simulation as
    ''' every firing is added, until the end or until Reset sets msg to Quit.
    ''' </summary>
    Private Sub ButtonAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnimate.Click
        Dim i, j As Integer
        AutoAnimate = True
        ' Clears msg first so a Quit left over from an earlier Reset does not stop this run at
        ' once.
        msg = ""
        Dim MyPicture As System.Drawing.Image = PictureBoxHoles.Image
        Dim g As Graphics = Graphics.FromImage(MyPicture)
        ' Steps through every integer time up to MaxTime and scans all firings at each step, so
        ' the cost grows with MaxTime times the number of holes. Only whole-number times are
        ' matched.
        For j = 0 To MaxTime
            For i = 0 To UBound(MyTiming)
                If MyTiming(i) = j Then
                    NumericUpDownTiming.Value = MyTiming(i)
                    g.FillEllipse(Brushes.Red, HoleX(SortIndex(i)), HoleY(SortIndex(i)), 10, 10)
                    PictureBoxHoles.Image = MyPicture
                    ' i is a sorted position, so the sum includes firings 0 through i.
                    DoSimulations(i)
                    DrawSimulation()
                    PictureBoxHoles.Image = MyPicture
                    ' Lets a Reset click run here. Reset sets msg to Quit and redraws the holes
                    ' inside this call, so the loop then exits without writing the old bitmap
                    ' back.
                    My.Application.DoEvents()
                    If msg = "Quit" Then Exit For
                End If
            Next
            If msg = "Quit" Then
                msg = ""
                Exit For
            End If
        Next
        g.Dispose()
        AutoAnimate = False
    End Sub

    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        ' If an animation is running, the loop sees Quit after its DoEvents call. Setting the
        ' value to 0 below is ignored while AutoAnimate is still True. Otherwise, if the value was
        ' not already 0, ValueChanged repaints for time 0.
        msg = "Quit"
        DrawHoles()
        NumericUpDownTiming.Value = 0

    End Sub

    Private Sub NumericUpDownTiming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownTiming.Click
        ' Any click on the control turns ValueChanged handling back on, even while an animation is
        ' running.
        AutoAnimate = False
    End Sub

    ''' <summary>
    ''' Shows the state at the chosen time: holes fired at or before it are red, later ones are
    ''' white, and the simulation covers the firings up to it.
    ''' </summary>
    Private Sub NumericUpDownTiming_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownTiming.ValueChanged
        Dim x As Integer
        Dim DataFound As Boolean
        Dim MyPicture As Image
        Dim g As Graphics
        Dim LastTime As Integer

        If AutoAnimate = True Then Exit Sub
        MyPicture = PictureBoxHoles.Image
        g = Graphics.FromImage(MyPicture)

        ' Ends as the sorted position of the last firing at or before the chosen time, or -1 if
        ' there is none.
        LastTime = -1
        For x = 0 To UBound(MyTiming)
            If MyTiming(x) = NumericUpDownTiming.Value Then
                DataFound = True
                ' This assigns the value it already has, so ValueChanged is not raised again.
                NumericUpDownTiming.Value = MyTiming(x)
                If HoleX(SortIndex(x)) > 0 And HoleY(SortIndex(x)) > 0 Then g.FillEllipse(Brushes.Red, HoleX(SortIndex(x)), HoleY(SortIndex(x)), 10, 10)
                PictureBoxHoles.Image = MyPicture
                LastTime = LastTime + 1
                ' When several firings share the chosen time, this runs once for each with a
                ' growing LastTime; the last run includes them all.
                DoSimulations(LastTime)
                DrawSimulation()
            ElseIf MyTiming(x) < NumericUpDownTiming.Value Then
                LastTime = LastTime + 1
                If HoleX(SortIndex(x)) > 0 And HoleY(SortIndex(x)) > 0 Then g.FillEllipse(Brushes.Red, HoleX(SortIndex(x)), HoleY(SortIndex(x)), 10, 10)
            ElseIf MyTiming(x) > NumericUpDownTiming.Value Then
                g.FillEllipse(Brushes.White, HoleX(SortIndex(x)), HoleY(SortIndex(x)), 10, 10)
            End If
            PictureBoxHoles.Image = MyPicture
        Next
        ' With no firing exactly at the chosen time, the firings before it are simulated. With
        ' none before it, LastTime stays -1, and DoSimulations still adds firing 0.
        If DataFound = False Then
            DoSimulations(LastTime)
            DrawSimulation()
            PictureBoxHoles.Image = MyPicture
        End If
        g.Dispose()
    End Sub

    Private Sub Animation_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Redraws all three pictures at the new size. DrawHoles already calls DrawSimulation, so
        ' the simulation is drawn twice. The hole marks and the simulation go back to the first
        ' firing only.
        DrawHoles()
        DrawSignature()
        DrawSimulation()
    End Sub
End Class
