' For each selected record, measures the frequency and peak amplitude of every half cycle between
' zero crossings on three channels, and plots them as x marks on log-log axes in three stacked
' bands (Radial, Vertical, Transverse), along with limit curves read from VFCurves.xml for the
' criterion chosen in the list box. Load reads the criterion titles and computes all points once
' through GetRecords. Selecting a criterion sets the shared CurvesUnits and Criteria_Index and
' redraws through DoGraphs. DoGraphs serves three paths: with no PrintPageEventArgs it renders
' into GlobalImage and scales that into PictureBox1; the print handler passes the printer
' Graphics; and image export reuses the GlobalImage path on a page-sized bitmap. CombinedAmp and
' CombinedHz are the state that links the computation to every drawing.
Imports Super2d3dGraphLibrary
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Public Class CombineCurves
    ''' <summary>
    ''' Indexed by channel 0–2, selected record and slot. Slots from 1 up to the last accepted half
    ''' cycle hold data and the rest stay 0, which DoGraphs skips because it plots only amplitudes
    ''' above the lowest axis label.
    ''' </summary>
    Dim CombinedAmp(,,) As Single = New Single(0, 0, 0) {}
    ''' <summary>
    ''' Frequency in Hz for the same channel, record and slot as CombinedAmp, computed from the
    ''' spacing of the crossings.
    ''' </summary>
    Dim CombinedHz(,,) As Single = New Single(0, 0, 0) {}
    Dim RectangleTop, RectangleWidth, RectangleHeight, RectangleLeft As Integer
    Private YTicLabel(3) As String
    ''' <summary>
    ''' Form-level Graphics on MyImage. It is passed to DoGraphs on selection, and DoGraphs also
    ''' uses it to measure the marker height for the first band.
    ''' </summary>
    Private g As Graphics
    Private MyImage As Image
    ''' <summary>
    ''' OriginAtMargins is set on load, so on the printer Graphics (0,0) is the top-left margin
    ''' corner and DoGraphs can lay out from zero.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument



    ''' <summary>
    ''' Fills the criterion list from the Titles table, computes all plot points once, then restores
    ''' the last chosen criterion. Setting SelectedItem raises SelectedIndexChanged, which draws,
    ''' and DoGraphs resets the cursor at its end.
    ''' </summary>
    Private Sub CombineCurves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Curves1 As New Curves, gRow As DataRow = Nothing

        docToPrint.OriginAtMargins = True

        Me.Cursor = Cursors.WaitCursor


        MyImage = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        g = Graphics.FromImage(MyImage)

        Curves1.ReadXml("VFCurves.xml")
        ListBoxCurves.Items.Clear()

        For Each gRow In Curves1.Titles.Rows
            ListBoxCurves.Items.Add(gRow("Criteria"))
        Next

        ' Must run before any drawing, since every redraw reads the CombinedAmp and CombinedHz
        ' arrays it fills and no handler recomputes them.
        GetRecords()

        ListBoxCurves.SelectedItem = My.Settings.SelectedCurve
        ' If the saved criterion is not in the list, nothing is selected and no redraw happens, so
        ' the wait cursor has to be cleared here.
        If ListBoxCurves.SelectedIndex < 0 Then Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Looks up the chosen criterion row by its Criteria text and stores its Units and Index in
    ''' CurvesUnits and Criteria_Index. DoGraphs uses these to convert amplitudes and to filter
    ''' curve rows.
    ''' </summary>
    Private Sub ListBoxCurves_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCurves.SelectedIndexChanged
        Dim Curves1 As New Curves, gRow As DataRow = Nothing
        Me.Cursor = Cursors.WaitCursor


        Curves1.ReadXml("VFCurves.xml")
        ' If no row matches, the loop runs to the end and gRow keeps the last row, so that row's
        ' units and index are used.
        For Each gRow In Curves1.Titles.Rows
            If gRow("Criteria") = ListBoxCurves.SelectedItem Then
                Exit For
            End If
        Next

        CurvesUnits = gRow("Units")
        Criteria_Index = gRow("Index")
        ' DoGraphs is passed Nothing for the page arguments, so it renders into a new GlobalImage
        ' rather than onto g and updates PictureBox1 itself.
        g.Clear(Color.White)
        DoGraphs(Nothing, g, docToPrint)
    End Sub

    ''' <summary>
    ''' ReDim without Preserve discards earlier results and sizes slots 0–2000 per channel and
    ''' record, so DoZeroCrossings can write by record index.
    ''' </summary>
    Private Sub GetRecords()
        Dim ia As Integer
        ReDim CombinedAmp(2, UBound(SelectedRecords), 2000)
        ReDim CombinedHz(2, UBound(SelectedRecords), 2000)

        ' Each record is decompressed before its crossings are measured, and DoZeroCrossings reads
        ' the shared Wave array, so the two calls stay paired in this order. Results are stored
        ' under index ia.
        For ia = 0 To UBound(SelectedRecords)
            Decompression(SelectedRecords(ia), True)
            DoZeroCrossings(ia)
        Next

    End Sub

    ''' <summary>
    ''' For each of the three channels, finds sign changes in Wave after PreTrigger and treats each
    ''' span between consecutive crossings as a half cycle. It records the span's peak absolute
    ''' amplitude and frequency in local arrays, then copies them into slot MyIndex of the combined
    ''' arrays.
    ''' </summary>
    Private Sub DoZeroCrossings(ByVal MyIndex As Integer)
        Dim i, ib, AmpSample(2) As Integer
        Dim looper1, loop2 As Integer
        Dim CrossingWave(2, 2000) As Single, LargestAmp As Single, Site() As Integer
        Dim MaxValue(2, 2000) As Single



        '**** clear wavefrom array and find zero crossings*****
        For looper1 = 0 To 2
            ' Site holds crossing sample positions from index 1. Site(1) is seeded with sample 1,
            ' so the first span runs from there to the first crossing found, and unused entries
            ' stay 0.
            ReDim Site(2000)
            AmpSample(looper1) = 1
            Site(1) = 1
            ' Stops 50 samples short of Samples. A crossing is marked at i whenever the signs of
            ' samples i and i + 1 differ, including a step to or from exactly zero.
            For i = PreTrigger To (Samples - 50)
                If Math.Sign(Wave(looper1 + 1, i)) <> Math.Sign(Wave(looper1 + 1, i + 1)) Then
                    AmpSample(looper1) = AmpSample(looper1) + 1
                    ' Caps the crossings at 2000 to fit Site; any further crossings are ignored.
                    If AmpSample(looper1) > 2000 Then Exit For
                    Site(AmpSample(looper1)) = i
                End If
            Next
            ' AmpSample is reused: after counting crossings it becomes the next free output slot,
            ' starting at 1.
            AmpSample(looper1) = 1

            ' A span whose end Site is still 0 is never recorded, because the spacing test below
            ' needs Site(ib + 1) > Site(ib) + 1.
            For ib = 1 To 1999
                LargestAmp = 0
                ' LargestAmp ends up holding the largest absolute sample in the span.
                For i = Site(ib) To Site(ib + 1)
                    If Math.Abs(Wave(looper1 + 1, i)) > LargestAmp Then LargestAmp = Math.Abs(Wave(looper1 + 1, i))
                Next

                ' A span is kept only if its peak is above 0.01 and not above this channel's
                ' MaxAmp entry (Wave channel looper1 + 1).
                If LargestAmp > 0.01 And LargestAmp <= MaxAmp(looper1 + 1) Then  'only record amplitudes greater than .01 
                    ' The peak is written into the current slot before the spacing test. If the
                    ' span is then rejected, that slot is either overwritten by the next accepted
                    ' span or lies past AmpSample - 1 and is never copied.
                    MaxValue(looper1, AmpSample(looper1)) = LargestAmp
                    If Site(ib + 1) > Site(ib) + 1 Then
                        ' The gap between crossings is half a period, so frequency = SampleRate /
                        ' (2 × gap). For example, a rate of 1024 with crossings at 100 and 108
                        ' gives 1024 / 16 = 64 Hz. Requiring a gap of more than one sample keeps
                        ' the divisor positive.
                        CrossingWave(looper1, AmpSample(looper1)) = SampleRate / (2 * (Site(ib + 1) - Site(ib)))
                        AmpSample(looper1) = AmpSample(looper1) + 1
                        If AmpSample(looper1) > 2000 Then Exit For
                    End If
                End If
            Next ib
        Next
        ' Copies only slots 1 to AmpSample - 1, the accepted spans; slot 0 is never written.
        For loop2 = 0 To 2
            For i = 1 To AmpSample(loop2) - 1
                CombinedHz(loop2, MyIndex, i) = CrossingWave(loop2, i)
                CombinedAmp(loop2, MyIndex, i) = MaxValue(loop2, i)
            Next i
        Next
    End Sub

    ''' <summary>
    ''' On OK with non-empty RecordHeadings, puts the headings into RichTextBox1, whose lines
    ''' DoGraphs prints above the graphs.
    ''' </summary>
    Private Sub ToolStripButtonHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHeadings.Click

        If Headings.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Len(RecordHeadings) > 0 Then RichTextBox1.Text = RecordHeadings
        End If
    End Sub

    Private Sub ToolStripButtonSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSetup.Click
        PageSetup()
    End Sub

    ''' <summary>
    ''' Binds the dialog to docToPrint's current settings. Only on OK does it store the chosen page
    ''' settings on the document and save margins and orientation to My.Settings.
    ''' </summary>
    Private Sub PageSetup()
        PageSetupDialog1.Document = docToPrint
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings

        ' Set the PrinterSettings of our PageSetupDialog to the 
        ' PrinterSettings of our document. This must be done or else
        ' if the user makes a change in the page setup dialog that 
        ' affects the PrinterSettings object (like changing the printer)
        ' those changes will not be reflected in our PrintDocument.
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings

        If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'we want to updated the pagesetting only if user clicks OK
            'on the page setup dialog. if user cancels, no change is made
            Dim pgSettings As System.Drawing.Printing.PageSettings
            pgSettings = PageSetupDialog1.PageSettings
            ' Assigning the dialog's settings to the document makes later preview, print and image
            ' export use the new paper size, margins and orientation.
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings

            ' Save user's page setup details for next time.
            My.Settings.ReportMarginLeft = pgSettings.Margins.Left
            My.Settings.ReportMarginRight = pgSettings.Margins.Right
            My.Settings.ReportMarginBottom = pgSettings.Margins.Bottom
            My.Settings.ReportMarginTop = pgSettings.Margins.Top
            My.Settings.ReportLandscape = pgSettings.Landscape
            pgSettings = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shifts the left margin right by HardMarginX and pulls the right margin in by the same amount
    ''' for the preview, then reverses both. This leaves the document's stored margins unchanged for
    ''' printing and export.
    ''' </summary>
    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        ' This method does a preview of what would be printed if the use clicked the
        ' print menu item.
        With docToPrint.DefaultPageSettings.Margins
            .Left = .Left + docToPrint.DefaultPageSettings.HardMarginX
            .Right = .Right - docToPrint.DefaultPageSettings.HardMarginX
        End With

        Try

            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        With docToPrint.DefaultPageSettings.Margins
            ' This runs even if the preview fails, because the Try above catches the error.
            .Left = .Left - docToPrint.DefaultPageSettings.HardMarginX
            .Right = .Right + docToPrint.DefaultPageSettings.HardMarginX
        End With
    End Sub

    ''' <summary>
    ''' Prints only on OK; each page is then drawn by doctoprint_PrintPage.
    ''' </summary>
    Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        ' Let the user choose from their list of printers and
        ' print the document.
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Mono's print and preview dialogs leave their own controllers on the document.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If


    End Sub

    ''' <summary>
    ''' Draws the logo and then the graphs onto the printer Graphics. Because e is passed, DoGraphs
    ''' draws there directly instead of building GlobalImage.
    ''' </summary>
    Private Sub doctoprint_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        DrawLogo(e, e.Graphics, docToPrint)
        DoGraphs(e, e.Graphics, docToPrint)
    End Sub

    ''' <summary>
    ''' Draws the headings and three stacked log-log bands, either on the given Graphics or, when p
    ''' is Nothing, on a fresh GlobalImage sized to the page area inside the margins, which is then
    ''' scaled into PictureBox1. Each band gets axes, the three limit curves for Criteria_Index, and
    ''' this channel's points for every record.
    ''' </summary>
    Private Sub DoGraphs(ByVal p As System.Drawing.Printing.PrintPageEventArgs, ByVal e As Graphics, ByVal DoctoPrint As PrintDocument)
        Dim Channel, looper, i1, newhead, heightline, columnwidth As Integer
        Dim znear As Single, CurveZero As Point, XCurve, YCurve As Single, RectangleHeight1 As Integer
        Dim XRange, XTicSep As Single
        Dim SolidBrush1 As SolidBrush, StringFormat1 As StringFormat
        Dim newRectangle As Rectangle
        Dim FontCurve As System.Drawing.Font
        Dim textsize As SizeF
        Dim workheadings() As String
        Dim textleft, textheight As Integer
        Dim NewInterval As Single
        Dim YPosition, YInterval As Single
        Dim YLog, XTic As Object
        Dim CurveRows() As DataRow, CurvesCurrent As DataRow
        Dim Curves2 As Curves
        Dim looper3 As Integer
        Dim BeginLine As Boolean = False
        Dim FontHeadings As System.Drawing.Font
        Dim YTicLabel() As String
        Dim RectangleWidth, GraphHeight As Integer


        ' NewInterval converts curve amplitudes to the displayed units: 1 when the units match,
        ' 0.03937008 from Metric curves to English display, and 25.4 otherwise. The two factors
        ' are reciprocals.
        If My.Settings.Units = CurvesUnits Then
            NewInterval = 1
        Else
            If My.Settings.Units = Unit.English And CurvesUnits = Unit.Metric Then   'smallest to coarse
                NewInterval = 0.03937008
            Else
                NewInterval = 25.4
            End If
        End If


        ReDim YTicLabel(3)
        ' The four labels span three decades in every case. The range starts one decade higher for
        ' English above SeisScale 10 and for Metric up to 100, and three decades higher in every
        ' other case.
        If My.Settings.Units = Unit.English And SeisScale <= 10 Then
            YTicLabel(0) = "0.01"
            YTicLabel(1) = "0.10"
            YTicLabel(2) = "1.0"
            YTicLabel(3) = "10"
        ElseIf My.Settings.Units = Unit.English And SeisScale > 10 Then
            YTicLabel(0) = "0.10"
            YTicLabel(1) = "1.0"
            YTicLabel(2) = "10"
            YTicLabel(3) = "100"
        ElseIf My.Settings.Units = Unit.Metric And SeisScale <= 100 Then
            YTicLabel(0) = "0.10"
            YTicLabel(1) = "1.0"
            YTicLabel(2) = "10"
            YTicLabel(3) = "100"
        Else
            YTicLabel(0) = "10"
            YTicLabel(1) = "100"
            YTicLabel(2) = "1000"
            YTicLabel(3) = "10000"
        End If

        With DoctoPrint.DefaultPageSettings
            If Not .Landscape Then
                ' Portrait uses the paper size (the printable area and the hard margins; Mono leaves
                ' PrintableArea empty), while landscape uses it with width and height swapped.
                RectangleHeight1 = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                RectangleWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                'If we are only printing one graph 
                columnwidth = RectangleWidth / 2
            Else
                RectangleWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                RectangleHeight1 = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                'If we are only printing one graph 
                columnwidth = RectangleWidth / 2
            End If
        End With


        'if mypage Is nothing then we are not printing, but saving to an image file
        If p Is Nothing Then
            If GlobalImage IsNot Nothing Then GlobalImage.Dispose()
            ' The page-unit width and height are used directly as pixel sizes; for example, an 850
            ' by 1100 page with 100 on each margin gives a 650 by 900 bitmap.
            GlobalImage = New Bitmap(RectangleWidth, RectangleHeight1)
            'create an image to save to disk
            e = Graphics.FromImage(GlobalImage)
            e.Clear(Color.White)
        End If

        newhead = RectangleHeight1
        SolidBrush1 = New SolidBrush(My.Settings.ReportHeadingsColor)
        StringFormat1 = New StringFormat    'This string format will be for everything except the y tics
        StringFormat1.Alignment = StringAlignment.Near


        textleft = 0
        textheight = 0

        FontHeadings = New Font(My.Settings.ReportHeadingsFont.FontFamily, My.Settings.ReportHeadingsFont.Size, My.Settings.ReportHeadingsFont.Style)
        textsize = e.MeasureString("I", FontHeadings)
        heightline = textsize.Height
        workheadings = RichTextBox1.Lines

        ' Each line of RichTextBox1 is drawn trimmed at the left edge, one heading-line height
        ' apart, and a blank line follows before the graphs.
        For i1 = 0 To workheadings.GetUpperBound(0)
            e.DrawString(Trim(workheadings(i1)), FontHeadings, SolidBrush1, textleft, textheight, StringFormat1)
            textheight = textheight + heightline
        Next i1

        textheight = textheight + heightline
        FontCurve = My.Settings.ReportGraphFont
        textsize = e.MeasureString("I", FontCurve)
        heightline = textsize.Height
        ' The space below the headings is split into three equal bands; for example, 900 high with
        ' 100 of headings gives 800 / 3, rounded to 267 per band.
        GraphHeight = CInt((newhead - textheight) / 3)
        Channel = 0
        Do
            'Printing the Box
            newRectangle = New Rectangle(0, textheight + Channel * GraphHeight, RectangleWidth - e.MeasureString("00000", FontCurve).Width, GraphHeight - 3 * heightline)
            e.DrawRectangle(Pens.Black, newRectangle)
            ' Three decades share the box height, one YInterval each.
            YInterval = newRectangle.Height / 3

            StringFormat1.Alignment = StringAlignment.Far
            'Printing Tic marks on the box
            For i1 = 0 To 3

                e.DrawString(YTicLabel(i1), FontCurve, Brushes.Black, newRectangle.Left, newRectangle.Bottom - YInterval * i1 - 0.5 * heightline, StringFormat1)
                For looper = 2 To 9

                    If i1 <> 3 Then  'no more tic marks after the last label on the vertical line

                        ' Minor ticks sit at log10(2..9) of a decade; for example, with YInterval
                        ' 100 the tick for 2 is about 30 above the decade line.
                        YPosition = newRectangle.Bottom - YInterval * i1 - Math.Log10(looper) * YInterval
                        e.DrawLine(Pens.Black, newRectangle.Left, YPosition, newRectangle.Left + 5, YPosition)
                    End If

                Next  'YTIC
                ' Inner decade lines get a longer 8-unit tick; the bottom and top decade lines
                ' coincide with the box edges.
                If i1 = 1 Or i1 = 2 Then e.DrawLine(Pens.Black, newRectangle.Left, newRectangle.Bottom - YInterval * i1, newRectangle.Left + 8, newRectangle.Bottom - YInterval * i1)

            Next i1    '0-3
            StringFormat1.Alignment = StringAlignment.Center
            'Print Tic Markings on bottom of box
            XTic = 2
            XRange = 0
            XTicSep = newRectangle.Width / 2
            ' The frequency axis spans two decades, with labels 1, 10 and 100 at 0, 1/2 and all of
            ' the box width.
            For i1 = 0 To 2
                XRange = i1 / XTic
                e.DrawString(Format(10 ^ i1, "0"), FontCurve, Brushes.Black, newRectangle.Left + XRange * newRectangle.Width, newRectangle.Bottom, StringFormat1)
                e.DrawLine(Pens.Black, newRectangle.Left + XRange * newRectangle.Width, newRectangle.Bottom, newRectangle.Left + XRange * newRectangle.Width, newRectangle.Bottom - 8)
                For looper = 2 To 9
                    If i1 <> 2 Then
                        'Print Minor Tic Markings on Bottom of Box
                        znear = newRectangle.Left + XTicSep * i1 + Math.Log10(looper) * XTicSep
                        e.DrawLine(Pens.Black, znear, newRectangle.Bottom, znear, newRectangle.Bottom - 5)
                    End If

                Next looper

            Next i1

            If Channel = 0 Then
                e.DrawString("Radial", FontCurve, SolidBrush1, newRectangle.Left + newRectangle.Width / 2, newRectangle.Top - heightline, StringFormat1)
            ElseIf Channel = 1 Then
                e.DrawString("Vertical", FontCurve, SolidBrush1, newRectangle.Left + newRectangle.Width / 2, newRectangle.Top - heightline, StringFormat1)
            Else
                e.DrawString("Transverse", FontCurve, SolidBrush1, newRectangle.Left + newRectangle.Width / 2, newRectangle.Top - heightline, StringFormat1)
            End If
            e.DrawString("Frequency (Hz)", FontCurve, SolidBrush1, newRectangle.Left + newRectangle.Width / 2, newRectangle.Bottom + 0.7 * heightline, StringFormat1)
            'Draw User Curves
            YCurve = 0
            CurveZero = New Point(0, 0)

            ' YLog is the number of decades on the amplitude axis, which is 3 for every label set
            ' above.
            YLog = Math.Log10(CSng(YTicLabel(3))) - Math.Log10(CSng(YTicLabel(0)))

            Curves2 = New Curves
            CurvesCurrent = Nothing

            Curves2.ReadXml("VFCurves.xml")

            ' All three curve sets for the criterion are drawn in every band, taking only rows
            ' with positive amplitude, in ascending frequency.
            For looper = 0 To 2
                If looper = 0 Then
                    CurveRows = Curves2.Set_1_Curves.Select("Index = " & Criteria_Index & " and Amplitude > 0", "Frequency ASC", DataViewRowState.CurrentRows)
                ElseIf looper = 1 Then
                    CurveRows = Curves2.Set_2_Curves.Select("Index = " & Criteria_Index & " and Amplitude > 0", "Frequency ASC", DataViewRowState.CurrentRows)
                Else
                    CurveRows = Curves2.Set_3_Curves.Select("Index = " & Criteria_Index & " and Amplitude > 0", "Frequency ASC", DataViewRowState.CurrentRows)
                End If

                BeginLine = False
                ' Rows below StartCurvesHz are skipped. The first row at or above it only sets the
                ' starting point, each later row up to EndCurvesHz draws a segment from the
                ' previous point, and the first row beyond EndCurvesHz ends the set.
                For Each CurvesCurrent In CurveRows
                    If CurvesCurrent("Frequency") < My.Settings.StartCurvesHz Then
                        'don't print anything
                    ElseIf CurvesCurrent("Frequency") = My.Settings.StartCurvesHz Or CurvesCurrent("Amplitude") = 0 Then
                        BeginLine = True
                        'find the first point
                        'find the left positions of the graph
                        CurveZero.X = newRectangle.Left + (Math.Log10(CurvesCurrent("Frequency")) - Math.Log10(My.Settings.StartCurvesHz)) / XTic * newRectangle.Width
                        If CurvesCurrent("Amplitude") > 0 Then
                            'find the top
                            CurveZero.Y = newRectangle.Bottom - (Math.Log10(CurvesCurrent("Amplitude") * NewInterval) - Math.Log10(CSng(YTicLabel(0)))) / YLog * newRectangle.Height
                        Else
                            CurveZero.Y = CInt(Math.Log10(CSng(YTicLabel(0))))
                        End If
                    ElseIf CurvesCurrent("Frequency") > My.Settings.StartCurvesHz And CurvesCurrent("Frequency") <= My.Settings.EndCurvesHz And BeginLine = True Then  'print until first point should jump over the page'

                        XCurve = newRectangle.Left + (Math.Log10(CurvesCurrent("Frequency")) - Math.Log10(My.Settings.StartCurvesHz)) / XTic * newRectangle.Width
                        YCurve = newRectangle.Bottom - (Math.Log10(CurvesCurrent("Amplitude") * NewInterval) - Math.Log10(CSng(YTicLabel(0)))) / YLog * newRectangle.Height
                        e.DrawLine(Pens.Black, CurveZero.X, CurveZero.Y, XCurve, YCurve)
                        CurveZero.X = XCurve
                        CurveZero.Y = YCurve
                    ElseIf CurvesCurrent("Frequency") > My.Settings.EndCurvesHz Then
                        Exit For
                    ElseIf BeginLine = False Then
                        BeginLine = True
                        'find the left positions of the graph
                        CurveZero.X = newRectangle.Left + (Math.Log10(CurvesCurrent("Frequency")) - Math.Log10(My.Settings.StartCurvesHz)) / XTic * newRectangle.Width
                        If CurvesCurrent("Amplitude") > 0 Then
                            'find the top
                            CurveZero.Y = newRectangle.Bottom - (Math.Log10(CurvesCurrent("Amplitude") * NewInterval) - Math.Log10(CSng(YTicLabel(0)))) / YLog * newRectangle.Height
                        Else
                            CurveZero.Y = CInt(Math.Log10(CSng(YTicLabel(0))))
                        End If

                    End If

                Next CurvesCurrent

            Next looper


            'Draw points
            StringFormat1.LineAlignment = StringAlignment.Center
            ' The band number is the channel index, so each band plots only its own channel for
            ' every selected record.
            For looper = 0 To UBound(SelectedRecords)
                ' Starts at slot 2, so slot 1, the span from Site(1) to the first crossing, is not
                ' plotted.
                For looper3 = 2 To UBound(CombinedAmp, 3)
                    ' Zero slots never pass this test, so unfilled entries are skipped.
                    If CombinedAmp(Channel, looper, looper3) > CSng(YTicLabel(0)) Then
                        If CombinedHz(Channel, looper, looper3) > My.Settings.StartCurvesHz And CombinedHz(Channel, looper, looper3) < My.Settings.EndCurvesHz Then
                            ' Points use log10 of the frequency alone, putting 1 Hz at the left
                            ' edge, 10 Hz at half the width and 100 Hz at the right. Amplitudes
                            ' are plotted without NewInterval.
                            CurveZero.X = newRectangle.Left + Math.Log10(CombinedHz(Channel, looper, looper3)) / XTic * newRectangle.Width
                            CurveZero.Y = newRectangle.Bottom - (Math.Log10(CombinedAmp(Channel, looper, looper3)) - Math.Log10(CSng(YTicLabel(0)))) / YLog * newRectangle.Height

                            If Channel = 0 Then
                                ' Each point is an x centred horizontally on its position and
                                ' raised by half the graph-font height so it sits vertically on
                                ' it.
                                e.DrawString("x", My.Settings.ReportGraphFont, Brushes.Black, CurveZero.X, CurveZero.Y - 0.5 * g.MeasureString("*", My.Settings.ReportGraphFont).Height, StringFormat1)
                            ElseIf Channel = 1 Then
                                e.DrawString("x", My.Settings.ReportGraphFont, Brushes.Black, CurveZero.X, CurveZero.Y - 0.5 * e.MeasureString("*", My.Settings.ReportGraphFont).Height, StringFormat1)

                            Else
                                e.DrawString("x", My.Settings.ReportGraphFont, Brushes.Black, CurveZero.X, CurveZero.Y - 0.5 * e.MeasureString("*", My.Settings.ReportGraphFont).Height, StringFormat1)
                            End If
                        End If
                    End If
                Next looper3
            Next looper

            Channel = Channel + 1
        Loop Until Channel = 3
        ' For screen output the page image is scaled into a new bitmap the size of PictureBox1 at
        ' offset 3,3. The previous PictureBox1 image is disposed only after the swap.
        If p Is Nothing Then


            Dim bmp As Object = New Bitmap(PictureBox1.Width, PictureBox1.Height)
            Dim gr As Graphics = Nothing
            Dim BoxRectangle As Rectangle
            gr = Graphics.FromImage(bmp)
            BoxRectangle = New Rectangle(3, 3, PictureBox1.Width, PictureBox1.Height)
            gr.DrawImage(GlobalImage, BoxRectangle)
            gr.Dispose()
            e.Dispose()
            Dim OldImage As Image = PictureBox1.Image
            PictureBox1.Image = bmp
            If OldImage IsNot Nothing Then OldImage.Dispose()
        End If

        SolidBrush1.Dispose()
        StringFormat1.Dispose()
        FontHeadings.Dispose()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Shared handler for all the export menu items. The clicked item's name selects both the
    ''' ImageFormat and the imageType string that drives the dialog filter and the Select Case
    ''' below.
    ''' </summary>
    Private Sub SaveImageSelectType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BitmapBMPToolStripMenuItem.Click, EnhancedMetafileBMFToolStripMenuItem.Click, ExchangeableImageFormatEXIFToolStripMenuItem.Click, GraphicsInterchangeFormatToolStripMenuItem.Click, JointPhotographicsExpertGroupJPEGToolStripMenuItem.Click, PortableNetworkGraphicsToolStripMenuItem.Click, TaggedImageFileFormatTIFFToolStripMenuItem.Click, WindowsMetafileWMFToolStripMenuItem.Click
        Dim imageSave As Imaging.ImageFormat
        Dim imageType As String = ""
        Dim MyMenuItem As ToolStripMenuItem = sender
        If MyMenuItem.Name = BitmapBMPToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Bmp
            imageType = "BMP"

        ElseIf MyMenuItem.Name = EnhancedMetafileBMFToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Emf
            imageType = "EMF"

        ElseIf MyMenuItem.Name = ExchangeableImageFormatEXIFToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Exif
            imageType = "EXIF"

        ElseIf MyMenuItem.Name = GraphicsInterchangeFormatToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Gif
            imageType = "GIF"

        ElseIf MyMenuItem.Name = JointPhotographicsExpertGroupJPEGToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Jpeg
            imageType = "JPEG"

        ElseIf MyMenuItem.Name = PortableNetworkGraphicsToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Png
            imageType = "PNG"

        ElseIf MyMenuItem.Name = TaggedImageFileFormatTIFFToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Tiff
            imageType = "TIFF"

        ElseIf MyMenuItem.Name = WindowsMetafileWMFToolStripMenuItem.Name Then
            imageSave = Imaging.ImageFormat.Wmf
            imageType = "WMF"
        End If

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = imageType
            .Filter = "Graphics (*." & imageType & ")|*." & imageType
            .InitialDirectory = My.Settings.DataPath
            .OverwritePrompt = True
            .Title = "Save Analysis as " & imageType & " Image"
        End With


        ' Nothing is rendered or saved unless a file name is confirmed.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then


            With ProgressDialog
                .ProgressBar1.Style = ProgressBarStyle.Marquee
                .Label1.Text = "Printing Image."
                .Show(Me)

            End With

            ' Lets the progress dialog paint before the long render starts.
            My.Application.DoEvents()


            Dim p As System.Drawing.Printing.PrintPageEventArgs, PageBitmap As Bitmap, g As Graphics
            Try

            With docToPrint.DefaultPageSettings
                p = Nothing

                If Not .Landscape Then
                    ' The page bitmap covers PaperSize plus margins, scaled by My.Settings.DPI; in
                    ' landscape its width and height are swapped.
                    PageBitmap = New Bitmap(CInt(((.PaperSize.Width + .Margins.Left + .Margins.Right) * My.Settings.DPI)), CInt((((.PaperSize.Height + .Margins.Top + .Margins.Bottom) * My.Settings.DPI))))

                Else
                    PageBitmap = New Bitmap(CInt(((.PaperSize.Height + .Margins.Top + .Margins.Bottom) * My.Settings.DPI)), CInt(((.PaperSize.Width + .Margins.Left + .Margins.Right) * My.Settings.DPI)))
                End If
                ' Resolution is DPI × 96 (DPI 2 gives 192), in step with the scaling of the pixel
                ' size.
                PageBitmap.SetResolution(CSng(My.Settings.DPI * 96), CSng(My.Settings.DPI * 96))

                g = Graphics.FromImage(PageBitmap)
                g.Clear(Color.White)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                g.SmoothingMode = SmoothingMode.HighQuality

                If My.Settings.UseLogo Then DrawLogo(p, g, docToPrint)
                ' With p Nothing, DoGraphs ignores g and renders into GlobalImage. That image is
                ' then placed on the page bitmap at the margins scaled by DPI, while the logo call
                ' receives the page bitmap's Graphics.
                DoGraphs(p, g, docToPrint)

                g.DrawImage(GlobalImage, New Point(CInt((.Margins.Left * My.Settings.DPI)), CInt((.Margins.Top * My.Settings.DPI))))

                ' imageType picks the format again; the file saved is always the page bitmap.
                Select Case imageType
                    Case "BMP"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case "EMF"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Emf)
                    Case "EXIF"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Exif)
                    Case "GIF"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case "JPEG"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case "PNG"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case "TIFF"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                    Case "WMF"
                        PageBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Wmf)
                End Select
            End With
            Finally
                ' The Finally block disposes the drawing objects and closes the progress dialog
                ' even if rendering or saving throws. The exception itself is not caught here.
                If g IsNot Nothing Then g.Dispose()
                If PageBitmap IsNot Nothing Then PageBitmap.Dispose()
                ProgressDialog.Close()
            End Try
        End If


    End Sub
End Class
