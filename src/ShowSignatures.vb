' Displays, prints and exports a chart for each geophone that shows three-channel signature
' waveforms beside their frequency spectra, over a time window the user picks. Applying a window
' turns the seconds in the two text boxes into sample indexes and runs FFT over each geophone's
' three channels. The spectra, peaks and dominant frequencies go into shared arrays, and
' DrawSignatures then renders everything onto a bitmap in the picture box. The same DrawSignatures
' routine also serves the print page, the print preview and the image export, so it relies on a
' completed apply having filled the spectrum arrays. Activating the form starts Timer1, and its
' tick runs the apply once.
Imports Super2d3dGraphLibrary
Imports System.Drawing.Printing
Imports System.IO

Public Class ShowSignatures
    ''' <summary>
    ''' Set by SaveImageSelectType from the clicked menu item and read back in the same call to
    ''' choose the format passed to Bitmap.Save. If the sender matches none of the listed items, it
    ''' keeps its previous value.
    ''' </summary>
    Public ImageType As System.Drawing.Imaging.ImageFormat
    Public ImagePath As String
    ''' <summary>
    ''' Declared WithEvents so that doctoprint_PrintPage handles its PrintPage event. Load fills its
    ''' DefaultPageSettings from saved settings and the page setup dialog replaces them. Printing
    ''' reads them, DrawSignatures reads them for the preview hard margins, and the image export
    ''' reads them to size its bitmaps.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument

    ''' <summary>
    ''' Each activation brings the ABW ribbon tab forward and arms Timer1. The tick then runs the
    ''' apply handler once, so the chart is recomputed from the current window text whenever the
    ''' form regains focus.
    ''' </summary>
    Private Sub ShowSignatures_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW")
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Reverses the enabling done in Load, so these ribbon commands stay enabled only while this
    ''' form is open.
    ''' </summary>
    Private Sub ShowSignatures_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With MainForm
            .RRBEvaluateDelays.Enabled = False
            .RRBDynamicSimulation.Enabled = False
            .RRBImportABWFile.Enabled = False
            .RRBImportTiming.Enabled = False
            .RRBABWAdvanced.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Fills the text boxes from Signature_WindowFrom and Signature_WindowTo with one decimal. It
    ''' restores the margins and orientation saved by the page setup handler and enables the ribbon
    ''' commands that FormClosed disables. Nothing is drawn here; the first chart comes from the
    ''' Timer1 tick after activation.
    ''' </summary>
    Private Sub ShowSignatures_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Set the help file information
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath() & "\SDAV10.chm"

        'Set the values in the textboxes
        WaveformTextBoxWindowFrom.Text = Format(Signature_WindowFrom, "0.0")
        WaveformTextBoxWindowTo.Text = Format(Signature_WindowTo, "0.0")

        'Set the orientation and margins from application settings
        docToPrint.OriginAtMargins = True
        ' OriginAtMargins above moves the print Graphics origin to these margins, which is why the
        ' PrintPage handler passes zero margins to DrawSignatures.
        With docToPrint.DefaultPageSettings
            .Margins.Left = My.Settings.SignatureMarginLeft
            .Margins.Right = My.Settings.SignatureMarginRight
            .Margins.Bottom = My.Settings.SignatureMarginBottom
            .Margins.Top = My.Settings.SignatureMarginTop
            .Landscape = My.Settings.SignatureLandscape
        End With

        'enable the elements of the ribbonbar
        With MainForm
            .RRBEvaluateDelays.Enabled = True
            .RRBDynamicSimulation.Enabled = True
            .RRBImportABWFile.Enabled = True
            .RRBImportTiming.Enabled = True
            .RRBABWAdvanced.Enabled = True
        End With
    End Sub

    Private Sub ToolStripButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the window, converts it to sample indexes, computes one spectrum per geophone and
    ''' redraws the picture box. Non-numeric text makes CSng throw, and the Catch turns that into a
    ''' message. The lines after End Try run on every path except the StopProcess exit. They rewrite
    ''' the text boxes from SignatureWindow_Left and SignatureWindow_Right, so rejected input is
    ''' replaced by the last applied window.
    ''' </summary>
    Private Sub WaveformButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveformButtonApply.Click

        Try
            'Check to see that the text is a number
            If CSng(WaveformTextBoxWindowFrom.Text) < 0.0! Or CSng(WaveformTextBoxWindowFrom.Text) > CSng(WaveformTextBoxWindowTo.Text) Then
                ' The start must be non-negative and no later than the end; for example, 2.0 to
                ' 1.5 is rejected here before the end is checked.
                MsgBox("The Starting Window Time is invalid.", MsgBoxStyle.Exclamation)
                ' Exit Try skips the computation but still falls through to the cleanup after End
                ' Try.
                Exit Try
            ElseIf CSng(WaveformTextBoxWindowTo.Text) < 0.0! Or CSng(WaveformTextBoxWindowTo.Text) > MaxSampleTime Or CSng(WaveformTextBoxWindowFrom.Text) > CSng(WaveformTextBoxWindowTo.Text) Then
                ' The end is compared directly with MaxSampleTime, so that value must be in the
                ' same unit as the text box.
                MsgBox("The Ending Window Time is invalid.", MsgBoxStyle.Exclamation)
                Exit Try
            End If

            'Set the values for the waveform analysis physical parameters
            SignatureWindow_Left = CDbl(CSng(WaveformTextBoxWindowFrom.Text) * 1024)
            ' Window times become sample indexes at 1024 per second: 1.0 s to 3.5 s gives Left
            ' 1024 and Right 3584, and the rewrite after End Try divides by 1024 to get back to
            ' seconds.
            SignatureWindow_Right = CDbl(CSng(WaveformTextBoxWindowTo.Text) * 1024)
            ' Reset before the loop so that a stop flag left over from an earlier run does not
            ' abort this one; the flag is checked after each geophone.
            StopProcess = False
            'show the dialog and set up the display
            With ProgressDialog
                .TopMost = True
                .Label1.Text = "Processing New Window Time for Display"
                .ProgressBar1.Style = ProgressBarStyle.Continuous
                ' One unit per geophone; DrawSignatures calls PerformStep once for each geophone
                ' it draws.
                .ProgressBar1.Maximum = UBound(SignaturePath) + 1
                .Show(Me)
                Me.Cursor = Cursors.WaitCursor
                ' Lets the dialog and the wait cursor paint before the calculation starts.
                My.Application.DoEvents()
            End With

            'Calculate the proper FFT duration
            Dim Power As Integer = Int(Math.Log10(SignatureWindow_Right - SignatureWindow_Left) / Math.Log10(2))
            If 2 ^ Power < SignatureWindow_Right - SignatureWindow_Left Then
                FFTduration = 2 ^ (Power + 1)
            Else
                FFTduration = 2 ^ (Power)
            End If
            If FFTduration < 1024 Then FFTduration = 1024

            'Redimension the array that will hold the FFT data
            ReDim SignatureFFT(UBound(SignaturePath), 2, My.Settings.ABWFilterEnd * FFTduration / 1024)
            ' The third dimension of SignatureFFT above holds bins from zero up to ABWFilterEnd
            ' times FFTduration/1024. With ABWFilterEnd 100 and FFTduration 4096 that is 400, so a
            ' frequency in Hz maps to index Hz × 4, the same UpscaleFactor that DrawSignatures
            ' uses.
            ReDim SignatureFFTMaximum(UBound(SignaturePath))
            ReDim SignatureFFTHz(UBound(SignaturePath), 2)
            ' Rows 1 to 3 hold the three channels (row = channel + 1), matching the 1-based Hzamp,
            ' Hzmax and FFTAnalysis indexes read after FFT. The second dimension spans the window
            ' inclusively, Right - Left + 1 samples.
            ReDim FFTDataArray(3, SignatureWindow_Right - SignatureWindow_Left)

            For Geo As Integer = 0 To UBound(SignaturePath)

                'copy the data into the FFT Array
                For Channel As Integer = 0 To 2
                    For loopy As Integer = 0 To SignatureWindow_Right - SignatureWindow_Left
                        ' Reading starts at the window's left index, so element 0 of the FFT input
                        ' is the first sample of the window.
                        FFTDataArray(Channel + 1, loopy) = Signature(Geo, Channel, loopy + SignatureWindow_Left)
                    Next
                Next

                'Perform the FFT on the Array
                FFT(SignatureWindow_Right - SignatureWindow_Left)

                'Determine the largest frequency
                If Hzamp(1) > Hzamp(2) Then
                    SignatureFFTMaximum(Geo) = Hzamp(1)
                Else
                    SignatureFFTMaximum(Geo) = Hzamp(2)
                End If
                ' After this line SignatureFFTMaximum holds the largest of the three channel Hzamp
                ' values. DrawSignatures divides every spectrum point of this geophone by it, so
                ' all three FFT plots of a geophone share one vertical scale.
                If Hzamp(3) > SignatureFFTMaximum(Geo) Then SignatureFFTMaximum(Geo) = Hzamp(3)
                ' The per-channel Hzmax values become the frequency labels printed under each FFT
                ' column title.
                SignatureFFTHz(Geo, 0) = Hzmax(1)
                SignatureFFTHz(Geo, 1) = Hzmax(2)
                SignatureFFTHz(Geo, 2) = Hzmax(3)

                'Copy the data into the actual FFT array
                For Channel As Integer = 0 To 2
                    ' Copies bins from zero to the upper bound sized above out of FFTAnalysis,
                    ' again reading channel rows shifted by one.
                    For loopy As Integer = 0 To UBound(SignatureFFT, 3)
                        SignatureFFT(Geo, Channel, loopy) = FFTAnalysis(Channel + 1, loopy)
                    Next
                Next

                ' Checked only between geophones. Stopping closes the dialog and disables Timer1,
                ' then leaves through Exit Sub, so the previous picture and the text boxes stay as
                ' they were.
                If StopProcess Then
                    Me.Cursor = Cursors.Default
                    ProgressDialog.Close()
                    Timer1.Enabled = False
                    Exit Sub
                End If
            Next

            ' The chart is drawn off-screen into a bitmap the size of the picture box, with
            ' headings centered at half its width, a left margin of 10 pixels and no logo.
            MyImage = New Bitmap(PictureBox1.Width, PictureBox1.Height)
            Dim graphicsDisplay As Graphics = Graphics.FromImage(MyImage)
            graphicsDisplay.Clear(Color.White)
            Call DrawSignatures(Nothing, graphicsDisplay, PictureBox1.Height, PictureBox1.Width, PictureBox1.Width / 2, 10, 0, False)
            graphicsDisplay.Dispose()
            ' The old image is detached before it is disposed, so the picture box never holds a
            ' disposed bitmap.
            Dim OldImage As Image = PictureBox1.Image
            PictureBox1.Image = MyImage
            If OldImage IsNot Nothing Then OldImage.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ProgressDialog.Close()
            MsgBox("There was an error applying the values.  Check to ensure that the changes made are valid.", MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Cursors.Default
        ProgressDialog.Close()
        Timer1.Enabled = False

        'Make sure to display the actual window indexes from sample set back to times
        WaveformTextBoxWindowFrom.Text = Format(SignatureWindow_Left / 1024.0#, "0.0")
        WaveformTextBoxWindowTo.Text = Format(SignatureWindow_Right / 1024.0#, "0.0")

    End Sub

    ''' <summary>
    ''' Opens the page setup dialog on the shared document. On OK, the chosen settings become the
    ''' document defaults, and the margins and orientation go to My.Settings, which Load reads back
    ''' when the form next opens. Cancel leaves both unchanged.
    ''' </summary>
    Private Sub WaveformButtonPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveformButtonPageSetup.Click

        PageSetupDialog1.Document = docToPrint
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings

        Dim result As DialogResult = PageSetupDialog1.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK Then
            With PageSetupDialog1.PageSettings
                docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
                'set up the default print characteristics (page margins and paper type)
                My.Settings.SignatureMarginLeft = .Margins.Left
                My.Settings.SignatureMarginRight = .Margins.Right
                My.Settings.SignatureMarginBottom = .Margins.Bottom
                My.Settings.SignatureMarginTop = .Margins.Top
                My.Settings.SignatureLandscape = .Landscape
            End With
        End If

    End Sub

    ''' <summary>
    ''' Preview renders through the same PrintPage handler; any exception raised while previewing is
    ''' shown as a message instead of propagating.
    ''' </summary>
    Private Sub WaveformButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveformButtonPreview.Click
        'preview the frequency chart
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' StandardPrintController is set only after the dialog is accepted; it prints without its own
    ''' status dialog and reports IsPreview as False to DrawSignatures.
    ''' </summary>
    Private Sub WaveformButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveformButtonPrint.Click
        'print the waveforms

        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If

    End Sub

    ''' <summary>
    ''' Computes the printable area inside the margins and draws the chart with the logo, passing
    ''' zero margins because OriginAtMargins already places the origin at the top-left margin.
    ''' Landscape swaps the paper dimensions. Letter paper of 850 by 1100 hundredths of an inch with
    ''' margins of 100 gives 650 wide by 900 high in portrait (Center 325) and 900 by 650 in
    ''' landscape (Center 450).
    ''' </summary>
    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim PrintAreaHeight As Integer
        Dim PrintAreaWidth As Integer
        Dim Center As Integer

        With docToPrint.DefaultPageSettings
            If .Landscape = False Then       'portrait
                MyImage = New Bitmap(.PaperSize.Width, .PaperSize.Height)
                PrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                Center = PrintAreaWidth / 2
                Call DrawSignatures(e, e.Graphics, PrintAreaHeight, PrintAreaWidth, Center, 0, 0, True)
            Else       'landscape
                MyImage = New Bitmap(.PaperSize.Height, .PaperSize.Width)
                PrintAreaWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                PrintAreaHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                Center = PrintAreaWidth / 2
                Call DrawSignatures(e, e.Graphics, PrintAreaHeight, PrintAreaWidth, Center, 0, 0, True)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Draws the title and then one row per geophone with six columns: three step-plotted time
    ''' traces (radial, vertical, transverse) followed by their three spectra. Range labels go along
    ''' the bottom. Center is the x of centered headings, while marginLeft and marginTop shift the
    ''' whole layout. The event arguments e are used only by the DrawLogo call. It reads the
    ''' Signature arrays, the FFT arrays, the window indexes and FFTduration, so a successful apply
    ''' must come first.
    ''' </summary>
    Private Sub DrawSignatures(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal PrintAreaHeight As Integer, ByVal PrintAreaWidth As Integer, ByVal Center As Integer, ByVal marginLeft As Integer, ByVal marginTop As Integer, ByVal DoLogo As Boolean)

        ' The test reads the shared document's controller, not the Graphics passed in, so every
        ' caller is shifted by the hard margins while that controller reports a preview.
        If docToPrint.PrintController.IsPreview Then
            'For some reason, the graphics does note start at the true margin for print preview
            marginLeft = marginLeft + docToPrint.DefaultPageSettings.HardMarginX
            marginTop = marginTop + docToPrint.DefaultPageSettings.HardMarginY
        End If

        If DoLogo = True Then DrawLogo(e, g, docToPrint)

        Dim point As System.Drawing.Point
        Dim SignalPoint As Point
        Dim VerticalDistance As Integer
        Dim VerticalOffset As Integer
        Dim HorizontalAxisGeo As Integer
        Dim GeoWidth As Integer
        Dim LeftOffset As Integer
        Dim Font As System.Drawing.Font
        Dim pen As Pen
        Dim PointOfChange As Point
        Dim FFTPoint As Point
        Dim FFTPointOfChange As Point
        Dim Draw As Boolean
        Dim textFormat As New StringFormat()
        Dim Deflection As Single
        Dim UpscaleFactor As Single
        Dim AxisCaptionOffset As Integer

        '---------------------------------------------------------------------------------
        'Actual drawing of the geophones
        '---------------------------------------------------------------------------------

        point = New Point(marginLeft + Center, marginTop)
        'Call the center point
        textFormat.Alignment = System.Drawing.StringAlignment.Center

        'Draw a Title
        g.DrawString("Selected Signature Waveforms", My.Settings.ReportHeadingsFont, System.Drawing.Brushes.Black, CType(point.X, Single), CType(point.Y, Single), textFormat)
        ' point.Y moves down by one heading line, measured with a capital I, and from here on
        ' tracks the top of the current geophone row.
        point.Y = CInt(point.Y + g.MeasureString("I", My.Settings.ReportHeadingsFont).Height)
        point.X = 0

        'Where do we start incrementing for the next geophone display?
        VerticalOffset = 0
        Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        'Axis labels
        g.DrawString("Time in Seconds", Font, System.Drawing.Brushes.Black, (marginLeft + Center) / 2, PrintAreaHeight - g.MeasureString("I", Font).Height, textFormat)
        ' Both axis captions sit one text line above the bottom of the area, centered over the
        ' left (time) half and the right (frequency) half.
        g.DrawString("Frequency in Hz", Font, System.Drawing.Brushes.Black, (Center + marginLeft + PrintAreaWidth) / 2, PrintAreaHeight - g.MeasureString("I", Font).Height, textFormat)

        'Set up the reporting parameters
        HorizontalAxisGeo = 0
        ' Each geophone row gets an equal share of the height left after the title and five text
        ' lines. For example, a height of 1000, a 12-pixel line, a title ending at 20 and four
        ' geophones give (1000 - 60 - 20) / 4 = 230 pixels per row.
        VerticalDistance = (PrintAreaHeight - (5 * g.MeasureString("I", Font).Height) - point.Y) / (SignaturePath.GetUpperBound(0) + 1)
        GeoWidth = (PrintAreaWidth / 6)
        ' LeftOffset is the plotted width inside a column, leaving a gap as wide as "000" before
        ' the next column for captions; GeoWidth 150 with "000" 18 wide gives a 132-pixel plot.
        LeftOffset = GeoWidth - (g.MeasureString("000", Font).Width)    'Allow left margin for captions of axes

        pen = New Pen(Color.Black)
        'Now step through each geophone
        For geophoneY As Integer = 0 To UBound(SignaturePath)

            'Increment the progress meter
            ProgressDialog.ProgressBar1.PerformStep()

            'Report the name of the geophone at the top
            g.DrawString(My.Computer.FileSystem.GetName(SignaturePath(geophoneY)), Font, System.Drawing.Brushes.Black, marginLeft + Center, point.Y, textFormat)
            ' The row heading is only the file-name part of the geophone's path, centered over the
            ' row.
            point.Y = CInt(point.Y + g.MeasureString("I", Font).Height)

            ' HorizontalAxisGeo advances one column after each channel, so the time traces fill
            ' columns 0 to 2 and the FFT loop below continues at column 3.
            For channelZ As Integer = 0 To 2 'Step through each geophone channel, create the new vertical offset height offset

                'Draw the vertical axis, change the pen
                If channelZ = 0 Then  'Radial
                    ' Each channel label is centered over its plot with the channel's
                    ' SignatureAmplitude below it, formatted with the unit settings; the pen takes
                    ' the channel's configured color.
                    g.DrawString("Radial", Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y, textFormat)
                    g.DrawString(Format(SignatureAmplitude(geophoneY, channelZ), My.Settings.UnitsFormat) + " " + My.Settings.UnitsLabel, Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y + g.MeasureString("I", Font).Height, textFormat)
                    pen = New Pen(My.Settings.ColorRadial)
                ElseIf channelZ = 1 Then 'Vertical
                    g.DrawString("Vertical", Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y, textFormat)
                    g.DrawString(Format(SignatureAmplitude(geophoneY, channelZ), My.Settings.UnitsFormat) + " " + My.Settings.UnitsLabel, Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y + g.MeasureString("I", Font).Height, textFormat)
                    pen = New Pen(My.Settings.ColorVertical)
                ElseIf channelZ = 2 Then 'Transverse
                    g.DrawString("Transverse", Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y, textFormat)
                    g.DrawString(Format(SignatureAmplitude(geophoneY, channelZ), My.Settings.UnitsFormat) + " " + My.Settings.UnitsLabel, Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y + g.MeasureString("I", Font).Height, textFormat)
                    pen = New Pen(My.Settings.ColorTransverse)
                End If

                'Take the vertical top of last offset and add to the new Y, set the starting point also
                VerticalOffset = CInt(point.Y + g.MeasureString("I", Font).Height)
                ' AxisCaptionOffset is the trace's zero line, half a row below the plot top that
                ' sits under the two caption lines, and PointOfChange starts at the left end of
                ' that line.
                AxisCaptionOffset = CInt(VerticalOffset + VerticalDistance / 2)
                PointOfChange = New Point(marginLeft + HorizontalAxisGeo, AxisCaptionOffset)
                Draw = True
                ' Deflection remembers the last sample value drawn, so a run of equal samples
                ' becomes one flat segment instead of a stroke per sample.
                Deflection = 999.0! 'Absurd value

                'Step through the length of the analysis time for the geophone
                For AnalysisTime As Integer = SignatureWindow_Left To SignatureWindow_Right

                    'increment application
                    My.Application.DoEvents()

                    'Set the X screen point according to the width of the form minus the offset
                    SignalPoint.X = marginLeft + HorizontalAxisGeo + (((AnalysisTime - SignatureWindow_Left) / (SignatureWindow_Right - SignatureWindow_Left)) * LeftOffset)

                    ' X is the sample's fraction of the window times the plot width: with Left
                    ' 1024, Right 3584 and LeftOffset 132, sample 2304 is (2304 - 1024) / 2560 =
                    ' 0.5 of the way, 66 pixels into the column.
                    If Signature(geophoneY, channelZ, AnalysisTime) <> Deflection Then
                        ' Y divides the sample by the geophone's SignatureMaximum, scales it by
                        ' half the row height less one text line and subtracts the result from the
                        ' zero line, so positive values plot upward. A sample equal to the
                        ' maximum, with a 230-pixel row and a 12-pixel line, lands 103 pixels
                        ' above the zero line.
                        Draw = True
                        'Set the Y screen point according to the height of the form, minus the offset created for text
                        'Vertical data can be positive or negative, and the screen must reflect that - this is called the mapping function of the screen
                        SignalPoint.Y = AxisCaptionOffset - ((Signature(geophoneY, channelZ, AnalysisTime) / SignatureMaximum(geophoneY)) * (VerticalDistance / 2 - g.MeasureString("I", Font).Height))
                        Deflection = Signature(geophoneY, channelZ, AnalysisTime)
                    ElseIf Signature(geophoneY, channelZ, AnalysisTime) = Deflection Then
                        'No draw this is just a repeated point - saves time and memory
                        Draw = False
                    Else
                        SignalPoint.X = marginLeft + HorizontalAxisGeo + LeftOffset
                        PointOfChange.Y = AxisCaptionOffset
                        SignalPoint.Y = AxisCaptionOffset
                        Exit For
                    End If

                    ' Changes are drawn as steps: a horizontal line at the previous level out to
                    ' the new X, then a vertical line to the new level. A sample whose magnitude
                    ' exceeds SignatureMaximum is clipped. Its vertical stroke stops at the row
                    ' height divided by 2.5 from the zero line, below the line for negative values
                    ' and above it for positive ones.
                    If Draw Then
                        If Math.Abs(Signature(geophoneY, channelZ, AnalysisTime)) / SignatureMaximum(geophoneY) <= 1 Then
                            g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, PointOfChange.Y)
                            PointOfChange.X = SignalPoint.X
                            g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, SignalPoint.Y)
                            PointOfChange.Y = SignalPoint.Y
                        ElseIf Signature(geophoneY, channelZ, AnalysisTime) < 0 Then
                            g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, PointOfChange.Y)
                            PointOfChange.X = SignalPoint.X
                            g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, AxisCaptionOffset + CInt(VerticalDistance / 2.5))
                            PointOfChange.Y = AxisCaptionOffset + (VerticalDistance / 2)
                        Else
                            g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, PointOfChange.Y)
                            PointOfChange.X = SignalPoint.X
                            g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, AxisCaptionOffset - CInt(VerticalDistance / 2.5))
                            PointOfChange.Y = AxisCaptionOffset - (VerticalDistance / 2)
                        End If
                    End If
                    'draw the threshold line (and work on the mapping function)
                    g.DrawLine(pen, PointOfChange.X, PointOfChange.Y, SignalPoint.X, SignalPoint.Y)
                Next
                HorizontalAxisGeo = HorizontalAxisGeo + GeoWidth
            Next channelZ

            ' The spectra of the same geophone fill columns 3 to 5, each labelled with its
            ' channel's dominant frequency from SignatureFFTHz.
            For channelZ As Integer = 0 To 2 'Step through each geophone channel

                'Draw the vertical axis, change the pen
                If channelZ = 0 Then  'Radial
                    g.DrawString("Radial FFT", Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y, textFormat)
                    g.DrawString(Format(SignatureFFTHz(geophoneY, channelZ), "0.00 Hz"), Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y + g.MeasureString("I", Font).Height, textFormat)
                    pen = New Pen(My.Settings.ColorRadial)
                ElseIf channelZ = 1 Then 'Vertical
                    g.DrawString("Vertical FFT", Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y, textFormat)
                    g.DrawString(Format(SignatureFFTHz(geophoneY, channelZ), "0.00 Hz"), Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y + g.MeasureString("I", Font).Height, textFormat)
                    pen = New Pen(My.Settings.ColorVertical)
                ElseIf channelZ = 2 Then 'Transverse
                    g.DrawString("Transverse FFT", Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y, textFormat)
                    g.DrawString(Format(SignatureFFTHz(geophoneY, channelZ), "0.00 Hz"), Font, System.Drawing.Brushes.Black, marginLeft + HorizontalAxisGeo + (LeftOffset / 2), point.Y + g.MeasureString("I", Font).Height, textFormat)
                    pen = New Pen(My.Settings.ColorTransverse)
                End If

                'Take the vertical top of last offset and add to the new Y, set the starting point also
                UpscaleFactor = FFTduration / 1024
                ' UpscaleFactor turns Hz into a bin index: FFTduration 4096 gives 4, so a 5 to 100
                ' Hz filter range plots bins 20 to 400. Each spectrum starts from the zero line at
                ' the column's left edge.
                FFTPointOfChange = New Point(marginLeft + HorizontalAxisGeo, AxisCaptionOffset)
                FFTPoint = New Point(marginLeft + HorizontalAxisGeo, VerticalOffset + AxisCaptionOffset)

                'Step through the frequency range for the geophone
                For Hz As Integer = (My.Settings.ABWFilterStart * UpscaleFactor) To (My.Settings.ABWFilterEnd * UpscaleFactor)

                    'Set the X screen point according to the width of the form minus the offset
                    FFTPoint.X = marginLeft + HorizontalAxisGeo + (((Hz - (My.Settings.ABWFilterStart * UpscaleFactor)) / ((My.Settings.ABWFilterEnd * UpscaleFactor) - (My.Settings.ABWFilterStart * UpscaleFactor))) * LeftOffset)
                    'Set the Y screen point according to the height of the form, minus the offset created for text
                    FFTPoint.Y = AxisCaptionOffset - ((SignatureFFT(geophoneY, channelZ, Hz) / SignatureFFTMaximum(geophoneY)) * ((VerticalDistance / 2) - g.MeasureString("I", Font).Height))
                    ' Each bin joins the previous point. X spreads the bin range across the plot
                    ' width, and Y divides by SignatureFFTMaximum, so a value equal to it reaches
                    ' half the row height less one text line above the zero line.
                    g.DrawLine(pen, FFTPointOfChange.X, FFTPointOfChange.Y, FFTPoint.X, FFTPoint.Y)
                    ' Point is a structure, so this assignment copies it, and later changes to
                    ' FFTPoint do not move FFTPointOfChange.
                    FFTPointOfChange = FFTPoint
                Next
                HorizontalAxisGeo = HorizontalAxisGeo + GeoWidth
            Next channelZ
            ' Resets for the next row; moving point.Y down one row height shifts that row's
            ' captions and zero line, which are derived from point.Y.
            HorizontalAxisGeo = 0
            AxisCaptionOffset = AxisCaptionOffset + VerticalDistance
            point.Y = point.Y + VerticalDistance
        Next geophoneY

        'Draw the ABW text information
        AxisCaptionOffset = PrintAreaHeight - (2 * g.MeasureString("I", Font).Height)
        ' Under each time column, the window start and end text mark the two ends of the plot with
        ' a line between them, and each spectrum column gets the filter start and end the same
        ' way. The lines use the pen left by the last FFT column.
        For ABWtext As Integer = 0 To 2
            g.DrawString(WaveformTextBoxWindowFrom.Text, Font, System.Drawing.Brushes.Black, marginLeft + (ABWtext * GeoWidth), AxisCaptionOffset, textFormat)
            g.DrawString(WaveformTextBoxWindowTo.Text, Font, System.Drawing.Brushes.Black, marginLeft + (ABWtext * GeoWidth) + LeftOffset, AxisCaptionOffset, textFormat)
            g.DrawLine(pen, (marginLeft + (ABWtext * GeoWidth)), AxisCaptionOffset, (marginLeft + (ABWtext * GeoWidth)) + LeftOffset, AxisCaptionOffset)
            g.DrawString(My.Settings.ABWFilterStart, Font, System.Drawing.Brushes.Black, marginLeft + ((ABWtext + 3) * GeoWidth), AxisCaptionOffset, textFormat)
            g.DrawString(My.Settings.ABWFilterEnd, Font, System.Drawing.Brushes.Black, marginLeft + ((ABWtext + 3) * GeoWidth) + LeftOffset, AxisCaptionOffset, textFormat)
            g.DrawLine(pen, (marginLeft + ((ABWtext + 3) * GeoWidth)), AxisCaptionOffset, (marginLeft + ((ABWtext + 3) * GeoWidth)) + LeftOffset, AxisCaptionOffset)
        Next

    End Sub

    ''' <summary>
    ''' Handles every image-format menu item. It picks the format and extension from the clicked
    ''' item's name, asks for a file name, then renders the chart at page size scaled by
    ''' My.Settings.DPI and saves it. Cancelling the dialog renders and saves nothing.
    ''' </summary>
    Public Sub SaveImageSelectType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemBitmap.Click, ToolStripMenuItemEmf.Click, ToolStripMenuItemExif.Click, ToolStripMenuItemGif.Click, ToolStripMenuItemJpeg.Click, ToolStripMenuItemPng.Click, ToolStripMenuItemTiff.Click, ToolStripMenuItemWmf.Click

        ' DirectCast requires a ToolStripMenuItem sender; any other sender raises
        ' InvalidCastException.
        Dim MenuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim ExtensionString As String = ""

        If MenuItem.Name = ToolStripMenuItemBitmap.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Bmp
            ExtensionString = "BMP"
        ElseIf MenuItem.Name = ToolStripMenuItemEmf.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Emf
            ExtensionString = "EMF"
        ElseIf MenuItem.Name = ToolStripMenuItemExif.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Exif
            ExtensionString = "EXIF"
        ElseIf MenuItem.Name = ToolStripMenuItemGif.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Gif
            ExtensionString = "GIF"
        ElseIf MenuItem.Name = ToolStripMenuItemJpeg.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Jpeg
            ExtensionString = "JPEG"
        ElseIf MenuItem.Name = ToolStripMenuItemPng.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Png
            ExtensionString = "PNG"
        ElseIf MenuItem.Name = ToolStripMenuItemTiff.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Tiff
            ExtensionString = "TIFF"
        ElseIf MenuItem.Name = ToolStripMenuItemWmf.Name Then
            ImageType = System.Drawing.Imaging.ImageFormat.Wmf
            ExtensionString = "WMF"
        End If

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            ' The extension also forms the single filter pattern, so the dialog lists only files
            ' of the chosen type.
            .DefaultExt = ExtensionString
            .Filter = "Graphics Files|*." & ExtensionString
            .OverwritePrompt = True
            .Title = "Save Signature Display as Image"
        End With
        'Show the save file dialog
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Save the file and finish
            Dim PrintAreaHeight = 0
            ' Sizes are page-setting hundredths of an inch multiplied by My.Settings.DPI. The
            ' drawing area is the paper minus the hard margins, and the outer bitmap is the paper
            ' plus the user margins; landscape swaps paper width and height. For portrait Letter
            ' paper 850 by 1100 with hard margins of 25, margins of 100 and DPI 2, the area is
            ' 1650 by 2150 and the bitmap 2100 by 2600.
            Dim PrintAreaWidth = 0
            Dim MyBitmap As Bitmap
            With docToPrint.DefaultPageSettings
                If .Landscape = False Then      'portrait
                    PrintAreaHeight = (.PaperSize.Height() - .HardMarginY()) * My.Settings.DPI
                    PrintAreaWidth = (.PaperSize.Width() - .HardMarginX()) * My.Settings.DPI

                    MyBitmap = New Bitmap(CInt((.PaperSize.Width() + .Margins.Left + .Margins.Right) * My.Settings.DPI), CInt((.PaperSize.Height() + .Margins.Top + .Margins.Bottom) * My.Settings.DPI))
                Else      'landscape
                    PrintAreaWidth = (.PaperSize.Height() - .HardMarginY()) * My.Settings.DPI
                    PrintAreaHeight = (.PaperSize.Width() - .HardMarginX()) * My.Settings.DPI

                    MyBitmap = New Bitmap(CInt((.PaperSize.Height() + .Margins.Top + .Margins.Bottom) * My.Settings.DPI), CInt((.PaperSize.Width() + .Margins.Left + .Margins.Right) * My.Settings.DPI))
                End If
            End With

            MyBitmap.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            Dim MyGraphic As Graphics = Graphics.FromImage(MyBitmap)
            MyGraphic.Clear(Color.White)
            MyGraphic.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            MyGraphic.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            ' The chart is drawn into its own bitmap sized to the drawing area and later placed
            ' onto the page bitmap, offset by the margins scaled by DPI.
            GlobalImage = New Bitmap(PrintAreaWidth, PrintAreaHeight)
            ' GlobalImage gets the same resolution as MyBitmap because DrawImage at a point scales
            ' by physical size; matching resolutions keep it at its pixel size when composited.
            GlobalImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            Dim ScreenDisplay As Graphics = Graphics.FromImage(GlobalImage)
            ScreenDisplay.Clear(Color.White)
            ScreenDisplay.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            ScreenDisplay.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            'Create a bitmap of the default screen size (control position may not be at 0,0 of the screen)
            Dim MyPrintPage As PrintPageEventArgs = Nothing

            With docToPrint.DefaultPageSettings

                ' The logo goes onto the full page bitmap and the chart onto GlobalImage, with
                ' zero margins and no logo. There is no print event here, so Nothing stands in for
                ' the event arguments.
                DrawLogo(MyPrintPage, MyGraphic, docToPrint)
                DrawSignatures(MyPrintPage, ScreenDisplay, PrintAreaHeight, PrintAreaWidth, PrintAreaWidth / 2, 0, 0, False)

                'draw the image to the full-size memory-based bitmap
                MyGraphic.DrawImage(GlobalImage, New Point(.Margins.Left * My.Settings.DPI, .Margins.Top * My.Settings.DPI))

                'Save the file based on the requested type
                If ImageType.Equals(System.Drawing.Imaging.ImageFormat.Bmp) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Emf) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Emf)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Exif) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Exif)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Gif) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Icon) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Icon)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Png) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Tiff) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                ElseIf ImageType.Equals(System.Drawing.Imaging.ImageFormat.Wmf) Then
                    MyBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Wmf)
                End If
            End With
            ' The page graphics and bitmap are disposed after saving, while GlobalImage stays
            ' assigned to its shared field.
            ScreenDisplay.Dispose()
            MyGraphic.Dispose()
            MyBitmap.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The timer is disabled before the apply runs so that a tick cannot re-enter it through the
    ''' DoEvents calls made while computing and drawing; each activation therefore yields one
    ''' deferred redraw.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call WaveformButtonApply_Click(sender, e)
    End Sub

End Class
