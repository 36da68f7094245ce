' Shows one recorded event enlarged, with four parts: a waveform picture with a movable vertical
' locator line, an analysis picture, and two read-only text boxes holding the peak values and the
' values at the locator. Load copies the shared scales, sets the locator to the left edge of the
' window, and runs DrawInformation and then DrawWaveform. DrawWaveform draws each shown trace into
' the WaveImage bitmap, fills the analysis picture according to Process_Type, and ends with
' DrawLocator. Arrow keys either move the locator, which only redraws the line over WaveImage and
' rewrites the locator text, or halve or double the local scales and redraw everything. Samples,
' peaks, window bounds, channel order and units all come from shared values and settings outside
' this class.
Imports System.Math
Public Class Analyze_Enlarge
    ''' <summary>
    ''' Drawing surface used in turn by DrawWaveform, DrawFFTAnalysis and DrawCurvesAnalysis. Each
    ''' one points it at a new bitmap and disposes it before returning, so between redraws it holds
    ''' no usable surface.
    ''' </summary>
    Dim g As Graphics
    ''' <summary>
    ''' Traces without the locator line. DrawLocator copies it into a new bitmap on every locator
    ''' move, so it must stay undisposed until the next DrawWaveform replaces it.
    ''' </summary>
    Dim WaveImage As Image
    ''' <summary>
    ''' Divisor for the acoustic trace: a sample equal to AScale reaches one ChannelSpacing from its
    ''' zero line. It starts from the shared AirScale, and zooming on this form leaves AirScale
    ''' itself untouched.
    ''' </summary>
    Dim AScale As Single
    ''' <summary>
    ''' Divisor for the radial, vertical, transverse and vector-sum traces. It starts from the
    ''' shared SeisScale and otherwise works like AScale.
    ''' </summary>
    Dim VScale As Single
    ''' <summary>
    ''' Sample index of the locator line. The KeyDown handler keeps it between DisplayedWindowLeft
    ''' and DisplayedWindowRight, and DrawLocator uses it to index Wave and Analysis.
    ''' </summary>
    Dim locator As Integer
    ''' <summary>
    ''' Handles keys for the whole form, which works because Load sets KeyPreview. Left and Right
    ''' move the locator and redraw only the locator layer; Up and Down rescale and redraw both
    ''' pictures. Shift is tested before Control, so Shift+Ctrl+arrow moves by 10.
    ''' </summary>
    Private Sub Analyze_Enlarge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Right Then
            If e.Shift = True Then
                ' The 10-sample step runs only if it stays inside the window. With
                ' DisplayedWindowRight = 1000, a locator at 989 goes to 999, but one at 995 does
                ' not move, and single steps must cover the rest.
                If locator < DisplayedWindowRight - 10 Then
                    locator = locator + 10
                End If
                DrawLocator()
            ElseIf e.Control = True Then
                ' Same rule for the 100-sample step: from 950 with a right edge of 1000 it does
                ' not move.
                If locator < DisplayedWindowRight - 100 Then
                    locator = locator + 100
                End If
                DrawLocator()
            Else
                ' Single steps can reach DisplayedWindowRight itself, the last sample DrawLocator
                ' reads.
                If locator < DisplayedWindowRight Then
                    locator = locator + 1
                End If
                DrawLocator()
            End If
        ElseIf e.KeyCode = Keys.Left Then
            If e.Shift = True Then
                ' Mirror of the right-hand rule: the 10-sample step runs only while the locator is
                ' more than 10 samples past DisplayedWindowLeft.
                If locator > DisplayedWindowLeft + 10 Then
                    locator = locator - 10
                End If
                DrawLocator()
            ElseIf e.Control = True Then
                If locator > DisplayedWindowLeft + 100 Then
                    locator = locator - 100
                End If
                DrawLocator()
            Else
                ' Single steps can reach DisplayedWindowLeft itself.
                If locator > DisplayedWindowLeft Then
                    locator = locator - 1
                End If
                DrawLocator()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            Try
                ' Halving both divisors doubles the plotted height until values clip at the band
                ' edge. For example, with AScale 10 a sample of 5 grows from half a ChannelSpacing
                ' to a full one. Any exception from the redraw is discarded, and the new scales
                ' stay in place.
                AScale = AScale / 2
                VScale = VScale / 2
                DrawWaveform()
            Catch ex As Exception

            End Try
        ElseIf e.KeyCode = Keys.Down Then
            Try
                ' Doubling both divisors halves the plotted height. Nothing here limits how large
                ' or small the scales can get.
                AScale = AScale * 2
                VScale = VScale * 2
                DrawWaveform()
            Catch ex As Exception

            End Try
        End If
        ' Marks every key as handled so it is not passed on to the focused control.
        e.Handled = True
    End Sub
    Private Sub Analyze_Enlarge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPress is suppressed as well, so typed characters are not passed on either.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Order matters here: the scales and the locator must be set before DrawWaveform, because its
    ''' last step, DrawLocator, reads them.
    ''' </summary>
    Private Sub Analyze_Enlarge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxInformation.ReadOnly = True
        TextBoxLocator.ReadOnly = True
        ' Lets the form's KeyDown see keys before the focused control does.
        Me.KeyPreview = True
        AScale = AirScale
        VScale = SeisScale
        ' The locator starts at the first displayed sample.
        locator = DisplayedWindowLeft
        DrawInformation()

        DrawWaveform()
        PictureBoxWaveform.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds the information text from scratch: event number, record date in general format,
    ''' peak values for each shown channel with the time of each peak, and then help for the keys.
    ''' Peak time is (PeakPointer - PreTrigger) / SampleRate. With PeakPointer 1536, PreTrigger 512
    ''' and SampleRate 1024 it prints 1.0000 sec; a peak before PreTrigger gives a negative time.
    ''' </summary>
    Private Sub DrawInformation()
        TextBoxInformation.Text = EventNumber & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & Format(RecordDate, "g") & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Peak Values" & vbCrLf
        If My.Settings.ShowAcoustic = True Then
            If My.Settings.ShowDB = True Then
                ' Acoustic peak as 20·log10 of MaxAmp(0) over the fixed reference 2.0E-07, rounded
                ' to a whole number. Several acoustic units can be switched on at once; they share
                ' one line, which ends with a single peak time.
                TextBoxInformation.Text = TextBoxInformation.Text & Format(20 * Log10(MaxAmp(0) / 2.0E-07), "0") & " dBL  "
            End If
            If My.Settings.ShowMb = True Then
                TextBoxInformation.Text = TextBoxInformation.Text & Format(MaxAmp(0), "0.00") & " Mb  "
            End If
            If My.Settings.ShowPSI = True Then
                TextBoxInformation.Text = TextBoxInformation.Text & Format(0.0145 * MaxAmp(0), "0.0000") & " psi  "
            End If
            If My.Settings.ShowkPa = True Then
                TextBoxInformation.Text = TextBoxInformation.Text & Format(100 * MaxAmp(0), "0") & " Pa "
            End If
            TextBoxInformation.Text = TextBoxInformation.Text & "(" & Format((PeakPointer(0) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
        End If
        If My.Settings.ShowRadial = True Then
            ' Ground channels use the configured numeric format and unit label. Indices 1, 2 and 3
            ' of MaxAmp and PeakPointer are labelled R, V and T, the same rows DoTrace plots for
            ' those letters.
            TextBoxInformation.Text = TextBoxInformation.Text & "R: " & Format(MaxAmp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format((PeakPointer(1) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
        End If
        If My.Settings.ShowVertical = True Then
            TextBoxInformation.Text = TextBoxInformation.Text & "V: " & Format(MaxAmp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format((PeakPointer(2) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
        End If
        If My.Settings.ShowTransverse = True Then
            TextBoxInformation.Text = TextBoxInformation.Text & "T: " & Format(MaxAmp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format((PeakPointer(3) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
        End If
        If My.Settings.ShowVS = True Then
            ' The vector-sum line uses index 4 and has no unit label.
            TextBoxInformation.Text = TextBoxInformation.Text & "VS: " & Format(MaxAmp(4), My.Settings.UnitsFormat) & " (" & Format((PeakPointer(4) - PreTrigger) / SampleRate, "0.0000") & " sec)" & vbCrLf
        End If
        TextBoxInformation.Text = TextBoxInformation.Text & vbCrLf
        ' This help text describes the KeyDown handler, so the two must change together.
        TextBoxInformation.Text = TextBoxInformation.Text & "Left Arrow - moves data locator line one sample back in time." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Shift+Left Arrow - moves data locator line 10 samples back in time." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Ctrl+Left Arrow - moves data locator line 100 samples back in time." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Right Arrow - moves data locator line one sample forward in time." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Shift+Right Arrow - moves data locator line 10 samples forward in time." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Ctrl+Right Arrow - moves data locator line 100 samples forward in time." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Up Arrow - increases size." & vbCrLf & vbCrLf
        TextBoxInformation.Text = TextBoxInformation.Text & "Down Arrow - decreases size."
    End Sub
    ''' <summary>
    ''' Draws the waveform picture, then the analysis picture, and finishes with DrawLocator so the
    ''' locator line is laid over the new traces. New bitmaps sized to the current picture boxes are
    ''' created on every call.
    ''' </summary>
    Private Sub DrawWaveform()
        WaveImage = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
        g = Graphics.FromImage(WaveImage)
        g.Clear(Color.White)
        Dim ChannelSpacing As Single
        Dim GraphTop As Integer = 0
        ' GraphBottom leaves two text lines free at the bottom for the time scale.
        Dim GraphBottom As Integer = PictureBoxWaveform.Height - 2 * g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Dim Row As Integer
        Dim ReportFont As Font
        ' Counts bands: each of A, R, V and T gets a full band and the vector sum half a band,
        ' which is why the count is a Single.
        Dim NumberOfChannels As Single = 0
        Dim TraceZero As Single

        If My.Settings.ShowAcoustic = True Then
            NumberOfChannels = NumberOfChannels + 1
        End If
        If My.Settings.ShowRadial = True Then
            NumberOfChannels = NumberOfChannels + 1
        End If
        If My.Settings.ShowVertical = True Then
            NumberOfChannels = NumberOfChannels + 1
        End If
        If My.Settings.ShowTransverse = True Then
            NumberOfChannels = NumberOfChannels + 1
        End If
        If My.Settings.ShowVS = True Then
            NumberOfChannels = NumberOfChannels + 0.5
        End If
        ' Each full channel gets 2·ChannelSpacing, one ChannelSpacing above its zero line and one
        ' below. Example: GraphBottom 400 with all four channels and VS gives 4.5 bands and a
        ' ChannelSpacing of 400/9 ≈ 44.4, so the zero lines fall at 44.4, 133.3, 222.2 and 311.1,
        ' and the vector sum at 400.
        ChannelSpacing = GraphBottom / (2 * NumberOfChannels)
        DrawAmplitudeScale(g, GraphTop, GraphBottom, ChannelSpacing, PictureBoxWaveform.Width)
        ' The time scale is drawn only for more than 50 samples. Its baseline sits 1.5 text lines
        ' above the bottom edge, inside the strip left free by GraphBottom.
        If Samples > 50 Then
            GetTimeScale()
            DoTimeScale(g, PictureBoxWaveform.Height - 1.5 * g.MeasureString("I", My.Settings.ReportGraphFont).Height, 0, PictureBoxWaveform.Width)
        End If
        ' Fixed 6-point font, used only for the picture's corner heading.
        ReportFont = New Font("MS Sans Serif", 6, FontStyle.Regular)
        If Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62 Then
            g.DrawString("Waveform #1", ReportFont, Brushes.Black, 0, 0)
        Else
            g.DrawString("Velocity", ReportFont, Brushes.Black, 0, 0)
        End If
        ' TraceZero starts at 0, so the first zero line sits one ChannelSpacing down from the top.
        TraceZero = TraceZero + ChannelSpacing
        ' Walks Order(0) to Order(3) and, for each entry, draws the shown channel whose letter
        ' starts it, so Order sets the top-to-bottom order. The vector sum, when shown, is drawn
        ' after the loop and is therefore lowest.
        For Row = 0 To 3
            If My.Settings.ShowAcoustic = True And Strings.Left(Order(Row), 1) = "A" Then
                ' Acoustic uses AScale, while the ground channels and the vector sum use VScale,
                ' so the two scale independently but zoom together.
                DoTrace(g, 0, My.Settings.ColorAcoustic, 0, PictureBoxWaveform.Width, ChannelSpacing, AScale, TraceZero, "A")
                TraceZero = TraceZero + 2 * ChannelSpacing
            End If
            If My.Settings.ShowRadial = True And Strings.Left(Order(Row), 1) = "R" Then
                DoTrace(g, 1, My.Settings.ColorRadial, 0, PictureBoxWaveform.Width, ChannelSpacing, VScale, TraceZero, "R")
                TraceZero = TraceZero + 2 * ChannelSpacing
            End If
            If My.Settings.ShowVertical = True And Strings.Left(Order(Row), 1) = "V" Then
                DoTrace(g, 2, My.Settings.ColorVertical, 0, PictureBoxWaveform.Width, ChannelSpacing, VScale, TraceZero, "V")
                TraceZero = TraceZero + 2 * ChannelSpacing
            End If
            If My.Settings.ShowTransverse = True And Strings.Left(Order(Row), 1) = "T" Then
                DoTrace(g, 3, My.Settings.ColorTransverse, 0, PictureBoxWaveform.Width, ChannelSpacing, VScale, TraceZero, "T")
                TraceZero = TraceZero + 2 * ChannelSpacing
            End If
        Next
        If My.Settings.ShowVS = True Then
            DoTrace(g, 4, My.Settings.ColorVS, 0, PictureBoxWaveform.Width, ChannelSpacing, VScale, TraceZero, "VS")
            TraceZero = TraceZero + ChannelSpacing
        End If
        ' The picture box shows WaveImage itself until DrawLocator replaces it with a copy that
        ' has the line on it.
        PictureBoxWaveform.Image = WaveImage
        g.Dispose()

        ' The analysis picture depends on Process_Type. Standard gets a centred notice,
        ' FastFourier gets the spectrum panels, and ZeroCrossing gets the criteria-curve panels.
        ' Any other type leaves whatever image the analysis box already holds.
        Select Case Process_Type
            Case DataType.Standard
                Dim Image0 As Object
                Image0 = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
                g = Graphics.FromImage(Image0)
                g.Clear(Color.White)
                Dim MyFormat As New Drawing.StringFormat

                MyFormat.Alignment = StringAlignment.Center
                ReportFont = New Font("Arial", 20, FontStyle.Regular)
                Using BoldFont As New Font("Arial", 20, FontStyle.Bold), BlackBrush As New SolidBrush(Color.Black)
                    g.DrawString("No Analysis to Display", BoldFont, BlackBrush, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Height / 2, MyFormat)
                End Using
                PictureBoxAnalysis.Image = Image0
                g.Dispose()
                ReportFont.Dispose()
            Case DataType.FastFourier
                DrawFFTAnalysis()
            Case DataType.ZeroCrossing
                DrawCurvesAnalysis()
        End Select
        ' Must come after WaveImage is assigned, because DrawLocator copies WaveImage.
        DrawLocator()
    End Sub
    ''' <summary>
    ''' Draws tick marks and time labels along GraphBottom. Ticks start at DisplayedWindowLeft and
    ''' step by SampleRate / TimeScale samples, reading TimeScale after DrawWaveform has called
    ''' GetTimeScale; each tick is labelled with its time in seconds relative to PreTrigger.
    ''' Example: SampleRate 1024 and TimeScale 4 give a tick every 256 samples, 0.25 s apart; with
    ''' PreTrigger 256 and a window starting at 0, the first label is -0.25.
    ''' </summary>
    Private Sub DoTimeScale(ByVal e As Object, ByVal GraphBottom As Single, ByVal GraphStart As Single, ByVal GraphEnd As Single)
        Dim Loop1 As Single
        Dim ReportFont As Object
        ReportFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim Point1 As New Drawing.Point
        ' Point holds integers, so the Single positions are rounded here and again when Point1.X
        ' is set.
        Point1.Y = GraphBottom
        Dim MyFormat As New Drawing.StringFormat
        MyFormat.Alignment = StringAlignment.Near

        For Loop1 = DisplayedWindowLeft To DisplayedWindowRight Step SampleRate / TimeScale
            ' Maps a sample index to a pixel across the full width GraphEnd, the same mapping
            ' DoTrace and DrawLocator use, so ticks line up with the traces and the locator line.
            Point1.X = ((Loop1 - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd
            ' The tick rises 5 pixels from the baseline, and the label is drawn below it,
            ' left-aligned at the tick.
            e.DrawLine(Pens.Black, Point1.X, Point1.Y, Point1.X, Point1.Y - 5)
            e.DrawString(Format((Loop1 - PreTrigger) / SampleRate, "0.00"), ReportFont, Brushes.Black, Point1.X, Point1.Y, MyFormat)
        Next Loop1
    End Sub
    ''' <summary>
    ''' Plots samples DisplayedWindowLeft through DisplayedWindowRight of row ArrayIndex of Wave as
    ''' a stepped line around TraceZero, clipped to ±ChannelSpacing, and marks the peak sample with
    ''' a star. Because e is typed Object, its DrawLine, DrawString and MeasureString calls are
    ''' resolved at run time.
    ''' </summary>
    Private Sub DoTrace(ByVal e As Object, _
                        ByVal ArrayIndex As Integer, _
                        ByVal TraceColor As Color, _
                        ByVal GraphStart As Integer, _
                        ByVal GraphEnd As Integer, _
                        ByVal ChannelSpacing As Single, _
                        ByVal TraceScaleY As Single, _
                        ByVal TraceZero As Single, _
                        ByVal TraceText As String)
        '***********************************************************
        '*                                                         *
        '* This routine draws a single waveform on to a specified  *
        '* graphics object e.  This routine knows nothing about a  *
        '* picturebox, it draws on the graphics surface.  The      *
        '* brush and pen use the trace color, and the TraceText    *
        '* variable is drawn as the label of the waveform.         *
        '*                                                         *
        '***********************************************************
        Dim MyFont As Object
        Dim MyBrush As Brush
        MyFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        MyBrush = New SolidBrush(TraceColor)
        Dim MyPen As New Pen(TraceColor)
        Dim DrawLine As Boolean
        Dim TraceLast As Point
        Dim MyFormat As New StringFormat
        Dim TraceNow As New Point
        Dim Sample As Integer
        Dim SampleAbove As Single
        MyFormat.Alignment = StringAlignment.Center
        ' The star is drawn only when PeakPointer is above 0. Its X uses the same sample-to-pixel
        ' mapping as the trace and is centred by MyFormat.
        If PeakPointer(ArrayIndex) > 0 Then
            ' If the peak is within range, the star sits at its plotted height, lifted by half a
            ' text height when positive so it shows above the trace. If the peak is clipped, the
            ' star sits at the band edge on the peak's side.
            If Math.Abs(Wave(ArrayIndex, PeakPointer(ArrayIndex))) / TraceScaleY <= 1 Then
                If Wave(ArrayIndex, PeakPointer(ArrayIndex)) > 0 Then
                    e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, ((PeakPointer(ArrayIndex) - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd, -e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2 - ChannelSpacing * Wave(ArrayIndex, PeakPointer(ArrayIndex)) / TraceScaleY + TraceZero, MyFormat)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, ((PeakPointer(ArrayIndex) - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd, -ChannelSpacing * Wave(ArrayIndex, PeakPointer(ArrayIndex)) / TraceScaleY + TraceZero, MyFormat)
                End If
            Else
                If Wave(ArrayIndex, PeakPointer(ArrayIndex)) < 0 Then
                    e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, ((PeakPointer(ArrayIndex) - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd, ChannelSpacing + TraceZero, MyFormat)
                Else
                    e.DrawString("*", My.Settings.ReportGraphFont, MyBrush, ((PeakPointer(ArrayIndex) - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd, -ChannelSpacing + TraceZero - e.MeasureString("*", My.Settings.ReportGraphFont).Height / 2, MyFormat)
                End If
            End If
        End If
        ' Drawing starts from the zero line at the left edge.
        TraceLast = New Point(GraphStart, TraceZero)
        DrawLine = True
        ' SampleAbove holds the last plotted value. Starting it at 999 makes the first sample plot
        ' unless that sample equals 999.
        SampleAbove = 999
        For Sample = DisplayedWindowLeft To DisplayedWindowRight
            'get the values to plot from the original waveform which should have form values
            TraceNow.X = ((Sample - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft)) * GraphEnd
            ' A sample equal to the last plotted one is skipped: X still advances but Y stays the
            ' same. A flat run therefore becomes one horizontal segment, drawn when the value next
            ' changes or by the closing line after the loop.
            If Wave(ArrayIndex, Sample) <> SampleAbove Then
                DrawLine = True
                ' Positive values go up. Example: value 2, TraceScaleY 4, ChannelSpacing 40 and
                ' TraceZero 100 give Y = 80; sample 250 in a 0..1000 window that is 800 pixels
                ' wide gives X = 200.
                TraceNow.Y = TraceZero - (Wave(ArrayIndex, Sample) / TraceScaleY * ChannelSpacing)
                SampleAbove = Wave(ArrayIndex, Sample)
            Else
                DrawLine = False
            End If
            If DrawLine = True Then
                ' Each plotted sample makes a step: a horizontal line at the previous height to
                ' the new X, then a vertical line to the new height.
                If Math.Abs(Wave(ArrayIndex, Sample)) / TraceScaleY <= 1 Then
                    'value to plot is within one of the zero line...need drop connectors to the zero line
                    e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceLast.Y)
                    TraceLast.X = TraceNow.X
                    e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceNow.Y)
                    TraceLast.Y = TraceNow.Y
                ElseIf Wave(ArrayIndex, Sample) < 0 Then
                    'value to plot is below the zero line by at least one
                    e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceLast.Y)
                    TraceLast.X = TraceNow.X
                    ' Values more than one scale unit from zero are clipped to the band edge, so
                    ' the lines stay inside this channel's 2·ChannelSpacing band.
                    e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceZero + ChannelSpacing)
                    TraceLast.Y = TraceZero + ChannelSpacing
                Else
                    'value to plot is above the zero line by at least one
                    e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceLast.Y)
                    TraceLast.X = TraceNow.X
                    e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceZero - ChannelSpacing)
                    TraceLast.Y = TraceZero - ChannelSpacing
                End If
            End If
        Next Sample
        'get the last trace to the end of the screen
        e.DrawLine(MyPen, TraceLast.X, TraceLast.Y, TraceNow.X, TraceLast.Y)
        ' The label sits at the left edge, just above the zero line.
        e.DrawString(TraceText, MyFont, MyBrush, GraphStart + 1, TraceZero - e.MeasureString("T", My.Settings.ReportGraphFont).Height)
        ' Only the font, brush and pen created here are disposed; the ReportGraphFont setting is
        ' left alone.
        MyFont.Dispose()
        MyBrush.Dispose()
        MyPen.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the spectrum picture. The panels span the full width less the width of one "O", the
    ''' caption baseline sits one text line above the bottom, and the caption is centred at half the
    ''' width.
    ''' </summary>
    Private Sub DrawFFTAnalysis()
        Dim MyImage As Image = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
        g = Graphics.FromImage(MyImage)
        g.Clear(Color.White)
        DoPrintFFT(0, PictureBoxAnalysis.Height - g.MeasureString("I", My.Settings.ReportGraphFont).Height, g, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Width - g.MeasureString("O", My.Settings.ReportGraphFont).Width, 1)
        PictureBoxAnalysis.Image = MyImage
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Lays out one bordered panel per spectrum, side by side, and passes each to DrawFFT with a
    ''' row index, title and colour. The first pass draws shown A, R, V and T panels in Order
    ''' sequence on rows 0 to 3. For displacement or acceleration spectra and for type 61, a second
    ''' pass adds R, V and T on rows 5 to 7; type 61 also adds acoustic on row 4.
    ''' </summary>
    Private Sub DoPrintFFT(ByVal GraphTop As Integer, _
                  ByVal GraphBottom As Integer, _
                  ByVal g As Object, _
                  ByVal Center As Integer, _
                  ByVal PrintAreaWidth As Integer, _
                  ByVal FontScale As Integer)
        Dim Text_h As Single
        Dim Numberwidth As Single
        If FontScale = 0 Then FontScale = 1
        Text_h = g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Numberwidth = g.MeasureString("00", My.Settings.ReportGraphFont).Width
        Dim mybrush As New SolidBrush(Color.Black)
        Dim MyFormat As New StringFormat
        MyFormat.Alignment = StringAlignment.Center
        Dim CurrentY As Integer
        Dim MyPen As New Pen(Color.Black, 1)
        Dim ReportFont As Font
        ReportFont = New Font(My.Settings.ReportGraphFont, FontStyle.Bold)

        'count the number of channels.
        Dim NumberofWaves As Integer
        ' This count must match the panels the two passes draw, or the slots will not fit them.
        ' The rule is: shown channels once, plus R, V and T again for displacement or acceleration
        ' types, plus all four again for type 61.
        NumberofWaves = 0
        If My.Settings.ShowAcoustic = True Then NumberofWaves = NumberofWaves + 1
        If My.Settings.ShowRadial = True Then NumberofWaves = NumberofWaves + 1
        If My.Settings.ShowVertical = True Then NumberofWaves = NumberofWaves + 1
        If My.Settings.ShowTransverse = True Then NumberofWaves = NumberofWaves + 1
        If Process_Type = DataType.DisplacementFastFourier Or Process_Type = DataType.AccelerationFastFourier Then
            If My.Settings.ShowRadial = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowVertical = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowTransverse = True Then NumberofWaves = NumberofWaves + 1
        ElseIf Process_Type = 61 Then
            If My.Settings.ShowAcoustic = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowRadial = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowVertical = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowTransverse = True Then NumberofWaves = NumberofWaves + 1
        End If

        'Set the space for the individual graphs in the print area
        Dim SpaceBetweenReports As Integer
        ' Slot width as an integer. Example: a width of 600 with R, V and T on a displacement
        ' spectrum gives 6 panels of 100 pixels each.
        SpaceBetweenReports = PrintAreaWidth / NumberofWaves

        MyPen = New Pen(Color.Black, 1)

        'now set the print area limits
        Dim Spacing As Integer = 0
        Dim PrintTop As Integer
        Dim GraphWidth As Integer
        Dim PrintAreaHeight As Integer

        ' CurrentY is still 0 here, so the panels start 1.5 text lines down and end 2.2 lines
        ' above GraphBottom, which leaves room for the caption.
        PrintTop = CurrentY + 1.5 * Text_h
        ' Each panel is narrower than its slot by 1.75 widths of "00" and starts one such width
        ' into the slot, leaving space at its left.
        GraphWidth = SpaceBetweenReports - 1.75 * Numberwidth
        PrintAreaHeight = GraphBottom - CurrentY - 2.2 * Text_h
        Dim GraphLeft As Integer = 0

        Dim PrintArea As Rectangle
        PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
        'now start drawing
        Dim Current As Integer

        For Current = 0 To 3
            If Strings.Left(Order(Current), 1) = "A" And My.Settings.ShowAcoustic = True Then
                GraphLeft = Spacing + Numberwidth
                PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                g.DrawRectangle(MyPen, PrintArea)
                If Not Process_Type = 61 Then
                    DrawFFT(0, "Acoustic", My.Settings.ColorAcoustic, PrintArea, g)
                Else
                    DrawFFT(0, "Acoustic #1", My.Settings.ColorAcoustic, PrintArea, g)
                End If
                ' Spacing advances one slot only when a panel is drawn, so hidden channels leave
                ' no gap.
                Spacing = Spacing + SpaceBetweenReports
            End If
            If Strings.Left(Order(Current), 1) = "R" And My.Settings.ShowRadial = True Then
                GraphLeft = Spacing + Numberwidth
                PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                g.DrawRectangle(MyPen, PrintArea)
                If Not Process_Type = 61 Then
                    DrawFFT(1, "Radial (Vel)", My.Settings.ColorRadial, PrintArea, g)
                Else
                    DrawFFT(1, "Radial #1", My.Settings.ColorRadial, PrintArea, g)
                End If
                Spacing = Spacing + SpaceBetweenReports
            End If
            If Strings.Left(Order(Current), 1) = "V" And My.Settings.ShowVertical = True Then
                GraphLeft = Spacing + Numberwidth
                PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                g.DrawRectangle(MyPen, PrintArea)
                If Not Process_Type = 61 Then
                    DrawFFT(2, "Vertical (Vel)", My.Settings.ColorVertical, PrintArea, g)
                Else
                    DrawFFT(2, "Vertical #1", My.Settings.ColorVertical, PrintArea, g)
                End If
                Spacing = Spacing + SpaceBetweenReports
            End If
            If Strings.Left(Order(Current), 1) = "T" And My.Settings.ShowTransverse = True Then
                GraphLeft = Spacing + Numberwidth
                PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                g.DrawRectangle(MyPen, PrintArea)
                If Not Process_Type = 61 Then
                    DrawFFT(3, "Transverse (Vel)", My.Settings.ColorTransverse, PrintArea, g)
                Else
                    DrawFFT(3, "Transverse #1", My.Settings.ColorTransverse, PrintArea, g)
                End If
                Spacing = Spacing + SpaceBetweenReports
            End If
        Next Current
        ' The second pass uses the same Order sequence and continues to the right of the
        ' first-pass panels.
        If Process_Type = DataType.DisplacementFastFourier Or Process_Type = DataType.AccelerationFastFourier Or Process_Type = 61 Then
            For Current = 0 To 3
                If Strings.Left(Order(Current), 1) = "A" And My.Settings.ShowAcoustic = True And Process_Type = 61 Then
                    GraphLeft = Spacing + Numberwidth
                    PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                    g.DrawRectangle(MyPen, PrintArea)
                    DrawFFT(4, "Acoustic #2", My.Settings.ColorAcoustic, PrintArea, g)
                    Spacing = Spacing + SpaceBetweenReports
                End If
                If Strings.Left(Order(Current), 1) = "R" And My.Settings.ShowRadial = True Then
                    GraphLeft = Spacing + Numberwidth
                    PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                    g.DrawRectangle(MyPen, PrintArea)
                    If Process_Type = DataType.DisplacementFastFourier Then
                        DrawFFT(5, "Radial (Dis)", My.Settings.ColorRadial, PrintArea, g)
                    ElseIf Process_Type = DataType.AccelerationFastFourier Then
                        DrawFFT(5, "Radial (Acc)", My.Settings.ColorRadial, PrintArea, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(5, "Radial #2", My.Settings.ColorRadial, PrintArea, g)
                    End If
                    Spacing = Spacing + SpaceBetweenReports
                End If
                If Strings.Left(Order(Current), 1) = "V" And My.Settings.ShowVertical = True Then
                    GraphLeft = Spacing + Numberwidth
                    PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                    g.DrawRectangle(MyPen, PrintArea)
                    If Process_Type = DataType.DisplacementFastFourier Then
                        DrawFFT(6, "Vertical (Dis)", My.Settings.ColorVertical, PrintArea, g)
                    ElseIf Process_Type = DataType.AccelerationFastFourier Then
                        DrawFFT(6, "Vertical (Acc)", My.Settings.ColorVertical, PrintArea, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(6, "Vertical #2", My.Settings.ColorVertical, PrintArea, g)
                    End If
                    Spacing = Spacing + SpaceBetweenReports
                End If
                If Strings.Left(Order(Current), 1) = "T" And My.Settings.ShowTransverse = True Then
                    GraphLeft = Spacing + Numberwidth
                    PrintArea = New Rectangle(GraphLeft, PrintTop, GraphWidth, PrintAreaHeight)
                    g.DrawRectangle(MyPen, PrintArea)
                    If Process_Type = DataType.DisplacementFastFourier Then
                        DrawFFT(7, "Transverse (Dis)", My.Settings.ColorTransverse, PrintArea, g)
                    ElseIf Process_Type = DataType.AccelerationFastFourier Then
                        DrawFFT(7, "Transverse (Acc)", My.Settings.ColorTransverse, PrintArea, g)
                    ElseIf Process_Type = 61 Then
                        DrawFFT(7, "Transverse #2", My.Settings.ColorTransverse, PrintArea, g)
                    End If
                    Spacing = Spacing + SpaceBetweenReports
                End If
            Next Current
        End If
        ' The caption uses a 7-point version of the report font, centred under the panels.
        ReportFont = New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        g.DrawString("Frequency (Hz)", ReportFont, mybrush, Center, GraphBottom, MyFormat)
    End Sub
    ''' <summary>
    ''' Runs ZeroCross on index 0, and also on index 1 for type 62, then draws the curves picture
    ''' with the same layout arguments as DrawFFTAnalysis.
    ''' </summary>
    Private Sub DrawCurvesAnalysis()
        ZeroCross(0)
        If Process_Type = 62 Then ZeroCross(1)
        Dim MyImage As Image = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
        g = Graphics.FromImage(MyImage)
        g.Clear(Color.White)
        DoPrintCurves(0, PictureBoxAnalysis.Height - g.MeasureString("I", My.Settings.ReportGraphFont).Height, g, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Width - g.MeasureString("O", My.Settings.ReportGraphFont).Width, 1)
        PictureBoxAnalysis.Image = MyImage
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the title of the selected criteria and one bordered panel per shown ground channel,
    ''' passing each to DrawCurves. Acoustic never gets a panel here. Type 62 doubles the panels:
    ''' rows 1 to 3 are labelled #1 and rows 4 to 6 are labelled #2.
    ''' </summary>
    Private Sub DoPrintCurves(ByVal GraphTop As Integer, _
                              ByVal GraphBottom As Integer, _
                              ByVal g As Object, _
                              ByVal Center As Integer, _
                              ByVal PrintAreaWidth As Integer, _
                              ByVal Fontscale As Integer)
        'back to the basics for a moment
        If Fontscale = 0 Then Fontscale = 1
        Dim mybrush As New SolidBrush(Color.Black)
        Dim CurvesSet As New Curves()
        Dim CurvesRow As DataRow = Nothing
        ' The criteria file is read again on every redraw from the working folder, where
        ' Preferences writes it. ReadXml throws if the file is missing.
        CurvesSet.ReadXml("VFCurves.xml")
        ' Looks for the Titles row whose Criteria equals the selected curve. If Titles has no
        ' rows, CurvesRow stays Nothing and the next line throws.
        For Each CurvesRow In CurvesSet.Titles
            If CurvesRow("Criteria") = My.Settings.SelectedCurve Then
                Exit For
            End If
        Next CurvesRow
        ' The Units and Index of the chosen criteria go into the shared CurvesUnits and
        ' Criteria_Index before any DrawCurves call.
        CurvesUnits = CurvesRow("Units")
        Criteria_Index = CurvesRow("Index")
        Dim MyFormat As New StringFormat
        MyFormat.Alignment = StringAlignment.Center
        Dim TitleCenter As Integer = Center
        ' CurrentY is a running vertical position. It starts half a line down for the title and then
        ' moves 1.25 lines for the panels.
        Dim CurrentY As Integer = GraphTop + 0.5 * g.MeasureString("I", My.Settings.ReportGraphFont).Height
        Dim MyPen As New Pen(Color.Black, 1)
        Dim ReportFont As Object
        ' The title uses the bold report font at its settings size divided by Fontscale, centred
        ' at TitleCenter.
        ReportFont = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size / Fontscale, FontStyle.Bold)
        g.DrawString(CurvesRow("Title"), ReportFont, mybrush, TitleCenter, CurrentY, MyFormat)

        CurrentY = CurrentY + 1.25 * g.MeasureString("I", My.Settings.ReportGraphFont).Height

        'count the number of channels.
        Dim NumberofWaves As Integer
        NumberofWaves = 0
        If My.Settings.ShowRadial = True Then NumberofWaves = NumberofWaves + 1
        If My.Settings.ShowVertical = True Then NumberofWaves = NumberofWaves + 1
        If My.Settings.ShowTransverse = True Then NumberofWaves = NumberofWaves + 1
        If Process_Type = 62 Then
            If My.Settings.ShowRadial = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowVertical = True Then NumberofWaves = NumberofWaves + 1
            If My.Settings.ShowTransverse = True Then NumberofWaves = NumberofWaves + 1
        End If
        'Set the space for the individual graphs in the print area
        Dim SpaceBetweenReports As Integer
        ' With no ground channel shown there are no panels to draw, only the title.
        If NumberofWaves = 0 Then Exit Sub
        ' Example: a width of 600 with three ground channels on type 62 gives 6 slots of 100
        ' pixels each.
        SpaceBetweenReports = PrintAreaWidth / NumberofWaves

        MyPen = New Pen(Color.Black, 1)

        'now set the print area limits
        Dim Spacing As Integer = 0

        ' Panels and caption use a 7-point font divided by Fontscale, so the measurements below
        ' depend on this font.
        ReportFont = New Font(My.Settings.ReportGraphFont.FontFamily, CSng(7 / Fontscale), My.Settings.ReportGraphFont.Style)


        ' The panel top is one small-font line below CurrentY, and its height runs to 2.1 lines
        ' above GraphBottom, which leaves the caption strip free.
        Dim TextTop As Integer = CurrentY + g.MeasureString("I", ReportFont).Height
        ' Each panel is the slot width less two widths of "0.01"; its left edge is indented by the
        ' width of "00000".
        Dim TextWidth As Integer = SpaceBetweenReports - 2 * g.MeasureString("0.01", ReportFont).Width
        Dim TextHeight As Integer = GraphBottom - CurrentY - 2.1 * g.MeasureString("I", ReportFont).Height

        Dim Current As Integer

        Dim RadialRectangle As Rectangle
        Dim VerticalRectangle As Rectangle
        Dim TransverseRectangle As Rectangle
        For Current = 0 To 3

            If Strings.Left(Order(Current), 1) = "R" And My.Settings.ShowRadial = True Then
                Dim RectangleLeft As Integer = Spacing + g.MeasureString("00000", ReportFont).Width
                RadialRectangle = New Rectangle(RectangleLeft, TextTop, TextWidth, TextHeight)
                g.DrawRectangle(MyPen, RadialRectangle)
                If Process_Type = 62 Then
                    DrawCurves(1, "Radial (#1)", My.Settings.ColorRadial, RadialRectangle, g)
                Else
                    DrawCurves(1, "Radial", My.Settings.ColorRadial, RadialRectangle, g)
                End If
                ' As in the spectrum layout, Spacing advances only for drawn panels.
                Spacing = Spacing + SpaceBetweenReports
            End If
            If Strings.Left(Order(Current), 1) = "V" And My.Settings.ShowVertical = True Then
                Dim RectangleLeft As Integer = Spacing + g.MeasureString("00000", ReportFont).Width
                VerticalRectangle = New Rectangle(RectangleLeft, TextTop, TextWidth, TextHeight)
                g.DrawRectangle(MyPen, VerticalRectangle)
                If Process_Type = 62 Then
                    DrawCurves(2, "Vertical (#1)", My.Settings.ColorVertical, VerticalRectangle, g)
                Else
                    DrawCurves(2, "Vertical", My.Settings.ColorVertical, VerticalRectangle, g)
                End If
                Spacing = Spacing + SpaceBetweenReports
            End If
            If Strings.Left(Order(Current), 1) = "T" And My.Settings.ShowTransverse = True Then
                Dim RectangleLeft As Integer = Spacing + g.MeasureString("00000", ReportFont).Width
                TransverseRectangle = New Rectangle(RectangleLeft, TextTop, TextWidth, TextHeight)
                g.DrawRectangle(MyPen, TransverseRectangle)
                If Process_Type = 62 Then
                    DrawCurves(3, "Transverse (#1)", My.Settings.ColorTransverse, TransverseRectangle, g)
                Else
                    DrawCurves(3, "Transverse", My.Settings.ColorTransverse, TransverseRectangle, g)
                End If
                Spacing = Spacing + SpaceBetweenReports
            End If
        Next Current

        ' The second set for type 62 follows in the same Order sequence, to the right of the
        ' first.
        If Process_Type = 62 Then
            For Current = 0 To 3
                If Strings.Left(Order(Current), 1) = "R" And My.Settings.ShowRadial = True Then
                    Dim RectangleLeft As Integer = Spacing + g.MeasureString("00000", ReportFont).Width
                    RadialRectangle = New Rectangle(RectangleLeft, TextTop, TextWidth, TextHeight)
                    g.DrawRectangle(MyPen, RadialRectangle)
                    DrawCurves(4, "Radial (#2)", My.Settings.ColorRadial, RadialRectangle, g)
                    Spacing = Spacing + SpaceBetweenReports
                End If
                If Strings.Left(Order(Current), 1) = "V" And My.Settings.ShowVertical = True Then
                    Dim RectangleLeft As Integer = Spacing + g.MeasureString("00000", ReportFont).Width
                    VerticalRectangle = New Rectangle(RectangleLeft, TextTop, TextWidth, TextHeight)
                    g.DrawRectangle(MyPen, VerticalRectangle)
                    DrawCurves(5, "Vertical (#2)", My.Settings.ColorVertical, VerticalRectangle, g)
                    Spacing = Spacing + SpaceBetweenReports
                End If
                If Strings.Left(Order(Current), 1) = "T" And My.Settings.ShowTransverse = True Then
                    Dim RectangleLeft As Integer = Spacing + g.MeasureString("00000", ReportFont).Width
                    TransverseRectangle = New Rectangle(RectangleLeft, TextTop, TextWidth, TextHeight)
                    g.DrawRectangle(MyPen, TransverseRectangle)
                    DrawCurves(6, "Transverse (#2)", My.Settings.ColorTransverse, TransverseRectangle, g)
                    Spacing = Spacing + SpaceBetweenReports
                End If
            Next Current
        End If
        g.DrawString("Frequency (Hz)", ReportFont, mybrush, Center, GraphBottom, MyFormat)
    End Sub
    ''' <summary>
    ''' Copies WaveImage, draws the locator line on the copy, and rewrites the locator text with the
    ''' time and channel values at sample locator. KeyDown and DrawWaveform both end by calling it.
    ''' </summary>
    Private Sub DrawLocator()
        ' Processes pending window messages before the image is rebuilt.
        My.Application.DoEvents()
        Try
            ' A new bitmap on every call keeps WaveImage free of lines, so moving the locator
            ' leaves no trail.
            Dim LocatorBitmap As Object = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            Using LocatorGraphic As Graphics = Graphics.FromImage(LocatorBitmap)
                LocatorGraphic.DrawImage(WaveImage, New Point(0, 0))
                Dim LocatorSpot As Single
                ' Uses the same mapping as the traces. Example: width 800, window 0..1000 and
                ' locator 250 give x = 200.
                LocatorSpot = PictureBoxWaveform.Width * ((locator - DisplayedWindowLeft) / (DisplayedWindowRight - DisplayedWindowLeft))
                LocatorGraphic.DrawLine(Pens.Black, LocatorSpot, 0, LocatorSpot, PictureBoxWaveform.Height)
            End Using
            Dim OldImage As Image = PictureBoxWaveform.Image
            PictureBoxWaveform.Image = LocatorBitmap
            ' The previous rebuilt image is released, but WaveImage is kept because it is the base
            ' for the next call; right after DrawWaveform, the box holds WaveImage itself.
            If OldImage IsNot Nothing AndAlso OldImage IsNot WaveImage Then OldImage.Dispose()
        Catch ex As Exception

        End Try


        ' This part runs even when the image step fails, because the Catch above discards the
        ' exception.
        TextBoxLocator.Text = "Data Locator Values" & vbCrLf & vbCrLf
        ' Time uses the same formula as the peak times: (locator - PreTrigger) / SampleRate.
        TextBoxLocator.Text = TextBoxLocator.Text & "Time = " & Format((locator - PreTrigger) / SampleRate, "0.0000") & " Seconds" & vbCrLf
        Dim I As Integer
        ' One line per Order slot, in the same order as the traces. Because of ElseIf, a slot
        ' yields at most one channel.
        For I = 0 To 3
            If My.Settings.ShowAcoustic = True And Strings.Left(Order(I), 1) = "A" Then
                TextBoxLocator.Text = TextBoxLocator.Text & "Acoustic: "
                ' The acoustic units here follow the AirUnits setting, not the Show flags
                ' DrawInformation uses.
                Select Case My.Settings.AirUnits
                    Case Is = enumAir.dB
                        ' The absolute value lets negative pressures convert. A zero sample prints
                        ' 0 dBL directly instead of taking Log10 of zero.
                        If Math.Abs(Wave(0, locator)) > 0 Then
                            TextBoxLocator.Text = TextBoxLocator.Text & Format(20 * Log10(Math.Abs(Wave(0, locator)) / (2.0E-07)), "0 dBL") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                        Else
                            TextBoxLocator.Text = TextBoxLocator.Text & " 0 dBL" & vbCrLf
                        End If
                    Case Is = enumAir.mbar
                        TextBoxLocator.Text = TextBoxLocator.Text & Format(Wave(0, locator), "0.00 Mb") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                    Case Is = enumAir.psi
                        TextBoxLocator.Text = TextBoxLocator.Text & Format(0.0145 * Wave(0, locator), "0.0000 PSI") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                    Case Is = enumAir.Pa_z
                        TextBoxLocator.Text = TextBoxLocator.Text & Format(100 * Wave(0, locator), "0 Pa") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                End Select
            ElseIf My.Settings.ShowRadial = True And Strings.Left(Order(I), 1) = "R" Then
                ' Ground rows print the Wave value with the frequency GetLocatorFrequency returns
                ' for the same row and sample.
                TextBoxLocator.Text = TextBoxLocator.Text & "Radial: " & Format(Wave(1, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf
            ElseIf My.Settings.ShowVertical = True And Strings.Left(Order(I), 1) = "V" Then
                TextBoxLocator.Text = TextBoxLocator.Text & "Vertical: " & Format(Wave(2, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf
            ElseIf My.Settings.ShowTransverse = True And Strings.Left(Order(I), 1) = "T" Then
                TextBoxLocator.Text = TextBoxLocator.Text & "Transverse: " & Format(Wave(3, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf
            End If
        Next
        If My.Settings.ShowVS = True Then
            ' The vector-sum line has no frequency.
            TextBoxLocator.Text = TextBoxLocator.Text & "Vector Sum: " & Format(Wave(4, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
        End If
        ' A second block, chosen by Process_Type, shows the Analysis rows at the same sample with
        ' frequencies from GetConversionLocatorFrequency. Types that are not listed add nothing.
        Select Case Process_Type
            ' Code 3 and DisplacementFastFourier both print the Analysis rows with the
            ' displacement units settings.
            Case Is = 3, DataType.DisplacementFastFourier
                TextBoxLocator.Text = TextBoxLocator.Text & vbCrLf
                TextBoxLocator.Text = TextBoxLocator.Text & "Displacement" & vbCrLf
                For I = 0 To 3
                    If My.Settings.ShowRadial = True And Strings.Left(Order(I), 1) = "R" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Radial: " & Format(Analysis(1, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf
                    ElseIf My.Settings.ShowVertical = True And Strings.Left(Order(I), 1) = "V" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Vertical: " & Format(Analysis(2, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf
                    ElseIf My.Settings.ShowTransverse = True And Strings.Left(Order(I), 1) = "T" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Transverse: " & Format(Analysis(3, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf
                    End If
                Next
                If My.Settings.ShowVS = True Then
                    TextBoxLocator.Text = TextBoxLocator.Text & "Vector Sum: " & Format(Analysis(4, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & vbCrLf
                End If
            ' Acceleration and acceleration spectra print the Analysis rows with the acceleration
            ' units settings.
            Case Is = DataType.Acceleration, DataType.AccelerationFastFourier
                TextBoxLocator.Text = TextBoxLocator.Text & vbCrLf
                TextBoxLocator.Text = TextBoxLocator.Text & "Acceleration" & vbCrLf
                For I = 0 To 3
                    If My.Settings.ShowRadial = True And Strings.Left(Order(I), 1) = "R" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Radial: " & Format(Analysis(1, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf
                    ElseIf My.Settings.ShowVertical = True And Strings.Left(Order(I), 1) = "V" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Vertical: " & Format(Analysis(2, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf
                    ElseIf My.Settings.ShowTransverse = True And Strings.Left(Order(I), 1) = "T" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Transverse: " & Format(Analysis(3, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf
                    End If
                Next
                If My.Settings.ShowVS = True Then
                    TextBoxLocator.Text = TextBoxLocator.Text & "Vector Sum: " & Format(Analysis(4, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & vbCrLf
                End If
            ' Response rows use the ordinary units setting.
            Case Is = DataType.ResponseWaveform
                TextBoxLocator.Text = TextBoxLocator.Text & vbCrLf
                TextBoxLocator.Text = TextBoxLocator.Text & "Response" & vbCrLf
                For I = 0 To 3
                    If My.Settings.ShowRadial = True And Strings.Left(Order(I), 1) = "R" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Radial: " & Format(Analysis(1, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf
                    ElseIf My.Settings.ShowVertical = True And Strings.Left(Order(I), 1) = "V" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Vertical: " & Format(Analysis(2, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf
                    ElseIf My.Settings.ShowTransverse = True And Strings.Left(Order(I), 1) = "T" Then
                        TextBoxLocator.Text = TextBoxLocator.Text & "Transverse: " & Format(Analysis(3, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf
                    End If
                Next
                If My.Settings.ShowVS = True Then
                    TextBoxLocator.Text = TextBoxLocator.Text & "Vector Sum: " & Format(Analysis(4, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                End If
            ' Codes 10, 60, 61 and 62 print Analysis rows 0 to 3, with the heading "Ponderation"
            ' only for 10. The acoustic row takes its frequency from GetLocatorFrequency, and the
            ' ground rows from GetConversionLocatorFrequency.
            Case Is = 10, 60, 61, 62
                TextBoxLocator.Text = TextBoxLocator.Text & vbCrLf
                If Process_Type = 10 Then
                    TextBoxLocator.Text = TextBoxLocator.Text & "Ponderation" & vbCrLf
                Else
                    TextBoxLocator.Text = TextBoxLocator.Text & "Waveform #2" & vbCrLf
                End If
                For I = 0 To 3
                    ' An exception on any row stops the remaining rows, but the vector-sum line
                    ' after the loop is still tried.
                    Try
                        If My.Settings.ShowAcoustic = True And Strings.Left(Order(I), 1) = "A" Then
                            TextBoxLocator.Text = TextBoxLocator.Text & "Acoustic: "
                            Select Case My.Settings.AirUnits
                                Case Is = enumAir.dB
                                    If Math.Abs(Analysis(0, locator)) > 0 Then
                                        TextBoxLocator.Text = TextBoxLocator.Text & Format(20 * Log10(Math.Abs(Analysis(0, locator)) / (2.0E-07)), "0 dBL") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                                    Else
                                        TextBoxLocator.Text = TextBoxLocator.Text & " 0 dBL" & vbCrLf
                                    End If
                                Case Is = enumAir.mbar
                                    TextBoxLocator.Text = TextBoxLocator.Text & Format(Analysis(0, locator), "0.00 Mb") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                                Case Is = enumAir.psi
                                    TextBoxLocator.Text = TextBoxLocator.Text & Format(0.0145 * Analysis(0, locator), "0.0000 PSI") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                                Case Is = enumAir.Pa_z
                                    TextBoxLocator.Text = TextBoxLocator.Text & Format(100 * Analysis(0, locator), "0 Pa") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                            End Select
                        ElseIf My.Settings.ShowRadial = True And Strings.Left(Order(I), 1) = "R" Then
                            TextBoxLocator.Text = TextBoxLocator.Text & "Radial: " & Format(Analysis(1, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf
                        ElseIf My.Settings.ShowVertical = True And Strings.Left(Order(I), 1) = "V" Then
                            TextBoxLocator.Text = TextBoxLocator.Text & "Vertical: " & Format(Analysis(2, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf
                        ElseIf My.Settings.ShowTransverse = True And Strings.Left(Order(I), 1) = "T" Then
                            TextBoxLocator.Text = TextBoxLocator.Text & "Transverse: " & Format(Analysis(3, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf
                        End If
                    Catch ex As Exception
                        Exit For
                    End Try
                Next
                If My.Settings.ShowVS = True Then
                    TextBoxLocator.Text = TextBoxLocator.Text & "Vector Sum: " & Format(Analysis(4, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                End If
        End Select
    End Sub
End Class
