' Builds the heading text, grid fonts and image exports for the simulation results form. The
' heading editor panel (SplitContainer1) is shown by the headings toolbar button and hidden by the
' close button. PrintHeading draws the heading lines onto any Graphics using the class-level
' Ypoint, Xpoint and PrintAreaWidth. The image button branches on
' My.Settings.SimulationResultsDisplay: values 0 to 2 go through a save dialog to CreateTiff,
' which sizes a page bitmap and hands it to one of three tiff builders, while other values draw
' the 3D graph images onto a page bitmap and save them as jpeg files. Both export paths derive the
' bitmap and print area from docToPrint's default page settings scaled by My.Settings.DPI, so
' those fields are set before any drawing routine that reads them.
Imports Seismograph_Data_Analysis.publicEvents
Imports System.Drawing.Printing
Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True only by the catch in CreateTiff; the image button clears it before each export and
    ''' checks it afterwards, so the success message is not shown after an error.
    ''' </summary>
    Private TiffExportFailed As Boolean

#Region "Headings"

    ''' <summary>
    ''' Draws the heading lines centred over the print area, starting at marginTop, and leaves
    ''' Ypoint one text line below the last drawn line so the caller can continue drawing beneath
    ''' the heading. PrintAreaWidth must already be set for the current page, because the centre X
    ''' is marginLeft plus half of it.
    ''' </summary>
    Private Sub PrintHeading(ByVal g As Graphics, marginLeft As Integer, marginTop As Integer)

        Dim MyBrush As New SolidBrush(Color.Black)        'set the font brush
        Dim MyFont As Font = New Font("Arial", 12, FontStyle.Bold) '(data printing)
        Dim MyFormat As New StringFormat()
        MyFormat.Alignment = StringAlignment.Center

        Dim mytext() As String = TextBoxHeading.Lines
        Ypoint = marginTop
        ' With the centred StringFormat, Xpoint is the centre of each line; for example,
        ' marginLeft 200 and PrintAreaWidth 1300 centre the text at x = 850.
        Xpoint = marginLeft + PrintAreaWidth / 2
        For i = 0 To mytext.GetUpperBound(0)
            ' Empty lines are skipped entirely, so blank lines in the heading box add no vertical
            ' space.
            If mytext(i).Length > 0 Then
                g.DrawString(Trim(mytext(i)), MyFont, MyBrush, Xpoint, Ypoint, MyFormat)
                Ypoint = Ypoint + g.MeasureString(mytext(i), MyFont).Height
            End If
        Next
        ' Adds one extra line height, measured on a single character in the same font, as a gap
        ' between the heading and the content that follows.
        Ypoint = Ypoint + g.MeasureString("T", MyFont).Height
        MyFont.Dispose()
        MyBrush.Dispose()

    End Sub

#End Region
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        ' Hides the heading editor panel; the heading text stays in TextBoxHeading for later
        ' printing.
        SplitContainer1.Visible = False
    End Sub

    Private Sub ButtonHeading_Click(sender As Object, e As EventArgs) Handles ButtonHeading.Click
        ' Headings is shown modally and its result is read from RecordHeadings afterwards; an
        ' empty result leaves the current heading text unchanged.
        Headings.ShowDialog()
        If Len(RecordHeadings) > 0 Then TextBoxHeading.Text = RecordHeadings
    End Sub

    Private Sub ToolStripButtonHeadings_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHeadings.Click
        ' Shows the heading editor panel, and BringToFront puts it above any sibling controls that
        ' cover the same area.
        SplitContainer1.BackColor = Color.LightGoldenrodYellow
        TextBoxHeading.BackColor = Color.White
        SplitContainer1.Visible = True
        SplitContainer1.BringToFront()
    End Sub

    Private Sub ToolStripButtonFont_Click(sender As Object, e As EventArgs) Handles ToolStripButtonFont.Click
        ' The dialog opens on the saved font. Only an OK result stores the new choice in settings
        ' and applies it to every grid on the form.
        FontDialog1.Font = My.Settings.SignatureFont
        FontDialog1.ShowColor = False
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.SignatureFont = FontDialog1.Font
            RefreshGrids(Me)
        End If
    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first from Container and sets the cell and column-header fonts
    ''' of each DataGridView it finds, including grids nested in panels or split containers at any
    ''' depth.
    ''' </summary>
    Private Sub RefreshGrids(ByVal Container As Control)
        Dim ctrl As Control
        For Each ctrl In Container.Controls
            If TypeOf ctrl Is DataGridView Then
                Dim dg As DataGridView = ctrl
                dg.DefaultCellStyle.Font = FontDialog1.Font
                dg.ColumnHeadersDefaultCellStyle.Font = FontDialog1.Font
            End If
            If ctrl.HasChildren Then
                RefreshGrids(ctrl)
            End If
        Next
    End Sub

    Private Sub ToolStripButtonImage_Click(sender As Object, e As EventArgs) Handles ToolStripButtonImage.Click
        ' Display modes 0, 1 and 2 export a single tiff through CreateTiff; any other value takes
        ' the 3D path, which writes jpeg files into a chosen folder.
        If My.Settings.SimulationResultsDisplay < 3 Then
            With SaveFileDialog1
                .AddExtension = True
                .InitialDirectory = My.Settings.DataPath
                .OverwritePrompt = True
                .DefaultExt = ".tiff"
                .Filter = "Tiff files (*.tiff)|*.tiff"
                ' Only the dialog title differs between the three tiff modes.
                Select Case My.Settings.SimulationResultsDisplay
                    Case 0
                        .Title = "Save Signature Values Analysis as Tiff Image"
                    Case 1
                        .Title = "Save Signature Graphs Analysis as Tiff Image"
                    Case 2
                        .Title = "Save Signature Colors Analysis as Tiff Image"
                End Select

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    ' PageNumber and TiffExportFailed are reset before each export, so the tiff
                    ' builders start from page 0 and an earlier failure does not hide this run's
                    ' success message.
                    PageNumber = 0
                    TiffExportFailed = False
                    CreateTiff(.FileName)
                    Me.Cursor = Cursors.Default
                    ' Success is reported only when CreateTiff did not set the failure flag.
                    If Not TiffExportFailed Then MsgBox("The image is stored as " & .FileName & ".", vbInformation)
                End If
            End With
        Else
            'save the 3d graphic as a jpeg
            With FolderBrowserDialog1
                .Description = "Save 3D Graphs as jpeg Image"
                .ShowNewFolderButton = True
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Builds one page-sized bitmap from the print document's default settings,
                    ' with PaperSize and Margins in hundredths of an inch scaled by the DPI
                    ' setting. For example, portrait 850 x 1100 with margins of 100 and DPI 2
                    ' gives a 1700 x 2200 bitmap, PrintAreaWidth 1300 and PrintAreaHeight 1800.
                    ' Landscape swaps paper width and height for both the bitmap and the print
                    ' area.
                    Dim PrintSetup As PageSettings = Me.docToPrint.DefaultPageSettings
                    Dim MyImage As Bitmap
                    If Not PrintSetup.Landscape Then
                        MyImage = New Bitmap(CInt(PrintSetup.PaperSize.Width * My.Settings.DPI), CInt(PrintSetup.PaperSize.Height * My.Settings.DPI))
                        PrintAreaHeight = (PrintSetup.PaperSize.Height - PrintSetup.Margins.Top - PrintSetup.Margins.Bottom) * My.Settings.DPI
                        PrintAreaWidth = (PrintSetup.PaperSize.Width - PrintSetup.Margins.Left - PrintSetup.Margins.Right) * My.Settings.DPI
                    Else
                        MyImage = New Bitmap(CInt(PrintSetup.PaperSize.Height * My.Settings.DPI), CInt(PrintSetup.PaperSize.Width * My.Settings.DPI))
                        PrintAreaWidth = (PrintSetup.PaperSize.Height - PrintSetup.Margins.Left - PrintSetup.Margins.Right) * My.Settings.DPI
                        PrintAreaHeight = (PrintSetup.PaperSize.Width - PrintSetup.Margins.Top - PrintSetup.Margins.Bottom) * My.Settings.DPI
                    End If
                    Dim MarginLeft As Integer = PrintSetup.Margins.Left * My.Settings.DPI
                    Dim MarginTop As Integer = PrintSetup.Margins.Top * My.Settings.DPI

                    PrintSetup = Nothing
                    ' The bitmap's resolution is scaled by the same DPI factor, so text drawn in
                    ' points through g grows with the enlarged pixel grid.
                    MyImage.SetResolution(My.Settings.DPI * 96.0, My.Settings.DPI * 96.0)
                    Dim g As Graphics = Graphics.FromImage(MyImage)
                    ' A new Bitmap starts fully transparent, so it is filled white before drawing,
                    ' since jpeg keeps no transparency.
                    g.Clear(Color.White)


                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                    g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality

                    ' The logo and report cover are drawn before the graphs, so the graphs paint
                    ' over anything they overlap.
                    DrawLogo(Nothing, g, docToPrint)
                    PrintReportCover(g, False)

                    Dim MyFont As Font = New Font("Arial", 12, FontStyle.Bold) '(data printing)


                    Ypoint = MarginTop
                    Xpoint = MarginLeft
                    ' By default all six 3D graphs are tiled in two columns of three rows. When
                    ' Show3DLarge is set, only the graph named by Which3D is drawn across the
                    ' whole print area.
                    If Not Show3DLarge Then
                        'Draw the 3D images to the graphic and save
                        'top left
                        With Super2d3dGraphRV
                            ' Each cell is half the print width wide and (PrintAreaHeight -
                            ' Ypoint) / 3 tall, while the rows start at Ypoint, Ypoint +
                            ' PrintAreaHeight/3 and Ypoint + 2*PrintAreaHeight/3. With the example
                            ' above, cells are 650 x 533 at y = 200, 800 and 1400.
                            g.DrawImage(.Image, New Rectangle(Xpoint, Ypoint, CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
                        End With
                        'middle left
                        With Super2d3dGraphVV
                            g.DrawImage(.Image, New Rectangle(Xpoint, CType(Ypoint + PrintAreaHeight / 3, Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
                        End With
                        'bottom left
                        With Super2d3dGraphTV
                            g.DrawImage(.Image, New Rectangle(Xpoint, CType(Ypoint + (2 * (PrintAreaHeight / 3)), Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
                        End With

                        'top right
                        With Super2d3dGraphRF
                            ' The right column starts half the print width to the right of the
                            ' left column; for example, x = 200 + 650 = 850.
                            g.DrawImage(.Image, New Rectangle(CType(Xpoint + (PrintAreaWidth / 2), Integer), Ypoint, CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
                        End With
                        'middle right
                        With Super2d3dGraphVF
                            g.DrawImage(.Image, New Rectangle(CType(Xpoint + (PrintAreaWidth / 2), Integer), CType(Ypoint + PrintAreaHeight / 3, Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
                        End With
                        'bottom right
                        With Super2d3dGraphTF
                            g.DrawImage(.Image, New Rectangle(CType(Xpoint + (PrintAreaWidth / 2), Integer), CType(Ypoint + (2 * (PrintAreaHeight / 3)), Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
                            ' The save happens inside the last tile, so the file holds all six
                            ' graphs. The name is the current signature file name with its last
                            ' four characters removed plus a suffix; for example, run01.sig
                            ' becomes run013DImages.jpeg.
                            Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "3DImages.jpeg"
                            ' Written into the chosen folder with no overwrite prompt.
                            MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                            ' msg collects the saved file names for the summary message shown
                            ' after drawing.
                            msg &= ImageName & vbLf
                        End With

                    Else
                        ' Which3D holds the control name of the enlarged graph. Each case draws
                        ' that graph across the full print width, with a height of PrintAreaHeight
                        ' - MarginTop, and then saves it under a suffix naming the graph. A value
                        ' that matches no case draws and saves nothing.
                        Select Case Which3D
                            Case "Super2d3dGraphRV"
                                With Super2d3dGraphRV
                                    g.DrawImage(.Image, New Rectangle(MarginLeft, Ypoint, PrintAreaWidth, PrintAreaHeight - MarginTop))
                                    Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "R3D.jpeg"
                                    MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    msg = ImageName & vbLf
                                End With
                            Case "Super2d3dGraphVV"
                                With Super2d3dGraphVV
                                    g.DrawImage(.Image, New Rectangle(MarginLeft, Ypoint, PrintAreaWidth, PrintAreaHeight - MarginTop))
                                    Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "V3D.jpeg"
                                    MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    msg = ImageName & vbLf
                                End With
                            Case "Super2d3dGraphTV"
                                With Super2d3dGraphTV
                                    g.DrawImage(.Image, New Rectangle(MarginLeft, Ypoint, PrintAreaWidth, PrintAreaHeight - MarginTop))
                                    Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "T3D.jpeg"
                                    MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    msg &= ImageName & vbLf
                                End With
                            Case "Super2d3dGraphRF"
                                With Super2d3dGraphRF
                                    g.DrawImage(.Image, New Rectangle(MarginLeft, Ypoint, PrintAreaWidth, PrintAreaHeight - MarginTop))
                                    Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "RF3D.jpeg"
                                    MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    msg &= ImageName & vbLf
                                End With
                            Case "Super2d3dGraphVF"
                                With Super2d3dGraphVF
                                    g.DrawImage(.Image, New Rectangle(MarginLeft, Ypoint, PrintAreaWidth, PrintAreaHeight - MarginTop))
                                    Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "VF3D.jpeg"
                                    MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    msg &= ImageName & vbLf
                                End With
                            Case "Super2d3dGraphTF"
                                With Super2d3dGraphTF
                                    g.DrawImage(.Image, New Rectangle(MarginLeft, Ypoint, PrintAreaWidth, PrintAreaHeight - MarginTop))
                                    Dim ImageName As String = Strings.Left(My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)).Length - 4) & "TF3D.jpeg"
                                    MyImage.Save(FolderBrowserDialog1.SelectedPath & "\" & ImageName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    msg &= ImageName & vbLf
                                End With
                        End Select
                    End If
                    ' The graphics object, font and bitmap are released once the files are
                    ' written, and the graphics object is disposed before its bitmap.
                    g.Dispose()
                    MyFont.Dispose()
                    MyImage.Dispose()
                    Me.Cursor = Cursors.Default
                    ' Reports the folder and the file names gathered in msg.
                    MsgBox("The images are stored in " & FolderBrowserDialog1.SelectedPath & " and are stored as " & vbLf & vbLf & msg, vbInformation)
                    ' Cleared after the message so the next export starts with an empty list of
                    ' names.
                    msg = ""
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sizes a page bitmap the same way as the 3D export, then passes it with the scaled left and
    ''' top margins to the tiff builder for the current display mode.
    ''' </summary>
    Private Sub CreateTiff(ByVal MyPath As String)

        Try
            Dim MarginLeft As Integer
            Dim MarginTop As Integer
            Dim PrintSetup As PageSettings = Me.docToPrint.DefaultPageSettings
            Dim MyImage As Bitmap
            If Not PrintSetup.Landscape Then
                MyImage = New Bitmap(CInt(PrintSetup.PaperSize.Width * My.Settings.DPI), CInt(PrintSetup.PaperSize.Height * My.Settings.DPI))
                PrintAreaHeight = (PrintSetup.PaperSize.Height - PrintSetup.Margins.Top - PrintSetup.Margins.Bottom) * My.Settings.DPI
                PrintAreaWidth = (PrintSetup.PaperSize.Width - PrintSetup.Margins.Left - PrintSetup.Margins.Right) * My.Settings.DPI
            Else
                MyImage = New Bitmap(CInt(PrintSetup.PaperSize.Height * My.Settings.DPI), CInt(PrintSetup.PaperSize.Width * My.Settings.DPI))
                PrintAreaWidth = (PrintSetup.PaperSize.Height - PrintSetup.Margins.Left - PrintSetup.Margins.Right) * My.Settings.DPI
                PrintAreaHeight = (PrintSetup.PaperSize.Width - PrintSetup.Margins.Top - PrintSetup.Margins.Bottom) * My.Settings.DPI
            End If
            MarginLeft = PrintSetup.Margins.Left * My.Settings.DPI
            MarginTop = PrintSetup.Margins.Top * My.Settings.DPI
            PrintSetup = Nothing
            MyImage.SetResolution(My.Settings.DPI * 96.0, My.Settings.DPI * 96.0)
            ' A display value outside 0 to 2 matches no case, so the bitmap is created and
            ' released with nothing drawn on it.
            Select Case My.Settings.SimulationResultsDisplay
                Case 0
                    DoValuesTiff(MyImage, MarginLeft, MarginTop)

                Case 1
                    DoGraphsTiff(MyImage, MarginLeft, MarginTop)

                Case 2
                    DoColorsTiff(MyImage, MarginLeft, MarginTop)

            End Select
            MyImage.Dispose()
        Catch ex As Exception
            ' Any exception from sizing or building the image ends up here. The flag tells the
            ' caller to skip its success message, and the cursor is restored so it looks normal
            ' while the error box is open.
            TiffExportFailed = True
            Me.Cursor = Cursors.Default
            MsgBox("The following error occurred attempting to create the tiff image:" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Reset to 0 whether or not the export succeeded, so any later code that reads it begins
        ' from the first index.
        CurrentRowIndex = 0
    End Sub


End Class
