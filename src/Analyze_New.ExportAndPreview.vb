' Exports the analysis results of this form as text, image or printout, and sets up pages and
' preview. SaveFFTData and SaveCurvesData build text in the shared TextFile buffer and write it to
' the file chosen in SaveFileDialog1. The image, print and preview handlers share docToPrint and
' the SingleRecord, IsPreview and RecordCounter flags, which each sets before drawing and clears
' or resets after. The multi-record menu and the page setup dialog store their choices in
' My.Settings and fields, and those values shape later prints and image saves.
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Imports System.Management
Imports Telerik.WinControls

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

#Region "Export FFT Data List"
    Private Sub SaveFFTData()
        ' Whatever TextFile already holds is written first and replaces any existing file (append
        ' is False); the buffer is then cleared and rebuilt, and the rest is appended at the end.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)
        TextFile = vbCrLf
        TextFile += "The data values are in the following order:" + vbCrLf
        TextFile += "   Frequency (Hz)" + vbCrLf
        ' Multiplying a frequency in Hz by this ratio gives its array index, and dividing an index
        ' by it gives the frequency back. For example, with a ratio of 2, StartFFTHz 10 and
        ' EndFFTHz 100 give indexes 20 to 200, and index 50 is written as 25.00 Hz.
        Dim PointsPerSecond As Single = FFTduration / SampleRate
        Dim j As Integer
        ' Types 1 and 101 export four channels, 0 to 3, from FFTAnalysis, including acoustic.
        ' Every other type exports channels 1 to 3 from XFFTAnalysis, with no acoustic column.
        If Process_Type = 1 Or Process_Type = 101 Then
            For i As Long = 0 To 3
                ' The legend is listed in the order of the Order array, using only the first
                ' letter of each entry. The data columns below use the same loop and the same
                ' tests, so each column lines up with its legend line.
                If My.Settings.ShowAcoustic = True And Strings.Left(Order(i), 1) = "A" Then TextFile += "   Acoustic" + vbCrLf
                If My.Settings.ShowRadial = True And Strings.Left(Order(i), 1) = "R" Then TextFile += "   Radial" + vbCrLf
                If My.Settings.ShowVertical = True And Strings.Left(Order(i), 1) = "V" Then TextFile += "   Vertical" + vbCrLf
                If My.Settings.ShowTransverse = True And Strings.Left(Order(i), 1) = "T" Then TextFile += "   Transverse" + vbCrLf
            Next
            Dim start As Long = CLng(My.Settings.StartFFTHz * PointsPerSecond)
            Dim finish As Long = CLng(My.Settings.EndFFTHz * PointsPerSecond)
            For i As Long = start To finish
                ' The bar shows the index as a percentage of the end index. With the example
                ' above, index 50 of 200 gives 25, so the bar starts partway along when StartFFTHz
                ' is above zero.
                ProgressDialog.ProgressBar1.Value = CInt(100 * i / (My.Settings.EndFFTHz * PointsPerSecond))
                ' Lets the form repaint and the progress bar update during what can be a long loop
                ' of string appends.
                My.Application.DoEvents()
                TextFile += Format(i / PointsPerSecond, "0.00")
                For j = 0 To 3
                    ' When FFTPower is set, each value is squared before it is written, so 3.00 is
                    ' written as 9.00.
                    If My.Settings.FFTPower = True Then
                        If My.Settings.ShowAcoustic = True And Strings.Left(Order(j), 1) = "A" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        If My.Settings.ShowRadial = True And Strings.Left(Order(j), 1) = "R" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        If My.Settings.ShowVertical = True And Strings.Left(Order(j), 1) = "V" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        If My.Settings.ShowTransverse = True And Strings.Left(Order(j), 1) = "T" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i) ^ 2, "0.00")
                    Else
                        If My.Settings.ShowAcoustic = True And Strings.Left(Order(j), 1) = "A" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i), "0.00")
                        If My.Settings.ShowRadial = True And Strings.Left(Order(j), 1) = "R" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i), "0.00")
                        If My.Settings.ShowVertical = True And Strings.Left(Order(j), 1) = "V" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i), "0.00")
                        If My.Settings.ShowTransverse = True And Strings.Left(Order(j), 1) = "T" Then _
                            TextFile += ", " + Format(FFTAnalysis(j, i), "0.00")
                    End If
                Next
                TextFile += vbCrLf
            Next
        Else
            ' The loop starts at 1, so Order(0) and the acoustic channel are left out of both the
            ' legend and the columns in this branch.
            For i As Long = 1 To 3
                If My.Settings.ShowRadial = True And Strings.Left(Order(i), 1) = "R" Then TextFile += "   Radial" + vbCrLf
                If My.Settings.ShowVertical = True And Strings.Left(Order(i), 1) = "V" Then TextFile += "   Vertical" + vbCrLf
                If My.Settings.ShowTransverse = True And Strings.Left(Order(i), 1) = "T" Then TextFile += "   Transverse" + vbCrLf
            Next
            Dim start As Long = CLng(My.Settings.StartFFTHz * PointsPerSecond)
            Dim finish As Long = CLng(My.Settings.EndFFTHz * PointsPerSecond)
            For i As Long = start To finish
                ProgressDialog.ProgressBar1.Value = CInt(100 * i / (My.Settings.EndFFTHz * PointsPerSecond))
                My.Application.DoEvents()
                TextFile += Format(i / PointsPerSecond, "0.00")
                For j = 1 To 3
                    If My.Settings.FFTPower = True Then
                        If My.Settings.ShowRadial = True And Strings.Left(Order(j), 1) = "R" Then _
                            TextFile += ", " + Format(XFFTAnalysis(j, i) ^ 2, "0.00")
                        If My.Settings.ShowVertical = True And Strings.Left(Order(j), 1) = "V" Then _
                            TextFile += ", " + Format(XFFTAnalysis(j, i) ^ 2, "0.00")
                        If My.Settings.ShowTransverse = True And Strings.Left(Order(j), 1) = "T" Then _
                            TextFile += ", " + Format(XFFTAnalysis(j, i) ^ 2, "0.00")
                    Else
                        If My.Settings.ShowRadial = True And Strings.Left(Order(j), 1) = "R" Then _
                            TextFile += ", " + Format(XFFTAnalysis(j, i), "0.00")
                        If My.Settings.ShowVertical = True And Strings.Left(Order(j), 1) = "V" Then _
                            TextFile += ", " + Format(XFFTAnalysis(j, i), "0.00")
                        If My.Settings.ShowTransverse = True And Strings.Left(Order(j), 1) = "T" Then _
                            TextFile += ", " + Format(XFFTAnalysis(j, i), "0.00")
                    End If
                Next
                TextFile += vbCrLf
            Next
        End If
        ' Appends the legend and data rows after the text written at the start of this method.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)

    End Sub

#End Region

#Region "Export Curves Data List"
    ''' <summary>
    ''' Writes one channel's curve points as frequency and velocity pairs. ArrayIndex 1, 2 and 3
    ''' give the Radial, Vertical and Transverse headings; any other value writes no heading but
    ''' still writes the rows for that row index.
    ''' </summary>
    Private Sub SaveCurvesData(ByVal ArrayIndex As Integer)
        TextFile = vbCrLf
        If ArrayIndex = 1 Then
            TextFile += "Radial (Frequency, Velocity)" + vbCrLf
        Else
            If ArrayIndex = 2 Then
                TextFile += "Vertical (Frequency, Velocity)" + vbCrLf
            Else
                If ArrayIndex = 3 Then
                    TextFile += "Transverse (Frequency, Velocity)" + vbCrLf
                End If
            End If
        End If

        ' Both arrays are sized again below from the second dimension of the source arrays, so the
        ' one-element start only gives them a value before the branch.
        Dim TempFloat1() As Single = New Single() {0}
        Dim TempFloat2() As Single = New Single() {0}
        ' Types 2 and 102 take their points from CurvesAnalysis and CurvesAmplitude. Other types
        ' use CurvesSpecialHz and CurvesSpecialAmplitude.
        If Process_Type = 2 Or Process_Type = 102 Then
            ReDim TempFloat1(UBound(CurvesAnalysis, 2))
            ReDim TempFloat2(UBound(CurvesAnalysis, 2))
            For i As Integer = 0 To UBound(CurvesAnalysis, 2)
                TempFloat1(i) = CurvesAnalysis(ArrayIndex, i)
                TempFloat2(i) = CurvesAmplitude(ArrayIndex, i)
            Next
        Else
            ReDim TempFloat1(UBound(CurvesSpecialHz, 2))
            ReDim TempFloat2(UBound(CurvesSpecialHz, 2))
            For i As Integer = 0 To UBound(CurvesSpecialHz, 2)
                TempFloat1(i) = CurvesSpecialHz(ArrayIndex, i)
                TempFloat2(i) = CurvesSpecialAmplitude(ArrayIndex, i)
            Next
        End If

        ' Sorts the frequencies in ascending order and moves each amplitude with its frequency, so
        ' the pairs stay matched.
        Array.Sort(TempFloat1, TempFloat2)

        ' Starts at 1, so after sorting the smallest frequency in element 0 is never written.
        ' Points at zero or below, or outside StartCurvesHz to EndCurvesHz, are also left out. For
        ' example, with a range of 5 to 50, the sorted values 0, 3, 12, 60 write only 12.
        For lp As Integer = 1 To UBound(TempFloat1)
            ' Frequency uses one decimal place, and amplitude uses the format string held in the
            ' UnitsFormat setting.
            If TempFloat1(lp) > 0 And TempFloat1(lp) >= My.Settings.StartCurvesHz And TempFloat1(lp) <= My.Settings.EndCurvesHz Then TextFile += Format(TempFloat1(lp), "0.0") + ", " + Format(TempFloat2(lp), My.Settings.UnitsFormat) + vbCrLf
        Next

        ' Appends, so the heading and rows follow any text already in the file.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)
    End Sub

#End Region

#Region "Save Image and Print"
    Private Sub LabelCurvesListResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCurvesListResults.Click
        CurvesDataList.ShowDialog()
    End Sub

    Private Sub LabelPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPrint.Click
        ' SingleRecord is set only for this print and cleared afterwards, and IsPreview is cleared
        ' so that the print path, not the preview path, is used.
        SingleRecord = True
        IsPreview = False

        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' StandardPrintController prints without the page-progress status window that the
            ' default controller shows.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
        SingleRecord = False
    End Sub

    Private Sub LabelSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSaveImage.Click
        ' In a multi-record layout, the shared GlobalImage is wiped to white and the MultiPageX
        ' and MultiPageY placement is reset to the first cell, so the saved image starts from an
        ' empty sheet.
        If My.Settings.MultiRecord <> "1x1" And GlobalImage IsNot Nothing Then
            Dim TempGraphics As Graphics = Graphics.FromImage(GlobalImage)
            TempGraphics.Clear(Color.White)
            MultiPageX = 0 : MultiPageY = 0
        End If

        Dim ImgType As String = ""
        Dim defaultFolder As String = ""

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = ImgType
            .Filter = "BMP Files (*.BMP)|*.BMP|EMF Files (*.EMF)|*.EMF|EXIF Files (*.EXIF)|*.EXIF|GIF Files (*.GIF)|*.GIF|JPEG Files (*.JPEG)|*.JPEG|PNG Files (*.PNG)|*.PNG|TIFF Files (*.TIFF)|*.TIFF|WMF Files (*.WMF)|*.WMF"
            ' Index 5 selects the JPEG entry of the filter, so JPEG is the default format.
            .FilterIndex = 5
            .InitialDirectory = defaultFolder
            .OverwritePrompt = True
            .Title = "Save Analysis as " + ImgType + " Image"
            .FileName = System.IO.Path.GetFileNameWithoutExtension(Current_Waveform)
        End With

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SingleRecord = True

            defaultFolder = My.Computer.FileSystem.GetParentPath(SaveFileDialog1.FileName)

            ' The filter index the user picks, not the typed extension, chooses the image format.
            ' The indexes 1 to 8 follow the order of the Filter string above.
            Select Case SaveFileDialog1.FilterIndex
                Case 1
                    ImgType = "BMP"
                Case 2
                    ImgType = "EMF"
                Case 3
                    ImgType = "EXIF"
                Case 4
                    ImgType = "GIF"
                Case 5
                    ImgType = "JPEG"
                Case 6
                    ImgType = "PNG"
                Case 7
                    ImgType = "TIFF"
                Case 8
                    ImgType = "WMF"
            End Select

            With ProgressDialog
                .Label1.Text = "Printing Image."
                ' The bar is filled at once; no step-by-step progress is reported while the image
                ' is made.
                .ProgressBar1.Value = .ProgressBar1.Maximum

                .Show(Me)
            End With
            My.Application.DoEvents()

            Dim mySettings As System.Drawing.Printing.PageSettings = docToPrint.DefaultPageSettings
            Dim ev As System.Drawing.Printing.PrintPageEventArgs = Nothing
            Dim objGraphics As Graphics

            ' This Bitmap will hold the Entire Page 
            Dim objBitmap As Bitmap

            ' PenWidth is written to My.Settings, so the value 2 remains after this save.
            My.Settings.PenWidth = 2

            ' PageSettings sizes and margins are in hundredths of an inch, scaled here by the DPI
            ' setting. For example, a portrait 850 by 1100 page with margins of 100, at a DPI
            ' setting of 2, gives (850+200)*2 = 2100 by (1100+200)*2 = 2600 pixels. Landscape
            ' swaps width and height.
            If mySettings.Landscape = False Then
                objBitmap = New Bitmap(CInt((mySettings.PaperSize.Width + mySettings.Margins.Left + mySettings.Margins.Right) * My.Settings.DPI), CInt((mySettings.PaperSize.Height + mySettings.Margins.Top + mySettings.Margins.Bottom) * My.Settings.DPI))
            Else
                objBitmap = New Bitmap(CInt((mySettings.PaperSize.Height + mySettings.Margins.Top + mySettings.Margins.Bottom) * My.Settings.DPI), CInt((mySettings.PaperSize.Width + mySettings.Margins.Left + mySettings.Margins.Right) * My.Settings.DPI))
            End If

            ' The DPI setting times 96 becomes the resolution, so the example above is stored at
            ' 192 dots per inch.
            objBitmap.SetResolution(CSng(My.Settings.DPI * 96D), CSng(My.Settings.DPI * 96D))
            objGraphics = Graphics.FromImage(objBitmap)
            objGraphics.Clear(Color.White)
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            objGraphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

            ' HandlePrint is given no event arguments, only the bitmap's graphics.
            HandlePrint(ev, objGraphics)

            ' GlobalImage is placed at the left and top margins, scaled by the same DPI factor as
            ' the bitmap size.
            objGraphics.DrawImage(GlobalImage, New Drawing.Point(CInt(mySettings.Margins.Left * My.Settings.DPI), CInt(mySettings.Margins.Top * My.Settings.DPI)))

            Select Case ImgType
                Case "BMP"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                Case "EMF"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Emf)
                Case "EXIF"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Exif)
                Case "GIF"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                Case "JPEG"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case "PNG"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                Case "TIFF"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                Case "WMF"
                    objBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Wmf)
            End Select

            mySettings = Nothing
            ProgressDialog.Close()

            SingleRecord = False
        End If
    End Sub

#End Region

#Region "Page Setup"
    ''' <summary>
    ''' Binds the dialog to docToPrint's current settings, so it opens showing the present margins
    ''' and orientation.
    ''' </summary>
    Private Sub ToolStripButtonPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPageSetup.Click
        PageSetupDialog1.Document = docToPrint
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
        If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim MySettings = PageSetupDialog1.PageSettings
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
            ' The chosen margins and orientation are also stored in My.Settings so they persist.
            My.Settings.ReportMarginLeft = MySettings.Margins.Left
            My.Settings.ReportMarginRight = MySettings.Margins.Right
            My.Settings.ReportMarginBottom = MySettings.Margins.Bottom
            My.Settings.ReportMarginTop = MySettings.Margins.Top
            My.Settings.ReportLandscape = MySettings.Landscape
            MySettings = Nothing
        End If

    End Sub

#End Region

#Region "Multiple Records per Page"

    ''' <summary>
    ''' One handler serves all eight layout items. It unchecks them all and then checks only the
    ''' sender, so exactly one item stays checked.
    ''' </summary>
    Private Sub RecordsPerPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1x1.Click, ToolStripMenuItem1x2.Click, ToolStripMenuItem2x2.Click, ToolStripMenuItem2x3.Click, ToolStripMenuItem2x4.Click, ToolStripMenuItem3x4.Click, ToolStripMenuItem3x5.Click, ToolStripMenuItem3x3.Click

        Me.ToolStripMenuItem1x1.Checked = False
        Me.ToolStripMenuItem1x2.Checked = False
        Me.ToolStripMenuItem2x2.Checked = False
        Me.ToolStripMenuItem2x3.Checked = False
        Me.ToolStripMenuItem2x4.Checked = False
        Me.ToolStripMenuItem3x3.Checked = False
        Me.ToolStripMenuItem3x4.Checked = False
        Me.ToolStripMenuItem3x5.Checked = False

        ' sender is typed as Object, so Checked is reached by late binding at run time.
        sender.Checked = True

        ' Every layout except 1x1 turns on multi-page mode. The setting string and the
        ' RecordsPerPageX and RecordsPerPageY pair are kept in step, so 2x3 stores 2 and 3, which
        ' is six records per sheet.
        MultiPage = True
        If sender Is ToolStripMenuItem1x1 Then
            MultiPage = False
            My.Settings.MultiRecord = "1x1"
            RecordsPerPageX = 1 : RecordsPerPageY = 1
        ElseIf sender Is ToolStripMenuItem1x2 Then
            My.Settings.MultiRecord = "1x2"
            RecordsPerPageX = 1 : RecordsPerPageY = 2
        ElseIf sender Is ToolStripMenuItem2x2 Then
            My.Settings.MultiRecord = "2x2"
            RecordsPerPageX = 2 : RecordsPerPageY = 2
        ElseIf sender Is ToolStripMenuItem2x3 Then
            My.Settings.MultiRecord = "2x3"
            RecordsPerPageX = 2 : RecordsPerPageY = 3
        ElseIf sender Is ToolStripMenuItem2x4 Then
            My.Settings.MultiRecord = "2x4"
            RecordsPerPageX = 2 : RecordsPerPageY = 4
        ElseIf sender Is ToolStripMenuItem3x3 Then
            My.Settings.MultiRecord = "3x3"
            RecordsPerPageX = 3 : RecordsPerPageY = 3
        ElseIf sender Is ToolStripMenuItem3x4 Then
            My.Settings.MultiRecord = "3x4"
            RecordsPerPageX = 3 : RecordsPerPageY = 4
        ElseIf sender Is ToolStripMenuItem3x5 Then
            My.Settings.MultiRecord = "3x5"
            RecordsPerPageX = 3 : RecordsPerPageY = 5
        End If

    End Sub
#End Region

#Region "Preview and Print All Records"

    Private Sub SetupPreview_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGlobalPreview.Click, ToolStripButtonGlobalPrint.Click
        ' Cancelling the PrintSetup dialog stops both preview and print before anything is drawn.
        If PrintSetup.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        If sender Is ToolStripButtonGlobalPreview Then
            PreviewRecords()
        End If
        If sender Is ToolStripButtonGlobalPrint Then
            PrintRecords()
        End If

    End Sub

#Region "Preview"

    Public Sub PreviewRecords()
        ' The counter is reset so that page rendering starts from the first record.
        RecordCounter = 0

        IsPreview = True
        ' HardMarginX is added to Left and taken from Right on the Margins read from
        ' DefaultPageSettings before the preview, and reversed afterwards. The margins end as they
        ' began only if HardMarginX is unchanged in between.
        Dim printsettings As Drawing.Printing.Margins = docToPrint.DefaultPageSettings.Margins
        printsettings.Left += docToPrint.DefaultPageSettings.HardMarginX
        printsettings = docToPrint.DefaultPageSettings.Margins
        printsettings.Right -= docToPrint.DefaultPageSettings.HardMarginX

        ' Any exception from the preview is dropped, so the margin restore and GetRecord below
        ' still run.
        ' Mono's preview leaves its own print controller on the document, so that a later
        ' print would only preview; the document's own is put back afterwards.
        Dim Controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized

            ' ShowDialog blocks until the preview window closes, so the steps below run only after
            ' the user leaves the preview.
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        docToPrint.PrintController = Controller

        printsettings = docToPrint.DefaultPageSettings.Margins
        printsettings.Left -= docToPrint.DefaultPageSettings.HardMarginX
        printsettings = docToPrint.DefaultPageSettings.Margins
        printsettings.Right += docToPrint.DefaultPageSettings.HardMarginX

        ' Runs after the preview has closed and the margins have been restored.
        GetRecord()
    End Sub

#End Region

#End Region

#Region "Misc."

#End Region

End Class
