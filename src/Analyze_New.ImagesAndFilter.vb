' Prints the selected records, lets the user pick report fonts, saves each selected record as an
' image file, and collects frequency filter settings for the current record. Printing and image
' export both reset the shared RecordCounter to 0 and then leave it to HandlePrint and the print
' document to move through publicEvents' selected records. Filter settings go into publicEvents'
' SeismicFilterFrom/To and AcousticFilterFrom/To fields before DoFilter runs, where From is a
' high-pass cutoff or lower band edge, To is a low-pass cutoff or upper band edge, and 0 means no
' bound.
Imports System.IO
Imports Seismograph_Data_Analysis.modGlobalDeclarations
Imports System.Data.OleDb
Imports System.Drawing.Printing

Imports Super2d3dGraphLibrary
Imports System.Guid
Imports Telerik.WinControls.Themes
Imports Microsoft.Office.Interop

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

#Region " Declarations "

    ''' <summary>
    ''' Starts a real print run. RecordCounter goes to 0 so printing begins at the first selected
    ''' record, and IsPreview is cleared. GetRecord runs afterwards whether the dialog was confirmed
    ''' or cancelled.
    ''' </summary>
    Public Sub PrintRecords()

        RecordCounter = 0

        publicEvents.IsPreview = False

        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' StandardPrintController prints without the page-progress status window that a
            ' PrintDocument shows by default.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If

        GetRecord()

    End Sub

    ''' <summary>
    ''' Loads the current heading font and colour into the dialog and writes them back to
    ''' My.Settings only on OK, so Cancel keeps the old values; ShowColor is needed or the colour
    ''' part is not offered.
    ''' </summary>
    Private Sub ToolStripMenuItemHeadingFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHeadingFont.Click
        FontDialog1.Font = My.Settings.ReportHeadingsFont
        FontDialog1.Color = My.Settings.ReportHeadingsColor
        FontDialog1.ShowColor = True

        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.ReportHeadingsFont = FontDialog1.Font
            My.Settings.ReportHeadingsColor = FontDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the heading font, for the seismograph setup section of the report.
    ''' </summary>
    Private Sub ToolStripMenuItemSetupFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemSetupFont.Click
        FontDialog1.Font = My.Settings.ReportSeisSetupFont
        FontDialog1.Color = My.Settings.ReportSeisSetupColor
        FontDialog1.ShowColor = True

        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.ReportSeisSetupFont = FontDialog1.Font
            My.Settings.ReportSeisSetupColor = FontDialog1.Color
        End If

    End Sub


    ''' <summary>
    ''' Same pattern again, for the graph font and colour.
    ''' </summary>
    Private Sub ToolStripMenuItemGraphFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemGraphFont.Click
        FontDialog1.Font = My.Settings.ReportGraphFont
        FontDialog1.Color = My.Settings.ReportGraphColor
        FontDialog1.ShowColor = True

        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.ReportGraphFont = FontDialog1.Font
            My.Settings.ReportGraphColor = FontDialog1.Color
        End If

    End Sub


    ''' <summary>
    ''' Exports one image per selected record. The page is laid out with the print page settings,
    ''' drawn into a bitmap by HandlePrint, overlaid with GlobalImage, and saved in the format
    ''' chosen in the save dialog.
    ''' </summary>
    Private Sub ToolStripButtonGlobalImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGlobalImages.Click
        Dim theGraphic As Graphics
        Dim FormatName As String

        ' Cancelling the print setup dialog stops the export before anything is drawn or saved.
        If My.Forms.PrintSetup.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        ' For any layout other than "1x1", an existing GlobalImage is wiped to white and
        ' MultiPageX/MultiPageY return to 0 before new drawing starts.
        If My.Settings.MultiRecord <> "1x1" And Not publicEvents.GlobalImage Is Nothing Then
            'Clean the backgound of all Graphics, ...
            theGraphic = Graphics.FromImage(publicEvents.GlobalImage)
            theGraphic.Clear(Color.White)
            theGraphic.Dispose()
            publicEvents.MultiPageX = 0
            publicEvents.MultiPageY = 0
        End If

        ' FormatName is still empty while the dialog is open, so DefaultExt and Title carry no
        ' format; the real format is picked from FilterIndex after the dialog closes.
        FormatName = ""

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = FormatName
            .Filter = "BMP Files (*.BMP)|*.BMP|EMF Files (*.EMF)|*.EMF|EXIF Files (*.EXIF)|*.EXIF|GIF Files (*.GIF)|*.GIF|JPEG Files (*.JPEG)|*.JPEG|PNG Files (*.PNG)|*.PNG|TIFF Files (*.TIFF)|*.TIFF|WMF Files (*.WMF)|*.WMF"
            ' Filter indexes are 1-based, so 5 preselects the JPEG entry of the Filter string.
            .FilterIndex = 5
            .OverwritePrompt = True
            .Title = "Save Analysis as " & FormatName & " Image"
            ' Only the folder of the chosen path is used; the name part is replaced by each
            ' record's own file name inside the loop.
            .FileName = "The file name will not be used."
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            publicEvents.SingleRecord = False

            ' Maps the chosen entry to a format name, in the same order as the Filter string; for
            ' example index 6 gives "PNG", which later becomes both the file extension and the
            ' ImageFormat.
            Select Case .FilterIndex
                Case 1
                    FormatName = "BMP"
                Case 2
                    FormatName = "EMF"
                Case 3
                    FormatName = "EXIF"
                Case 4
                    FormatName = "GIF"
                Case 5
                    FormatName = "JPEG"
                Case 6
                    FormatName = "PNG"
                Case 7
                    FormatName = "TIFF"
                Case 8
                    FormatName = "WMF"
            End Select


            ' HandlePrint is given the bitmap's Graphics directly, so no real print event
            ' arguments exist here and Nothing is passed.
            Dim ev As PrintPageEventArgs = Nothing

            RecordCounter = 0

            'ReportPreview To Image Starts here...
            Try
            ' Each pass writes one image for PrintSelectedRecords(RecordCounter). The loop ends
            ' when RecordCounter reads 0 at the end of a pass, and nothing else in the loop
            ' changes RecordCounter, so the number of images depends on how HandlePrint updates
            ' it.
            Do
                ' Rebuilds the path from the chosen folder and the record's file name. For
                ' example, folder "Out" and record "Rec01.dat" give "Out\Rec01.dat", and
                ' ChangeExtension with "PNG" then gives "Out\Rec01.PNG". .FileName is overwritten
                ' each pass, so the folder carries over to the next record.
                .FileName = Path.GetDirectoryName(.FileName) & "\" & My.Computer.FileSystem.GetName(publicEvents.PrintSelectedRecords(RecordCounter))
                Dim FileName As String = Path.ChangeExtension(.FileName, FormatName)

                ' The progress dialog is set up once, on the first pass. Its maximum is the number
                ' of selected records, because UBound is the last index, so 0 through 4 gives 5.
                If RecordCounter = 0 Then
                    With ProgressDialog
                        .ProgressBar1.Maximum = UBound(publicEvents.SelectedRecords) + 1
                        .ProgressBar1.Value = 0
                        .Visible = False
                        .Show(Me)
                    End With
                End If

                ProgressDialog.Label1.Text = "Printing Images..." & FileName

                ' Lets the label and progress bar repaint, since the whole export runs on the UI
                ' thread.
                My.Application.DoEvents()

                Dim PageSetup As PageSettings
                PageSetup = docToPrint.DefaultPageSettings
                ' Sets PenWidth to 2 for image rendering; the setting keeps that value after the
                ' export.
                My.Settings.PenWidth = 2

                Dim img As Drawing.Bitmap
                ' Bitmap size is paper plus margins, scaled by the DPI setting, with width and
                ' height swapped in landscape. For example, with 850 x 1100 paper, margins of 100
                ' on every side and DPI 2, portrait gives (850+200)*2 = 2100 by (1100+200)*2 =
                ' 2600 pixels.
                If Not PageSetup.Landscape Then
                    img = New Bitmap(CInt((PageSetup.PaperSize.Width + PageSetup.Margins.Left + PageSetup.Margins.Right) * My.Settings.DPI), _
                                      CInt((PageSetup.PaperSize.Height + PageSetup.Margins.Top + PageSetup.Margins.Bottom) * My.Settings.DPI))
                Else
                    img = New Bitmap(CInt((PageSetup.PaperSize.Height + PageSetup.Margins.Top + PageSetup.Margins.Bottom) * My.Settings.DPI), _
                                      CInt((PageSetup.PaperSize.Width + PageSetup.Margins.Left + PageSetup.Margins.Right) * My.Settings.DPI))
                End If
                ' Stores a resolution of DPI times 96 in the image, so DPI 2 records 192 dots per
                ' inch.
                img.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)

                theGraphic = Graphics.FromImage(img) 'create new graphic from the new bitmap
                ' The Finally block frees the Graphics and the bitmap even when drawing or saving
                ' throws, so each pass releases its large bitmap.
                Try
                theGraphic.Clear(Color.White)
                ' Sets ClearType text and high-quality smoothing before HandlePrint draws, so text
                ' and lines in the saved image are anti-aliased.
                theGraphic.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                theGraphic.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

                ' HandlePrint draws the report page onto the bitmap's Graphics.
                HandlePrint(ev, theGraphic)

                ' Overlays GlobalImage at the top-left margin scaled by DPI; a left and top margin
                ' of 100 with DPI 2 places it at (200, 200).
                theGraphic.DrawImage(publicEvents.GlobalImage, New Point(PageSetup.Margins.Left * My.Settings.DPI, PageSetup.Margins.Top * My.Settings.DPI))

                ' Saves with the ImageFormat that matches FormatName, which was set from
                ' FilterIndex, so every case in the earlier Select has a branch here.
                Select Case FormatName
                    Case "BMP"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case "EMF"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Emf)
                    Case "EXIF"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Exif)
                    Case "GIF"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case "JPEG"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case "PNG"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case "TIFF"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                    Case "WMF"
                        img.Save(FileName, System.Drawing.Imaging.ImageFormat.Wmf)
                End Select
                Finally
                    theGraphic.Dispose()
                    img.Dispose()
                End Try


                PageSetup = Nothing
                ' Moves the progress bar to the current RecordCounter after each image is saved.
                ProgressDialog.ProgressBar1.Value = RecordCounter

            Loop Until RecordCounter = 0
            Finally
            ' Closes the progress dialog however the loop ends, including when a save throws.
            ProgressDialog.Close()
            End Try

        End With

    End Sub

#End Region

#Region " Filter "

    ''' <summary>
    ''' Enables only the two low-pass boxes, so the inputs of the other filter types cannot be
    ''' edited.
    ''' </summary>
    Private Sub RadioButtonLowPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonLowPass.CheckedChanged
        TextBoxBandPassAcousticFrom.Enabled = False
        TextBoxBandPassAcousticTo.Enabled = False
        TextBoxBandPassSeismicFrom.Enabled = False
        TextBoxBandPassSeismicTo.Enabled = False
        TextBoxHighPassAcoustic.Enabled = False
        TextBoxHighPassSeismic.Enabled = False
        TextBoxLowPassAcoustic.Enabled = True
        TextBoxLowPassSeismic.Enabled = True

    End Sub

    ''' <summary>
    ''' Enables only the two high-pass boxes.
    ''' </summary>
    Private Sub RadioButtonHighPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonHighPass.CheckedChanged
        TextBoxBandPassAcousticFrom.Enabled = False
        TextBoxBandPassAcousticTo.Enabled = False
        TextBoxBandPassSeismicFrom.Enabled = False
        TextBoxBandPassSeismicTo.Enabled = False
        TextBoxHighPassAcoustic.Enabled = True
        TextBoxHighPassSeismic.Enabled = True
        TextBoxLowPassAcoustic.Enabled = False
        TextBoxLowPassSeismic.Enabled = False

    End Sub

    ''' <summary>
    ''' Enables only the four band-pass boxes.
    ''' </summary>
    Private Sub RadioButtonBandPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBandPass.CheckedChanged
        TextBoxBandPassAcousticFrom.Enabled = True
        TextBoxBandPassAcousticTo.Enabled = True
        TextBoxBandPassSeismicFrom.Enabled = True
        TextBoxBandPassSeismicTo.Enabled = True
        TextBoxHighPassAcoustic.Enabled = False
        TextBoxHighPassSeismic.Enabled = False
        TextBoxLowPassAcoustic.Enabled = False
        TextBoxLowPassSeismic.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the boxes for the selected filter type into the publicEvents bounds, validates them,
    ''' and asks for confirmation before DoFilter runs. Leaving every box empty removes any current
    ''' filter instead.
    ''' </summary>
    Private Sub ButtonApplyFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApplyFilter.Click

        publicEvents.msg = "The filter will only be applied to the current record and is not permanent.  Once the record is changed the filter will be removed.  To remove a filter on the current record, clear the text boxes and click Apply."
        ' All four bounds start at 0 so values from an earlier filter type never carry into this
        ' one.
        publicEvents.SeismicFilterTo = 0
        publicEvents.AcousticFilterTo = 0
        publicEvents.SeismicFilterFrom = 0
        publicEvents.AcousticFilterFrom = 0

        If RadioButtonHighPass.Checked = True Then
            publicEvents.SeismicFilterTo = 0
            publicEvents.AcousticFilterTo = 0

            ' Text that is not numeric counts as 0. CInt rounds to the nearest whole number, with
            ' halves going to the even number: "12.5" becomes 12 and "13.5" becomes 14.
            If Not IsNumeric(TextBoxHighPassSeismic.Text) Then publicEvents.SeismicFilterFrom = 0 Else publicEvents.SeismicFilterFrom = CInt(TextBoxHighPassSeismic.Text)
            If Not IsNumeric(TextBoxHighPassAcoustic.Text) Then publicEvents.AcousticFilterFrom = 0 Else publicEvents.AcousticFilterFrom = CInt(TextBoxHighPassAcoustic.Text)

            ' No bound above 0 means the boxes were cleared. DoFilter runs with no cutoff, the
            ' record is reloaded and redrawn, and IsFiltered is reset, which is how the filter is
            ' removed.
            If publicEvents.SeismicFilterFrom <= 0 And publicEvents.AcousticFilterFrom <= 0 Then
                DoFilter()
                GetRecord()
                DrawRecord()
                publicEvents.IsFiltered = False
                Exit Sub
            ElseIf publicEvents.SeismicFilterFrom > 0 And publicEvents.AcousticFilterFrom > 0 Then
                ' Answering No leaves without filtering; Yes falls through to the DoFilter call at
                ' the end.
                If MsgBox("You have chosen to use a " & publicEvents.SeismicFilterFrom & " hertz seismic high pass filter and a " & publicEvents.AcousticFilterFrom & " hertz acoustic high pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.SeismicFilterFrom > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.SeismicFilterFrom & " hertz seismic high pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.AcousticFilterFrom > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.AcousticFilterFrom & " hertz acoustic high pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
        ElseIf RadioButtonLowPass.Checked = True Then
            publicEvents.SeismicFilterFrom = 0
            publicEvents.AcousticFilterFrom = 0

            ' Low-pass cutoffs go into the To fields, and the From fields are kept at 0.
            If Not IsNumeric(TextBoxLowPassSeismic.Text) Then publicEvents.SeismicFilterTo = 0 Else publicEvents.SeismicFilterTo = CInt(TextBoxLowPassSeismic.Text)
            If Not IsNumeric(TextBoxLowPassAcoustic.Text) Then publicEvents.AcousticFilterTo = 0 Else publicEvents.AcousticFilterTo = CInt(TextBoxLowPassAcoustic.Text)

            ' Both low-pass boxes empty or zero removes the filter the same way as for high pass.
            If publicEvents.SeismicFilterTo = 0 And publicEvents.AcousticFilterTo = 0 Then
                DoFilter()
                GetRecord()
                DrawRecord()
                publicEvents.IsFiltered = False
                Exit Sub
            ElseIf publicEvents.SeismicFilterTo > 0 And publicEvents.AcousticFilterTo > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.SeismicFilterTo & " hertz seismic low pass filter and a " & publicEvents.AcousticFilterTo & " hertz acoustic low pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.SeismicFilterTo > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.SeismicFilterTo & " hertz seismic low pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.AcousticFilterTo > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.AcousticFilterTo & " hertz acoustic low pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

        Else
            ' Band pass needs both edges for each channel. A channel whose two boxes are both
            ' empty has no band.
            If Not IsNumeric(TextBoxBandPassSeismicFrom.Text) Then publicEvents.SeismicFilterFrom = 0 Else publicEvents.SeismicFilterFrom = CInt(TextBoxBandPassSeismicFrom.Text)
            If Not IsNumeric(TextBoxBandPassAcousticFrom.Text) Then publicEvents.AcousticFilterFrom = 0 Else publicEvents.AcousticFilterFrom = CInt(TextBoxBandPassAcousticFrom.Text)
            If Not IsNumeric(TextBoxBandPassSeismicTo.Text) Then publicEvents.SeismicFilterTo = 0 Else publicEvents.SeismicFilterTo = CInt(TextBoxBandPassSeismicTo.Text)
            If Not IsNumeric(TextBoxBandPassAcousticTo.Text) Then publicEvents.AcousticFilterTo = 0 Else publicEvents.AcousticFilterTo = CInt(TextBoxBandPassAcousticTo.Text)

            ' And binds tighter than Or, so this catches exactly one bound set. For example, From
            ' 10 with To 0 is rejected.
            If publicEvents.SeismicFilterFrom = 0 And publicEvents.SeismicFilterTo > 0 Or publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo = 0 Then
                MsgBox("To use a seismic band pass filter, both values must be entered.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If publicEvents.AcousticFilterFrom = 0 And publicEvents.AcousticFilterTo > 0 Or publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo = 0 Then
                MsgBox("To use an acoustic band pass filter, both values must be entered.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Rejects a reversed band on either channel. For example, seismic 50 to 20 shows the
            ' message and nothing is filtered.
            If publicEvents.SeismicFilterTo > 0 And publicEvents.SeismicFilterFrom > publicEvents.SeismicFilterTo Or publicEvents.AcousticFilterTo > 0 And publicEvents.AcousticFilterFrom > publicEvents.AcousticFilterTo Then
                MsgBox("For a band pass filter, the first value cannot be higher than the second.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The confirmation text names only the channels that have both edges set.
            If publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo > 0 And publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.SeismicFilterFrom & " to " & publicEvents.SeismicFilterTo & " hertz seismic band pass filter and a " & _
                         publicEvents.AcousticFilterFrom & " to " & publicEvents.AcousticFilterTo & " hertz acoustic band pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.AcousticFilterFrom & " to " & publicEvents.AcousticFilterTo & " hertz acoustic band pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo > 0 Then
                If MsgBox("You have chosen to use a " & publicEvents.SeismicFilterFrom & " to " & publicEvents.SeismicFilterTo & " hertz seismic band pass filter.  Is this correct?  " & publicEvents.msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ElseIf publicEvents.SeismicFilterFrom = 0 And publicEvents.SeismicFilterTo = 0 And publicEvents.SeismicFilterFrom = 0 And publicEvents.SeismicFilterTo = 0 Then
                ' With no seismic band given, the filter is removed the same way as for the other
                ' filter types.
                DoFilter()
                GetRecord()
                DrawRecord()
                publicEvents.IsFiltered = False
                Exit Sub
            End If

        End If

        ' Reached only after the user confirms. DoFilter then runs with the bounds stored above.
        DoFilter()

    End Sub


    ''' <summary>
    ''' Opens the filter tab. Records with 50 samples or fewer, and Process_Type 60 to 62, are
    ''' refused with a message first.
    ''' </summary>
    Private Sub ToolStripMenuItemFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFilter.Click

        If publicEvents.Samples <= 50 Then
            MsgBox("A filter cannot be applied to a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If publicEvents.Process_Type >= 60 And publicEvents.Process_Type <= 62 Then
            MsgBox("A filter cannot be applied to a comparison analysis.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Hides all six graph controls before the filter tab is shown.
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False

        ' Adds 100 to Process_Type to mark filter mode. The < 100 check stops repeated clicks from
        ' adding it twice, so 5 becomes 105 and then stays 105.
        If publicEvents.Process_Type < 100 Then publicEvents.Process_Type += 100
        TabControlAnalysis.SelectedTab = TabPageFilter

    End Sub


#End Region

End Class
