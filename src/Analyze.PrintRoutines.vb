' The partial Analyze form handles zooming, scrolling and the time locator of the waveform panel,
' and previews or prints the selected records. A mouse click doubles or halves the width of the
' waveform picture box inside its scrolling panel, works out which samples are now visible, and
' redraws; scrolling moves that sample window without changing its width. Printing starts in
' PreviewRecords or PrintRecords, which reset RecordCounter and choose the page grid. Each
' PrintPage event then draws through HandlePrint, which loads every record into shared form state
' (Wave, the window bounds, Process_Type) before DoPrint draws it. RecordCounter carries over from
' page to page until all of PrintSelectedRecords has been drawn, and is then reset.
#Region " Imports "

Imports System.Environment
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail
Imports Telerik.WinControls.UI
Imports System.Drawing.Printing

#End Region

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region " Controls "

#End Region

#Region " Public Variables "


#End Region

#Region " Private Variables "

    ''' <summary>
    ''' Created the first time the mouse enters the waveform and reused after that.
    ''' </summary>
    Private MagnifyCursor As Cursor

#End Region

#Region " Waveform Drawing "

    ''' <summary>
    ''' Draws a vertical line on a copy of WaveImage at the time of the bar sample chosen by
    ''' HScrollLocator, then writes that sample's time and values into TextBoxLocatorData.
    ''' </summary>
    Private Sub DrawBarLocator()
        Dim MyBarRecord As Bitmap
        Dim MyRecord As Graphics
        Dim EndX As Integer
        Dim TmpFont As Font
        Dim StartX As Integer
        Dim SDiff As Long

        ' A locator past Bar_Samples would index beyond the end of Bar_DateTime and Bar_Data.
        If HScrollLocator.Value > Bar_Samples Then Exit Sub
        ' Both spans are whole seconds measured from BarStartDateTime, so the line's position has
        ' one-second resolution.
        SDiff = DateDiff("s", BarStartDateTime, Bar_DateTime(HScrollLocator.Value))
        GraphSeconds = DateDiff("s", BarStartDateTime, BarEndDateTime)
        Try
            MyBarRecord = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            MyRecord = Graphics.FromImage(MyBarRecord)
            TmpFont = PictureBoxWaveform.Font
            ' The plot area is taken to start and end five "T" widths in from each side of the
            ' picture box.
            StartX = MyRecord.MeasureString("TTTTT", TmpFont).Width
            EndX = PictureBoxWaveform.Width - MyRecord.MeasureString("TTTTT", TmpFont).Width
            MyRecord.DrawImage(WaveImage, New Point(0, 0))
            ' The locator x is the plot start plus the elapsed fraction of the graph. For example,
            ' with StartX 40, EndX 760, SDiff 30 s and GraphSeconds 120 s, x = 40 + 720·0.25 =
            ' 220.
            MyRecord.DrawLine(Pens.Black, CSng(StartX + (EndX - StartX) * SDiff / GraphSeconds), 0, CSng(StartX + (EndX - StartX) * SDiff / GraphSeconds), PictureBoxWaveform.Height)
            ' The old image is disposed only after the new one is shown, and never when it is
            ' WaveImage itself, which stays the base for later redraws.
            Dim OldBarImage As Image = PictureBoxWaveform.Image
            PictureBoxWaveform.Image = MyBarRecord
            If OldBarImage IsNot Nothing AndAlso OldBarImage IsNot WaveImage Then OldBarImage.Dispose()
            MyRecord.Dispose()
        Catch ex As Exception
        End Try
        ' The text is rebuilt from scratch on each call, starting with the sample's timestamp.
        TextBoxLocatorData.Text = Bar_DateTime(HScrollLocator.Value) & ControlChars.NewLine
        If My.Settings.ShowBarAcoustic Then
            ' Cases 1 and 3 treat the stored value as millibars (1 mb = 100 Pa). Case 0 takes
            ' 20·log10 of the value over 0.0000002 mb, which is 20 µPa: 0.002 mb gives
            ' 20·log10(10000) = 80 dBL.
            Select Case My.Settings.AirUnits
                Case 0
                    ' The logarithm of zero or a negative number is undefined, so readings that
                    ' are not positive are shown as 0 dBL.
                    If Bar_Data(0, HScrollLocator.Value) > 0.0 Then
                        TextBoxLocatorData.Text &= "Acoustic: " & Format(20.0 * ((Math.Log10(Bar_Data(0, HScrollLocator.Value) / 0.0000002))), "0 dBL") & ControlChars.NewLine
                    Else
                        TextBoxLocatorData.Text &= "Acoustic: 0 dBL" & ControlChars.NewLine
                    End If
                Case 1
                    TextBoxLocatorData.Text &= "Acoustic: " & Format(Bar_Data(0, HScrollLocator.Value), "0.00 Mb") & ControlChars.NewLine
                Case 2
                    ' Uses 0.0145 PSI per millibar, so 10 mb is shown as 0.1450 PSI.
                    TextBoxLocatorData.Text &= "Acoustic: " & Format(0.0145 * Bar_Data(0, HScrollLocator.Value), "0.0000 PSI") & ControlChars.NewLine
                Case 3
                    TextBoxLocatorData.Text &= "Acoustic: " & Format(100 * Bar_Data(0, HScrollLocator.Value), "0 Pa") & ControlChars.NewLine
            End Select
        End If
        ' The seismic and vector-sum rows use the user's UnitsFormat string instead of a fixed
        ' unit.
        If My.Settings.ShowBarSeismic Then TextBoxLocatorData.Text &= "Seismic: " & Format(Bar_Data(1, HScrollLocator.Value), My.Settings.UnitsFormat) & ControlChars.NewLine
        If My.Settings.ShowBarVS Then TextBoxLocatorData.Text &= "Vector Sum: " & Format(Bar_Data(2, HScrollLocator.Value), My.Settings.UnitsFormat) & ControlChars.NewLine
    End Sub


#End Region

#Region " Events "

    ''' <summary>
    ''' A left click doubles the waveform width (zoom in). A right click halves it, but never below
    ''' the panel width. The visible sample window is then recomputed from the new width and the
    ''' picture is redrawn.
    ''' </summary>
    Private Sub PictureBoxWaveform_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxWaveform.MouseDown
        ' Bar records keep a fixed window, so clicking on them only shows a hint.
        If LCase(Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3)) = "bar" Or LCase(Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3)) = "mbr" Then
            MsgBox("Use Modify Bar Parameters to change the display window size.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PictureBoxWaveform.Width *= 2
            ' Process types 3 and 4 keep the analysis picture box at the same width, so both panes
            ' cover the same samples.
            If Process_Type = 3 Or Process_Type = 4 Then PictureBoxAnalysis.Width = PictureBoxWaveform.Width
        ElseIf e.Button = Windows.Forms.MouseButtons.Right And PictureBoxWaveform.Width / 2.0 > PanelWaveform.Width Then
            PictureBoxWaveform.Width /= 2.0
            If Process_Type = 3 Or Process_Type = 4 Then PictureBoxAnalysis.Width = PictureBoxWaveform.Width
        ElseIf e.Button = Windows.Forms.MouseButtons.Right And PictureBoxWaveform.Width / 2.0 <= PanelWaveform.Width Then
            PictureBoxWaveform.Width = PanelWaveform.Width
            DisplayedWindowLeft = 0
            If Process_Type = 3 Or Process_Type = 4 Then PictureBoxAnalysis.Width = PictureBoxWaveform.Width
        End If
        If Not Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) = "bar" And Not Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) = "mbr" Then
            ' The window spans the visible fraction of the record, with Samples - 50 used as the
            ' record length. With panel 800, picture 3200 and Samples 10050, right = left +
            ' 0.25·10000 = left + 2500.
            DisplayedWindowRight = DisplayedWindowLeft + PanelWaveform.Width / PictureBoxWaveform.Width * (Samples - 50)
            DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
            Try
                ' The left edge maps proportionally onto the scrollable range Maximum −
                ' LargeChange + 1. When the window covers the whole record, the span is zero and
                ' the result is not finite; converting it throws, and the Catch sets the scroll to
                ' 1.
                PanelWaveform.HorizontalScroll.Value = DisplayedWindowLeft / ((Samples - 50) - DisplayedWindowWidth) * (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)
                ' The locator is clamped into the visible window so that it stays on screen.
                If HScrollLocator.Value < DisplayedWindowLeft Then HScrollLocator.Value = DisplayedWindowLeft
                If HScrollLocator.Value > DisplayedWindowRight Then HScrollLocator.Value = DisplayedWindowRight
            Catch ex As Exception
                PanelWaveform.HorizontalScroll.Value = 1
            End Try

            ' Times are in seconds relative to the trigger, (sample − PreTrigger) / SampleRate.
            ' With PreTrigger 1000, a rate of 1000 and a left edge of 2000, this shows 1.0000.
            WaveformTextBoxWindowFrom.Text = Format((DisplayedWindowLeft - PreTrigger) / SampleRate, "0.0000")
            WaveformTextBoxWindowTo.Text = Format((DisplayedWindowRight - PreTrigger) / SampleRate, "0.0000")
            DrawRecord()
        Else
            DisplayedWindowRight = DisplayedWindowLeft + PanelWaveform.Width / PictureBoxWaveform.Width * Bar_Samples
            DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
            Try
                PanelWaveform.HorizontalScroll.Value = DisplayedWindowLeft / (Bar_Samples - DisplayedWindowWidth) * (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)
                If HScrollLocator.Value < DisplayedWindowLeft Then HScrollLocator.Value = DisplayedWindowLeft
                If HScrollLocator.Value > DisplayedWindowRight Then HScrollLocator.Value = DisplayedWindowRight
            Catch ex As Exception
                PanelWaveform.HorizontalScroll.Value = 1
            End Try
            DrawBarRecord()
            DrawBarLocator()
        End If
    End Sub

    ''' <summary>
    ''' The cursor is loaded from the manifest resource "MAGNIFY.CUR", scoped to the namespace of
    ''' the form's type.
    ''' </summary>
    Private Sub PictureBoxWaveform_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxWaveform.MouseEnter
        If MagnifyCursor Is Nothing Then MagnifyCursor = New Cursor(Me.GetType(), "MAGNIFY.CUR")
        Cursor = MagnifyCursor
    End Sub

    Private Sub PictureBoxWaveform_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxWaveform.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The inverse of the mapping in MouseDown: the window keeps its width and only its left and
    ''' right edges move with the scroll fraction.
    ''' </summary>
    Private Sub PanelWaveform_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelWaveform.Scroll
        If Not LCase(Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3)) = "bar" And Not LCase(Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3)) = "mbr" Then
            ' With a scroll fraction of 0.5, a record of 10000 samples and a width of 2500, left =
            ' 3750 and right = 6250.
            DisplayedWindowLeft = (PanelWaveform.HorizontalScroll.Value / (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)) * ((Samples - 50) - DisplayedWindowWidth)
            DisplayedWindowRight = DisplayedWindowWidth + (PanelWaveform.HorizontalScroll.Value / (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)) * ((Samples - 50) - DisplayedWindowWidth)
            If Not Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) = "bar" And Not Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) = "mbr" Then
                WaveformTextBoxWindowFrom.Text = Format((DisplayedWindowLeft - PreTrigger) / SampleRate, "0.0000")
                WaveformTextBoxWindowTo.Text = Format((DisplayedWindowRight - PreTrigger) / SampleRate, "0.0000")
            End If
        Else
            ' Bar records use Bar_Samples as the length, and no From/To times are shown for them.
            DisplayedWindowLeft = (PanelWaveform.HorizontalScroll.Value / (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)) * (Bar_Samples - DisplayedWindowWidth)
            DisplayedWindowRight = DisplayedWindowWidth + (PanelWaveform.HorizontalScroll.Value / (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)) * (Bar_Samples - DisplayedWindowWidth)
        End If
    End Sub

    ''' <summary>
    ''' While WaveformReSized is set, the heights are left alone. Otherwise the picture box fills
    ''' the panel less the locator bar, and PictureBoxCals matches it.
    ''' </summary>
    Private Sub PanelWaveform_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelWaveform.SizeChanged
        If WaveformReSized Then Exit Sub
        PictureBoxWaveform.Height = PanelWaveform.Height - HScrollLocator.Height
        PictureBoxCals.Height = PictureBoxWaveform.Height
    End Sub

#End Region

#Region " Print Routines "

#Region " Print Setup "

    ''' <summary>
    ''' Turns the MultiRecord setting into a grid of RecordsPerPageX by RecordsPerPageY. MultiPage
    ''' is cleared only for "1x1". A value not listed leaves the previous grid unchanged, with
    ''' MultiPage set.
    ''' </summary>
    Public Sub SelectRecordsPerPage()
        MultiPage = True
        Select Case My.Settings.MultiRecord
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
    End Sub

    ''' <summary>
    ''' The margins and orientation are applied to the document and saved to My.Settings only when
    ''' the dialog returns OK; on Cancel, nothing changes.
    ''' </summary>
    Public Sub PageSetup()
        PageSetupDialog1.Document = docToPrint
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
            Dim ps As PageSettings = PageSetupDialog1.PageSettings
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
            My.Settings.ReportMarginLeft = ps.Margins.Left
            My.Settings.ReportMarginRight = ps.Margins.Right
            My.Settings.ReportMarginBottom = ps.Margins.Bottom
            My.Settings.ReportMarginTop = ps.Margins.Top
            My.Settings.ReportLandscape = ps.Landscape
            ps = Nothing
        End If
    End Sub

#End Region

#Region " Record Setup "

    ''' <summary>
    ''' Shows every selected record in the preview dialog, starting from the first, and reloads the
    ''' on-screen record afterwards.
    ''' </summary>
    Public Sub PreviewRecords()
        RecordHeadings = RichTextBoxHeadings.Text
        RecordCounter = 0
        SelectRecordsPerPage()
        IsPreview = True
        docToPrint.DefaultPageSettings.Margins.Left += docToPrint.DefaultPageSettings.HardMarginX
        docToPrint.DefaultPageSettings.Margins.Right -= docToPrint.DefaultPageSettings.HardMarginX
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
        docToPrint.DefaultPageSettings.Margins.Left -= docToPrint.DefaultPageSettings.HardMarginX
        docToPrint.DefaultPageSettings.Margins.Right += docToPrint.DefaultPageSettings.HardMarginX
        ' Printing overwrote the shared record buffers, so the record on screen is loaded again.
        GetRecord()
    End Sub

    ''' <summary>
    ''' Sends the selected records to the printer only when the print dialog returns OK. Either way,
    ''' the window and the record are restored afterwards.
    ''' </summary>
    Public Sub PrintRecords()
        RecordCounter = 0
        SelectRecordsPerPage()
        ' PrintWaveRoutine overwrites the displayed window and the shared buffers for each record,
        ' so the screen values are put back and the record reloaded after printing.
        Dim SavedDisplayedWindowRight As Long = DisplayedWindowRight
        Dim SavedDisplayedWindowLeft As Long = DisplayedWindowLeft
        Dim SavedDisplayedWindowWidth As Long = DisplayedWindowWidth
        RecordHeadings = RichTextBoxHeadings.Text
        IsPreview = False
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' StandardPrintController prints without the status dialog that a Windows Forms
            ' document shows by default.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
        DisplayedWindowRight = SavedDisplayedWindowRight
        DisplayedWindowLeft = SavedDisplayedWindowLeft
        DisplayedWindowWidth = SavedDisplayedWindowWidth
        GetRecord()
    End Sub

    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' Mono leaves the origin at the paper corner despite OriginAtMargins, and draws text on a
        ' printer page at a size of its own. So the origin is moved here, and the page is drawn
        ' as a preview page is, one unit to the hundredth of an inch, onto a bitmap of twice that
        ' resolution, and the bitmap onto the page.
        If docToPrint.OriginAtMargins And e.Graphics.Transform.IsIdentity Then e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
        Dim Page As New Bitmap(e.PageBounds.Width * 2, e.PageBounds.Height * 2)
        Page.SetResolution(100, 100)
        Dim PageGraphics As Graphics = Graphics.FromImage(Page)
        PageGraphics.Clear(Color.White)
        PageGraphics.ScaleTransform(2, 2)
        ' The new arguments wrap the bitmap's graphics with the real bounds, so HandlePrint draws
        ' in page units. Its HasMorePages is copied back, because the real event decides whether
        ' another page follows.
        Dim PageArgs As New PrintPageEventArgs(PageGraphics, e.MarginBounds, e.PageBounds, e.PageSettings)
        HandlePrint(PageArgs, PageGraphics)
        e.HasMorePages = PageArgs.HasMorePages
        ' The double-resolution bitmap is scaled back down to the page bounds.
        e.Graphics.DrawImage(Page, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
        PageGraphics.Dispose()
        Page.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the logo, then either the current record alone or the next grid's worth of records
    ''' from PrintSelectedRecords, and sets HasMorePages while records remain.
    ''' </summary>
    Private Sub HandlePrint(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics)
        DrawLogo(e, g, docToPrint)
        ' In single-record mode, only the record on screen is printed. The window is then reset to
        ' the whole record, or to 50 samples when Duration is 50 or less.
        If SingleRecord = True Then
            ReDim PrintSelectedRecords(0)
            PrintSelectedRecords(0) = SelectedRecords(NumericUpDownRecords.Value - 1)
            DoPrint(e, 0, docToPrint, Me)
            Window_Left = 0
            If Duration > 50 Then
                Window_Right = Samples - 50
            Else
                Window_Right = 50
            End If
        Else
            With docToPrint.DefaultPageSettings
                ' In portrait, a 2x3 setting gives 2 columns by 3 rows, filled row by row. In
                ' landscape, the X and Y indices are swapped, so the same setting gives 3 columns
                ' by 2 rows, still filled row by row.
                If .Landscape = False Then
                    For y As Integer = 0 To RecordsPerPageY - 1
                        For x As Integer = 0 To RecordsPerPageX - 1
                            MultiPageX = x
                            MultiPageY = y
                            ' Once the records run out, the remaining cells are left empty.
                            If RecordCounter <= UBound(PrintSelectedRecords) Then
                                If Not LCase(Strings.Right(PrintSelectedRecords(RecordCounter), 3)) = "bar" And Not LCase(Strings.Right(PrintSelectedRecords(RecordCounter), 3)) = "mbr" Then
                                    PrintWaveRoutine(RecordCounter, e)
                                Else
                                    PrintBarRoutine(RecordCounter, e)
                                End If
                                RecordCounter += 1
                                ' When called without page arguments, progress is shown in
                                ' ProgressDialog instead.
                                If e Is Nothing Then
                                    ProgressDialog.ProgressBar1.Value = RecordCounter
                                    My.Application.DoEvents()
                                End If
                            End If
                        Next
                    Next
                Else
                    For x As Integer = 0 To RecordsPerPageX - 1
                        For y As Integer = 0 To RecordsPerPageY - 1
                            MultiPageX = y
                            MultiPageY = x
                            If RecordCounter <= UBound(PrintSelectedRecords) Then
                                If Not LCase(Strings.Right(PrintSelectedRecords(RecordCounter), 3)) = "bar" And Not LCase(Strings.Right(PrintSelectedRecords(RecordCounter), 3)) = "mbr" Then
                                    PrintWaveRoutine(RecordCounter, e)
                                Else
                                    PrintBarRoutine(RecordCounter, e)
                                End If
                                RecordCounter += 1
                                If e Is Nothing Then
                                    ProgressDialog.ProgressBar1.Value = RecordCounter
                                    My.Application.DoEvents()
                                End If
                            End If
                        Next
                    Next
                End If
            End With
            ' If records remain, another page is requested. A cancelled job resets the counters so
            ' that the next print starts at the first record; so does reaching the end.
            If RecordCounter <= UBound(PrintSelectedRecords) And Not e Is Nothing Then
                e.HasMorePages = True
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
        End If
    End Sub

    ''' <summary>
    ''' Loads one record, sets its window, runs the analysis chosen by Process_Type, and passes the
    ''' result to DoPrint.
    ''' </summary>
    Private Sub PrintWaveRoutine(ByVal RecordCounter As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim x As Integer
        Dim SavedProcessType As Integer = Process_Type
        ' Wave is cleared before Decompression fills it from the record file.
        Wave = Nothing
        Decompression(PrintSelectedRecords(RecordCounter), True)
        ' A manual time range converts seconds into samples as t·SampleRate + PreTrigger: −0.5 s
        ' at a rate of 1000 with PreTrigger 1000 gives 500. The right edge is clamped to Samples −
        ' 50, or set to 50 for short records. Without a manual range, the window bounds from
        ' before are kept.
        If ManualRecordTime = True Then
            Window_Left = RecordTimeStart * SampleRate + PreTrigger
            If Window_Left < 0 Then Window_Left = 0
            DisplayedWindowLeft = Window_Left
            Window_Right = RecordTimeEnd * SampleRate + PreTrigger
            If Samples > 50 Then
                If Window_Right > Samples - 50 Then Window_Right = Samples - 50
            Else
                Window_Right = 50
            End If
        End If
        DisplayedWindowRight = Window_Right
        DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
        ' Types 31 and 41 run an FFT first and then Displacement or Acceleration, with
        ' Process_Type set to FastFourier while they run.
        Select Case Process_Type
            Case 1
                ' FFTDataArray is sized like Wave. Rows 0–3 are copied for samples 0 through
                ' DisplayedWindowWidth, counted from the start of Wave.
                ReDim FFTDataArray(UBound(Wave, 1), UBound(Wave, 2))
                For x = 0 To DisplayedWindowWidth
                    FFTDataArray(0, x) = Wave(0, x)
                    FFTDataArray(1, x) = Wave(1, x)
                    FFTDataArray(2, x) = Wave(2, x)
                    FFTDataArray(3, x) = Wave(3, x)
                Next
                FFT(DisplayedWindowWidth)
            Case 2
                DrawCurvesAnalysis()
            Case 3
                Displacement()
            Case 31
                ' Process_Type is overwritten here and put back once the record has been
                ' printed.
                Process_Type = DataType.FastFourier
                ReDim FFTDataArray(UBound(Wave, 1), UBound(Wave, 2))
                For x = 0 To DisplayedWindowWidth
                    FFTDataArray(0, x) = Wave(0, x)
                    FFTDataArray(1, x) = Wave(1, x)
                    FFTDataArray(2, x) = Wave(2, x)
                    FFTDataArray(3, x) = Wave(3, x)
                Next
                FFT(DisplayedWindowWidth)
                Displacement()
            Case 4
                Acceleration()
            Case 41
                Process_Type = DataType.FastFourier
                ReDim FFTDataArray(UBound(Wave, 1), UBound(Wave, 2))
                For x = 0 To DisplayedWindowWidth
                    FFTDataArray(0, x) = Wave(0, x)
                    FFTDataArray(1, x) = Wave(1, x)
                    FFTDataArray(2, x) = Wave(2, x)
                    FFTDataArray(3, x) = Wave(3, x)
                Next
                FFT(DisplayedWindowWidth)
                Acceleration()
            Case 5
                ResponseSpectra()
        End Select
        DoPrint(e, RecordCounter, docToPrint, Me)
        Process_Type = SavedProcessType
    End Sub

    ''' <summary>
    ''' Decodes a bar record with Decompresssum_Bar and hands it straight to DoPrint, with no
    ''' analysis step.
    ''' </summary>
    Private Sub PrintBarRoutine(ByVal RecordCounter As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Decompresssum_Bar(PrintSelectedRecords(RecordCounter))
        DoPrint(e, RecordCounter, docToPrint, Me)
    End Sub

#End Region


#End Region

End Class
