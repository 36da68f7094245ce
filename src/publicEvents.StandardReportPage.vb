' Draws one standard report page for an event record, or for two records when Process_Type is 60
' to 62, from module-level record values and My.Settings. PrintStandard first picks a surface: a
' scratch tile bitmap, the shared GlobalImage, or the page in e. It then draws a heading block, a
' right-aligned setup column and, by Process_Type, peak and graph-information tables with stacked
' channel traces. The lower area goes to PrintFFTData, PrintCurves, PrintConvertData or
' PrintResponseSpectra, or to a second table with conversion traces. A tile is finally scaled into
' cell MultiPageX, MultiPageY, and GlobalImage is created by the first image-only call, at cell
' 0,0.
Imports Microsoft.VisualBasic.Compatibility

Imports System
Imports System.IO.StringReader
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.Color

Imports System.Math
Imports System.IO
Imports System.IO.Ports

Imports Super2d3dGraphLibrary
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Module publicEvents

    ''' <summary>
    ''' Lays out the page from top to bottom, with X and Y as a running pen position in drawing
    ''' units. Each text line advances Y by the height of one measured letter in the current font.
    ''' MyForm is late-bound: the text of its ToString picks the heading source, and in one case its
    ''' RichTextBoxHeadings lines are read, so it must expose that member. e may be Nothing when the
    ''' page is drawn to an image instead of a printer.
    ''' </summary>
    Public Sub PrintStandard(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RecordType As Integer, ByVal doctoprint As System.Drawing.Printing.PrintDocument, ByVal MyForm As Object)

        Dim gr As System.Drawing.Graphics
        Dim TemImage As Object
        Dim HalfX As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim YTop As Integer
        Dim GraphBottom As Integer
        Dim LineNum As Integer
        ' Sample index of the largest of the three seismic peaks. Subtracting PreTrigger and
        ' dividing by SampleRate gives its time after the trigger.
        Dim tempTrigPt As Long
        ' Number of trace bands to stack. It is a Single because the vector sum adds only half a
        ' band.
        Dim ChannelCount As Single
        Dim PeakPPV As Single
        ' ChartPixelsPerFrequencyPlot is the height of half a trace band. TempChartSpace is the
        ' baseline Y of the trace being drawn, and it moves down the page as traces are placed.
        Dim ChartPixelsPerFrequencyPlot, TempChartSpace As Single
        Dim ChartPixelWidth As Integer
        ' Top edge shared by the left and right tables. It is kept while YTop is reused for the
        ' bottom of the left table.
        Dim TablesTop As Integer
        Dim RecordNum As Integer
        Dim tempGr As System.Drawing.Graphics
        Dim pagesetupL As System.Drawing.Printing.PageSettings = doctoprint.DefaultPageSettings
        Dim PrintableAreaY As Integer
        Dim PrintableAreaX As Integer
        Dim Numbertoprint As Integer = 2 ' a comparison (type 62) prints both records' curves
        Dim LineArrayResults() As String
        Dim AcousticRangeString As String

        ' PageSettings measures in hundredths of an inch. In portrait, the width is the paper
        ' width (the printable area plus both hard margins; Mono leaves the printable area empty)
        ' minus both margins. For example, 850 - 100 - 100 = 650.
        If Not pagesetupL.Landscape Then
            PrintableAreaY = CInt(pagesetupL.PaperSize.Height - pagesetupL.Margins.Top - pagesetupL.Margins.Bottom)
            PrintableAreaX = CInt(pagesetupL.PaperSize.Width - pagesetupL.Margins.Left - pagesetupL.Margins.Right)
            ' HalfX splits the page into two table columns. The left column is centered at HalfX /
            ' 2 and the right column at the midpoint of HalfX and the right edge.
            HalfX = CInt(PrintableAreaX / 2)

        Else
            ' In landscape the paper's height runs across the page, so width and height swap
            ' before the margins are taken off. Paper of 850 by 1100 with margins of 100 gives 900
            ' across and 650 down.
            PrintableAreaX = pagesetupL.PaperSize.Height - pagesetupL.Margins.Left - pagesetupL.Margins.Right
            PrintableAreaY = pagesetupL.PaperSize.Width - pagesetupL.Margins.Top - pagesetupL.Margins.Bottom
            HalfX = CInt(PrintableAreaX / 2)
        End If

        pagesetupL = Nothing

        ' Heading text has its own font and color. Both are disposed and replaced before the setup
        ' column is drawn.
        Dim TextBrush As New System.Drawing.SolidBrush(My.Settings.ReportHeadingsColor)
        Dim TitleStringFormat1 As New System.Drawing.StringFormat
        TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Near

        gr = Nothing
        TemImage = Nothing

        ' A page holding several records draws each record into its own scratch bitmap, TemImage,
        ' sized to the printable area times DPI, so it can be shrunk into one cell at the end.
        ' Both conditions use And, so both sides are always evaluated.
        If (My.Settings.MultiRecord <> "1x1" And Not SingleRecord) Then
            TemImage = New System.Drawing.Bitmap(CInt(PrintableAreaX * My.Settings.DPI), CInt(PrintableAreaY * My.Settings.DPI))
            ' TemImage is typed Object, so SetResolution, and later Width and Height, are resolved
            ' at run time. The resolution is 96 times the DPI setting.
            TemImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            gr = System.Drawing.Graphics.FromImage(TemImage)
            gr.Clear(System.Drawing.Color.White)

            ' GlobalImage is created only for the first cell, 0,0, of an image-only run. Later
            ' cells draw into the same bitmap, so the calls for one page must start at that cell.
            If (e Is Nothing And MultiPageX = 0 And MultiPageY = 0) Then
                GlobalImage = New System.Drawing.Bitmap(CInt(PrintableAreaX * My.Settings.DPI), CInt(PrintableAreaY * My.Settings.DPI))
                GlobalImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            End If
        ElseIf (e Is Nothing) Then

            ' With no printer page and a single record, the whole paper, margins included, becomes
            ' the drawing area, scaled by DPI. Paper of 850 by 1100 with DPI 2 gives a 1700 by
            ' 2200 bitmap, and landscape swaps the two.
            Dim PSize As PageSettings = doctoprint.DefaultPageSettings
            If Not PSize.Landscape Then
                PrintableAreaY = CInt(PSize.PaperSize.Height * My.Settings.DPI)
                PrintableAreaX = CInt(PSize.PaperSize.Width * My.Settings.DPI)
                HalfX = CInt(PrintableAreaX / 2)
            Else
                'Rotated Paper
                PrintableAreaX = CInt(PSize.PaperSize.Height * My.Settings.DPI)
                PrintableAreaY = CInt(PSize.PaperSize.Width * My.Settings.DPI)
                HalfX = CInt(PrintableAreaX / 2)
            End If
            PSize = Nothing

            'GlobalImage is used in Group Viewer for image output
            GlobalImage = New System.Drawing.Bitmap(PrintableAreaX, PrintableAreaY)
            GlobalImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            ' Drawing goes straight into GlobalImage here, and that image is kept after the method
            ' returns.
            gr = System.Drawing.Graphics.FromImage(GlobalImage)
            gr.Clear(System.Drawing.Color.White)


        Else
            ' When one record is printed per page, drawing goes directly onto the page supplied by
            ' the print event.
            gr = e.Graphics

        End If

        ' Y starts at 1, just inside the border drawn at 0.
        Y = 1
        X = 0
        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        gr.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim p As New System.Drawing.Pen(System.Drawing.Color.Black, My.Settings.PenWidth)
        ' The pen width from settings is replaced by 1 before any line is drawn, so the border and
        ' every divider on the page use a one-unit pen.
        p.Width = 1
        If p.Width = 1 Then
            ' The border encloses the whole drawing area, starting from the origin.
            gr.DrawRectangle(p, 0, 0, PrintableAreaX, PrintableAreaY)
        Else
            gr.DrawRectangle(p, 0, 0, PrintableAreaX - 2, PrintableAreaY)
        End If
        p.Width = 1

        Dim TextFont As New System.Drawing.Font(My.Settings.ReportHeadingsFont.FontFamily, My.Settings.ReportHeadingsFont.Size, My.Settings.ReportHeadingsFont.Style)

        ' Stored headings are used when UseStoredHeadings is set, Process_Type is below 60 and the
        ' form's text lacks "Analyze", or whenever the text contains "Analyze_New". Otherwise each
        ' line of the form's RichTextBoxHeadings is trimmed and drawn on its own line. InStr with
        ' binary compare makes both matches case-sensitive.
        If (UseStoredHeadings And Process_Type < 60 And InStr(MyForm.ToString(), "Analyze", CompareMethod.Binary) = 0) Or InStr(MyForm.ToString(), "Analyze_New", CompareMethod.Binary) > 0 Then
            ' RecordHeadings is drawn as a single string and Y is not advanced for it, so in this
            ' case YTop ends up one line below the starting Y, whatever the string holds.
            gr.DrawString(RecordHeadings, TextFont, TextBrush, X, Y, TitleStringFormat1)
        Else
            LineArrayResults = MyForm.RichTextBoxHeadings.Lines
            For LineNum = 0 To LineArrayResults.GetUpperBound(0)
                gr.DrawString(Trim(LineArrayResults(LineNum)), TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("I", TextFont).Height)
            Next LineNum
        End If
        ' One blank line goes below the headings. YTop remembers where the heading block ends,
        ' while the setup column starts again at the top right.
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
        YTop = Y
        ' Far alignment with X at the right edge makes each setup line end flush with the right
        ' border. This column therefore shares rows with the headings only on the right side.
        TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Far
        Y = 0
        X = PrintableAreaX


        TextFont.Dispose()
        TextBrush.Dispose()
        ' The setup column gets a new font and brush built from the setup settings. The heading
        ' objects were disposed just before.
        TextFont = New System.Drawing.Font(My.Settings.ReportSeisSetupFont.FontFamily, My.Settings.ReportSeisSetupFont.Size, My.Settings.ReportSeisSetupFont.Style)
        TextBrush = New System.Drawing.SolidBrush(My.Settings.ReportSeisSetupColor)


        If IsSimulation Then
            gr.DrawString("Alpha-Blast Simulation", TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
        End If


        ' For a comparison, this right-hand column describes the first record, and a second column
        ' is added later.
        If Process_Type >= 60 And Process_Type <= 62 Then
            gr.DrawString("Waveform #1", TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
        End If

        ' GetName keeps only the file name from the full Current_Waveform path.
        gr.DrawString("File: " & My.Computer.FileSystem.GetName(Current_Waveform), TextFont, TextBrush, X, Y, TitleStringFormat1)
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
        gr.DrawString("Number: " & EventNumber, TextFont, TextBrush, X, Y, TitleStringFormat1)
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

        gr.DrawString("Date: " & Format(RecordDate, "short date"), TextFont, TextBrush, X, Y, TitleStringFormat1)
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
        gr.DrawString("Time: " & Format(RecordDate, "HH:mm"), TextFont, TextBrush, X, Y, TitleStringFormat1)
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

        gr.DrawString("SN: " & SN, TextFont, TextBrush, X, Y, TitleStringFormat1)
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

        'If just the caption ,Single Page, then draw the seismic and acoustic trigger
        If (Not UseAdvancedSensors) Then
            gr.DrawString("Seis. Trigger: " & Format(SeisTrig, My.Settings.UnitsFormat & " " & My.Settings.UnitsLabel), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

            ' Y is not advanced after the air trigger. The shared advance after this If covers
            ' whichever branch drew the last trigger line.
            gr.DrawString("Air Trigger: " & Format(AirTrig, "0"), TextFont, TextBrush, X, Y, TitleStringFormat1)

        Else
            'User may have defined two different internal event triggers, and each one should be displayed
            Dim TempString As String = ""
            Dim TempString2 As String = ""
            ' The number of decimal places follows the trigger's size: a trigger of 1 or more
            ' prints whole units, 0.1 to under 1 prints one place, and so on down to four places
            ' from 0.0001. A trigger of 0.42 uses "0.0". Below 0.0001 no case matches, and
            ' TempString keeps its initial value.
            Select Case SeisTrig
                Case Is >= 1.0F
                    TempString = "0"
                Case Is >= 0.1F
                    TempString = "0.0"
                Case Is >= 0.01F
                    TempString = "0.00"
                Case Is >= 0.001F
                    TempString = "0.000"
                Case Is >= 0.0001F
                    TempString = "0.0000"
            End Select

            If Channel2Units.Length > 0 Then
                TempString2 = Channel2Units
            ElseIf Channel3Units.Length > 0 Then
                TempString2 = Channel3Units
            ElseIf Channel4Units.Length > 0 Then
                TempString2 = Channel4Units
            End If

            ' With advanced sensors only one trigger line is drawn, formatted with the decimals
            ' chosen above.
            gr.DrawString("Trigger: " & Format(SeisTrig, TempString), TextFont, TextBrush, X, Y, TitleStringFormat1)

        End If

        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

        gr.DrawString("Sample Rate: " & CStr(SampleRate), TextFont, TextBrush, X, Y, TitleStringFormat1)
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

        ' Records longer than 50 samples are shown as normal events. Records of 50 samples or
        ' fewer show the pre-trigger fixed at zero. For 10240 samples at 1024 per second, the
        ' duration reads 10.0 seconds.
        If Duration > 50 Then
            gr.DrawString("Duration: " & Format(Duration / SampleRate, "0.0 Seconds"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Pre-Trigger: " & Format(PreTrigger / SampleRate, "0.00 Seconds"), TextFont, TextBrush, X, Y, TitleStringFormat1)
        Else
            gr.DrawString("Duration: " & Format(Duration / SampleRate, "0.000 Seconds"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Pre-Trigger: 0 Seconds", TextFont, TextBrush, X, Y, TitleStringFormat1)
        End If
        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

        If (Not UseAdvancedSensors) Then
            ' Gain is the reciprocal of SeisMult, so a multiplier of 0.5 prints as 2.0x.
            gr.DrawString("Gain: " & Format(1 / SeisMult, "0.0x "), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Voltage: " & Format(Voltage, "0.0 "), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

            ' The same 50-sample limit marks a record as a calibration test record.
            If Duration <= 50 Then
                gr.DrawString("Calibration Test Record", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            End If
        End If

        'Draw user comments
        For LineNum = 0 To 5
            ' The And operators do not short-circuit, so RecordComments2 is read as a number
            ' whenever either entry of the pair is non-Nothing. A non-numeric entry counts as 0.
            ' A text longer than one character and a number above 1 print as "text, number". The
            ' same text with a number of 0 prints the text only. An empty text with a number above
            ' 1 prints the number only. A number of exactly 1, or a one-character text, prints
            ' nothing.
            If RecordComments(LineNum) = Nothing And RecordComments2(LineNum) = Nothing Then

            ElseIf Len(RecordComments(LineNum)) > 1 And If(IsNumeric(RecordComments2(LineNum)), CDbl(RecordComments2(LineNum)), 0) > 1 Then
                gr.DrawString(RecordComments(LineNum) & ", " & RecordComments2(LineNum), TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

            ElseIf Len(RecordComments(LineNum)) > 1 And If(IsNumeric(RecordComments2(LineNum)), CDbl(RecordComments2(LineNum)), 0) = 0 Then
                gr.DrawString(RecordComments(LineNum), TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            ElseIf Len(RecordComments(LineNum)) = 0 And If(IsNumeric(RecordComments2(LineNum)), CDbl(RecordComments2(LineNum)), 0) > 1 Then
                gr.DrawString(RecordComments2(LineNum), TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            End If
        Next

        ''===2ND PORTION OF RECORD========================================================

        If Process_Type >= 60 And Process_Type <= 62 Then
            ' The second record's column ends at three quarters of the width and starts again at
            ' the top, so it sits to the left of the first record's column.
            X = CInt(PrintableAreaX * 0.75)
            Y = 0
            gr.DrawString("Waveform #2", TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

            gr.DrawString("File: " & My.Computer.FileSystem.GetName(Current_Waveform2), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

            gr.DrawString("Number: " & EventNumber2, TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)


            gr.DrawString("Date: " & Format(RecordDate2, "short date"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Time: " & Format(RecordDate2, "HH:mm"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("SN: " & SN2, TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Seis. Trigger: " & Format(SeisTrig2, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Air Trigger: " & Format(AirTrig2, "0"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Sample Rate: " & CStr(SampleRate2), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Duration: " & Format(Duration2 / SampleRate2, "0.00 Seconds"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Pre-Trigger: " & Format(PreTrigger / SampleRate2, "0.00 Seconds"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Gain: " & Format(1 / SeisMult2, "0.0x "), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            gr.DrawString("Voltage: " & Format(Voltage2, "0.0"), TextFont, TextBrush, X, Y, TitleStringFormat1)
            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

            If Duration2 <= 50 Then
                gr.DrawString("Calibration Test Record", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            End If


            'Draw user comments
            For LineNum = 0 To 5
                ' Only the second record's comment entries are listed here, and only those longer
                ' than one character.
                If RecordComments2(LineNum) = Nothing Then
                ElseIf Len(RecordComments2(LineNum)) > 1 Then
                    gr.DrawString(RecordComments2(LineNum), TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                End If
            Next

        End If

        ' The filter lines continue the first record's column. Types 60 to 62 fall outside 100 to
        ' 200, so X is still the right edge here. A From of 2 and a To of 250 print a band pass. A
        ' To of zero leaves a high pass, a From of zero leaves a low pass, and both zero print
        ' nothing.
        If Process_Type >= 100 And Process_Type <= 200 Then
            If SeismicFilterFrom > 0 And SeismicFilterTo > 0 Then
                gr.DrawString("Seismic Band Pass: " & SeismicFilterFrom & " to " & SeismicFilterTo & " Hz", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            ElseIf SeismicFilterFrom > 0 And SeismicFilterTo = 0 Then
                gr.DrawString("Seismic High Pass: " & SeismicFilterFrom & " Hz", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            ElseIf SeismicFilterFrom = 0 And SeismicFilterTo > 0 Then
                gr.DrawString("Seismic Low Pass: " & SeismicFilterTo & " Hz", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            End If

            If AcousticFilterFrom > 0 And AcousticFilterTo > 0 Then
                gr.DrawString("Acoustic Band Pass: " & AcousticFilterFrom & " to " & AcousticFilterTo & " Hz", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            ElseIf AcousticFilterFrom > 0 And AcousticFilterTo = 0 Then
                gr.DrawString("Acoustic High Pass: " & AcousticFilterFrom & " Hz", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            ElseIf AcousticFilterFrom = 0 And AcousticFilterTo > 0 Then
                gr.DrawString("Acoustic Low Pass: " & AcousticFilterTo & " Hz", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
            End If

        End If

        'If one record type overlaps the other, then increment Y to lowest Y
        If Y < YTop Then
            Y = YTop
        Else
            YTop = Y
        End If

        ' After the larger of the two bottoms is taken, a full-width divider closes the header.
        ' Everything below starts from YTop.
        gr.DrawLine(p, 0, YTop, PrintableAreaX, YTop)
        ' GraphBottom starts one and a half lines of the current setup font above the page bottom.
        ' Later branches pull it up so the space can be shared.
        GraphBottom = CInt(PrintableAreaY - 1.5 * gr.MeasureString("T", TextFont).Height)
        ChannelCount = 0

        'Determine if graph or other
        Select Case Process_Type
            ' These types draw the peaks table, the graph information table and one trace for each
            ' shown channel. Types 31, 41, 61 and 62 only reserve space, and any other type goes
            ' straight to the second dispatch below.
            Case 0, 1, 2, 3, 4, 5, 51, 10, 60, 100, 101, 102, 103, 104, 105, 151, 110, 200, 203
                TextFont.Dispose()
                TextBrush.Dispose()
                ' Table and trace labels use the graph font and color from settings.
                TextFont = New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
                TextBrush = New System.Drawing.SolidBrush(My.Settings.ReportGraphColor)

                ' Centering on HalfX / 2 puts the title in the middle of the left half.
                X = CInt(HalfX / 2)
                TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Center

                gr.DrawString("Peaks and Frequencies", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + 1.25 * gr.MeasureString("T", TextFont).Height)

                TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Near
                X = 0

                'If peaks were not found prior to printing
                GetRangeData()

                'Print out Peak and Frequencies
                'Beginning legends at left hand
                If MaxAmpRange(1) > MaxAmpRange(2) Then
                    PeakPPV = MaxAmpRange(1)
                    tempTrigPt = PeakPointerRange(1)
                Else
                    PeakPPV = MaxAmpRange(2)
                    tempTrigPt = PeakPointerRange(2)
                End If
                If MaxAmpRange(3) > PeakPPV Then
                    PeakPPV = MaxAmpRange(3)
                    tempTrigPt = PeakPointerRange(3)
                End If
                If Not UseAdvancedSensors Then
                    gr.DrawString("PPV Maximum: " & Format(PeakPPV, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format(((tempTrigPt - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                End If
                ' Order sets the row order. Each of its four entries is matched by its first
                ' letter, A, R, V or T, so at most one row prints for each entry. A letter missing
                ' from Order never prints, and a repeated letter prints twice. Each row also needs
                ' its Show setting.
                For LineNum = 0 To 3

                    'Display  peaks and frequences
                    If My.Settings.ShowAcoustic And Strings.Left(Order(LineNum), 1) = "A" Then
                        ' The brush takes the channel color and keeps it for every later line
                        ' until it is reset before the right-hand table.
                        TextBrush.Color = My.Settings.ColorAcoustic
                        If Not UseAdvancedSensors Then
                            gr.DrawString(GetAcousticRangeValues(), TextFont, TextBrush, X, Y, TitleStringFormat1)

                            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                        Else
                            ' With advanced sensors, a channel row prints only if its multiplier
                            ' is above zero, and it uses the channel's own name, number format and
                            ' units. Channels 1 to 4 map to array indexes 0 to 3.
                            If Channel1Mult > 0.0 Then
                                gr.DrawString(Channel1Name & " " & Format(MaxAmpRange(0), Channel1UnitsFormat) & " " & Channel1Units & " @ " & Format(MaxHzRange(0), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(0) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                            End If
                        End If
                    End If

                    If My.Settings.ShowRadial And Strings.Left(Order(LineNum), 1) = "R" Then
                        TextBrush.Color = My.Settings.ColorRadial
                        If Not UseAdvancedSensors Then
                            gr.DrawString("Radial:" & " " & Format(MaxAmpRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHzRange(1), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(1) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                        Else
                            If Channel2Mult > 0.0 Then
                                gr.DrawString(Channel2Name & " " & Format(MaxAmpRange(1), Channel2UnitsFormat) & " " & Channel2Units & " @ " & Format(MaxHzRange(1), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(1) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                            End If
                        End If
                    End If

                    If My.Settings.ShowVertical And Strings.Left(Order(LineNum), 1) = "V" Then
                        TextBrush.Color = My.Settings.ColorVertical
                        If Not UseAdvancedSensors Then
                            gr.DrawString("Vertical:" & " " & Format(MaxAmpRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHzRange(2), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(2) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                        Else
                            If Channel3Mult > 0.0 Then
                                gr.DrawString(Channel3Name & " " & Format(MaxAmpRange(2), Channel3UnitsFormat) & " " & Channel3Units & " @ " & Format(MaxHzRange(2), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(2) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                            End If
                        End If
                    End If

                    If My.Settings.ShowTransverse And Strings.Left(Order(LineNum), 1) = "T" Then
                        TextBrush.Color = My.Settings.ColorTransverse
                        If Not UseAdvancedSensors Then
                            gr.DrawString("Transverse:" & " " & Format(MaxAmpRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(MaxHzRange(3), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(3) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                        Else
                            If Channel4Mult > 0.0 Then
                                gr.DrawString(Channel4Name & " " & Format(MaxAmpRange(3), Channel4UnitsFormat) & " " & Channel4Units & " @ " & Format(MaxHzRange(3), "0.0") & "Hz" & " (" & Format(((PeakPointerRange(3) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                            End If
                        End If
                    End If

                Next

                ' Index 4 of the range arrays holds the vector sum values. This row is left out
                ' with advanced sensors.
                If My.Settings.ShowVS And Not UseAdvancedSensors Then
                    TextBrush.Color = My.Settings.ColorVS
                    gr.DrawString("Vector Sum: " & Format(MaxAmpRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & "  (" & Format(((PeakPointerRange(4) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                End If

                'Optionally include peak displacement and acceleration to sheet
                If My.Settings.IncludeOtherPeaks And Samples > 50 And Not UseAdvancedSensors Then
                    TextBrush.Color = Black
                    gr.DrawString("Displacement: " & Format(PeakDisplacement, My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel, TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    gr.DrawString("Acceleration: " & Format(PeakAcceleration, My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel, TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                End If

                'Optionally include last acoustic calibration date
                If My.Settings.UseCalDate And IsDate(CalibrationDate) And Not IsSimulation And Not UseAdvancedSensors Then
                    TextBrush.Color = Color.Black
                    gr.DrawString("Last Calibration Date: " & Format(CalibrationDate, "short date"), TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                End If

                'Now for the next column
                TextBrush.Color = My.Settings.ReportGraphColor
                ' TablesTop keeps the top of both tables, where the right column starts. YTop now
                ' holds the bottom of the left column.
                TablesTop = YTop
                YTop = Y
                ' X is the center of the right half. With HalfX 325 and a width of 650 it is 488,
                ' because CInt rounds 487.5 to the even value.
                X = CInt((HalfX + PrintableAreaX) / 2)
                TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Center
                ' The right table's title is drawn at TablesTop, so both tables start level.
                gr.DrawString("Graph Information", TextFont, TextBrush, X, TablesTop, TitleStringFormat1)
                Y = CInt(TablesTop + 1.25 * gr.MeasureString("T", TextFont).Height)

                X = HalfX
                TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Near

                If Duration > 50 Then
                    ' The window edges are sample indexes shown as seconds from the trigger. Left
                    ' 512, right 2560 and PreTrigger 512 at 1024 per second read 0.000 s to 2.000
                    ' s. Short records show a fixed text instead.
                    gr.DrawString("Duration: " & Format(((DisplayedWindowLeft - PreTrigger) / SampleRate), "0.000") & " s" & " To: " & Format(((DisplayedWindowRight - PreTrigger) / SampleRate), "0.000") & " s", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Else
                    gr.DrawString("Duration: 0 sec to 0.05 sec", TextFont, TextBrush, X, Y, TitleStringFormat1)
                End If
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

                If Not UseAdvancedSensors Then
                    If My.Settings.ShowAcoustic Then
                        ' The acoustic scale is shown in the single unit chosen by AirUnits. The
                        ' dB form is 20 times log10 of AirScale over 0.0000002, so an AirScale of
                        ' 0.02 gives 100. The other forms show the full scale and a quarter of it
                        ' per division. Pa is 100 times AirScale, with 25 times per division, so
                        ' an AirScale of 1 gives 100 and 25.0. The unit text sits inside each
                        ' Format pattern.
                        If My.Settings.AirUnits = enumAir.dB Then    'dbl
                            AcousticRangeString = Format(20 * Log10(AirScale / 0.0000002), "0") & " dBL  "
                        ElseIf My.Settings.AirUnits = enumAir.mbar Then    'mb
                            AcousticRangeString = Format(AirScale, "0.00 Mb  (") & Format(AirScale / 4, "0.000 Mb/Div)")
                        ElseIf My.Settings.AirUnits = enumAir.psi Then    'psi
                            AcousticRangeString = Format(0.0145 * AirScale, "0.0000 PSI  (") & Format(0.0145 * AirScale / 4, "0.00000 PSI/Div)")

                        Else
                            AcousticRangeString = Format(100 * AirScale, "0 Pa  (") & Format(25 * AirScale, "0.0 Pa/Div)")

                        End If

                        gr.DrawString("Acoustic Scale: " & AcousticRangeString, TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    End If
                    If (My.Settings.ShowRadial Or My.Settings.ShowVertical Or My.Settings.ShowTransverse Or My.Settings.ShowVS) Then
                        ' One seismic scale line covers all seismic traces. A quarter of SeisScale
                        ' is one division, so 1.00 gives 0.250 per div.
                        gr.DrawString("Seismic Scale: " & Format(SeisScale, "0.00 ") & My.Settings.UnitsLabel & " (" & Format(SeisScale / 4, "0.000 ") & My.Settings.UnitsLabel & "/div)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    End If

                Else
                    ' With advanced sensors, each shown channel whose multiplier is above zero
                    ' gets its own scale line, given per division as a quarter of the channel
                    ' scale.
                    If My.Settings.ShowAcoustic And Channel1Mult > 0.0 Then
                        gr.DrawString(Channel1Name & " Scale: " & Format(Channel1Scale / 4, Channel1UnitsFormat) & " " & Channel1Units & "/div", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    End If

                    If My.Settings.ShowRadial And Channel2Mult > 0.0 Then
                        gr.DrawString(Channel2Name & " Scale: " & Format(Channel2Scale / 4, Channel2UnitsFormat) & " " & Channel2Units & "/div", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    End If

                    If My.Settings.ShowVertical And Channel3Mult > 0.0 Then
                        gr.DrawString(Channel3Name & " Scale: " & Format(Channel3Scale / 4, Channel3UnitsFormat) & " " & Channel3Units & "/div", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    End If

                    If My.Settings.ShowTransverse And Channel4Mult > 0.0 Then
                        gr.DrawString(Channel4Name & " Scale: " & Format(Channel4Scale / 4, Channel4UnitsFormat) & " " & Channel4Units & "/div", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + gr.MeasureString("T", TextFont).Height)
                    End If

                End If

                ' GetTimeScale runs before TimeScale is read. The interval printed is its
                ' reciprocal, so a TimeScale of 4 prints 0.25 sec.
                GetTimeScale()
                gr.DrawString("Time Intervals: " & Format(1 / TimeScale, "0.00") & " sec", TextFont, TextBrush, X, Y, TitleStringFormat1)
                Y = CInt(Y + gr.MeasureString("T", TextFont).Height)

                ' YTop becomes the lower of the two table bottoms. A full-width line there closes
                ' the tables, and a vertical line at HalfX separates them from TablesTop down.
                If Y > YTop Then
                    YTop = Y
                End If

                'Draw the first vertical line and bottom line
                gr.DrawLine(p, 0, YTop, PrintableAreaX, YTop)
                gr.DrawLine(p, HalfX, TablesTop, HalfX, YTop)

                'Insert "Waveform # 1" if pertinent
                Select Case Process_Type
                    Case 60, 61, 62
                        ' The caption is centered on HalfX just below the tables, at the top of
                        ' the trace area.
                        gr.DrawString("Waveform #1", TextFont, Brushes.Black, HalfX - gr.MeasureString("Waveform #1", TextFont).Width / 2, YTop)
                    Case -1, -2, -3, -11, -101, -102, -103, -111
                        gr.DrawString("Velocity", TextFont, Brushes.Black, HalfX - gr.MeasureString("Velocity", TextFont).Width / 2, YTop)
                End Select

                'Below, print out the reading for each plot including columns and the frequency and intensity bargraphs

                'If EndLine frequencies are less, then next vertical line is drawn to
                If Y < YTop Then
                    Y = YTop
                Else
                    YTop = Y
                End If

                'now reassign the end of line with YTop as the top position
                If Process_Type > 0 And Process_Type <> 100 And Process_Type <> 200 Then
                    GraphBottom = CInt((GraphBottom + YTop) / 2 - 2 * gr.MeasureString("T", TextFont).Height)
                End If


                'Depending on the sensors above, determine how many frequency space to allot for printing
                ChannelCount = 0
                If Not UseAdvancedSensors Then
                    If My.Settings.ShowAcoustic Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If My.Settings.ShowRadial Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If My.Settings.ShowVertical Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If My.Settings.ShowTransverse Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If My.Settings.ShowVS Then
                        ChannelCount = ChannelCount + 0.5
                    End If
                Else
                    If Channel1Mult > 0.0 Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If Channel2Mult > 0.0 Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If Channel3Mult > 0.0 Then
                        ChannelCount = ChannelCount + 1
                    End If
                    If Channel4Mult > 0.0 Then
                        ChannelCount = ChannelCount + 1
                    End If
                End If

                ' Each channel gets two half-bands and the vector sum gets one. For example,
                ' GraphBottom 670 and YTop 350 with four channels plus the vector sum gives
                ' ChannelCount 4.5 and 320 / 9 ≈ 35.6 pixels per half-band. When no channel is
                ' counted, ChannelCount is 0 and this floating division yields infinity instead of
                ' raising an error.
                ChartPixelsPerFrequencyPlot = (GraphBottom - YTop) / (2 * ChannelCount)
                ' This is 90% of the page width. The traces and scales use 98% of it as their
                ' horizontal length.
                ChartPixelWidth = CInt(PrintableAreaX * 0.9)

                'Print Y time scale
                If Samples > 50 Then DrawTimeScale(gr, GraphBottom, 0, CInt(ChartPixelWidth * 0.98))

                ' The first trace's baseline is one half-band below YTop, in the middle of its
                ' band. Each channel then moves it down a full band of two half-bands, and the
                ' vector sum moves it one half-band. With YTop 350 and 35.6 per half-band, the
                ' baselines fall near 386, 457 and 528.
                TempChartSpace = YTop + ChartPixelsPerFrequencyPlot
                ' The amplitude scale spans YTop to GraphBottom and is passed the same half-band
                ' height and width as the traces.
                DrawAmplitudeScale(gr, YTop, GraphBottom, ChartPixelsPerFrequencyPlot, CInt(ChartPixelWidth * 0.98))

                For LineNum = 0 To 3

                    If My.Settings.ShowAcoustic And Strings.Left(Order(LineNum), 1) = "A" Then
                        If Not UseAdvancedSensors Then
                            ' The index passed to DrawTrace matches the range arrays above: 0 is
                            ' acoustic, 1 to 3 are radial, vertical and transverse, and 4 is the
                            ' vector sum.
                            DrawTrace(gr, 0, My.Settings.ColorAcoustic, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, AirScale, TempChartSpace, "A")
                            'Don't draw chart if simulation
                            If Not IsSimulation Then
                                ' The calibration drawing receives the full chart width and the
                                ' page width, not the 98 percent trace width.
                                DrawAcousticCalibration(gr, My.Settings.ColorAcoustic, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        ElseIf Channel1Mult > 0.0 Then
                            ' With advanced sensors, the channel's own scale and name replace the
                            ' fixed scale and letter, and no calibration drawing is made.
                            DrawTrace(gr, 0, My.Settings.ColorAcoustic, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, Channel1Scale, TempChartSpace, Channel1Name)
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If
                    End If

                    If My.Settings.ShowRadial And Strings.Left(Order(LineNum), 1) = "R" Then
                        If Not UseAdvancedSensors Then
                            DrawTrace(gr, 1, My.Settings.ColorRadial, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "R")
                            'Don't draw chart if simulation
                            If Not IsSimulation Then
                                DrawSeismicCalibration(gr, 1, My.Settings.ColorRadial, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        ElseIf Channel2Mult > 0.0 Then
                            DrawTrace(gr, 1, My.Settings.ColorRadial, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, Channel2Scale, TempChartSpace, Channel2Name)
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If
                    End If

                    If My.Settings.ShowVertical And Strings.Left(Order(LineNum), 1) = "V" Then
                        If Not UseAdvancedSensors Then
                            DrawTrace(gr, 2, My.Settings.ColorVertical, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "V")
                            'Don't draw chart if simulation
                            If Not IsSimulation And Not UseAdvancedSensors Then
                                DrawSeismicCalibration(gr, 2, My.Settings.ColorVertical, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        ElseIf Channel3Mult > 0.0 Then
                            DrawTrace(gr, 2, My.Settings.ColorVertical, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, Channel3Scale, TempChartSpace, Channel3Name)
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot

                        End If
                    End If

                    If My.Settings.ShowTransverse And Strings.Left(Order(LineNum), 1) = "T" Then
                        If Not UseAdvancedSensors Then
                            DrawTrace(gr, 3, My.Settings.ColorTransverse, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "T")
                            'Don't draw chart if simulation
                            If Not IsSimulation And Not UseAdvancedSensors Then
                                DrawSeismicCalibration(gr, 3, My.Settings.ColorTransverse, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        ElseIf Channel4Mult > 0.0 Then
                            DrawTrace(gr, 3, My.Settings.ColorTransverse, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, Channel4Scale, TempChartSpace, Channel4Name)
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If
                    End If

                Next

                'Don't draw vector sum is use advanced sensors is selected
                If My.Settings.ShowVS And Not UseAdvancedSensors Then
                    ' The vector sum band is only half a band high, so the baseline advances by
                    ' one half-band.
                    DrawTrace(gr, 4, My.Settings.ColorVS, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "VS")
                    TempChartSpace = TempChartSpace + ChartPixelsPerFrequencyPlot
                End If

            Case 31, 41, 61, 62
                ' These types draw no traces here. GraphBottom moves to one line above the
                ' midpoint between the header and the page foot, marking the top section for the
                ' plots drawn below.
                GraphBottom = CInt((GraphBottom + YTop) / 2 - gr.MeasureString("T", TextFont).Height)
        End Select

        ' Type 0 and negative types stop after the traces.
        If Process_Type > 0 Then
            Select Case Process_Type
                Case 1, 101
                    ' The FFT area starts 1.25 lines below the traces. GraphBottom is passed as
                    ' well, with mode 1.
                    PrintFFTData(gr, HalfX, CSng(GraphBottom + 1.25 * gr.MeasureString("T", TextFont).Height), PrintableAreaX, PrintableAreaY, GraphBottom, 1)

                Case 61
                    ' Type 61 draws two FFT plots. The first ends at the current GraphBottom. The
                    ' second starts 1.25 lines below it and ends at half the page height.
                    PrintFFTData(gr, HalfX, Y, PrintableAreaX, PrintableAreaY, GraphBottom, 1)
                    Y = CInt(GraphBottom + 1.25 * gr.MeasureString("T", TextFont).Height)
                    GraphBottom = CInt(PrintableAreaY / 2 - gr.MeasureString("T", My.Settings.ReportGraphFont).Height)
                    PrintFFTData(gr, HalfX, Y, PrintableAreaX, PrintableAreaY, GraphBottom, 61)

                Case 2, 102
                    ' The curves fill from just below the traces to one graph-font line above the
                    ' page bottom.
                    PrintCurves(CInt(GraphBottom + 1.25 * gr.MeasureString("T", TextFont).Height), CInt(PrintableAreaY - gr.MeasureString("T", My.Settings.ReportGraphFont).Height), gr, HalfX, PrintableAreaX, True)

                Case 62
                    ' The first record's curves fill the top section, from the header down to
                    ' GraphBottom. The second record's curves fill from 1.25 lines below that to
                    ' one line above the page bottom. The last argument is True only for the first
                    ' record.
                    For RecordNum = 1 To Numbertoprint
                        If RecordNum = 1 Then
                            'Print first waveform and shift top startpoint and shift bottom startpoint
                            PrintCurves(Y, GraphBottom, gr, HalfX, PrintableAreaX, True)
                            YTop = CInt(GraphBottom + 1.25 * gr.MeasureString("T", TextFont).Height)
                            GraphBottom = CInt(PrintableAreaY - gr.MeasureString("T", TextFont).Height)
                        Else
                            'Print waveforms in middle and bottom
                            PrintCurves(YTop, GraphBottom, gr, HalfX, PrintableAreaX, False)
                        End If
                    Next RecordNum

                Case 3, 4, 51, 103, 104, 151, 203
                    ' The converted data starts 1.25 lines below the traces and runs to 1.5 lines
                    ' above the page bottom. CInt rounds ChannelCount half to even, so 4.5 is
                    ' passed as 4 and 3.5 also as 4.
                    Y = CInt(GraphBottom + 1.25 * gr.MeasureString("T", TextFont).Height)
                    GraphBottom = CInt(PrintableAreaY - 1.5 * gr.MeasureString("T", TextFont).Height)
                    PrintConvertData(GraphBottom, gr, HalfX, PrintableAreaX, PrintableAreaY, CInt(ChannelCount), ChartPixelsPerFrequencyPlot, CInt(ChartPixelWidth * 0.98), Y)

                ' Types 31 and 41 arrive with only GraphBottom changed by the earlier Select, and
                ' that value is replaced here. Y is still the bottom of the header, so their data
                ' fills everything below it.
                Case 31, 41, 131, 141
                    GraphBottom = CInt(PrintableAreaY - 1.5 * gr.MeasureString("T", TextFont).Height)
                    ' Types 131 and 141 match no case in the earlier Select. For them, ChannelCount
                    ' arrives as 0 and ChartPixelsPerFrequencyPlot keeps its default of 0. Only
                    ' ChartPixelWidth is set here, to the full width.
                    ChartPixelWidth = PrintableAreaX
                    PrintConvertData(GraphBottom, gr, HalfX, PrintableAreaX, PrintableAreaY, CInt(ChannelCount), ChartPixelsPerFrequencyPlot, CInt(ChartPixelWidth * 0.98), Y)

                Case 5, 105
                    ' The response spectra start 1.1 graph-font lines below the traces and end one
                    ' line above the page bottom.
                    PrintResponseSpectra(CInt(GraphBottom + 1.1 * gr.MeasureString("T", My.Settings.ReportGraphFont).Height), CInt(PrintableAreaY - gr.MeasureString("T", My.Settings.ReportGraphFont).Height), gr, HalfX, PrintableAreaX)

                Case 10, 60, 110
                    'NEW ANALYZE VECTOR DATA
                    TextFont.Dispose()
                    TextBrush.Dispose()
                    TextFont = New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
                    TextBrush = New System.Drawing.SolidBrush(My.Settings.ReportGraphColor)

                    X = CInt(HalfX / 2)

                    'Draw halfx line and printing Graph Peaks and Frequencies
                    Y = CInt(GraphBottom + 1.5 * gr.MeasureString("T", TextFont).Height)
                    ' The second table block starts one and a half lines below the traces, where a
                    ' new full-width divider is drawn.
                    YTop = Y
                    gr.DrawLine(p, 0, YTop, PrintableAreaX, YTop)

                    TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Center
                    gr.DrawString("Graph Peaks and Frequencies", TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + 1.25 * gr.MeasureString("T", TextFont).Height)
                    TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Near

                    X = 0

                    ' The same strict comparisons as in the first table choose the largest seismic
                    ' peak, this time from the XmaxRange arrays.
                    If XmaxRange(1) > XmaxRange(2) Then
                        PeakPPV = XmaxRange(1)
                        tempTrigPt = XPeakPointerRange(1)
                    Else
                        PeakPPV = XmaxRange(2)
                        tempTrigPt = XPeakPointerRange(2)
                    End If
                    If XmaxRange(3) > PeakPPV Then
                        PeakPPV = XmaxRange(3)
                        tempTrigPt = XPeakPointerRange(3)
                    End If
                    gr.DrawString("PPV Maximum: " & Format(PeakPPV, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)

                    For LineNum = 0 To 3

                        'Display  peaks and frequences
                        If My.Settings.ShowAcoustic And Strings.Left(Order(LineNum), 1) = "A" Then
                            TextBrush.Color = My.Settings.ColorAcoustic
                            ' Types 10 and 110 reuse GetAcousticRangeValues. Type 60 builds the
                            ' text from XmaxRange(0), with every unit whose Show setting is on. A
                            ' peak of 0.5 with Mb and Pa shown reads 0.50 Mb and 50 Pa, followed
                            ' by the frequency and time. A peak of zero or less prints only the
                            ' below-threshold strings.
                            If Process_Type = 10 Or Process_Type = 110 Then
                                gr.DrawString(GetAcousticRangeValues(), TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Else
                                AcousticRangeString = ""
                                If XmaxRange(0) > 0 Then
                                    If My.Settings.ShowDB Then
                                        AcousticRangeString = AcousticRangeString & Format(20 * Log10(XmaxRange(0) / 0.0000002), "0") & " dBL  "
                                    End If
                                    If My.Settings.ShowMb Then
                                        AcousticRangeString = AcousticRangeString & Format(XmaxRange(0), "0.00") & " Mb  "
                                    End If
                                    If My.Settings.ShowPSI Then
                                        AcousticRangeString = AcousticRangeString & Format(0.0145 * XmaxRange(0), "0.0000") & " psi  "
                                    End If
                                    If My.Settings.ShowkPa Then
                                        AcousticRangeString = AcousticRangeString & Format(100 * XmaxRange(0), "0") & " Pa  "
                                    End If

                                    AcousticRangeString = AcousticRangeString & "@ " & Format(XmaxHzRange(0), "0.0") & " Hz" & " (" & Format(((XPeakPointerRange(0) - PreTrigger) / SampleRate), "0.0000") & " sec)"

                                Else
                                    If My.Settings.ShowDB Then
                                        AcousticRangeString = AcousticRangeString & "<100 dBL  "
                                    End If
                                    If My.Settings.ShowMb Then
                                        AcousticRangeString = AcousticRangeString & "<0.02 Mb  "
                                    End If
                                    If My.Settings.ShowPSI Then
                                        AcousticRangeString = AcousticRangeString & "<0.0003 psi  "
                                    End If
                                    If My.Settings.ShowkPa Then
                                        AcousticRangeString = AcousticRangeString & "<2 Pa"
                                    End If

                                End If
                                gr.DrawString("Acoustic: " & AcousticRangeString, TextFont, TextBrush, X, Y, TitleStringFormat1)
                            End If
                            ' One advance of Y covers both forms of the acoustic line.
                            Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                        End If

                        If My.Settings.ShowRadial And Strings.Left(Order(LineNum), 1) = "R" Then
                            TextBrush.Color = My.Settings.ColorRadial
                            gr.DrawString("Radial:" & " " & Format(XmaxRange(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(1), "0.0") & "Hz" & " (" & Format(((XPeakPointerRange(1) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                        End If

                        If My.Settings.ShowVertical And Strings.Left(Order(LineNum), 1) = "V" Then
                            TextBrush.Color = My.Settings.ColorVertical
                            gr.DrawString("Vertical:" & " " & Format(XmaxRange(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(2), "0.0") & "Hz" & " (" & Format(((XPeakPointerRange(2) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                        End If

                        If My.Settings.ShowTransverse And Strings.Left(Order(LineNum), 1) = "T" Then
                            TextBrush.Color = My.Settings.ColorTransverse
                            gr.DrawString("Transverse:" & " " & Format(XmaxRange(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHzRange(3), "0.0") & "Hz" & " (" & Format(((XPeakPointerRange(3) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                            Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                        End If

                    Next

                    If My.Settings.ShowVS Then
                        TextBrush.Color = My.Settings.ColorVS
                        gr.DrawString("Vector Sum: " & Format(XmaxRange(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & "  (" & Format(((XPeakPointerRange(4) - PreTrigger) / SampleRate), "0.0000") & " sec)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                    End If

                    'Optionally include last acoustic calibration date
                    If My.Settings.UseCalDate And IsDate(If(Process_Type = 60, CalibrationDate2, CalibrationDate)) Then
                        TextBrush.Color = Color.Black
                        gr.DrawString("Last Calibration Date: " & Format(If(Process_Type = 60, CalibrationDate2, CalibrationDate), "short date"), TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                    End If

                    'Now for the next column
                    TextBrush.Color = My.Settings.ReportGraphColor
                    TablesTop = YTop
                    YTop = Y
                    X = CInt((HalfX + PrintableAreaX) / 2)
                    TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Center
                    gr.DrawString("Graph Information", TextFont, TextBrush, X, TablesTop, TitleStringFormat1)
                    Y = CInt(TablesTop + 1.25 * gr.MeasureString("T", TextFont).Height)

                    ' This column starts one unit to the right of the divider at HalfX.
                    X = HalfX + 1
                    TitleStringFormat1.Alignment = System.Drawing.StringAlignment.Near

                    If Duration > 50 Then
                        gr.DrawString("Duration: " & Format(((DisplayedWindowLeft - PreTrigger) / SampleRate), "0.000") & " s" & " To: " & Format(((DisplayedWindowRight - PreTrigger) / SampleRate), "0.000") & " s", TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Else
                        gr.DrawString("Duration: 0 sec to 0.05 sec", TextFont, TextBrush, X, Y, TitleStringFormat1)
                    End If
                    Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)

                    ' The acoustic scale uses the same unit choice and arithmetic on AirScale as
                    ' in the first table.
                    If My.Settings.ShowAcoustic Then
                        AcousticRangeString = ""
                        If My.Settings.AirUnits = enumAir.dB Then    'dbl
                            AcousticRangeString = Format(20 * Log10(AirScale / 0.0000002), "0") & " dBL  "
                        ElseIf My.Settings.AirUnits = enumAir.mbar Then    'mb
                            AcousticRangeString = Format(AirScale, "0.00 Mb  (") & Format(AirScale / 4, "0.000 Mb/Div)")
                        ElseIf My.Settings.AirUnits = enumAir.psi Then    'psi
                            AcousticRangeString = Format(0.0145 * AirScale, "0.0000 PSI  (") & Format(0.0145 * AirScale / 4, "0.00000 PSI/Div)")

                        Else
                            AcousticRangeString = Format(100 * AirScale, "0 Pa  (") & Format(25 * AirScale, "0.0 Pa/Div)")

                        End If

                        gr.DrawString("Acoustic Scale: " & AcousticRangeString, TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                    End If
                    If (My.Settings.ShowRadial Or My.Settings.ShowVertical Or My.Settings.ShowTransverse Or My.Settings.ShowVS) Then
                        gr.DrawString("Seismic Scale: " & Format(SeisScale, "0.00 ") & My.Settings.UnitsLabel & " (" & Format(SeisScale / 4, "0.000 ") & My.Settings.UnitsLabel & "/div)", TextFont, TextBrush, X, Y, TitleStringFormat1)
                        Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)
                    End If

                    GetTimeScale()
                    gr.DrawString("Time Intervals: " & Format(1 / TimeScale, "0.00") & " sec", TextFont, TextBrush, X, Y, TitleStringFormat1)
                    Y = CInt(Y + 1.1 * gr.MeasureString("T", TextFont).Height)

                    If Y > YTop Then
                        YTop = Y
                    End If

                    'Draw the first vertical line and bottom line
                    gr.DrawLine(p, 0, YTop, PrintableAreaX, YTop)
                    gr.DrawLine(p, HalfX, TablesTop, HalfX, YTop)

                    'Insert the graph caption
                    If Process_Type = 10 Or Process_Type = 110 Then
                        ' The caption reads Ponderation for types 10 and 110 and Waveform #2 for
                        ' type 60. It is drawn with the settings font object itself rather than
                        ' the TextFont copy.
                        gr.DrawString("Ponderation", My.Settings.ReportGraphFont, Brushes.Black, HalfX - (gr.MeasureString("Ponderation", My.Settings.ReportGraphFont).Width / 2), YTop)
                    Else
                        gr.DrawString("Waveform #2", My.Settings.ReportGraphFont, Brushes.Black, HalfX - (gr.MeasureString("Waveform #2", My.Settings.ReportGraphFont).Width / 2), YTop)
                    End If


                    ' The conversion traces fill from the new YTop down to 1.5 lines above the
                    ' page bottom. The half-band height is recomputed with the ChannelCount
                    ' counted for the first traces.
                    GraphBottom = CInt(PrintableAreaY - 1.5 * gr.MeasureString("T", TextFont).Height)
                    ChartPixelsPerFrequencyPlot = (GraphBottom - YTop) / (2 * ChannelCount)
                    TempChartSpace = YTop + ChartPixelsPerFrequencyPlot

                    'Print Y time scale
                    If Samples > 50 Then DrawTimeScale(gr, GraphBottom, 0, CInt(ChartPixelWidth * 0.98))

                    DrawAmplitudeScale(gr, YTop, GraphBottom, ChartPixelsPerFrequencyPlot, CInt(ChartPixelWidth * 0.98))

                    For LineNum = 0 To 3

                        ' The traces follow Order as before but are drawn by DrawConversion, and
                        ' here the Show setting alone decides each row. The second set of
                        ' calibration routines draws for every type except 10.
                        If Strings.Left(Order(LineNum), 1) = "A" And My.Settings.ShowAcoustic Then
                            DrawConversion(gr, 0, My.Settings.ColorAcoustic, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, AirScale, TempChartSpace, "A")
                            If Process_Type <> 10 Then
                                DrawAcousticCalibration2(gr, My.Settings.ColorAcoustic, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If

                        If Strings.Left(Order(LineNum), 1) = "R" And My.Settings.ShowRadial Then
                            DrawConversion(gr, 1, My.Settings.ColorRadial, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "R")
                            If Process_Type <> 10 Then
                                DrawSeismicCalibration2(gr, 1, My.Settings.ColorRadial, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If

                        If Strings.Left(Order(LineNum), 1) = "V" And My.Settings.ShowVertical Then

                            DrawConversion(gr, 2, My.Settings.ColorVertical, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "V")
                            If Process_Type <> 10 Then
                                DrawSeismicCalibration2(gr, 2, My.Settings.ColorVertical, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If

                        If Strings.Left(Order(LineNum), 1) = "T" And My.Settings.ShowTransverse Then
                            DrawConversion(gr, 3, My.Settings.ColorTransverse, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "T")
                            If Process_Type <> 10 Then
                                DrawSeismicCalibration2(gr, 3, My.Settings.ColorTransverse, ChartPixelWidth, ChartPixelsPerFrequencyPlot, TempChartSpace, PrintableAreaX)
                            End If
                            TempChartSpace = TempChartSpace + 2 * ChartPixelsPerFrequencyPlot
                        End If

                    Next

                    If My.Settings.ShowVS Then
                        DrawConversion(gr, 4, My.Settings.ColorVS, CInt(ChartPixelWidth * 0.98), ChartPixelsPerFrequencyPlot, SeisScale, TempChartSpace, "VS")
                        TempChartSpace = TempChartSpace + ChartPixelsPerFrequencyPlot
                    End If

            End Select

        End If

        'Draw multi-record image directly on print page(PrintDialog1.PrinterSettings.Collate)
        'User may choose to print out many records vs. one record per page
        If MultiPage And Not e Is Nothing And Not SingleRecord Then

            Dim pagesetup As System.Drawing.Printing.PageSettings = doctoprint.DefaultPageSettings

            ' TemImage is only created when MultiRecord is not "1x1" and SingleRecord is false, so
            ' MultiPage must never be set without that setting. Tile column MultiPageX of
            ' RecordsPerPageX starts at MultiPageX * PrintableAreaX / RecordsPerPageX. Its size is
            ' the printable area over the count, minus 5 as a gap. With DPI 1, width 750 and 2 across,
            ' the second column starts at 375 and is 370 wide.
            e.Graphics.DrawImage(TemImage, New Rectangle(CInt((MultiPageX * PrintableAreaX) / RecordsPerPageX), CInt((MultiPageY * PrintableAreaY) / RecordsPerPageY), CInt((PrintableAreaX / RecordsPerPageX) - 5), CInt((PrintableAreaY / RecordsPerPageY) - 5)))

            pagesetup = Nothing

        ElseIf MultiPage And Not SingleRecord Then
            'MultiPage allows you to add all of the records selected automatically, directly onto your current printing page
            Dim pagesetup As System.Drawing.Printing.PageSettings = doctoprint.DefaultPageSettings


            tempGr = System.Drawing.Graphics.FromImage(GlobalImage)

            ' Here the positions scale by DPI, and the sizes come from the tile bitmap itself.
            ' With DPI 2, a width of 750 and two cells across, cell 1 starts at 750 and is 1500 /
            ' 2 - 5 = 745 wide.
            tempGr.DrawImage(TemImage, New Rectangle(CInt((MultiPageX * PrintableAreaX * My.Settings.DPI) / RecordsPerPageX), CInt((MultiPageY * PrintableAreaY * My.Settings.DPI) / RecordsPerPageY), CInt((TemImage.Width / RecordsPerPageX) - 5), CInt((TemImage.Height / RecordsPerPageY) - 5)))
            tempGr.Dispose()

            pagesetup = Nothing

        End If

        ' gr and TemImage are disposed only in the tile case. When gr is e.Graphics, the print
        ' event owns it.
        If TemImage IsNot Nothing Then
            gr.Dispose()
            TemImage.Dispose()
        End If
        ' The font and brush, whichever settings they were last built from, are released here
        ' along with the pen.
        TextFont.Dispose()
        TextBrush.Dispose()
        p.Dispose()

    End Sub

End Module
