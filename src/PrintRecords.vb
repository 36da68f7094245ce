Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Public Class PrintRecords

    Public ImageType As ImageFormat
    Public ImagePath As String

    Public RecordsPerPageCounter
    Dim RecordCounter As Integer

    Private WithEvents docToPrint As New PrintDocument

    Private Sub PrintRecords_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control And e.Shift And e.KeyCode = Keys.F12 Then
            ' KeyPreview, set in Load, lets Ctrl+Shift+F12 reach the form whichever control has
            ' focus. ClientDataImages opens only after CDCAccess returns OK.
            If CDCAccess.ShowDialog = Windows.Forms.DialogResult.OK Then ClientDataImages.ShowDialog()
        End If
    End Sub

    Private Sub PrintRecords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set default values using restored properties
        Me.KeyPreview = True 'this allows the form to see control key commands
        ' Replaces the designer path with the help file beside the running program.
        Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\SDAV10.chm" ' sets where to find help file

        ' The page Graphics origin sits at the top-left margin, so drawing coordinates start
        ' inside the margins.
        docToPrint.OriginAtMargins = True 'puts the printing location inside the margins
        RadioButtonUseStored.Checked = My.Settings.UseStoredHeadings  ' set heading to use
        CheckBoxFFT.Checked = My.Settings.IncludeFFT  'sets include FFT checkbox value              
        CheckBoxFFTPower.Checked = My.Settings.FFTPower ' set whether to show Amplitude or Power Spectrum on the FFT plot
        CheckBoxFFTScaleFixed.Checked = My.Settings.FFTScaled 'scale FFT's to the same value

        ' The stored scale value is loaded only when fixed scaling is on. Otherwise the box stays
        ' empty and disabled.
        If CheckBoxFFTScaleFixed.Checked = False Then 'set activation for FFT Fixed value text box
            TextBoxFixedFFTScale.Enabled = False
        Else
            TextBoxFixedFFTScale.Enabled = True
            TextBoxFixedFFTScale.Text = My.Settings.FFTScaleValue
        End If

        'Initialize multi-record variables
        MultiPage = True 'Assume more than 1 record per page
        ' There is no Case Else. An unknown setting checks no item and leaves RecordsPerPageX and
        ' RecordsPerPageY as they were.
        Select Case My.Settings.MultiRecord ' set option button and coordinating variable
            Case "1x1"
                ToolStripMenuItem1x1.Checked = True
                RecordsPerPageX = 1
                RecordsPerPageY = 1
                MultiPage = False
            Case "1x2"
                ToolStripMenuItem1x2.Checked = True
                RecordsPerPageX = 1
                RecordsPerPageY = 2
            Case "2x2"
                ToolStripMenuItem2x2.Checked = True
                RecordsPerPageX = 2
                RecordsPerPageY = 2
            Case "2x3"
                ToolStripMenuItem2x3.Checked = True
                RecordsPerPageX = 2
                RecordsPerPageY = 3
            Case "2x4"
                ToolStripMenuItem2x4.Checked = True
                RecordsPerPageX = 2
                RecordsPerPageY = 4
            Case "3x3"
                ToolStripMenuItem3x3.Checked = True
                RecordsPerPageX = 3
                RecordsPerPageY = 3
            Case "3x4"
                ToolStripMenuItem3x4.Checked = True
                RecordsPerPageX = 3
                RecordsPerPageY = 4
            Case "3x5"
                ToolStripMenuItem3x5.Checked = True
                RecordsPerPageX = 3
                RecordsPerPageY = 5
        End Select

        'get last used report headings
        RichTextBoxHeadings.ForeColor = My.Settings.ReportHeadingsColor
        RichTextBoxHeadings.Font = My.Settings.ReportHeadingsFont
        ' A missing file, or a heading no longer in it, throws and is ignored, leaving the
        ' headings box empty.
        If My.Settings.LastUsedHeading.Length > 0 Then
            Dim dsHeading As DataSet1
            Dim drHeading As DataRow
            dsHeading = New DataSet1
            Try
                dsHeading.Clear()
                dsHeading.ReadXml(My.Settings.HeadingsPath) 'read headings file
                drHeading = dsHeading.Headings.Select("Heading = '" & My.Settings.LastUsedHeading.Replace("'", "''") & "'")(0)
                RichTextBoxHeadings.Text = drHeading.Item(1)
            Catch ex As Exception
            End Try
        End If

        'set printing page size
        With docToPrint.DefaultPageSettings
            .Margins.Left = My.Settings.ReportMarginLeft
            .Margins.Right = My.Settings.ReportMarginRight
            .Margins.Bottom = My.Settings.ReportMarginBottom
            .Margins.Top = My.Settings.ReportMarginTop
            .Landscape = My.Settings.ReportLandscape
        End With

        'get the last use Curves, if any
        Try
            Dim CurvesFromFile As Curves ' Declare a variable for the Curves data
            CurvesFromFile = New Curves ' Create a new data set
            Dim rowCurves As DataRow = Nothing ' Declare a variable for the Titles table rows
            CurvesFromFile.ReadXml("VFCurves.xml")   'load existing Curves
            ListBoxCurves.Items.Clear() 'clear any previous content in the list box
            For Each rowCurves In CurvesFromFile.Titles.Rows  'cycle through each record in the Titles table
                ListBoxCurves.Items.Add(rowCurves!Criteria) 'add criteria names to list box
            Next

            ListBoxCurves.SelectedItem = My.Settings.SelectedCurve ' and Select the last used curve
            CheckBoxCurves.Enabled = True

        Catch ex As Exception
            ' If the curves file cannot be read, the saved curve choice is cleared.
            My.Settings.SelectedCurve = ""
            CheckBoxCurves.Enabled = False
        End Try
        'end getting last used curves


        'set printing check box state
        CheckBoxCurves.Checked = My.Settings.IncludeCurves
        CheckBoxAcoustic.Checked = My.Settings.ShowAcoustic
        CheckBoxRadial.Checked = My.Settings.ShowRadial
        CheckBoxVertical.Checked = My.Settings.ShowVertical
        CheckBoxTransverse.Checked = My.Settings.ShowTransverse
        CheckBoxVS.Checked = My.Settings.ShowVS

        CheckBoxBarA.Checked = My.Settings.ShowBarAcoustic
        CheckBoxBarS.Checked = My.Settings.ShowBarSeismic
        CheckBoxBarVS.Checked = My.Settings.ShowBarVS

        TextBoxSeisScale.Enabled = Not My.Settings.AutoScale ' Must be beginning of program, so just display values
        TextBoxAirScale.Enabled = Not My.Settings.AutoScale ' set whether manual input is possible depending on mode
        RadioButtonTimeMarksAuto.Checked = My.Settings.AutoBarScale
        ListBoxBarTimeMarks.SelectedIndex = publicEvents.BarTimeMarkIndex

        TextBoxSeisScale.Text = My.Settings.FixedSeismicScale 'set the units used as user preference
        If My.Settings.Units = Unit.English Then
            LabelSeis.Text = "in/s"
        Else
            LabelSeis.Text = "mm/s"
        End If

        Try 'Set the fixed acoustic units to the current selection
            Select Case My.Settings.AirUnits
                Case enumAir.dB
                    ' FixedAcousticScale is kept in the unit labelled Mb, and each case converts
                    ' it for display. dBL is 20·log10(value / 0.0000002), so 1 gives 20 × 6.699 ≈
                    ' 134. Pa is value × 100 and psi is value × 0.0145.
                    TextBoxAirScale.Text = Format(20 * Math.Log10(My.Settings.FixedAcousticScale / 0.0000002), "0")
                    LabelAir.Text = "dBL"
                Case enumAir.mbar
                    TextBoxAirScale.Text = Format(My.Settings.FixedAcousticScale, "0.00")
                    LabelAir.Text = "Mb"
                Case enumAir.psi
                    TextBoxAirScale.Text = Format(My.Settings.FixedAcousticScale * 0.0145, "0.0000")
                    LabelAir.Text = "psi"
                Case enumAir.Pa_z
                    TextBoxAirScale.Text = Format(My.Settings.FixedAcousticScale * 100, "0")
                    LabelAir.Text = "Pa"
            End Select
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ListBoxCurves_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCurves.SelectedValueChanged
        My.Settings.SelectedCurve = Trim(ListBoxCurves.SelectedItem.ToString)
    End Sub

    Private Sub CheckBoxAcoustic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAcoustic.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowAcoustic = CheckBoxAcoustic.Checked
    End Sub

    Private Sub CheckBoxRadial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxRadial.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowRadial = CheckBoxRadial.Checked
    End Sub

    Private Sub CheckBoxVertical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxVertical.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowVertical = CheckBoxVertical.Checked
    End Sub

    Private Sub CheckBoxTransverse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxTransverse.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowTransverse = CheckBoxTransverse.Checked
    End Sub

    Private Sub CheckBoxVS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxVS.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowVS = CheckBoxVS.Checked
    End Sub

    Private Sub HeadingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadingToolStripMenuItem.Click
        FontDialog1.Font = My.Settings.ReportHeadingsFont
        FontDialog1.Color = My.Settings.ReportHeadingsColor
        FontDialog1.ShowColor = True
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then 'user clicked Ok
            My.Settings.ReportHeadingsFont = FontDialog1.Font
            My.Settings.ReportHeadingsColor = FontDialog1.Color
            RichTextBoxHeadings.ForeColor = FontDialog1.Color
            RichTextBoxHeadings.Font = FontDialog1.Font
        End If
    End Sub

    Private Sub SeismographSetupDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeismographSetupDataToolStripMenuItem.Click
        FontDialog1.Font = My.Settings.ReportSeisSetupFont
        FontDialog1.Color = My.Settings.ReportSeisSetupColor
        FontDialog1.ShowColor = True
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then 'user clicked Ok
            My.Settings.ReportSeisSetupFont = FontDialog1.Font
            My.Settings.ReportSeisSetupColor = FontDialog1.Color
        End If
    End Sub

    Private Sub GraphInformationAndScalingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphInformationAndScalingToolStripMenuItem.Click
        FontDialog1.Font = My.Settings.ReportGraphFont
        FontDialog1.Color = My.Settings.ReportGraphColor
        FontDialog1.ShowColor = True
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then 'user clicked Ok
            My.Settings.ReportGraphFont = FontDialog1.Font
            My.Settings.ReportGraphColor = FontDialog1.Color
        End If
    End Sub

    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' Printer and preview pass their page arguments. Image export calls HandlePrint directly
        ' with Nothing and a bitmap's Graphics.
        HandlePrint(e, e.Graphics)
    End Sub
    ''' <summary>
    ''' Draws one page holding up to RecordsPerPageX × RecordsPerPageY records, starting at
    ''' RecordCounter, and advances RecordCounter past them.
    ''' </summary>
    Private Sub HandlePrint(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As System.Drawing.Graphics)
        Dim pagex As Integer
        Dim pagey As Integer

        'print the logo
        DrawLogo(e, g, docToPrint)

        'Loops for each multi-record group
        With docToPrint.DefaultPageSettings 'set printing orientation
            If .Landscape = False Then
                For pagey = 0 To RecordsPerPageY - 1
                    For pagex = 0 To RecordsPerPageX - 1
                        MultiPageX = pagex
                        MultiPageY = pagey
                        ' On the last page, cells after the final record stay empty.
                        If RecordCounter <= UBound(PrintSelectedRecords) Then
                            ' The record type comes only from the last three characters of the
                            ' path. "bar" or "mbr" is a bar graph and anything else is a waveform.
                            If Not Microsoft.VisualBasic.Right(PrintSelectedRecords(RecordCounter), 3) = "bar" And Not Microsoft.VisualBasic.Right(PrintSelectedRecords(RecordCounter), 3) = "mbr" Then
                                PrintWaveRoutine(RecordCounter, e) ' wave form record
                            Else
                                PrintBarRoutine(RecordCounter, e) ' bar graph record
                            End If
                            RecordCounter = RecordCounter + 1 'point to next record
                            ' Only image export passes Nothing, and it is the caller that shows
                            ' ProgressDialog.
                            If e Is Nothing Then
                                ProgressDialog.ProgressBar1.Value = RecordCounter 'update progress bar
                                My.Application.DoEvents()
                            End If
                        End If
                    Next
                Next
            Else
                ' Landscape swaps the grid, so RecordsPerPageX gives rows and RecordsPerPageY
                ' gives columns. A 2x3 layout prints 3 rows of 2 in portrait and 2 rows of 3 in
                ' landscape.
                For pagey = 0 To RecordsPerPageX - 1
                    For pagex = 0 To RecordsPerPageY - 1
                        MultiPageX = pagex
                        MultiPageY = pagey
                        If RecordCounter <= UBound(PrintSelectedRecords) Then
                            If Not Microsoft.VisualBasic.Right(PrintSelectedRecords(RecordCounter), 3) = "bar" And Not Microsoft.VisualBasic.Right(PrintSelectedRecords(RecordCounter), 3) = "mbr" Then
                                PrintWaveRoutine(RecordCounter, e) ' wave form record
                            Else
                                PrintBarRoutine(RecordCounter, e) ' bar graph record
                            End If
                            RecordCounter = RecordCounter + 1 'point to next record
                            If e Is Nothing Then
                                ProgressDialog.ProgressBar1.Value = RecordCounter 'update progress bar
                                My.Application.DoEvents()
                            End If
                        End If
                    Next
                Next
            End If
        End With

        'determine if this routine needs to be called again
        If RecordCounter <= UBound(SelectedRecords) And Not e Is Nothing Then 'don't need to restart counters
            ' While records remain, a printed page asks for another page, and image export keeps
            ' the counter so its loop calls again. Once all records are drawn, the counters reset
            ' so the next run starts at the first record. The test uses SelectedRecords, which
            ' PrintSelectedRecords is assigned from before every run.
            e.HasMorePages = True
            ' A cancelled print resets the counters here so the next preview or print does not
            ' resume partway through the list.
            If e.Cancel Then 'user has clicked cancel, so reset counters
                MultiPageX = 0
                MultiPageY = 0
                RecordCounter = 0
            End If
        ElseIf RecordCounter <= UBound(SelectedRecords) And e Is Nothing Then
        Else ' reset all counters
            MultiPageX = 0
            MultiPageY = 0
            RecordCounter = 0

        End If
    End Sub

    Sub PrintWaveRoutine(ByVal RecordCounter As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) 'draw waveform record pages

        Decompression(PrintSelectedRecords(RecordCounter), True)

        'call transverse displacement if other peaks are to be included
        If My.Settings.IncludeOtherPeaks And Samples > 50 Then 'displacement and acceleration need more than 50 samples
            Dim savedProcess_Type As Integer
            ' Process_Type is saved and restored so the output chosen from the FFT and Curves
            ' boxes still reaches DoPrint after these calls.
            savedProcess_Type = Process_Type
            ' Peaks 1 to 3 are zeroed before each routine so neither starts from values left by
            ' the record or by the other routine.
            Xmax(1) = 0
            Xmax(2) = 0
            Xmax(3) = 0
            XmaxHz(1) = 0
            XmaxHz(2) = 0
            XmaxHz(3) = 0
            Displacement() 'call displacement routine
            Xmax(1) = 0
            Xmax(2) = 0
            Xmax(3) = 0
            XmaxHz(1) = 0
            XmaxHz(2) = 0
            XmaxHz(3) = 0
            Acceleration() 'call acceleration routine
            Process_Type = savedProcess_Type
        End If

        ' The width runs from the current DisplayedWindowLeft up to Window_Right.
        DisplayedWindowRight = Window_Right
        DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft

        'call print routine
        DoPrint(e, RecordCounter, docToPrint, Me)

    End Sub

    Sub PrintBarRoutine(ByVal RecordCounter As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) ' print bar graph record pages

        Decompresssum_Bar(PrintSelectedRecords(RecordCounter))
        DoPrint(e, RecordCounter, docToPrint, Me) 'call print routine

    End Sub

    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPageSetup.Click
        Dim pgSettings As PageSettings
        PageSetupDialog1.Document = docToPrint
        ' The dialog edits the document's own page and printer settings.
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
        If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pgSettings = PageSetupDialog1.PageSettings
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings

            ' Margins and orientation are saved so Load restores them next time.
            My.Settings.ReportMarginLeft = pgSettings.Margins.Left
            My.Settings.ReportMarginRight = pgSettings.Margins.Right
            My.Settings.ReportMarginBottom = pgSettings.Margins.Bottom
            My.Settings.ReportMarginTop = pgSettings.Margins.Top
            My.Settings.ReportLandscape = pgSettings.Landscape
            pgSettings = Nothing
        End If
    End Sub

    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click

        My.Settings.PenWidth = 1 'thin lines for screen preview

        ' This is checked before the records and counters are set up, so a failed check starts no
        ' run.
        If TestFixedFFTScale() = False Then ' make sure fixed fft value set if selected
            Exit Sub
        End If

        ReDim PrintSelectedRecords(UBound(SelectedRecords))

        PrintSelectedRecords = SelectedRecords

        RecordHeadings = RichTextBoxHeadings.Text 'copy record headings here so they can be printed
        Process_Type = DataType.Standard 'default is waveform 
        RecordCounter = 0 'start at the first sample
        If CheckBoxFFT.Checked Then Process_Type = DataType.FastFourier 'if FFT output is selected
        ' Curves is tested last, so it wins if both boxes were checked. The CheckedChanged
        ' handlers keep them exclusive.
        If CheckBoxCurves.Checked Then Process_Type = DataType.ZeroCrossing 'if velocity-frequency curves output selected

        'subtraction required because of new hard margin values in xp, seven, and vista
        With docToPrint.DefaultPageSettings.Margins
            ' The hard margin is added on the left and taken from the right only for the preview.
            ' With a left margin of 100 and a hard margin of 25, the preview uses 125 and the
            ' value returns to 100 afterwards.
            .Left = .Left + docToPrint.DefaultPageSettings.HardMarginX
            .Right = .Right - docToPrint.DefaultPageSettings.HardMarginX
        End With

        ' Errors from the preview are caught and shown so the margin restore below always runs.
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Undo the shift above so the stored page settings and later prints keep the user's
        ' margins.
        With docToPrint.DefaultPageSettings.Margins
            .Left = .Left - docToPrint.DefaultPageSettings.HardMarginX
            .Right = .Right + docToPrint.DefaultPageSettings.HardMarginX
        End With
    End Sub
    Private Sub ToolStripButtonHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHeadings.Click
        Headings.ShowDialog()
        'update selected heading
        If Len(RecordHeadings) > 0 Then RichTextBoxHeadings.Text = RecordHeadings
    End Sub
    Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        My.Settings.PenWidth = 1 'solid lines for printer

        If TestFixedFFTScale() = False Then ' make sure fixed fft value set if selected
            Exit Sub
        End If

        ReDim PrintSelectedRecords(UBound(SelectedRecords))

        PrintSelectedRecords = SelectedRecords

        RecordHeadings = RichTextBoxHeadings.Text 'copy record headings here so they can be printed

        Process_Type = DataType.Standard 'default is waveform
        RecordCounter = 0 'start at the first sample
        If CheckBoxFFT.Checked Then Process_Type = DataType.FastFourier 'if FFT output is selected
        If CheckBoxCurves.Checked Then Process_Type = DataType.ZeroCrossing 'if velocity-frequency curves output selected

        ' Print raises PrintPage once per page until HasMorePages stays False.
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then 'print to screen or printer
            ' Mono's print and preview dialogs leave their own controllers on the document.
            docToPrint.PrintController = New StandardPrintController
            docToPrint.Print()
        End If
    End Sub

    Private Sub ListBoxCurves_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCurves.SelectedIndexChanged
        My.Settings.SelectedCurve = ListBoxCurves.SelectedItem
    End Sub

    Private Sub WhatCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatCurves.Click
        MsgBox("This box lists the velocity-frequency curves that are recognized by the program.  If the box is empty it will not be possible to do a curves analysis.  To fix this, go to Preferences and choose the Velocity-Frequency Curves tab.  In the preferences either Find an existing curves database or Create a new database.  If a new database is created it will automatically be loaded with some base curves.")
    End Sub

    Private Sub SaveImageSelectType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemBitmap.Click, ToolStripMenuItemEmf.Click, ToolStripMenuItemExif.Click, ToolStripMenuItemGif.Click, ToolStripMenuItemJpeg.Click, ToolStripMenuItemPng.Click, ToolStripMenuItemTiff.Click, ToolStripMenuItemWmf.Click
        ReDim PrintSelectedRecords(UBound(SelectedRecords))

        PrintSelectedRecords = SelectedRecords

        RecordHeadings = RichTextBoxHeadings.Text 'copy record headings here so they can be printed

        Process_Type = DataType.Standard 'default is waveform

        If CheckBoxFFT.Checked Then Process_Type = DataType.FastFourier 'if FFT output is selected
        If CheckBoxCurves.Checked Then Process_Type = DataType.ZeroCrossing 'if velocity-frequency curves output selected

        Dim m As ToolStripMenuItem = sender
        Dim ext As String = ""

        If m.Name = ToolStripMenuItemBitmap.Name Then ImageType = ImageFormat.Bmp : ext = "BMP"
        If m.Name = ToolStripMenuItemEmf.Name Then ImageType = ImageFormat.Emf : ext = "EMF"
        If m.Name = ToolStripMenuItemExif.Name Then ImageType = ImageFormat.Exif : ext = "EXIF"
        If m.Name = ToolStripMenuItemGif.Name Then ImageType = ImageFormat.Gif : ext = "GIF"
        If m.Name = ToolStripMenuItemJpeg.Name Then ImageType = ImageFormat.Jpeg : ext = "JPEG"
        If m.Name = ToolStripMenuItemPng.Name Then ImageType = ImageFormat.Png : ext = "PNG"
        If m.Name = ToolStripMenuItemTiff.Name Then ImageType = ImageFormat.Tiff : ext = "TIFF"
        If m.Name = ToolStripMenuItemWmf.Name Then ImageType = ImageFormat.Wmf : ext = "WMF"

        Dim e1 As PrintPageEventArgs = Nothing

        RecordCounter = 0 'start at the first sample
        With FolderBrowserDialog1
            .Description = "Select folder to store images."
            .ShowNewFolderButton = True
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End With


        ' Each pass renders one page into one image, named after the first record on that page.
        ' HandlePrint called without page arguments leaves RecordCounter advanced while records
        ' remain and sets it back to 0 after the last one, so the loop ends when the counter
        ' returns to 0.
        Try
        Do
            Dim SaveImageName As String
            With FolderBrowserDialog1

                ' ChangeExtension swaps the record's extension for the format name, so "a.bar"
                ' becomes "a.BMP" in the chosen folder.
                SaveImageName = .SelectedPath + "\" + System.IO.Path.ChangeExtension(My.Computer.FileSystem.GetName(PrintSelectedRecords(RecordCounter)), ext)

            End With
            If RecordCounter = 0 Then 'set up progress bar
                With ProgressDialog
                    ' Maximum is the record count. HandlePrint sets Value to RecordCounter, which
                    ' never exceeds it.
                    .ProgressBar1.Maximum = UBound(SelectedRecords) + 1
                    .ProgressBar1.Value = 0
                    .Visible = False
                    .Show(Me)
                End With
            End If
            ProgressDialog.Label1.Text = "Printing Images..." + SaveImageName
            My.Application.DoEvents()

            'get the printing coordinates
            Dim d As PageSettings
            d = docToPrint.DefaultPageSettings

            ' Images use a pen width of 2. Preview and print set 1 before each run.
            My.Settings.PenWidth = 2

            Dim bmp As Bitmap
            If d.Landscape = False Then
                ' Size is paper width plus both margins, in hundredths of an inch, times DPI. For
                ' a width of 850 with margins of 100 and 100 and DPI 2, the bitmap is 1050 × 2 =
                ' 2100 pixels wide.
                bmp = New Bitmap(CInt((d.PaperSize.Width + d.Margins.Left + d.Margins.Right) * My.Settings.DPI), CInt((d.PaperSize.Height + d.Margins.Top + d.Margins.Bottom) * My.Settings.DPI))
            Else
                ' In landscape the paper height sets the image width and the paper width sets its
                ' height.
                bmp = New Bitmap(CInt((d.PaperSize.Height + d.Margins.Top + d.Margins.Bottom) * My.Settings.DPI), CInt((d.PaperSize.Width + d.Margins.Left + d.Margins.Right) * My.Settings.DPI))
            End If
            ' Resolution is DPI × 96, so DPI 2 gives 192 dots per inch.
            bmp.SetResolution(CSng(My.Settings.DPI * 96), CSng(My.Settings.DPI * 96))

            Dim g As Graphics

            g = Graphics.FromImage(bmp)

            g.Clear(Color.White)
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

            ' Passing Nothing makes HandlePrint update the progress bar and skip HasMorePages,
            ' which exists only on a real print page.
            HandlePrint(e1, g)

            ' GlobalImage is drawn after the page content, offset by the margins scaled by DPI.
            g.DrawImage(GlobalImage, New Point(CInt(d.Margins.Left * My.Settings.DPI), CInt(d.Margins.Top * My.Settings.DPI)))

            ' The format is picked by ext, not ImageType, so each menu item must set both.
            Select Case ext
                Case "BMP"
                    bmp.Save(SaveImageName, ImageFormat.Bmp)
                Case "EMF"
                    bmp.Save(SaveImageName, ImageFormat.Emf)
                Case "EXIF"
                    bmp.Save(SaveImageName, ImageFormat.Exif)
                Case "GIF"
                    bmp.Save(SaveImageName, ImageFormat.Gif)
                Case "JPEG"
                    bmp.Save(SaveImageName, ImageFormat.Jpeg)
                Case "PNG"
                    bmp.Save(SaveImageName, ImageFormat.Png)
                Case "TIFF"
                    bmp.Save(SaveImageName, ImageFormat.Tiff)
                Case "WMF"
                    bmp.Save(SaveImageName, ImageFormat.Wmf)
            End Select


            g.Dispose()
            bmp.Dispose()
            d = Nothing
            ProgressDialog.ProgressBar1.Value = RecordCounter 'update progress bar

        Loop While RecordCounter <> 0

        Finally
            ProgressDialog.Close()
        End Try

    End Sub

    Private Sub CheckBoxCurves_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCurves.CheckedChanged
        If My.Settings.SelectedCurve.Length > 0 Then ListBoxCurves.SelectedItem = My.Settings.SelectedCurve
        If CheckBoxCurves.Checked And Len(ListBoxCurves.SelectedItem) = 0 Then
            MsgBox("Please select one of the items in the list before checking this option.", MsgBoxStyle.Information)
            ' Setting Checked to False raises this handler again, which then takes the Else branch
            ' and saves both flags.
            CheckBoxCurves.Checked = False
        Else
            ' Curves and FFT exclude each other. Unchecking FFT also raises its handler.
            If CheckBoxCurves.Checked Then CheckBoxFFT.Checked = False 'If curve then no fft allowed
            My.Settings.IncludeFFT = CheckBoxFFT.Checked
            My.Settings.IncludeCurves = CheckBoxCurves.Checked
        End If
    End Sub

    Private Sub CheckBoxFFT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxFFT.CheckedChanged
        ' Setting Curves to False raises its handler, which saves the same two flags.
        If CheckBoxFFT.Checked Then CheckBoxCurves.Checked = False
        My.Settings.IncludeFFT = CheckBoxFFT.Checked
        My.Settings.IncludeCurves = CheckBoxCurves.Checked
    End Sub

    Private Sub RadioButtonAutomatic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAutomatic.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.AutoScale = RadioButtonAutomatic.Checked
    End Sub

    Private Sub CheckBoxBarA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBarA.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowBarAcoustic = CheckBoxBarA.Checked
    End Sub

    Private Sub CheckBoxBarS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBarS.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowBarSeismic = CheckBoxBarS.Checked
    End Sub

    Private Sub CheckBoxBarVS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBarVS.CheckedChanged
        'such notification only possible after load event is finished
        My.Settings.ShowBarVS = CheckBoxBarVS.Checked
    End Sub

    Private Sub RadioButtonTimeMarksAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTimeMarksAuto.CheckedChanged
        My.Settings.AutoBarScale = RadioButtonTimeMarksAuto.Checked
        UseFixedTimeMarks = True ' flag that bar graph time mark need to be recalculated
    End Sub

    Private Sub RadioButtonTimeMarksManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTimeMarksManual.CheckedChanged
        If RadioButtonTimeMarksManual.Checked And Len(ListBoxBarTimeMarks.SelectedItem) = 0 Then
            MsgBox("Please select one of the items in the list before checking this option.", MsgBoxStyle.Information)
            ' With no time mark selected, Manual is refused, and unchecking raises this handler
            ' again.
            RadioButtonTimeMarksManual.Checked = False
        Else
            My.Settings.AutoBarScale = RadioButtonTimeMarksAuto.Checked
            UseFixedTimeMarks = False 'user selected time mark
        End If
    End Sub

    Private Sub TextBoxSeisScale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSeisScale.TextChanged
        'such notification only possible after load event is finished
        Try
            ' Text that does not convert, including an empty box while typing, leaves the previous
            ' stored value.
            My.Settings.FixedSeismicScale = CType(TextBoxSeisScale.Text, Single)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TextBoxAirScale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxAirScale.TextChanged
        'such notification only possible after load event is finished
        Try
            Select Case My.Settings.AirUnits 'set the scale in terms of Pa
                Case enumAir.dB
                    ' This is the inverse of the display conversion in Load, so 134 dBL gives
                    ' 0.0000002 × 10^(134/20) ≈ 1.0. Text that does not convert throws and leaves
                    ' the stored value unchanged.
                    My.Settings.FixedAcousticScale = CType(0.0000002 * (10 ^ (CType(TextBoxAirScale.Text, Double) / 20)), Single)
                Case enumAir.mbar
                    My.Settings.FixedAcousticScale = CType(TextBoxAirScale.Text, Single)
                Case enumAir.psi
                    My.Settings.FixedAcousticScale = CType(TextBoxAirScale.Text / 0.0145, Single)
                Case enumAir.Pa_z
                    My.Settings.FixedAcousticScale = CType(TextBoxAirScale.Text / 100, Single)
            End Select
        Catch ex As Exception
        End Try
    End Sub



    Private Sub RadioButtonFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonFixed.CheckedChanged
        ' The manual scale values can be edited only with Fixed scaling.
        TextBoxSeisScale.Enabled = RadioButtonFixed.Checked
        TextBoxAirScale.Enabled = RadioButtonFixed.Checked
    End Sub

    Private Sub WhatCurves_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatCurves.MouseHover
        Me.Cursor = Cursors.Help 'This will set this for the hole form.
    End Sub
    Private Sub WhatCurves_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatCurves.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub WhatisPowerSpectrum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisPowerSpectrum.Click
        MsgBox("The FFT results are normally presented as an Amplitude Spectrum.  A Power Spectrum simply squares the Amplitude Spectrum values which gives more weight to the higher values.")
    End Sub
    Private Sub WhatisPowerSpectrum_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisPowerSpectrum.MouseHover
        Me.Cursor = Cursors.Help 'This will set this for the hole form.
    End Sub
    Private Sub WhatisPowerSpectrum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisPowerSpectrum.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckBoxFFTPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxFFTPower.CheckedChanged
        My.Settings.FFTPower = CheckBoxFFTPower.Checked
    End Sub

    Private Sub CheckBoxFFTScaleFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxFFTScaleFixed.CheckedChanged
        My.Settings.FFTScaled = CheckBoxFFTScaleFixed.Checked
        If CheckBoxFFTScaleFixed.Checked Then 'set activation for FFT Fixed value text box
            TextBoxFixedFFTScale.Enabled = True
        Else
            TextBoxFixedFFTScale.Enabled = False
        End If
    End Sub

    Private Sub WhatisFixedFFTScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisFixedFFTScale.Click
        MsgBox("The seismic FFT spectra are normally given their own scale values based on the analysis results.  This feature forces the seismic FFT's to be scaled to the same value.  If an FFT value exceeds the scale value, it will be clipped at the scale value.  Please note that the acoustic FFT scale will not use the entered value.")
    End Sub
    Private Sub WhatisFixedFFTScale_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisFixedFFTScale.MouseHover
        Me.Cursor = Cursors.Help 'This will set this for the hole form.
    End Sub
    Private Sub WhatisFixedFFTScale_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisFixedFFTScale.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TextBoxFixedFFTScale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFixedFFTScale.TextChanged
        'such notification only possible after load event is finished
        Try
            ' Text that does not convert leaves the previous stored value. TestFixedFFTScale
            ' rejects it before printing.
            My.Settings.FFTScaleValue = CType(TextBoxFixedFFTScale.Text, Single)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBoxFixedFFTScale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxFixedFFTScale.Validating
        If TestFixedFFTScale() = False Then 'make sure a value was entered
            ' Cancelling keeps focus in the box until the test passes.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' This passes when the Fixed Scale box is unchecked. When it is checked, text that does not
    ''' convert to a number, or is zero or negative, shows the message and fails.
    ''' </summary>
    Private Function TestFixedFFTScale() As Boolean
        Dim result As Boolean
        result = True
        Try
            If CheckBoxFFTScaleFixed.Checked Then
                If CType(TextBoxFixedFFTScale.Text, Single) <= 0 Then
                    MsgBox("If the Fixed Scale box is checked, a non-zero positive numeric value must be supplied in the text box.", MsgBoxStyle.Exclamation)
                    result = False
                End If
            End If
        Catch ex As Exception
            MsgBox("If the Fixed Scale box is checked, a non-zero positive numeric value must be supplied in the text box.", MsgBoxStyle.Exclamation)
            result = False
        End Try
        Return result
    End Function

    Private Sub SelectRecordsPerPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1x2.Click, ToolStripMenuItem1x1.Click, ToolStripMenuItem2x2.Click, ToolStripMenuItem2x3.Click, ToolStripMenuItem2x4.Click, ToolStripMenuItem3x3.Click, ToolStripMenuItem3x4.Click, ToolStripMenuItem3x5.Click
        Dim m As ToolStripMenuItem
        For Each m In ToolStripDropDownButtonMultiRecord.DropDownItems
            ' The texts "1 x 1" to "3 x 5" never contain one another, so exactly one item matches
            ' the clicked one and all others are unchecked.
            If sender.ToString.Contains(m.Text) Then
                m.Checked = True
                ' The name ends in the layout, so "ToolStripMenuItem2x3" gives "2x3". This must
                ' match the Case labels here and in Load.
                My.Settings.MultiRecord = Microsoft.VisualBasic.Right(m.Name, 3) ' set y value
                MultiPage = True ' set visible control variable
                Select Case My.Settings.MultiRecord 'set printing x,y record values
                    Case "1x1"
                        RecordsPerPageX = 1
                        RecordsPerPageY = 1
                        MultiPage = False
                    Case "1x2"
                        RecordsPerPageX = 1
                        RecordsPerPageY = 2
                    Case "2x2"
                        RecordsPerPageX = 2
                        RecordsPerPageY = 2
                    Case "2x3"
                        RecordsPerPageX = 2
                        RecordsPerPageY = 3
                    Case "2x4"
                        RecordsPerPageX = 2
                        RecordsPerPageY = 4
                    Case "3x3"
                        RecordsPerPageX = 3
                        RecordsPerPageY = 3
                    Case "3x4"
                        RecordsPerPageX = 3
                        RecordsPerPageY = 4
                    Case "3x5"
                        RecordsPerPageX = 3
                        RecordsPerPageY = 5
                End Select
            Else
                m.Checked = False
            End If
        Next
    End Sub


    Private Sub RadioButtonUseStored_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUseStored.CheckedChanged
        My.Settings.UseStoredHeadings = RadioButtonUseStored.Checked
        If RadioButtonUseStored.Checked Then
            ' The box is locked while headings come from the records.
            publicEvents.UseStoredHeadings = True
            RichTextBoxHeadings.Enabled = False

        Else
            publicEvents.UseStoredHeadings = False
            RichTextBoxHeadings.Enabled = True

        End If
    End Sub

    Private Sub ListBoxBarTimeMarks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxBarTimeMarks.SelectedIndexChanged
        publicEvents.BarTimeMarkIndex = ListBoxBarTimeMarks.SelectedIndex 'update selected value
    End Sub

    Private Sub RadioButtonUseShown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUseShown.CheckedChanged

        ' Both heading radio buttons write the same setting, so either handler keeps it right.
        My.Settings.UseStoredHeadings = Not RadioButtonUseShown.Checked
    End Sub

End Class
