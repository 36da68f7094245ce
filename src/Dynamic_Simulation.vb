' Form that shows, prints and exports simulated waveforms and their spectra for each signature
' path, using arrays and settings shared with the rest of the program. Load sets up the controls
' and page margins, and a one-shot timer then marks the form loaded. BackgroundWorker1 computes
' the simulations off the UI thread, and RunWorkerCompleted renders them into PictureBox1 through
' DrawSimulations. That same routine draws the printed page, the print preview and exported image
' files, so a layout change affects all three. The spinner, text box and Apply handlers rebuild
' SignatureHolesperRow from the grid, store the delays in My.Settings and rerun the worker; each
' of them refuses to start while the worker is busy.
Imports Microsoft.Office.Interop
Imports System.ComponentModel
Imports System.IO
Imports System.Management

Public Class Dynamic_Simulation

    Dim PanelOffset As Point
    Dim PrintToImage As Boolean = False
    ''' <summary>
    ''' Stays False until the first Timer1 tick. The spinner handlers exit while it is False, so the
    ''' values Load writes into the spinners do not start a simulation run.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    Dim SelectedAnalysis As Integer = 0
    ''' <summary>
    ''' Largest SimulationMaximum over all signature paths from the last completed run.
    ''' DrawSimulations divides every time-trace sample by it, so all paths share one vertical
    ''' scale.
    ''' </summary>
    Dim MaximumAmplitude As Single
    ''' <summary>
    ''' ImageType is set from the clicked image menu item in ToolStripMenuImages_Click before an
    ''' export is saved.
    ''' </summary>
    Public ImageType As Drawing.Imaging.ImageFormat, ImagePath As String
    ''' <summary>
    ''' Shared by printing, preview, page setup and image export; its DefaultPageSettings supply the
    ''' page size and margins that each of them lays out against.
    ''' </summary>
    Private WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' Timer1 is started from Activated rather than from Load, so the first tick, which sets
    ''' FormLoaded and may start the worker, comes after the form is active. Once FormLoaded is
    ''' True, later activations do nothing.
    ''' </summary>
    Private Sub Dynamic_Simulation_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FormLoaded = False Then Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Re-enables the ribbon commands that Load and the import-mode branch disabled, then persists
    ''' all My.Settings changes made while the form was open.
    ''' </summary>
    Private Sub Dynamic_Simulation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With MainForm
            .RRBABWAdvanced.Enabled = True
            .RRBEvaluateDelays.Enabled = True
            .RRBImportABWFile.Enabled = True
            .RRBImportTiming.Enabled = True
            .RRBSelectSignatures.Enabled = True
            .RRBDynamicSimulation.Enabled = True
        End With
        My.Settings.Save()
    End Sub

    Private Sub Dynamic_Simulation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        ' Margins and orientation come from the ReportMargin* and ReportLandscape settings.
        ' OriginAtMargins puts the Graphics origin at the top-left margin corner, which PrintPage
        ' relies on when it passes zero offsets to DrawSimulations.
        With docToPrint
            .OriginAtMargins = True
            With .DefaultPageSettings
                .Margins.Left = My.Settings.ReportMarginLeft
                .Margins.Right = My.Settings.ReportMarginRight
                .Margins.Bottom = My.Settings.ReportMarginBottom
                .Margins.Top = My.Settings.ReportMarginTop
                .Landscape = My.Settings.ReportLandscape
            End With
        End With

        ' These ribbon commands stay disabled until FormClosed turns them back on.
        With MainForm
            .RRBABWAdvanced.Enabled = False
            .RRBEvaluateDelays.Enabled = False
            .RRBSelectSignatures.Enabled = False
        End With

        ' In the two import modes the row, deck and hole controls are locked. Import mode disables
        ' RRBImportABWFile, ABW File mode disables RRBImportTiming, and any other mode disables
        ' both.
        If SimulationType = "Import" Or SimulationType = "ABW File" Then
            Me.Text = "Simulations From Imported Values"
            TextBoxRows.Enabled = False
            TextBoxDecks.Enabled = False
            NumericUpDownHoles.Enabled = False
            NumericUpDownRows.Enabled = False
            NumericUpDownDecks.Enabled = False
            If SimulationType = "Import" Then MainForm.RRBImportABWFile.Enabled = False
            If SimulationType = "ABW File" Then MainForm.RRBImportTiming.Enabled = False
        Else
            MainForm.RRBImportABWFile.Enabled = False
            MainForm.RRBImportTiming.Enabled = False
        End If

        ' At least one row is enforced. A single row or zero decks disables the matching delay
        ' spinner, mirroring the checks in the text box KeyPress handlers.
        If My.Settings.SignatureRows < 1 Then My.Settings.SignatureRows = 1
        TextBoxRows.Text = My.Settings.SignatureRows
        TextBoxDecks.Text = My.Settings.SignatureDecks
        If My.Settings.SignatureRows <= 1 Then NumericUpDownRows.Enabled = False
        If My.Settings.SignatureDecks = 0 Then NumericUpDownDecks.Enabled = False
        ' Comparing a numeric setting with Nothing tests for zero, so a stored delay of 0 is
        ' replaced by 25 for holes and 67 for rows; the deck start delay gets no such default.
        If My.Settings.SignatureHoleDelayStart = Nothing Then My.Settings.SignatureHoleDelayStart = 25
        If My.Settings.SignatureRowDelayStart = Nothing Then My.Settings.SignatureRowDelayStart = 67
        ' End values are forced equal to Start and resolutions to 1, so each stored delay
        ' describes a single value, the one loaded into its spinner below.
        My.Settings.SignatureHoleDelayEnd = My.Settings.SignatureHoleDelayStart
        My.Settings.SignatureRowDelayEnd = My.Settings.SignatureRowDelayStart
        My.Settings.SignatureDeckDelayEnd = My.Settings.SignatureDeckDelayStart
        My.Settings.SignatureHoleDelayResolution = 1
        My.Settings.SignatureRowDelayResolution = 1
        My.Settings.SignatureDeckResolution = 1
        ' Setting Value raises ValueChanged, but FormLoaded is still False, so those handlers exit
        ' without starting a run.
        NumericUpDownHoles.Value = My.Settings.SignatureHoleDelayStart
        NumericUpDownRows.Value = My.Settings.SignatureRowDelayStart
        NumericUpDownDecks.Value = My.Settings.SignatureDeckDelayStart
        ' Moves the spinners to the top of the z-order so overlapping controls cannot hide them.
        NumericUpDownHoles.BringToFront()
        NumericUpDownRows.BringToFront()
        NumericUpDownDecks.BringToFront()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this a one-shot per form instance. In the import modes a
        ' run starts at once; otherwise the first run waits for Apply, a spinner change or Enter
        ' in a text box.
        Timer1.Enabled = False
        FormLoaded = True
        If SimulationType = "Import" Or SimulationType = "ABW File" Then BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Draws the whole report into g: a centred heading, then one band per signature path holding
    ''' three time traces (radial, vertical, transverse) and three matching spectra, then axis
    ''' labels along the bottom. Coordinates lie within a PrintAreaWidth by PrintAreaHeight area,
    ''' offset by marginLeft and marginTop. It reads MaximumAmplitude and the shared Simulation and
    ''' SimulationFFT arrays, so it must run after a completed worker run. It is called from
    ''' RunWorkerCompleted, PrintPage and the image export.
    ''' </summary>
    Private Sub DrawSimulations(ByVal e As Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal PrintAreaHeight As Integer, ByVal PrintAreaWidth As Integer, ByVal marginLeft As Integer, ByVal marginTop As Integer, ByVal DoLogo As Boolean)
        Dim i As Integer, dX As Integer, dY As Integer, YOrigin As Integer, dW As Integer, sPace As Integer
        Dim n As Integer, y As Integer, sFont As Font, MyPen As New Pen(Color.Black), k As Integer, m As Integer, MyPoint, MyPointPrevious As Point
        Dim PrintPoint As Point, TracePoint As Point, sLabel As String, MyFlag As Boolean, sFormat As StringFormat, q As Integer, l As Single
        Me.Cursor = Cursors.WaitCursor
        ' During preview the printer's hard margins are added to the offsets, shifting the drawing
        ' by the unprintable border. Under the StandardPrintController set by ButtonPrint,
        ' IsPreview is False, so printed pages skip this shift.
        If docToPrint.PrintController.IsPreview = True Then
            marginLeft = marginLeft + docToPrint.DefaultPageSettings.HardMarginX
            marginTop = marginTop + docToPrint.DefaultPageSettings.HardMarginY
        End If
        ' dW is half the area width and serves as the centre line for the heading text.
        dW = PrintAreaWidth / 2
        PrintPoint = New Point(marginLeft + dW, marginTop) 'Heading
        sFormat = New StringFormat()
        sFormat.Alignment = StringAlignment.Center
        sFont = New Font("Arial", 8, FontStyle.Regular)
        sLabel = ""
        g.DrawString(RecordHeadings, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
        PrintPoint.Y = PrintPoint.Y + g.MeasureString(RecordHeadings, sFont).Height
        PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
        ' The second heading line depends on the mode; in manual mode it lists the holes per row,
        ' the decks and the three delays from settings.
        If SimulationType = "Import" Then
            g.DrawString("Simulation Graphs Based on Imported Values From " & ImportFile, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
            PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
            If UseAdvanced = True Then g.DrawString("Advanced Signature Parameters - Load: " & SignatureLoad & ", Confinement Index: " & SignatureConfinement & ", Decay Rate: " & Math.Abs(SignatureDecayRate) & ", Propagation Velocity: " & SignatureVelocity, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
        ElseIf SimulationType = "ABW File" Then
            g.DrawString("Simulation Graphs Based on Compu-Blast Timing File " & ImportFile, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
            PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
            If UseAdvanced = True Then g.DrawString("Advanced Signature Parameters - Load: " & SignatureLoad & ", Confinement Index: " & SignatureConfinement & ", Decay Rate: " & Math.Abs(SignatureDecayRate) & ", Propagation Velocity: " & SignatureVelocity, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
        Else
            g.DrawString("Simulation Graphs", sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
            PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
            sLabel = ""
            ' Example: SignatureHolesperRow = {10, 12} with 2 decks gives "Row 1: 10 Holes   Row
            ' 2: 12 Holes   Decks: 2".
            For n = 0 To SignatureHolesperRow.GetUpperBound(0) 'Display Rows/Holes Per Row
                sLabel &= "Row " & n + 1 & ": " & SignatureHolesperRow(n) & " Holes   "
            Next n
            If My.Settings.SignatureDecks > 0 Then sLabel &= "Decks: " & My.Settings.SignatureDecks
            g.DrawString(sLabel, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
            PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
            g.DrawString("Hole Delay: " & My.Settings.SignatureHoleDelayStart & ", Row Delay: " & My.Settings.SignatureRowDelayStart & ", Deck Delay: " & My.Settings.SignatureDeckDelayStart, sFont, Brushes.Black, PrintPoint.X, PrintPoint.Y, sFormat)
        End If
        y = 2 * g.MeasureString("I", sFont).Height
        PrintPoint.X = marginLeft
        ' The width is split into six equal columns: three time traces, then three spectra. sPace
        ' is the width of each plot, a little less than a column so neighbouring plots keep a gap.
        ' With a width of 740, dX = 123 and sPace = 100.
        dX = PrintAreaWidth / 6
        sPace = PrintAreaWidth / 7.4 'Spacing between images
        i = 0
        sFont = New Font("Arial", 8, FontStyle.Regular)
        PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
        sFormat.Alignment = StringAlignment.Center
        PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
        ' The axis captions sit one text line above the bottom of the area, centred about a
        ' quarter and three quarters of the way across when marginLeft is 0.
        g.DrawString("Time in Seconds", sFont, Brushes.Black, (marginLeft + dW) / 2, PrintAreaHeight - g.MeasureString("I", sFont).Height, sFormat)
        g.DrawString("Frequency in Hz", sFont, Brushes.Black, (dW + marginLeft + PrintAreaWidth) / 2, PrintAreaHeight - g.MeasureString("I", sFont).Height, sFormat)
        ' dY is the band height per signature path: the space left below the headings, less five
        ' text lines, split evenly. Example: height 1000, headings ending at 100 and text height
        ' 12 give (1000 − 60 − 100) / 4 = 210 for 4 paths.
        dY = (PrintAreaHeight - 5 * g.MeasureString("I", sFont).Height - PrintPoint.Y) / (SignaturePath.GetUpperBound(0) + 1)
        For q = 0 To UBound(SignaturePath)
            k = q
            ' A path whose spectrum amplitude is not positive is left blank but still takes its
            ' band, and this test also keeps the spectrum scaling below from dividing by zero.
            If SimulationFFTAmplitude(k, 1) > 0 Then
                sFormat.Alignment = StringAlignment.Center
                ' The band title is the signature file name. With advanced parameters, the path's
                ' coordinates and distance are drawn left-aligned on the same line.
                g.DrawString(My.Computer.FileSystem.GetName((SignaturePath(q))), sFont, Brushes.Black, marginLeft + dW, PrintPoint.Y, sFormat)
                If UseAdvanced = True Then
                    sFormat.Alignment = StringAlignment.Near
                    g.DrawString("Coordinates: " & SignatureNorth(q) & "N " & SignatureEast(q) & "E, Distance: " & SignatureDistance(q), sFont, Brushes.Black, marginLeft, PrintPoint.Y, sFormat)
                End If
                PrintPoint.Y = PrintPoint.Y + g.MeasureString("I", sFont).Height
                ' The components use n = 0, 1, 2 throughout the Simulation arrays, and each takes
                ' its pen colour from settings; i moves one column to the right per component.
                For n = 0 To 2
                    If n = 0 Then
                        g.DrawString("Radial", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y, sFormat)
                        g.DrawString(Format(SimulationAmplitude(k, 1, n), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y + g.MeasureString("I", sFont).Height, sFormat)
                        MyPen = New Pen(My.Settings.ColorRadial)
                    ElseIf n = 1 Then
                        g.DrawString("Vertical", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y, sFormat)
                        g.DrawString(Format(SimulationAmplitude(k, 1, n), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y + g.MeasureString("I", sFont).Height, sFormat)
                        MyPen = New Pen(My.Settings.ColorVertical)
                    ElseIf n = 2 Then
                        g.DrawString("Transverse", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y, sFormat)
                        g.DrawString(Format(SimulationAmplitude(k, 1, n), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y + g.MeasureString("I", sFont).Height, sFormat)
                        MyPen = New Pen(My.Settings.ColorTransverse)
                    End If

                    ' YOrigin is the zero line of the trace, half a band below the labels.
                    y = PrintPoint.Y + g.MeasureString("I", sFont).Height
                    YOrigin = dY / 2 + y
                    MyPoint = New Point(marginLeft + i, YOrigin)
                    MyFlag = True
                    ' PreviousLevel starts at 999, so the first sample counts as a level change
                    ' unless it equals 999 exactly.
                    Dim PreviousLevel As Single = 999
                    ' DoEvents keeps the form responsive while long traces are drawn. While a
                    ' level repeats, only the horizontal line at the held level is extended.
                    For m = 0 To UBound(Simulation, 4) 'Traces
                        My.Application.DoEvents()
                        ' x spreads the samples across sPace; with UBound 1024 and sPace 100,
                        ' sample 512 lands 50 units right of the column start.
                        TracePoint.X = marginLeft + i + m / UBound(Simulation, 4) * sPace
                        If Not Simulation(k, 1, n, m) = PreviousLevel Then
                            MyFlag = True
                            ' A sample equal to MaximumAmplitude is offset by half the band less
                            ' one text line; with dY 210 and text height 12 that is 93 units. The
                            ' offset is added to YOrigin, and page y grows downwards.
                            TracePoint.Y = YOrigin + Simulation(k, 1, n, m) / MaximumAmplitude * (dY / 2 - g.MeasureString("I", sFont).Height)
                            PreviousLevel = Simulation(k, 1, n, m)
                        Else
                            If Simulation(k, 1, n, m) = PreviousLevel Then MyFlag = False
                        End If

                        If MyFlag = True Then
                            ' A sample whose magnitude exceeds MaximumAmplitude skips the step
                            ' update, so MyPoint keeps its old position.
                            If Math.Abs(Simulation(k, 1, n, m)) / MaximumAmplitude <= 1 Then
                                ' On a level change, a horizontal segment at the old level runs to
                                ' the new x, then a vertical one runs to the new level, and
                                ' MyPoint moves to that corner.
                                g.DrawLine(MyPen, MyPoint.X, MyPoint.Y, TracePoint.X, MyPoint.Y)
                                MyPoint.X = TracePoint.X
                                g.DrawLine(MyPen, MyPoint.X, MyPoint.Y, TracePoint.X, TracePoint.Y)
                                MyPoint.Y = TracePoint.Y
                            End If
                        End If
                        g.DrawLine(MyPen, MyPoint.X, MyPoint.Y, TracePoint.X, TracePoint.Y)
                    Next m
                    i = i + dX
                Next n

                ' The spectra continue from the fourth column because i is not reset after the
                ' traces. Their labels show SimulationFFTHz and SimulationHL for each component.
                For n = 0 To 2 'FFT
                    If n = 0 Then
                        g.DrawString("Radial FFT", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y, sFormat)
                        g.DrawString(Format(SimulationFFTHz(k, 1, n), "0.00 Hz") & " (" & Format(SimulationHL(k, 1, n), "0.00 H/L") & ")", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y + g.MeasureString("I", sFont).Height, sFormat)
                        MyPen = New Pen(My.Settings.ColorRadial)
                    ElseIf n = 1 Then
                        g.DrawString("Vertical FFT", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y, sFormat)
                        g.DrawString(Format(SimulationFFTHz(k, 1, n), "0.00 Hz") & " (" & Format(SimulationHL(k, 1, n), "0.00 H/L") & ")", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y + g.MeasureString("I", sFont).Height, sFormat)
                        MyPen = New Pen(My.Settings.ColorVertical)
                    ElseIf n = 2 Then
                        g.DrawString("Transverse FFT", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y, sFormat)
                        g.DrawString(Format(SimulationFFTHz(k, 1, n), "0.00 Hz") & " (" & Format(SimulationHL(k, 1, n), "0.00 H/L") & ")", sFont, Brushes.Black, marginLeft + i + sPace / 2, PrintPoint.Y + g.MeasureString("I", sFont).Height, sFormat)
                        MyPen = New Pen(My.Settings.ColorTransverse)
                    End If

                    ' l converts hertz to spectrum bins, taking the last bin as ABWFilterEnd Hz,
                    ' and only bins inside the ABWFilterStart to ABWFilterEnd band are plotted.
                    ' Example: UBound 512 with a 2–100 Hz band gives l = 5.12 and bins 10 to 512.
                    l = UBound(SimulationFFT, 4) / My.Settings.ABWFilterEnd
                    ' Each spectrum line starts on the zero line at the left edge of its column.
                    MyPoint = New Point(marginLeft + i, YOrigin)
                    MyPointPrevious = New Point(marginLeft + i, y + YOrigin)
                    For m = My.Settings.ABWFilterStart * l To My.Settings.ABWFilterEnd * l
                        ' x maps the first bin of the band to the column start and the last to
                        ' sPace. y is scaled by this path's own SimulationFFTAmplitude and
                        ' subtracted from YOrigin, so peaks rise upward to half the band less a
                        ' text line.
                        MyPointPrevious.X = marginLeft + i + (m - My.Settings.ABWFilterStart * l) / (My.Settings.ABWFilterEnd * l - My.Settings.ABWFilterStart * l) * sPace
                        MyPointPrevious.Y = YOrigin - SimulationFFT(k, 1, n, m) / SimulationFFTAmplitude(k, 1) * (dY / 2 - g.MeasureString("I", sFont).Height)
                        g.DrawLine(MyPen, MyPoint.X, MyPoint.Y, MyPointPrevious.X, MyPointPrevious.Y)
                        MyPoint = MyPointPrevious
                    Next m
                    i = i + dX
                Next n
            End If
            ' The columns restart for the next band, and the label row moves down by one band.
            i = 0
            YOrigin = YOrigin + dY
            PrintPoint.Y = PrintPoint.Y + dY
        Next q
        ' The bottom axis row sits two text lines above the bottom of the area. Each time column
        ' is labelled with the window limits from ShowSignatures' text boxes, and each spectrum
        ' column with the filter band limits. The lines use the pen last assigned above, which is
        ' black if no band was drawn.
        dY = PrintAreaHeight - 2 * g.MeasureString("I", sFont).Height
        m = 0
        For q = 0 To 2
            g.DrawString(ShowSignatures.WaveformTextBoxWindowFrom.Text, sFont, Brushes.Black, marginLeft + q * dX, dY, sFormat)
            g.DrawString(ShowSignatures.WaveformTextBoxWindowTo.Text, sFont, Brushes.Black, marginLeft + q * dX + sPace, dY, sFormat)
            g.DrawLine(MyPen, marginLeft + q * dX, dY, marginLeft + q * dX + sPace, dY)
            g.DrawString(My.Settings.ABWFilterStart, sFont, Brushes.Black, marginLeft + (q + 3) * dX, dY, sFormat)
            g.DrawString(My.Settings.ABWFilterEnd, sFont, Brushes.Black, marginLeft + (q + 3) * dX + sPace, dY, sFormat)
            g.DrawLine(MyPen, marginLeft + (q + 3) * dX, dY, marginLeft + (q + 3) * dX + sPace, dY)
        Next q
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Manual mode hands off to ProcessTiming. The import modes scan row
    ''' 1 of Timing for the latest time and pass it to ProcessSimulations; MaxTime starts at 0, so
    ''' negative times never raise it. Example: times 0, 25 and 50 give 50, or 100 when advanced
    ''' parameters with a positive velocity are in use.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim MaxTime As Integer
        ' Status is shared state; RunWorkerCompleted reads it back to tell a cancelled run from a
        ' finished one.
        Status = "Threading"
        Dim WaitToPerform As BackgroundWorker = CType(sender, BackgroundWorker)
        If SimulationType <> "Import" And SimulationType <> "ABW File" Then
            ProcessTiming(WaitToPerform, e)
        Else
            For i = 0 To UBound(Timing, 2)
                If Timing(1, i) > MaxTime Then MaxTime = Timing(1, i)
            Next i
            If UseAdvanced = True And SignatureVelocity > 0 Then MaxTime = MaxTime * 2
            ProcessSimulations(MaxTime, WaitToPerform, e)
        End If
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread once DoWork ends, whether it failed, was cancelled or finished.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim Q As Integer, ImageGraphics As Graphics
        If Not (e.Error Is Nothing) Then
            ' e.Error carries any exception thrown inside DoWork, including from ProcessTiming or
            ' ProcessSimulations; it is only shown, and nothing is redrawn.
            MessageBox.Show(e.Error.Message)
        ElseIf Status = "Canceled" Then
            Me.Cursor = Cursors.Default
            Status = ""
        Else
            ProgressDialog.Close()
            ' MaximumAmplitude is recomputed over all paths before any drawing because
            ' DrawSimulations divides by it; printing and image export reuse this value later.
            MaximumAmplitude = 0
            For Q = 0 To UBound(SignaturePath)
                If SimulationMaximum(Q) > MaximumAmplitude Then MaximumAmplitude = SimulationMaximum(Q)
            Next
            Try
                ' The run is rendered into a fresh bitmap the size of PictureBox1, with a 10-unit
                ' left offset. If drawing throws, the message is shown and PictureBox1 keeps its
                ' previous image.
                MyImage = New Bitmap(PictureBox1.Width, PictureBox1.Height)
                ImageGraphics = Graphics.FromImage(MyImage)
                ImageGraphics.Clear(Color.White)
                DrawSimulations(Nothing, ImageGraphics, PictureBox1.Height, PictureBox1.Width, 10, 0, False)
                PictureBox1.Image = MyImage
                ImageGraphics.Dispose()
            Catch exp As Exception
                MsgBox(exp.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The page area is in hundredths of an inch: paper size less margins, with paper width and
    ''' height swapped for landscape. Example: Letter 850 × 1100 with 100 margins gives 650 wide ×
    ''' 900 high in portrait, or 900 × 650 in landscape. The offsets are 0 because OriginAtMargins
    ''' already places the origin at the margin.
    ''' </summary>
    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim PrintAreaHeight As Integer, PrintAreaWidth As Integer
        With docToPrint.DefaultPageSettings
            If Not .Landscape Then
                PrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            Else
                PrintAreaWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                PrintAreaHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
            End If
        End With
        DrawSimulations(e, e.Graphics, PrintAreaHeight, PrintAreaWidth, 0, 0, True)
    End Sub

    ''' <summary>
    ''' A hole delay change re-reads the grid, stores the new delay as both start and end, and
    ''' reruns the simulation.
    ''' </summary>
    Private Sub NumericUpDownHoles_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownHoles.ValueChanged
        ' Nothing happens until the form has loaded or while a run is in progress, because
        ' RunWorkerAsync throws if the worker is already busy.
        If Not FormLoaded Then Exit Sub
        If BackgroundWorker1.IsBusy Then Exit Sub

        If DataGridView1.RowCount = 0 Then
            MsgBox("There are no rows entered in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Integer
        Try
            ' SignatureHolesperRow is resized to the grid's row count before checking, so an exit
            ' for a row under 2 holes leaves it at that size but only partly filled. A cell that
            ' cannot be compared as a number throws, and the Catch reports it.
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            i = 0
            For Each r As DataGridViewRow In DataGridView1.Rows
                If r.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(i) = r.Cells(1).Value
                i = i + 1
            Next r
        Catch exp As Exception
            MsgBox(exp.Message & vbCrLf & vbCrLf & "Check the data in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        My.Settings.SignatureHoleDelayStart = NumericUpDownHoles.Value
        My.Settings.SignatureHoleDelayEnd = NumericUpDownHoles.Value
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Same grid check as the hole spinner, after which the row delay is stored as both start and
    ''' end and a run starts.
    ''' </summary>
    Private Sub NumericUpDownRows_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRows.ValueChanged
        If Not FormLoaded Then Exit Sub
        If BackgroundWorker1.IsBusy Then Exit Sub

        If DataGridView1.RowCount = 0 Then
            MsgBox("There are no rows entered in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Integer
        Try
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            i = 0
            For Each r As DataGridViewRow In DataGridView1.Rows
                If r.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(i) = r.Cells(1).Value
                i = i + 1
            Next r

        Catch exp As Exception
            MsgBox(exp.Message & vbCrLf & vbCrLf & "Check the data in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        My.Settings.SignatureRowDelayStart = NumericUpDownRows.Value
        My.Settings.SignatureRowDelayEnd = NumericUpDownRows.Value
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Same grid check as the hole spinner, after which the deck delay is stored as both start and
    ''' end and a run starts.
    ''' </summary>
    Private Sub NumericUpDownDecks_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownDecks.ValueChanged
        If Not FormLoaded Then Exit Sub
        If BackgroundWorker1.IsBusy Then Exit Sub

        If DataGridView1.RowCount = 0 Then
            MsgBox("There are no rows entered in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Integer
        Try
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            i = 0
            For Each r As DataGridViewRow In DataGridView1.Rows
                If r.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(i) = r.Cells(1).Value
                i = i + 1
            Next r
        Catch exp As Exception
            MsgBox(exp.Message & vbCrLf & vbCrLf & "Check the data in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        My.Settings.SignatureDeckDelayStart = NumericUpDownDecks.Value
        My.Settings.SignatureDeckDelayEnd = NumericUpDownDecks.Value
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Acts only on Enter or character code 11. After the grid check, the text must be a whole
    ''' number of at least 1, and one row disables the row-delay spinner as Load does. The grid rows
    ''' are not resized here; ButtonApply does that.
    ''' </summary>
    Private Sub TextBoxRows_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxRows.KeyPress
        If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Return) And e.KeyChar <> Microsoft.VisualBasic.ChrW(11) Then Exit Sub
        If BackgroundWorker1.IsBusy Then Exit Sub

        If DataGridView1.RowCount = 0 Then
            MsgBox("There are no rows entered in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Integer
        Try
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            i = 0
            For Each r As DataGridViewRow In DataGridView1.Rows
                If r.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(i) = r.Cells(1).Value
                i = i + 1
            Next r
        Catch exp As Exception
            MsgBox(exp.Message & vbCrLf & vbCrLf & "Check the data in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' sender is the text box that raised the event, read late-bound.
        If Not IsNumeric(sender.text) Then
            MsgBox("The number of rows must be a numeric value > 0.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(sender.text) < 1 Then
            MsgBox("The number of rows must be a numeric value > 0.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(sender.text) = 1 Then
            NumericUpDownRows.Enabled = False
        Else
            NumericUpDownRows.Enabled = True
        End If

        My.Settings.SignatureRows = CInt(TextBoxRows.Text)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Acts only on Enter. Decks may be 0, which disables the deck-delay spinner as in Load.
    ''' </summary>
    Private Sub TextBoxDecks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxDecks.KeyPress
        If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Return) Then Exit Sub
        If BackgroundWorker1.IsBusy Then Exit Sub

        If DataGridView1.RowCount = 0 Then
            MsgBox("There are no rows entered in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Integer
        Try
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            i = 0
            For Each r As DataGridViewRow In DataGridView1.Rows
                If r.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(i) = r.Cells(1).Value
                i = i + 1
            Next r
        Catch exp As Exception
            MsgBox(exp.Message & vbCrLf & vbCrLf & "Check the data in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        If Not IsNumeric(sender.text) Then
            MsgBox("The number of decks must be a numeric value >= 0.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(sender.text) < 0 Then
            MsgBox("The number of decks must be a numeric value >= 0.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(sender.text) = 0 Then
            NumericUpDownDecks.Enabled = False
        Else
            NumericUpDownDecks.Enabled = True
        End If
        My.Settings.SignatureDecks = CInt(TextBoxDecks.Text)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' A StandardPrintController prints without a status dialog and reports IsPreview False, so
    ''' DrawSimulations skips the preview hard-margin shift.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then docToPrint.PrintController = New Printing.StandardPrintController : docToPrint.Print()
    End Sub

    Private Sub ButtonAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAnimate.Click
        Animation.ShowDialog()
    End Sub

    ''' <summary>
    ''' For each signature path, offers a save dialog in turn. When the user confirms, it writes a
    ''' text record of that path's simulation: headings, event and trigger fields, the peak
    ''' amplitude and frequency of each component, then one line per component per sample plus their
    ''' vector sum. The text is handed to Encrypt with the chosen file name.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        Dim sText As String, i As Integer, j As Integer
        For i = 0 To UBound(SignaturePath)
            With SaveFileDialog1
                .AddExtension = True
                .CheckPathExists = True
                .DefaultExt = "dtsx"
                ' The default name drops the last three characters of the signature file name and
                ' appends dtsx, so path01.abc becomes path01.dtsx.
                .FileName = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(i)), Len(My.Computer.FileSystem.GetName(SignaturePath(i))) - 3) & "dtsx"
                .Filter = "Alpha-Blast Simulations|*.dtsx"
                .OverwritePrompt = True
                .Title = "Save Simulation (Signature: " & My.Computer.FileSystem.GetName(SignaturePath(i))
            End With
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                sText = ""
                ' Decompression runs before the header fields below (RecordHeadings, EventNumber,
                ' RecordDate and the trigger fields) are read into the text.
                Decompression(SignaturePath(i), True)

                sText &= RecordHeadings & vbCrLf
                sText &= "End Headings" & vbCrLf
                sText &= EventNumber & vbCrLf
                sText &= Format(RecordDate, "short date") & vbCrLf
                sText &= Format(RecordDate, "HH:mm") & vbCrLf
                sText &= Format(SimulationAmplitude(i, 1, 0), My.Settings.UnitsFormat) & vbCrLf
                sText &= Format(GetSimulationFrequencies(i, 0), "0.0") & vbCrLf
                sText &= Format(SimulationAmplitude(i, 1, 1), My.Settings.UnitsFormat) & vbCrLf
                sText &= Format(GetSimulationFrequencies(i, 1), "0.0") & vbCrLf
                sText &= Format(SimulationAmplitude(i, 1, 2), My.Settings.UnitsFormat) & vbCrLf
                sText &= Format(GetSimulationFrequencies(i, 2), "0.0") & vbCrLf
                ' The sample count written is the upper bound of the fourth dimension; the loop
                ' below writes samples 1 to that bound and skips sample 0.
                sText &= UBound(Simulation, 4) & vbCrLf

                sText &= CInt(AirTrig) & vbCrLf
                sText &= SeisTrig & vbCrLf
                sText &= Voltage & vbCrLf
                sText &= SN & vbCrLf
                sText &= 1024 & vbCrLf     'Make 1024 for all, because not sure as to exact number of samples

                For j = 1 To UBound(Simulation, 4)
                    sText = sText & Format(Simulation(i, 1, 0, j), My.Settings.UnitsFormat) & vbCrLf
                    sText = sText & Format(Simulation(i, 1, 1, j), My.Settings.UnitsFormat) & vbCrLf
                    sText = sText & Format(Simulation(i, 1, 2, j), My.Settings.UnitsFormat) & vbCrLf
                    ' The fourth line is the vector sum of the three components, so values 3, 4
                    ' and 0 give 5.
                    sText = sText & Format(Math.Sqrt((Simulation(i, 1, 0, j) ^ 2) + (Simulation(i, 1, 1, j) ^ 2) + (Simulation(i, 1, 2, j) ^ 2)), My.Settings.UnitsFormat) & vbCrLf
                Next j

                Encrypt(sText, SaveFileDialog1.FileName)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Estimates a dominant frequency from the trace. It finds the largest absolute sample, walks
    ''' left and right to the nearest sign changes, treats that span as half a period and divides
    ''' 1024 by the full period. Example: crossings at 100 and 110 give 1024 / 20 = 51.2.
    ''' </summary>
    Private Function GetSimulationFrequencies(ByVal simIndex As Integer, ByVal channelIndex As Integer)
        Dim StartPos As Integer = 0, StopPos As Integer = 0, MaxAmp As Single = 0, PeakPos As Integer = 0, i As Integer
        GetSimulationFrequencies = 0
        For i = 1 To Simulation.GetUpperBound(3)
            If Math.Abs(Simulation(simIndex, 1, channelIndex, i)) > MaxAmp Then 'Find the peak
                MaxAmp = Math.Abs(Simulation(simIndex, 1, channelIndex, i))
                PeakPos = i
            End If
        Next i
        ' Math.Sign returns 0 for a zero sample, so a zero beside a non-zero sample counts as a
        ' crossing. The walk stops at i = 2, so its comparisons never reach sample 0.
        For i = PeakPos To 2 Step -1 ' Left Zero Crossing is in StartPos
            If Not Math.Sign(Simulation(simIndex, 1, channelIndex, i)) = Math.Sign(Simulation(simIndex, 1, channelIndex, i - 1)) Then
                StartPos = i - 1
                Exit For
            End If
        Next i
        For i = PeakPos To Simulation.GetUpperBound(3) - 1 ' Right Zero Crossing is in StopPos
            If Not Math.Sign(Simulation(simIndex, 1, channelIndex, i)) = Math.Sign(Simulation(simIndex, 1, channelIndex, i + 1)) Then
                StopPos = i
                Exit For
            End If
        Next i
        ' If neither side finds a crossing, both positions stay 0 and the result is 0; a crossing
        ' on only one side still yields a value measured from position 0.
        If Not StopPos = StartPos Then
            GetSimulationFrequencies = 1024 / (2 * (StopPos - StartPos))
        Else
            GetSimulationFrequencies = 0
        End If
    End Function

    ''' <summary>
    ''' Exports the report as an image file. It picks the format from the clicked menu item and asks
    ''' for a file name. It then draws the logo onto a page-sized bitmap, draws the simulations onto
    ''' a separate drawing-area bitmap placed at the page margins, and saves the page bitmap.
    ''' </summary>
    Private Sub ToolStripMenuImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemBitmap.Click, ToolStripMenuItemEmf.Click, ToolStripMenuItemExif.Click, ToolStripMenuItemGif.Click, ToolStripMenuItemJpeg.Click, ToolStripMenuItemPng.Click, ToolStripMenuItemTiff.Click, ToolStripMenuItemWmf.Click
        Dim SelectedImageType As ToolStripMenuItem = CType(sender, ToolStripMenuItem), sExt As String = ""
        Dim g As Graphics, NewImage As Bitmap, ImageGraphics As Graphics, iWidth, iHeight As Integer
        If SelectedImageType.Name = ToolStripMenuItemBitmap.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Bmp
            sExt = "BMP"
        ElseIf SelectedImageType.Name = ToolStripMenuItemEmf.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Emf
            sExt = "EMF"
        ElseIf SelectedImageType.Name = ToolStripMenuItemExif.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Exif
            sExt = "EXIF"
        ElseIf SelectedImageType.Name = ToolStripMenuItemGif.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Gif
            sExt = "GIF"
        ElseIf SelectedImageType.Name = ToolStripMenuItemJpeg.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Jpeg
            sExt = "JPEG"
        ElseIf SelectedImageType.Name = ToolStripMenuItemPng.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Png
            sExt = "PNG"
        ElseIf SelectedImageType.Name = ToolStripMenuItemTiff.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Tiff
            sExt = "TIFF"
        ElseIf SelectedImageType.Name = ToolStripMenuItemWmf.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Wmf
            sExt = "WMF"
        End If

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = sExt
            ' The filter offers only the chosen extension, and the dialog opens in the DataPath
            ' folder.
            .Filter = "Graphics Files|" & "*." & sExt
            .InitialDirectory = My.Settings.DataPath
            .OverwritePrompt = True
            .Title = "Save Signature Display as Image"
        End With

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            iHeight = 0
            iWidth = 0
            ' Sizes are page units times the DPI setting. The page bitmap is the paper size plus
            ' the margins, and the drawing area is the paper size less the hard margins, with
            ' width and height swapped for landscape. Example: Letter 850 × 1100, 100 margins, no
            ' hard margin and DPI 2 give a 2100 × 2600 page and a 1700 × 2200 drawing area placed
            ' at (200, 200).
            With docToPrint.DefaultPageSettings
                If Not .Landscape Then
                    iHeight = (.PaperSize.Height - .HardMarginY) * My.Settings.DPI
                    iWidth = (.PaperSize.Width - .HardMarginX) * My.Settings.DPI
                    NewImage = New Bitmap(CInt((.PaperSize.Width + .Margins.Left + .Margins.Right) * My.Settings.DPI), CInt((.PaperSize.Height + .Margins.Top + .Margins.Bottom) * My.Settings.DPI))
                Else
                    iWidth = (.PaperSize.Height - .HardMarginY) * My.Settings.DPI
                    iHeight = (.PaperSize.Width - .HardMarginX) * My.Settings.DPI
                    NewImage = New Bitmap(CInt((.PaperSize.Height + .Margins.Top + .Margins.Bottom) * My.Settings.DPI), CInt((.PaperSize.Width + .Margins.Left + .Margins.Right) * My.Settings.DPI))
                End If
            End With
            ' The resolution is DPI × 96, so DPI 2 tags both bitmaps at 192 pixels per inch.
            NewImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            g = Graphics.FromImage(NewImage)
            g.Clear(Color.White)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            ' GlobalImage is shared program state; this handler disposes it at the end.
            GlobalImage = New Bitmap(iWidth, iHeight)
            GlobalImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            ImageGraphics = Graphics.FromImage(GlobalImage)
            ImageGraphics.Clear(Color.White)
            ImageGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            ImageGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            With docToPrint.DefaultPageSettings
                ' DrawLogo gets the page graphics and DrawSimulations gets the drawing-area
                ' graphics with zero offsets; the drawing area is then copied onto the page at the
                ' top and left margins.
                DrawLogo(Nothing, g, docToPrint)
                DrawSimulations(Nothing, ImageGraphics, iHeight, iWidth, 0, 0, False)
                g.DrawImage(GlobalImage, New Point(.Margins.Left * My.Settings.DPI, .Margins.Top * My.Settings.DPI))
            End With

            ' Saves the page bitmap in the format picked above.
            If ImageType.Equals(Drawing.Imaging.ImageFormat.Bmp) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Bmp)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Emf) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Emf)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Exif) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Exif)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Gif) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Gif)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Icon) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Icon)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Jpeg) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Png) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Png)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Tiff) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Tiff)
            ElseIf ImageType.Equals(Drawing.Imaging.ImageFormat.Wmf) Then
                NewImage.Save(SaveFileDialog1.FileName, Drawing.Imaging.ImageFormat.Wmf)
            End If

            NewImage.Dispose()
            g.Dispose()
            ImageGraphics.Dispose()
            GlobalImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen page settings to docToPrint and stores the margins and orientation in the
    ''' SignatureMargin* and SignatureLandscape settings.
    ''' </summary>
    Private Sub ToolStripButtonPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPageSetup.Click
        PageSetupDialog1.Document = docToPrint
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
        If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            With PageSetupDialog1.PageSettings
                docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
                My.Settings.SignatureMarginLeft = .Margins.Left
                My.Settings.SignatureMarginRight = .Margins.Right
                My.Settings.SignatureMarginBottom = .Margins.Bottom
                My.Settings.SignatureMarginTop = .Margins.Top
                My.Settings.SignatureLandscape = .Landscape
            End With
        End If
    End Sub

    ''' <summary>
    ''' Preview runs through PrintPreviewDialog's own controller, so DrawSimulations adds the hard
    ''' margins. Any exception raised during preview is shown in a message box.
    ''' </summary>
    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Apply works in two steps. If the grid's row count differs from the Rows box, the grid is
    ''' rebuilt with numbered rows and empty hole counts, and no run starts. Once the counts match,
    ''' decks are read (a non-numeric value becomes 0), each row must hold a numeric hole count of
    ''' at least 2, and a run starts. Example: Rows 3 with a 2-row grid gives rows 1, 2 and 3 to
    ''' fill in before pressing Apply again.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If BackgroundWorker1.IsBusy Then Exit Sub

        If TextBoxRows.TextLength = 0 Then
            MsgBox("A Number of Rows value must be entered.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Not IsNumeric(TextBoxRows.Text) Then
            MsgBox("The Number of Rows value is invalid.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' The comparison converts the text to a number, which the IsNumeric check above guards.
        If Not DataGridView1.RowCount = TextBoxRows.Text Then
            My.Settings.SignatureRows = TextBoxRows.Text
            DataGridView1.Rows.Clear()
            For i = 1 To CInt(TextBoxRows.Text)
                DataGridView1.Rows.Add(i, "")
            Next i
        Else
            My.Settings.SignatureRows = CInt(TextBoxRows.Text)
            Try
                My.Settings.SignatureDecks = CInt(TextBoxDecks.Text)
            Catch exp As Exception
                My.Settings.SignatureDecks = 0
            End Try
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            Dim c As Integer = 0
            For Each r As DataGridViewRow In DataGridView1.Rows
                ' OrElse stops before the comparison when a cell is blank or non-numeric, so such
                ' cells produce the message rather than an exception.
                If Not IsNumeric(r.Cells(1).Value) OrElse r.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(c) = r.Cells(1).Value
                c = c + 1
            Next r
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub


    Private Sub ToolStripButtonHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHeadings.Click
        Headings.ShowDialog()
    End Sub
End Class
