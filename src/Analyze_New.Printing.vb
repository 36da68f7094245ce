' Applies the curves frequency range, runs the print preview, and draws each printed page for the
' analysis form. The preview turns off auto scaling, fixes the acoustic and seismic scales to the
' ones now on screen, and widens the margins by the hard margins. It then shows the dialog and
' restores every setting it changed. Each page is drawn onto a double-resolution bitmap by
' HandlePrint, which prints either the current record alone or a grid of records. The form-level
' RecordCounter carries the position from page to page and goes back to zero when the records run
' out or printing is cancelled.
Imports Super2d3dGraphLibrary

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index in PrintSelectedRecords of the next record to print. It is kept at form level so that
    ''' the next PrintPage call resumes where the last page stopped.
    ''' </summary>
    Dim RecordCounter As Integer

    Private Sub ButtonCurvesApply_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCurvesApply.Click
        ' allowed range
        ' 1 ... 1/2 SampleRate
        ' end > start
        Dim TempArray(1) As Single
        ' A failed TryParse leaves 0, so empty or non-numeric text fails the range test below and
        ' no setting is changed.
        Single.TryParse(Me.CurvesTextBoxFrom.Text, TempArray(0))
        Single.TryParse(Me.CurvesTextBoxTo.Text, TempArray(1))
        ' For example, with SampleRate 1024, From 2 and To 512 pass, while To 513 fails. CInt
        ' rounds the saved values, so a From of 2.6 is stored as 3.
        If TempArray(0) >= 1 And TempArray(1) > 0 And TempArray(1) > TempArray(0) And TempArray(1) <= SampleRate / 2 Then
            My.Settings.StartCurvesHz = CInt(TempArray(0))
            My.Settings.EndCurvesHz = CInt(TempArray(1))
        Else
            MsgBox("The curves frequency range is invalid. The starting value can be no less than 1. The ending value must be greater than the starting value and no more than 1/2 the sample rate.", MsgBoxStyle.Exclamation, "Curves Frequency Range")
            Exit Sub
        End If
        ' The redraw is reached only after a valid range has been saved.
        DrawCurvesAnalysis()
    End Sub
#Region "Print Preview Button"
    Private Sub LabelPreview_Click(sender As System.Object, e As System.EventArgs) Handles LabelPreview.Click
        DisplayedWindowLeft = Window_Left
        DisplayedWindowRight = Window_Right
        DisplayedWindowWidth = Window_Right - Window_Left
        SingleRecord = True
        Dim AutoScale As Boolean
        Dim PreFixedAcousticScale As Single
        Dim PreFixedSeismicScale As Single
        ' Records whose names end in "bar" or "mbr" use AutoBarScale and all others use AutoScale.
        ' Auto scaling is switched off so the preview uses the fixed scales set below, taken from
        ' the scales now shown. The earlier values are kept so they can be restored.
        If Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
            AutoScale = My.Settings.AutoScale
            My.Settings.AutoScale = False
        Else
            AutoScale = My.Settings.AutoBarScale
            My.Settings.AutoBarScale = False
        End If
        PreFixedAcousticScale = My.Settings.FixedAcousticScale
        PreFixedSeismicScale = My.Settings.FixedSeismicScale
        My.Settings.FixedAcousticScale = AirScale
        My.Settings.FixedSeismicScale = SeisScale
        IsPreview = True
        'Margins used in drawing
        docToPrint.DefaultPageSettings.Margins.Left = CInt(docToPrint.DefaultPageSettings.Margins.Left + docToPrint.DefaultPageSettings.HardMarginX)
        docToPrint.DefaultPageSettings.Margins.Right = CInt(docToPrint.DefaultPageSettings.Margins.Right - docToPrint.DefaultPageSettings.HardMarginX)
        docToPrint.DefaultPageSettings.Margins.Bottom = CInt(docToPrint.DefaultPageSettings.Margins.Bottom - docToPrint.DefaultPageSettings.HardMarginY)
        ' Errors from the dialog are ignored so that the margin, scale and window restores below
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
        ' Puts back the controller captured before the dialog.
        docToPrint.PrintController = Controller
        docToPrint.DefaultPageSettings.Margins.Left = CInt(docToPrint.DefaultPageSettings.Margins.Left - docToPrint.DefaultPageSettings.HardMarginX)
        docToPrint.DefaultPageSettings.Margins.Right = CInt(docToPrint.DefaultPageSettings.Margins.Right + docToPrint.DefaultPageSettings.HardMarginX)
        docToPrint.DefaultPageSettings.Margins.Bottom = CInt(docToPrint.DefaultPageSettings.Margins.Bottom + docToPrint.DefaultPageSettings.HardMarginY)
        ' Returns to multi-record mode so later print jobs use the page grid.
        SingleRecord = False
        If Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
            My.Settings.AutoScale = AutoScale
        Else
            My.Settings.AutoBarScale = AutoScale
        End If
        My.Settings.FixedAcousticScale = PreFixedAcousticScale
        My.Settings.FixedSeismicScale = PreFixedSeismicScale
        ' Puts back the window captured at the start, since drawing the preview can move it.
        Window_Left = DisplayedWindowLeft
        Window_Right = DisplayedWindowRight
    End Sub
#End Region
#Region "Printing"
    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' Mono leaves the origin at the paper corner despite OriginAtMargins, and draws text on a
        ' printer page at a size of its own. So the origin is moved here, and the page is drawn
        ' as a preview page is, one unit to the hundredth of an inch, onto a bitmap of twice that
        ' resolution, and the bitmap onto the page.
        If docToPrint.OriginAtMargins And e.Graphics.Transform.IsIdentity Then e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
        ' Page bounds are in hundredths of an inch, so a 100 dpi bitmap of twice the size, drawn
        ' at a 2x scale, gives 200 dpi. A letter page of 850 by 1100 becomes a 1700 by 2200
        ' bitmap.
        Dim Page As New Bitmap(e.PageBounds.Width * 2, e.PageBounds.Height * 2)
        Page.SetResolution(100, 100)
        Dim PageGraphics As Graphics = Graphics.FromImage(Page)
        PageGraphics.Clear(Color.White)
        PageGraphics.ScaleTransform(2, 2)
        ' The new event args carry the bitmap's graphics so HandlePrint draws onto it.
        ' HasMorePages is copied back afterwards so the print loop keeps going.
        Dim PageArgs As New System.Drawing.Printing.PrintPageEventArgs(PageGraphics, e.MarginBounds, e.PageBounds, e.PageSettings)
        HandlePrint(PageArgs, PageGraphics)
        e.HasMorePages = PageArgs.HasMorePages
        ' Shrinks the bitmap 2:1 back onto the real page.
        e.Graphics.DrawImage(Page, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
        PageGraphics.Dispose()
        Page.Dispose()
    End Sub
    Private Sub HandlePrint(ByVal e As Printing.PrintPageEventArgs, ByVal g As Drawing.Graphics)
        DrawLogo(e, g, docToPrint)
        ' Single-record mode prints the record chosen in NumericUpDownRecords through a
        ' one-element PrintSelectedRecords. HasMorePages is never set here, so the job is one
        ' page.
        If SingleRecord = True Then ' single record
            DisplayedWindowLeft = Window_Left
            DisplayedWindowRight = Window_Right
            DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
            ReDim PrintSelectedRecords(0)
            PrintSelectedRecords(0) = SelectedRecords(NumericUpDownRecords.Value - 1)
            DoPrint(e, 0, docToPrint, Me)
        Else ' multipaging
            'Multiple Pages
            If Not docToPrint.DefaultPageSettings.Landscape Then
                ' In portrait, the outer loop runs over RecordsPerPageY and the inner over
                ' RecordsPerPageX; landscape swaps the two counts. With X = 2 and Y = 3, a page
                ' holds six slots, so page one prints records 0 to 5 and leaves RecordCounter at
                ' 6.
                For Y As Integer = 0 To RecordsPerPageY - 1 'Number of records across
                    For X As Integer = 0 To RecordsPerPageX - 1 'Number of records up and down
                        MultiPageX = X
                        MultiPageY = Y
                        If RecordCounter <= UBound(PrintSelectedRecords) Then

                            If Strings.Right(PrintSelectedRecords(RecordCounter), 3) <> "bar" And Strings.Right(PrintSelectedRecords(RecordCounter), 3) <> "mbr" Then
                                PrintWaveRoutine(RecordCounter, e)
                            Else  'Acoustic, Bar Seis or Micro Bar Graph
                                PrintBarRoutine(RecordCounter, e)
                            End If
                            RecordCounter += 1
                            ' With no event args, the code drives the progress dialog and lets the
                            ' UI process events between records.
                            If e Is Nothing Then
                                ProgressDialog.ProgressBar1.Value = RecordCounter
                                My.Application.DoEvents()
                            End If
                        End If
                    Next X
                Next Y
            Else
                For Y As Integer = 0 To RecordsPerPageX - 1 'Number of records across
                    For X As Integer = 0 To RecordsPerPageY - 1 'Number of records up and down
                        MultiPageX = X
                        MultiPageY = Y
                        If RecordCounter <= UBound(PrintSelectedRecords) Then
                            'Printing Each of the Wave Records
                            If Strings.Right(PrintSelectedRecords(RecordCounter), 3) <> "bar" And Strings.Right(PrintSelectedRecords(RecordCounter), 3) <> "mbr" Then
                                PrintWaveRoutine(RecordCounter, e)
                            Else  'Acoustic, Bar Seis or Micro Bar Graph
                                PrintBarRoutine(RecordCounter, e)
                            End If
                            RecordCounter += 1
                            If e Is Nothing Then
                                ProgressDialog.ProgressBar1.Value = RecordCounter
                                My.Application.DoEvents()
                            End If
                        End If
                    Next X
                Next Y
            End If
            'If more pages available then loop 
            If RecordCounter <= UBound(PrintSelectedRecords) And Not (e Is Nothing) Then
                e.HasMorePages = True
                ' A cancelled job resets the position so the next job starts at the first record.
                If e.Cancel Then
                    MultiPageX = 0
                    MultiPageY = 0
                    RecordCounter = 0
                End If
            ElseIf RecordCounter <= UBound(PrintSelectedRecords) And e Is Nothing Then
            Else
                MultiPageX = 0
                MultiPageY = 0
                RecordCounter = 0
            End If
        End If ' singlerecord
    End Sub
    Private Sub PrintWaveRoutine(ByVal RecordCounter As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Clears the previous record's samples before Decompression loads this one.
        Wave = Nothing
        Decompression(PrintSelectedRecords(RecordCounter), True)

        ' The manual time window is in seconds and converted to samples with the PreTrigger
        ' offset. For example, a start of -0.25 s at SampleRate 1024 with PreTrigger 256 gives 0.
        ' The right edge is clamped to Samples - 50, or set to 50 when the record has 50 samples
        ' or fewer.
        If ManualRecordTime = True Then
            Window_Left = CInt(RecordTimeStart * SampleRate + PreTrigger)
            If Window_Left < 0 Then Window_Left = 0
            DisplayedWindowLeft = Window_Left
            Window_Right = CInt(RecordTimeEnd * SampleRate + PreTrigger)
            If Samples > 50 Then
                If Window_Right > Samples - 50 Then Window_Right = Samples - 50
            Else
                Window_Right = 50
            End If
        End If

        DisplayedWindowLeft = Window_Left
        DisplayedWindowRight = Window_Right
        DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft

        ' Kept because cases 31/131 and 41/141 change Process_Type; it is restored after DoPrint.
        Dim PreProcess_Type As Integer = Process_Type
        Select Case Process_Type
            Case 1, 101
                ' The array is sized to the whole record, but only the window is copied, as four
                ' channels. C runs from 0 to DisplayedWindowWidth inclusive, so width + 1 samples
                ' are passed to FFT.
                ReDim FFTDataArray(4, UBound(Wave, 2))
                For C As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(0, C) = Wave(0, DisplayedWindowLeft + C)
                    FFTDataArray(1, C) = Wave(1, DisplayedWindowLeft + C)
                    FFTDataArray(2, C) = Wave(2, DisplayedWindowLeft + C)
                    FFTDataArray(3, C) = Wave(3, DisplayedWindowLeft + C)
                Next
                FFT(DisplayedWindowWidth)
            Case 2, 102 'Waveform Curves
                DrawCurvesAnalysis()
            Case 3, 103 'Displacement Waveform
                Displacement()
            Case 31, 131
                ' Types 31/131 are changed to the plain FFT type, keeping the 100-offset. The
                ' original type is put back after the record is printed.
                If Process_Type < 100 Then
                    Process_Type = 1
                Else
                    Process_Type = 101
                End If
                ReDim FFTDataArray(4, UBound(Wave, 2))
                For C As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(0, C) = Wave(0, DisplayedWindowLeft + C)
                    FFTDataArray(1, C) = Wave(1, DisplayedWindowLeft + C)
                    FFTDataArray(2, C) = Wave(2, DisplayedWindowLeft + C)
                    FFTDataArray(3, C) = Wave(3, DisplayedWindowLeft + C)
                Next
                FFT(DisplayedWindowWidth)
                Displacement()
            Case 4, 104 'Acceleration
                Acceleration()
            ' Same as 31/131, with Acceleration run after the FFT instead of Displacement.
            Case 41, 141
                If Process_Type < 100 Then
                    Process_Type = 1
                Else
                    Process_Type = 101
                End If
                ReDim FFTDataArray(4, UBound(Wave, 2))
                For C As Integer = 0 To DisplayedWindowWidth
                    FFTDataArray(0, C) = Wave(0, DisplayedWindowLeft + C)
                    FFTDataArray(1, C) = Wave(1, DisplayedWindowLeft + C)
                    FFTDataArray(2, C) = Wave(2, DisplayedWindowLeft + C)
                    FFTDataArray(3, C) = Wave(3, DisplayedWindowLeft + C)
                Next
                FFT(DisplayedWindowWidth)
                Acceleration()
            ' No extra processing happens here. Any other type also falls through, and the record
            ' prints as loaded.
            Case 5, 105 'Sound Pressure
        End Select
        DoPrint(e, RecordCounter, docToPrint, Me)
        Process_Type = PreProcess_Type
    End Sub
    Private Sub PrintBarRoutine(ByVal RecordCounter As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Bar and micro-bar records are loaded by their own routine and printed without any
        ' processing step.
        Decompresssum_Bar(PrintSelectedRecords(RecordCounter))
        DoPrint(e, RecordCounter, docToPrint, Me)
    End Sub
#End Region
End Class
