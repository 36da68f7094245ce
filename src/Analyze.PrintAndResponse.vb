' Covers the analysis form's output and response work: editing headings, printing, previewing and
' exporting the shown record as an image, and computing and drawing response spectra and a
' response waveform. Print, preview and export set SingleRecord to True around the page drawing
' and back to False afterwards. Preview also changes scale settings and page margins for the
' duration of the dialog and restores them afterwards. ResponseSpectra fills Analysis with the
' peak response of each channel at 1 to 50 Hz and records each channel's best frequency and
' amplitude in Hzmax and Hzamp, which ShowResponseSpectra then draws as one panel per shown
' channel. ResponseWaveform instead computes the full response time history at the
' NaturalFrequency setting, a vector sum, per-channel peaks, a rounded ConvertScale, and a
' frequency estimate from zero crossings around each peak.
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Print Heading"
    Private Sub ToolStripMenuItemHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHeadings.Click
        Headings.ShowDialog()
        ' RecordHeadings is copied into the box only when non-empty, so an empty result from the
        ' dialog keeps the text already shown.
        If Len(RecordHeadings) > 0 Then RichTextBoxHeadings.Text = RecordHeadings
    End Sub
#End Region

#Region "Print"
    Private Sub ToolStripMenuItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPrint.Click
        ' IsPreview is False here so the page drawing knows it is a real print; SingleRecord goes
        ' back to False whether the print dialog was accepted or cancelled.
        SingleRecord = True
        IsPreview = False
        PrintDialog1.Document = docToPrint
        ' A fresh StandardPrintController is set on each print, so pages go to the chosen printer
        ' regardless of what controller the document carried before.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then docToPrint.PrintController = New Printing.StandardPrintController : docToPrint.Print()
        SingleRecord = False
    End Sub
#End Region

#Region "Print Preview"
    Private Sub ToolStripMenuItemPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPreview.Click
        SingleRecord = True
        Dim tempauto As Boolean
        ' NumericUpDownRecords counts from 1, so Value - 1 indexes SelectedRecords. Records whose
        ' name ends in "bar" or "mbr" use AutoBarScale, all others AutoScale; the matching setting
        ' is saved in tempauto and switched off, and the same test after the dialog puts it back.
        If Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
            tempauto = My.Settings.AutoScale
            My.Settings.AutoScale = False
        Else
            tempauto = My.Settings.AutoBarScale
            My.Settings.AutoBarScale = False
        End If
        Dim tempAcoustic As Single = My.Settings.FixedAcousticScale
        Dim TempSeismic As Single = My.Settings.FixedSeismicScale
        ' The scales now on screen become the fixed scales, so the preview matches the display;
        ' the saved values are restored at the end.
        My.Settings.FixedAcousticScale = AirScale
        My.Settings.FixedSeismicScale = SeisScale
        IsPreview = True
        ' Left is moved in and Right and Bottom reduced by the printer's hard margins for the
        ' preview only; for example Left 100 with HardMarginX 25 becomes 125, and the block after
        ' the dialog subtracts it again to give 100.
        With docToPrint.DefaultPageSettings.Margins
            .Left = CInt(.Left + docToPrint.DefaultPageSettings.HardMarginX)
            .Right = CInt(.Right - docToPrint.DefaultPageSettings.HardMarginX)
            .Bottom = CInt(.Bottom - docToPrint.DefaultPageSettings.HardMarginY)
        End With
        ' Any exception from the preview is swallowed, so the margin and settings restores below
        ' always run.
        ' Mono's preview leaves its own print controller on the document, so that a later
        ' print would only preview; the document's own is put back afterwards.
        Dim Controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        docToPrint.PrintController = Controller
        With docToPrint.DefaultPageSettings.Margins
            .Left = CInt(.Left - docToPrint.DefaultPageSettings.HardMarginX)
            .Right = CInt(.Right + docToPrint.DefaultPageSettings.HardMarginX)
            .Bottom = CInt(.Bottom + docToPrint.DefaultPageSettings.HardMarginY)
        End With
        SingleRecord = False
        If Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
            My.Settings.AutoScale = tempauto
        Else
            My.Settings.AutoBarScale = tempauto
        End If
        My.Settings.FixedAcousticScale = tempAcoustic
        My.Settings.FixedSeismicScale = TempSeismic
    End Sub
#End Region

#Region "Export Image"
    Private Sub ToolStripMenuItemImage_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' In a multi-record layout the shared GlobalImage is cleared to white and MultiPageX and
        ' MultiPageY restart at zero before the export draws.
        If My.Settings.MultiRecord <> "1x1" And GlobalImage IsNot Nothing Then
            Dim ImageGraphic As Graphics = Graphics.FromImage(GlobalImage)
            ImageGraphic.Clear(System.Drawing.Color.White)
            MultiPageX = 0
            MultiPageY = 0
        End If


        Dim item As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        Dim Selected As String = ""
        Dim Format As System.Drawing.Imaging.ImageFormat

        ' The format comes from the clicked menu item's text, tested in this order, and the first
        ' name found wins. If none is found, Selected stays empty and the Select Case further down
        ' saves nothing.
        If InStr(item.Text, "BMP") Then
            Format = System.Drawing.Imaging.ImageFormat.Bmp
            Selected = "BMP"
        ElseIf InStr(item.Text, "EMF") Then
            Format = System.Drawing.Imaging.ImageFormat.Emf
            Selected = "EMF"
        ElseIf InStr(item.Text, "EXIF") Then
            Format = System.Drawing.Imaging.ImageFormat.Exif
            Selected = "EXIF"
        ElseIf InStr(item.Text, "GIF") Then
            Format = System.Drawing.Imaging.ImageFormat.Gif
            Selected = "GIF"
        ElseIf InStr(item.Text, "JPEG") Then
            Format = System.Drawing.Imaging.ImageFormat.Jpeg
            Selected = "JPEG"
        ElseIf InStr(item.Text, "PNG") Then
            Format = System.Drawing.Imaging.ImageFormat.Png
            Selected = "PNG"
        ElseIf InStr(item.Text, "TIFF") Then
            Format = System.Drawing.Imaging.ImageFormat.Tiff
            Selected = "TIFF"
        ElseIf InStr(item.Text, "WMF") Then
            Format = System.Drawing.Imaging.ImageFormat.Wmf
            Selected = "WMF"
        End If

        Dim initialDirectory As String = "" 'Sets current directory. Can alternatively specify full directory

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = Selected
            .Filter = "Graphics (*." & Selected & ")|*." & Selected
            .InitialDirectory = initialDirectory
            .OverwritePrompt = True
            .Title = "Save Analysis as " & Selected & " Image"
            .FileName = ""
        End With

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            initialDirectory = My.Computer.FileSystem.GetParentPath(SaveFileDialog1.FileName)

            With ProgressDialog
                .Label1.Text = "Printing Image."
                .ProgressBar1.Value = .ProgressBar1.Maximum
                .Show(Me)
            End With
            My.Application.DoEvents()

            Dim pagesettings As System.Drawing.Printing.PageSettings = docToPrint.DefaultPageSettings

            Dim ppevent As System.Drawing.Printing.PrintPageEventArgs = Nothing

            ' PenWidth is set to 2 for the export drawing and is not restored in this method.
            My.Settings.PenWidth = 2

            ' Page size and margins are in hundredths of an inch, and the bitmap spans paper plus
            ' both margins times DPI; a portrait 850 x 1100 page with margins of 100 all round at
            ' DPI 2 gives 2100 x 2600 pixels. Landscape swaps paper width and height.
            Dim Bitmap = New System.Drawing.Bitmap(
                   CInt(((If(pagesettings.Landscape, pagesettings.PaperSize.Height, pagesettings.PaperSize.Width) + pagesettings.Margins.Left + pagesettings.Margins.Right) * My.Settings.DPI)),
                   CInt(((If(pagesettings.Landscape, pagesettings.PaperSize.Width, pagesettings.PaperSize.Height) + pagesettings.Margins.Top + pagesettings.Margins.Bottom) * My.Settings.DPI)))

            ' Make the resolution match the graphics context.
            Bitmap.SetResolution(My.Settings.DPI * 96.0, My.Settings.DPI * 96.0)

            ' Draw to the Bitmap.
            Dim BitmapGraphic As Graphics = Graphics.FromImage(Bitmap)

            ' Draw the image onto the graphic.
            BitmapGraphic.Clear(Color.White)

            ' High Quality Text
            BitmapGraphic.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

            ' High Quality Anti-Aliasing
            BitmapGraphic.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

            ' The image is of the record shown, as a single-record print.
            SingleRecord = True
            ' HandlePrint receives no page event, only the bitmap's Graphics, with SingleRecord
            ' True just for this call.
            HandlePrint(ppevent, BitmapGraphic)
            SingleRecord = False
            ' GlobalImage is then laid over the bitmap, offset by the left and top margins times
            ' DPI; a margin of 100 at DPI 2 puts it 200 pixels in.
            BitmapGraphic.DrawImage(GlobalImage, New Point(CInt((pagesettings.Margins.Left) * My.Settings.DPI), CInt((pagesettings.Margins.Top) * My.Settings.DPI)))

            ' Save the Bitmap.
            Select Case Selected
                Case "BMP"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                Case "EMF"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Emf)
                Case "EXIF"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Exif)
                Case "GIF"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                Case "JPEG"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case "PNG"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                Case "TIFF"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                Case "WMF"
                    Bitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Wmf)
            End Select
            ' The progress dialog, shown at its maximum value as a busy sign, is closed once the
            ' file is written.
            pagesettings = Nothing
            ProgressDialog.Close()
        End If
    End Sub
#End Region

#Region "Response Spectrum"

#Region "Calculate"
    ''' <summary>
    ''' For each channel 1 to 3 and each whole natural frequency N from 1 to 50 Hz, runs the
    ''' displayed window of wave(chan, i) through a damped oscillator and keeps the largest absolute
    ''' response.
    ''' </summary>
    Public Sub ResponseSpectra()
        Me.Cursor = Cursors.WaitCursor

        Dim tca As Single
        Dim tcst As Single
        Dim tempsin As Single
        Dim tawo As Single
        Dim trs As Single

        With ProgressDialog
            .Label1.Text = "Calculating Response Spectra"
            .ProgressBar1.Maximum = 150
            .ProgressBar1.Value = 0
            .ProgressBar1.Style = ProgressBarStyle.Continuous
            ' A failure to show the progress dialog is ignored, so the calculation still runs.
            Try
                .Show(Me)
            Catch ex As Exception

            End Try
            My.Application.DoEvents()
        End With

        REM compute analysis response spectra
        Analysis = New Single(3, 50) {}

        REM scale response control window
        Dim tempDampC As Single
        Dim tb As Single
        Dim tbs As Single
        Dim tw As Single
        Dim tws As Double
        Dim twt As Double
        Dim teco As Double
        Dim tecst As Single
        Dim tcs As Single

        ' Analysis has rows 0 to 3 and columns 0 to 50 but is filled from index 1, so row 0 and
        ' column 0 stay zero; Hzmax and Hzamp likewise use indices 1 to 3.
        Hzmax = New Single(3) {}
        Hzamp = New Single(3) {}

        ' Damping is a percentage: 5 gives a ratio of 0.05 and tcs = √(1 − 0.0025) ≈ 0.99875, the
        ' damped-to-undamped frequency ratio. A real, nonzero tcs needs Damping below 100.
        For chan = 1 To 3
            REM Damped natural frequency (rad/s)
            tcs = Math.Sqrt(1 - (My.Settings.Damping / 100) ^ 2)
            ' tb and tbs track the largest stored value over N and the N where it occurred; reset
            ' per channel.
            tb = 0
            tbs = 0
            For N = 1 To 50 REM 50 response spectrum values
                ' A VB local declared without an initializer keeps its value across loop passes,
                ' so Count runs from 1 to 150 over all 3 x 50 passes, matching the progress
                ' maximum of 150.
                Dim Count As Integer
                Count += 1
                My.Forms.ProgressDialog.ProgressBar1.Value = Count
                My.Application.DoEvents()
                REM Undamped natural frequency (rad/s)
                tecst = 2 * Math.PI * N
                teco = 0
                tws = 0
                tw = 0
                twt = 0

                REM Damped natural frequency
                trs = tecst * tcs

                REM Damping constant (/s)
                tempDampC = (My.Settings.Damping / 100) * tecst
                ' Each sample from DisplayedWindowLeft to DisplayedWindowRight is one time step;
                ' with SampleRate 1000 the sample 250 past the left edge is at tca = 0.25 s. For N
                ' = 10 and Damping 5: tecst ≈ 62.83 rad/s, trs ≈ 62.75 rad/s, tempDampC ≈ 3.14 /s.
                For i = publicEvents.DisplayedWindowLeft To publicEvents.DisplayedWindowRight
                    REM Time
                    tca = (i - publicEvents.DisplayedWindowLeft) / publicEvents.SampleRate
                    REM not sq root
                    tawo = Math.Exp(-tempDampC * tca)

                    REM Eq 4.90
                    tempsin = Math.Cos(trs * tca)

                    REM Eq 4.90
                    tcst = Math.Sin(trs * tca)

                    REM Eq 4.97 // don't sq root; All .5*98/pi
                    teco = teco + (Math.Exp(tempDampC * tca) * tempsin * wave(chan, i))
                    tws = tws + (Math.Exp(tempDampC * tca) * tcst * wave(chan, i))
                    ' teco and tws are running sums of the input weighted by exp(tempDampC·t)
                    ' times cos and sin of the damped frequency. Multiplying by tawo =
                    ' exp(−tempDampC·t) and recombining with the current cos and sin gives the
                    ' response at this time without rescanning earlier samples.
                    twt = tawo * ((tempsin - ((My.Settings.Damping / 100) / tcs) * tcst) * teco + (tcst + ((My.Settings.Damping / 100) / tcs) * tempsin) * tws)

                    REM find maximum spectrum in rage
                    If Math.Abs(twt) > tw Then tw = Math.Abs(twt)
                Next
                REM Store
                Analysis(chan, N) = tecst * tw / publicEvents.SampleRate
                ' The stored value is the peak response scaled by tecst / SampleRate. tb and tbs
                ' keep the largest value and its N; if no value exceeds zero, Hzmax and Hzamp for
                ' the channel stay 0.
                If Analysis(chan, N) > tb Then
                    tb = Analysis(chan, N)
                    tbs = N
                End If
            Next

            REM Store
            Hzmax(chan) = tbs
            Hzamp(chan) = tb
        Next
        ' ResponseSpectra uses neither NaturalFrequency nor ConvertScale, and the two boxes that
        ' show them are disabled.
        ResponseToolStripTextBoxScale.Enabled = False
        ResponseToolStripTextBoxFrequency.Enabled = False
        Process_Type = 5
        Me.Cursor = Cursors.Default
        My.Forms.ProgressDialog.Close()
    End Sub
#End Region

#Region "Show"
    Public Sub ShowResponseSpectra()
        'Removes other FFT toolstrip buttons
        Animate = False
        ' Only the response toolstrip stays visible; the other graph, animation, curve, convert
        ' and FFT controls are hidden.
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False
        GroupBoxAnimate.Visible = False
        ToolStripCurves.Visible = False
        ToolStripConvert.Visible = False
        ToolStripFFT.Visible = False

        'Shows response spectrum specific toolstrip buttons
        ResponseToolStripTextBoxDamping.Text = My.Settings.Damping
        ResponseToolStripTextBoxFrequency.Text = My.Settings.NaturalFrequency
        ResponseToolStripTextBoxScale.Text = Format(ConvertScale, My.Settings.UnitsFormat)
        ToolStripResponse.Visible = True

        Dim ctr As Integer

        Dim bmp As System.Drawing.Image
        ' Everything is drawn on a new bitmap the size of PictureBoxAnalysis, through the shared g
        ' that DrawResponseSpectra also receives, and the bitmap becomes the box's image at the
        ' end.
        bmp = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)

        g = Graphics.FromImage(bmp)
        g.Clear(System.Drawing.Color.White)
        Dim FontHeight As Single = g.MeasureString("I", My.Settings.ReportGraphFont).Height
        ' The width of "0.01" sets the room left of each plot for axis labels.
        Dim FontWidth As Single = g.MeasureString("0.01", My.Settings.ReportGraphFont).Width
        Dim brBlack As New SolidBrush(Color.Black)

        Dim lft As New StringFormat
        lft.Alignment = StringAlignment.Center

        Dim r As New Pen(Color.Black, 1)
        Dim GraphFont As New Font(My.Settings.ReportGraphFont, FontStyle.Bold)

        ctr = 0
        Dim TopOffset As Integer
        If My.Settings.ShowRadial = True Then ctr += 1
        If My.Settings.ShowVertical = True Then ctr += 1
        If My.Settings.ShowTransverse = True Then ctr += 1
        ' The box width is split evenly among shown channels: 900 pixels with radial and vertical
        ' shown gives Kount = 450 per panel.
        Dim Kount As Integer = CInt(PictureBoxAnalysis.Width / ctr)

        r = New Pen(Color.Black, 1)

        Dim LeftMargin As Integer = 0
        ' TopOffset is zero here, so each plot starts 1.5 text heights down and leaves 2.2 heights
        ' below for labels.
        Dim UpperMargin As Integer = CInt(TopOffset + (FontHeight * 1.5))
        Dim Width As Integer = CInt(Kount - (FontWidth * 1.75))
        Dim Height As Integer = CInt(PictureBoxAnalysis.Height - TopOffset - (FontHeight * 2.2))

        Dim X As Integer = 0
        Dim myrect As New System.Drawing.Rectangle(X, UpperMargin, Width, Height)

        ' Order fixes the panel sequence: the first letter of each entry picks Radial, Vertical or
        ' Transverse, a panel is drawn only if that channel is shown, and each drawn panel moves
        ' LeftMargin one Kount right. DrawResponseSpectra gets 1, 2 or 3 to match the Analysis
        ' rows.
        For chan = 0 To 3
            REM print x values
            If Microsoft.VisualBasic.Left(Order(chan), 1) = "R" And My.Settings.ShowRadial = True Then
                X = CInt(LeftMargin + FontWidth)
                ' Each plot sits FontWidth into its slot, is 1.75 FontWidth narrower than the slot
                ' and one text height shorter than Height.
                myrect = New System.Drawing.Rectangle(X, UpperMargin, Width, CInt(Height - FontHeight))
                g.DrawRectangle(r, myrect)
                DrawResponseSpectra(1, "Radial", My.Settings.ColorRadial, myrect, g)
                LeftMargin += Kount
            End If

            If Microsoft.VisualBasic.Left(Order(chan), 1) = "V" And My.Settings.ShowVertical = True Then
                X = CInt(LeftMargin + FontWidth)
                myrect = New System.Drawing.Rectangle(X, UpperMargin, Width, CInt(Height - FontHeight))
                g.DrawRectangle(r, myrect)

                DrawResponseSpectra(2, "Vertical", My.Settings.ColorVertical, myrect, g)
                LeftMargin += Kount
            End If

            If Microsoft.VisualBasic.Left(Order(chan), 1) = "T" And My.Settings.ShowTransverse = True Then
                X = CInt(LeftMargin + FontWidth)
                myrect = New System.Drawing.Rectangle(X, UpperMargin, Width, CInt(Height - FontHeight))
                g.DrawRectangle(r, myrect)

                DrawResponseSpectra(3, "Transverse", My.Settings.ColorTransverse, myrect, g)
                LeftMargin += Kount
            End If

        Next

        Dim minifont As New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        ' The axis title is centred across the whole image, one text height above the bottom.
        g.DrawString("Frequency (Hz)", minifont, brBlack, CSng(PictureBoxAnalysis.Width / 2), PictureBoxAnalysis.Height - FontHeight, lft)
        PictureBoxAnalysis.Image = bmp
    End Sub
#End Region

#Region "Response Waveform"
    Public Sub ResponseWaveform()
        Me.Cursor = Cursors.WaitCursor
        Dim k As Single
        Dim tca As Single
        Dim tcst As Single
        Dim tcO As Single
        Dim trs As Single
        Dim le As Integer
        Dim LH As Integer

        With ProgressDialog
            .Label1.Text = "Calculating Response Waveform"
            ' Progress steps: 1 to 3 for each channel's response, 4 for the vector sum, 5 to 7 for
            ' the frequency search.
            .ProgressBar1.Maximum = 7
            .ProgressBar1.Value = 0
            .ProgressBar1.Style = ProgressBarStyle.Continuous
            .Show(Me)
            My.Application.DoEvents()
        End With

        REM compute analysis response spectra

        ReDim Analysis(4, Samples)

        REM set new max for peak pointers
        Xmax(0) = 0
        Xmax(1) = 0
        Xmax(2) = 0
        Xmax(3) = 0
        Xmax(4) = 0

        Dim tcs As Single
        Dim DampConst As Single
        Dim w As Single
        Dim tca11 As Single
        Dim tcw As Single
        Dim tcz As Single
        Dim Peakpointer As Integer
        Dim RPPL As Integer
        Dim RPPR As Integer

        For chan = 1 To 3
            My.Forms.ProgressDialog.ProgressBar1.Value = chan
            My.Application.DoEvents()

            REM Damped natural frequency (rad/s)
            tcs = Math.Sqrt(1 - (My.Settings.Damping / 100) ^ 2)

            REM Undamped natural frequency (rad/s)
            w = 2 * Math.PI * My.Settings.NaturalFrequency

            REM Damped natural frequency (rad/s)
            tcz = 0
            tcw = 0
            tca11 = 0
            trs = w * tcs

            REM Damping constant (/s)
            DampConst = (My.Settings.Damping / 100) * w
            ' Unlike ResponseSpectra, one frequency w from NaturalFrequency is used, the range is
            ' Window_Left to Window_Right, and every sample's response is kept in Analysis(chan,
            ' Kount), not just the peak.
            For Kount = publicEvents.Window_Left To publicEvents.Window_Right

                REM Time
                tca = (Kount - publicEvents.Window_Left) / publicEvents.SampleRate

                REM not sq root
                k = Math.Exp(-DampConst * tca)

                REM Eq 4.90
                tcO = Math.Cos(trs * tca)

                REM Eq 4.90
                tcst = Math.Sin(trs * tca)

                REM // the sq root is moved up here
                tcz = tcz + (Math.Exp(DampConst * tca) * Math.Cos(trs * tca)) * wave(chan, Kount)
                tcw = tcw + (Math.Exp(DampConst * tca) * Math.Sin(trs * tca)) * wave(chan, Kount)

                REM Eq 4.97
                tca11 = k * ((tcO - (My.Settings.Damping / 100) / tcs * tcst) * tcz + (tcst + (My.Settings.Damping / 100) / tcs * tcO) * tcw)
                Analysis(chan, Kount) = tca11 * w / publicEvents.SampleRate

                REM set x axis peak pointers
                If Math.Abs(Analysis(chan, Kount)) > publicEvents.Xmax(chan) Then
                    ' Peaks compare absolute values with a strict greater-than, so a later equal
                    ' value does not move the pointer.
                    publicEvents.Xmax(chan) = Math.Abs(Analysis(chan, Kount))
                    publicEvents.XPeakPointerRange(chan) = Kount - publicEvents.PreTrigger
                End If
            Next Kount
        Next chan

        REM square sum the square roots for a single response barchart
        My.Forms.ProgressDialog.ProgressBar1.Value = 4
        My.Application.DoEvents()
        ' Each sample's vector sum is √(r² + v² + t²); channel values 0.003, 0.004 and 0 give
        ' 0.005.
        For A = publicEvents.Window_Left To publicEvents.Window_Right
            REM Square root the sums
            publicEvents.Analysis(4, A) = Math.Sqrt((publicEvents.Analysis(1, A) ^ 2) + ((publicEvents.Analysis(2, A) ^ 2) + (publicEvents.Analysis(3, A) ^ 2)))
            If publicEvents.Analysis(4, A) > publicEvents.Xmax(4) Then
                publicEvents.Xmax(4) = publicEvents.Analysis(4, A)
                publicEvents.XPeakPointerRange(4) = A - publicEvents.PreTrigger
            End If
        Next

        REM find max for position validation
        ConvertScale = Math.Max(publicEvents.Xmax(1), publicEvents.Xmax(2))
        ConvertScale = Math.Max(ConvertScale, publicEvents.Xmax(3))
        ' The largest channel peak is rounded up to the next multiple of 0.002: 0.0131 gives
        ' Int(6.55) + 1 = 7, so 0.014. An exact multiple still steps up, 0.004 becoming 0.006.
        ConvertScale = (Int(publicEvents.ConvertScale / 0.002) + 1) * 0.002

        REM set x axis frequency in hertz
        For chan = 1 To 3
            le = 0
            RPPL = 0
            My.Forms.ProgressDialog.ProgressBar1.Value = 4 + chan
            My.Application.DoEvents()

            REM find upper and lower comparison limits
            ' The peak was kept relative to the trigger above.
            Peakpointer = publicEvents.XPeakPointerRange(chan) + publicEvents.PreTrigger
            ' Walks left from the peak to the first sign change between neighbours; le is the
            ' sample just before it. Math.Sign of 0 is 0, so a zero sample counts as a change.
            For LH = Peakpointer To 1 Step -1
                If Math.Sign(publicEvents.Analysis(chan, LH)) <> Math.Sign(publicEvents.Analysis(chan, LH - 1)) Then
                    le = LH - 1
                    Exit For
                End If
            Next LH

            ' Walks right from the peak to the first sign change, leaving RPPL one past it; the
            ' GoTo leaves the loop as soon as one is found, and RPPL stays 0 if none is.
            For RPPR = Peakpointer To publicEvents.DisplayedWindowRight
                If Not Math.Sign(publicEvents.Analysis(chan, RPPR)) = Math.Sign(publicEvents.Analysis(chan, RPPR + 1)) Then
                    RPPL = RPPR + 1
                    GoTo RPP1
                End If
            Next
RPP1:
            REM calculate max x axis range
            If RPPL - le > 0 Then
                ' The span between the crossings is taken as half a period: SampleRate 1000 with
                ' le = 100 and RPPL = 125 gives 1000 / (2 x 25) = 20 Hz. A span of zero or less
                ' gives 0.
                publicEvents.XmaxHz(chan) = publicEvents.SampleRate / (2 * (RPPL - le))
            Else
                publicEvents.XmaxHz(chan) = 0
            End If
        Next chan

        publicEvents.Process_Type = DataType.ResponseWaveform
        Me.Cursor = Cursors.Default
        My.Forms.ProgressDialog.Close()
    End Sub
#End Region

#End Region

End Class
