' Handles the analysis form's ponderation action, a time-based bar graph with a movable locator,
' and a few toolbar and drag handlers. The ponderation handler copies the displayed slice of Wave
' into FFTDataArray, calls FFT, then places the results into Analysis at each sample's record
' index before redrawing. DrawBarRecord renders the time axis and one band per enabled channel
' into the shared WaveImage field. DrawBarLocator draws a line over a copy of that image, so
' DrawBarRecord must run first. The Button1 handler delta-encodes each channel into a bit-packed
' byte buffer that checkBit advances and flushes to a file.
Imports System.Math
Imports Telerik.WinControls

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mouse position inside GroupBoxRecordData where the left button went down; MouseMove and
    ''' MouseUp subtract it so the box keeps the same grab point under the cursor.
    ''' </summary>
    Dim GroupBoxRecordOffSet As Point

    Private Sub ToolStripMenuItemPonderation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPonderation.Click
        Dim x As Integer

        ' Records of 50 samples or fewer, or ones using advanced sensors, are turned away before
        ' Process_Type or any array is touched.
        If Samples <= 50 Or UseAdvancedSensors = True Then
            MsgBox("The ponderation analysis is not available for this record.", vbInformation)
            Exit Sub
        End If

        ' Keeps the hundreds band of Process_Type while selecting the ponderation mode, so 5
        ' becomes 10 and 105 becomes 110.
        If Process_Type < 100 Then
            Process_Type = 10
        Else
            Process_Type = 110
        End If

        'Create the FFT data array.
        DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
        ' The bounds are inclusive, so with DisplayedWindowLeft 200 and DisplayedWindowRight 700
        ' the width is 500 and 501 columns are filled, column 0 holding record sample 200.
        ReDim FFTDataArray(0 To 4, 0 To DisplayedWindowWidth)

        For x = 0 To DisplayedWindowWidth
            FFTDataArray(0, x) = Wave(0, x + DisplayedWindowLeft)
            FFTDataArray(1, x) = Wave(1, x + DisplayedWindowLeft)
            FFTDataArray(2, x) = Wave(2, x + DisplayedWindowLeft)
            FFTDataArray(3, x) = Wave(3, x + DisplayedWindowLeft)

        Next x

        'Perform FFT.
        FFT(DisplayedWindowWidth)

        ' Sized to the whole record, but only the displayed window's columns are filled, each at
        ' its sample's own index; the rest stay 0.
        ReDim Analysis(0 To 4, 0 To UBound(Wave, 2))
        ' Row 0 keeps the raw Wave value, while rows 1 to 4 take what FFT left in FFTDataArray for
        ' the same column.
        For x = 0 To DisplayedWindowWidth
            Analysis(0, x + DisplayedWindowLeft) = Wave(0, x + DisplayedWindowLeft) 'Start
            Analysis(1, x + DisplayedWindowLeft) = FFTDataArray(1, x) 'Tran
            Analysis(2, x + DisplayedWindowLeft) = FFTDataArray(2, x) 'Vert
            Analysis(3, x + DisplayedWindowLeft) = FFTDataArray(3, x) 'Long
            Analysis(4, x + DisplayedWindowLeft) = FFTDataArray(4, x) 'Air
        Next x

        'Display waveform.
        DrawRecord()
        ' Switches to the ponderation tab so its parameters show alongside the redrawn record.
        TabControlAnalysis.SelectedTab = TabPagePonderation
    End Sub

    ''' <summary>
    ''' Builds one message by concatenation, with blank lines between paragraphs, and shows it with
    ''' only an OK button.
    ''' </summary>
    Private Sub LabelWhatisDifferent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelWhatisDifferent.Click
        Dim s As String = ""

        s &= "With this new analysis form we have increased the size of the windows to see more of the record and any additional analyses. "
        s &= "We have also simplified the menu structure by placing tools that affect all selected records on the left side. Tools that just affect "
        s &= "the current record are on the right side. When an analysis is selected, parameters for that analysis appear in a tabbed dialog at "
        s &= "the lower right of the form. This tab cannot be changed until a new analysis is selected. " & vbCrLf & vbCrLf
        s &= "Expanding a waveform is performed like in previous versions. Simply click and drag the mouse in the waveform window to select a section of the waveform. "
        s &= "The Data Locator is positioned by using the arrow keys as described on the form." & vbCrLf & vbCrLf
        s &= "If you have comments (positive or negative) please let us know." & vbCrLf & vbCrLf
        s &= "Example Instruments Co." & vbCrLf
        s &= "(555) 010-0100" & vbCrLf
        s &= "(555) 010-0101" & vbCrLf
        s &= "info@vendor.example" & vbCrLf

        MsgBox(s, vbOKOnly, "New Analysis Form")
    End Sub

    ''' <summary>
    ''' Rebuilds the bar graph image from scratch: a time axis along the bottom, then one horizontal
    ''' band per enabled channel. The result becomes the WaveImage field that DrawBarLocator
    ''' overlays, and the analysis picture box is replaced by a placeholder message. Any exception
    ''' is reported in a message box.
    ''' </summary>
    Sub DrawBarRecord()
        Try
            Dim OldWaveImage As Image = WaveImage
            WaveImage = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            g = Graphics.FromImage(WaveImage)
            g.Clear(Color.White)

            Dim j As Long, EndLoop As Long
            Dim GridPoint As Point, TimeString As String = ""
            Dim GraphYOffSet As Integer
            Dim MarkSeconds As Long

            ' GraphSeconds is the span that every x position is scaled by, both here and in
            ' DrawBarLocator.
            GraphSeconds = DateDiff("s", BarStartDateTime, BarEndDateTime)
            ' With fixed marks off, BarTimeMarkIndex keeps whatever value it already had. With
            ' fixed marks on, a 1000 second span is over 900 and at most 9000, so it gets index 1
            ' and marks every 15 minutes.
            If UseFixedTimeMarks = True Then
                Select Case GraphSeconds
                    Case Is <= 900 '15 minutes
                        BarTimeMarkIndex = 0
                    Case Is <= 9000 ' 2.5 hours
                        BarTimeMarkIndex = 1
                    Case Is <= 18000 ' 5 hours
                        BarTimeMarkIndex = 2
                    Case Is <= 27000 ' 7.5 hours
                        BarTimeMarkIndex = 3
                    Case Is <= 36000 ' 10 hours
                        BarTimeMarkIndex = 4
                    Case Is <= 72000 ' 20 hours
                        BarTimeMarkIndex = 5
                    Case Is <= 144000 ' 40 hours
                        BarTimeMarkIndex = 6
                    Case Is <= 216000 ' 2.5 days
                        BarTimeMarkIndex = 7
                    Case Is <= 432000 ' 5 days
                        BarTimeMarkIndex = 8
                    Case Is <= 864000 ' 10 days
                        BarTimeMarkIndex = 9
                    Case Else
                        BarTimeMarkIndex = 10
                End Select
            End If

            ' Converts the index into a step in minutes, a label format and a caption. For
            ' example, index 5 gives 120 minute steps labelled with the hour only.
            Dim TimeMarkInterval As Long
            Dim TimeMarkIntervalString As String = ""
            Select Case BarTimeMarkIndex
                Case 0 '1 minute
                    TimeMarkInterval = 1
                    TimeString = "HH:mm"
                    TimeMarkIntervalString = "1 Minute"
                Case 1 '15 minutes
                    TimeMarkInterval = 15
                    TimeString = "HH:mm"
                    TimeMarkIntervalString = "15 Minutes"
                Case 2 '30 munutes
                    TimeMarkInterval = 30
                    TimeString = "HH:mm"
                    TimeMarkIntervalString = "30 Minutes"
                Case 3 '45 minutes
                    TimeMarkInterval = 45
                    TimeString = "HH:mm"
                    TimeMarkIntervalString = "45 Minutes"
                Case 4 '60 minutes
                    TimeMarkInterval = 60
                    TimeString = "HH:mm"
                    TimeMarkIntervalString = "1 Hour"
                Case 5 '120 minutes
                    TimeMarkInterval = 120
                    TimeString = "HH"
                    TimeMarkIntervalString = "2 Hours"
                Case 6 '4 hours 
                    TimeMarkInterval = 240
                    TimeString = "HH"
                    TimeMarkIntervalString = "4 Hours"
                Case 7 ' 6 hours
                    TimeMarkInterval = 360
                    TimeString = "HH"
                    TimeMarkIntervalString = "6 Hours"
                Case 8 '12 hours
                    TimeMarkInterval = 720
                    TimeString = "HH"
                    TimeMarkIntervalString = "12 Hours"
                Case 9 '1 day
                    TimeMarkInterval = 1440
                    TimeString = "short date"
                    TimeMarkIntervalString = "1 Day"
                Case 10 '1 week
                    TimeMarkInterval = 10080
                    TimeString = "short date"
                    TimeMarkIntervalString = "1 Week"
            End Select

            Dim TimeMark As DateTime
            Counter = 0
            EndLoop = 1
            Dim Brush As New System.Drawing.SolidBrush(Color.Black)
            Dim Font As New Font("Arial", 7, FontStyle.Regular)
            Dim MyFormat As New System.Drawing.StringFormat
            MyFormat.Alignment = StringAlignment.Far
            ' Leaves room for one line of 7 point text plus a margin at the bottom. The Single
            ' result is rounded into an Integer.
            GraphYOffSet = PictureBoxWaveform.Height - 1.2 * g.MeasureString("T", Font).Height
            ' The left margin is the width of five characters; GraphXWidth then serves as the
            ' right edge of the plot, not as a width.
            Dim GraphXOffSet As Integer = g.MeasureString("TTTTT", Font).Width
            Dim GraphXWidth As Integer = PictureBoxWaveform.Width - g.MeasureString("TTTTT", Font).Width
            ' Steps from BarTimeMarkStart in whole intervals. Marks before BarStartDateTime match
            ' neither branch and are only counted past. Marks inside the span get a tick and a
            ' label. The first mark after BarEndDateTime draws the end label and ends the loop.
            Do
                TimeMark = DateAdd("n", Counter * TimeMarkInterval, BarTimeMarkStart)
                If TimeMark >= BarStartDateTime And TimeMark <= BarEndDateTime Then 'add any time markers
                    ' Scans forward from the last stop to the first bar sample at or after the
                    ' mark, so later marks do not rescan earlier samples.
                    For j = EndLoop To Bar_Samples
                        If Bar_DateTime(j) >= TimeMark Then
                            Exit For
                        End If
                    Next j
                    EndLoop = j

                    MarkSeconds = DateDiff("s", BarStartDateTime, TimeMark)
                    If MarkSeconds <= GraphSeconds And MarkSeconds >= 0 Then
                        ' Linear scale from seconds to pixels. With GraphXOffSet 30, GraphXWidth
                        ' 630 and GraphSeconds 3600, a mark at 1800 s lands at 30 + 600 × 0.5 =
                        ' 330.
                        GridPoint.X = GraphXOffSet + ((GraphXWidth - GraphXOffSet) * MarkSeconds) / GraphSeconds
                        GridPoint.Y = GraphYOffSet
                        ' Far alignment makes the label end at the tick's x position, so labels
                        ' near the right side stay left of it.
                        g.DrawString(Format(TimeMark, TimeString), Font, Brush, GridPoint.X, GridPoint.Y, MyFormat)

                        GridPoint.X = GraphXOffSet + ((GraphXWidth - GraphXOffSet) * MarkSeconds) / GraphSeconds
                        GridPoint.Y = GraphYOffSet
                        g.DrawLine(Pens.Black, GridPoint.X, GridPoint.Y, GridPoint.X, GridPoint.Y + g.MeasureString("A", Font).Height)
                    End If
                ElseIf TimeMark > BarEndDateTime Then
                    ' Near alignment starts the end label at the right edge. The format stays Near
                    ' for the rest of this method until it is set to Center below.
                    MyFormat.Alignment = StringAlignment.Near
                    GridPoint.X = GraphXWidth
                    GridPoint.Y = GraphYOffSet
                    g.DrawString(Format(BarEndDateTime, TimeString), Font, Brush, GridPoint.X, GridPoint.Y, MyFormat)

                    GridPoint.X = GraphXWidth
                    GridPoint.Y = GraphYOffSet
                    g.DrawLine(Pens.Black, GridPoint.X, GridPoint.Y, GridPoint.X, GridPoint.Y + g.MeasureString("A", Font).Height)

                    Exit Do
                End If
                Counter = Counter + 1
            Loop

            'Draw bars
            Dim BarHeight As Single
            ' Counts the enabled channels so the plot height above the axis is shared equally
            ' between them.
            Dim ChannelCount As Single = 0
            If My.Settings.ShowBarAcoustic = True Then ChannelCount = ChannelCount + 1
            If My.Settings.ShowBarSeismic = True Then ChannelCount = ChannelCount + 1
            If My.Settings.ShowBarVS = True Then ChannelCount = ChannelCount + 1
            ' With GraphYOffSet 300 and all three channels shown, each band is 100 high and the
            ' offsets passed are 100, 200 and 300.
            BarHeight = GraphYOffSet / ChannelCount
            Dim BarYoffset As Single = BarHeight

            If My.Settings.ShowBarAcoustic = True Then
                DrawBarAcoustic(BarYoffset, GraphXOffSet, GraphXWidth, g, BarHeight)
                BarYoffset = BarYoffset + BarHeight
            End If

            If My.Settings.ShowBarSeismic = True Then
                ' The same drawing routine serves seismic and vector sum, picked by the second
                ' argument, 1 or 2.
                DrawBarSeismic(BarYoffset, 1, GraphXOffSet, GraphXWidth, g, BarHeight)
                BarYoffset = BarYoffset + BarHeight
            End If

            If My.Settings.ShowBarVS = True Then
                DrawBarSeismic(BarYoffset, 2, GraphXOffSet, GraphXWidth, g, BarHeight)
            End If

            ' The shown image is swapped before anything is disposed. The old shown image is
            ' disposed unless it is the old WaveImage, and the old WaveImage is disposed unless it
            ' is still the background image. No bitmap is disposed twice or while displayed.
            Dim OldShownImage As Image = PictureBoxWaveform.Image
            PictureBoxWaveform.Image = WaveImage
            g.Dispose()
            If OldShownImage IsNot Nothing AndAlso OldShownImage IsNot OldWaveImage Then OldShownImage.Dispose()
            If OldWaveImage IsNot Nothing AndAlso OldWaveImage IsNot PictureBoxWaveform.BackgroundImage Then OldWaveImage.Dispose()

            ' The analysis pane has nothing to show in bar mode, so it gets a centred placeholder
            ' on a white bitmap.
            Dim EmptyImage As Object = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
            g = Graphics.FromImage(EmptyImage)
            g.Clear(Color.White)
            MyFormat.Alignment = StringAlignment.Center
            Dim MyFont As New Font("Arial", 20, FontStyle.Regular)
            Dim BoldFont As New Font("Arial", 20, FontStyle.Bold)
            g.DrawString("No Analysis to Display", BoldFont, Brush, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Height / 2, MyFormat)
            Dim OldAnalysisImage As Image = PictureBoxAnalysis.Image
            PictureBoxAnalysis.Image = EmptyImage
            g.Dispose()
            If OldAnalysisImage IsNot Nothing Then OldAnalysisImage.Dispose()
            BoldFont.Dispose()
            MyFont.Dispose()
            Font.Dispose()
            Brush.Dispose()
            MyFormat.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overlays a vertical line at the locator's bar sample and lists that sample's time and
    ''' enabled channel values. A locator beyond Bar_Samples is ignored.
    ''' </summary>
    Private Sub DrawBarLocator()
        If locator > Bar_Samples Then
            Exit Sub
        End If

        ' Seconds from the graph start, scaled with the same margins and formula as
        ' DrawBarRecord's time marks, so the line lines up with the axis.
        Dim x As Long = DateDiff("s", BarStartDateTime, Bar_DateTime(locator))
        GraphSeconds = DateDiff("s", BarStartDateTime, BarEndDateTime)

        Dim GraphXOffSet As Integer

        Try
            ' This local shadows the field, so Me.WaveImage below is the clean bar graph. Drawing
            ' onto a fresh copy leaves the base image unmarked, and moving the locator never needs
            ' the bars redrawn.
            Dim WaveImage As Object = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(WaveImage)
            Dim MyFont As New Font("Arial", 7, FontStyle.Regular)
            GraphXOffSet = g.MeasureString("TTTTT", MyFont).Width
            Dim GraphXWidth As Integer = PictureBoxWaveform.Width - g.MeasureString("TTTTT", MyFont).Width
            g.DrawImage(Me.WaveImage, New Point(0, 0))

            g.DrawLine(Pens.Black, CInt(GraphXOffSet + ((GraphXWidth - GraphXOffSet) * x) / GraphSeconds), 0, CInt(GraphXOffSet + ((GraphXWidth - GraphXOffSet) * x) / GraphSeconds), PictureBoxWaveform.Height)
            Dim OldImage As Image = PictureBoxWaveform.Image
            PictureBoxWaveform.Image = WaveImage
            g.Dispose()
            MyFont.Dispose()
            ' The base bar image is never disposed here, because it is reused on every locator
            ' move.
            If OldImage IsNot Nothing AndAlso OldImage IsNot Me.WaveImage Then OldImage.Dispose()

        Catch ex As Exception
        End Try

        ' Any drawing exception above is swallowed, so this readout is still filled in.
        TextBoxLocatorData.Text = Bar_DateTime(locator) & vbCrLf
        If My.Settings.ShowBarAcoustic = True Then
            Select Case My.Settings.AirUnits
                Case enumAir.dB
                    ' A reference of 0.0000002 in the same unit as the Mb readout gives the dB
                    ' value. For example 0.002 gives 20 × log10(10000) = 80 dBL. Zero or negative
                    ' values print 0 dBL rather than taking a log of them.
                    If Bar_Data(0, locator) > 0 Then
                        TextBoxLocatorData.Text &= "Acoustic: " & Format(20 * Log10(Bar_Data(0, locator) / 0.0000002), "0 dBL") & vbCrLf
                    Else
                        TextBoxLocatorData.Text &= "Acoustic: 0 dBL" & vbCrLf
                    End If
                Case enumAir.mbar
                    TextBoxLocatorData.Text &= "Acoustic: " & Format(Bar_Data(0, locator), "0.00 Mb") & vbCrLf
                Case enumAir.psi
                    ' The psi and Pa cases scale the same stored value, by 0.0145 and by 100.
                    TextBoxLocatorData.Text &= "Acoustic: " & Format(0.0145 * Bar_Data(0, locator), "0.0000 PSI") & vbCrLf
                Case enumAir.Pa_z
                    TextBoxLocatorData.Text &= "Acoustic: " & Format(100 * Bar_Data(0, locator), "0 Pa") & vbCrLf
            End Select
        End If
        If My.Settings.ShowBarSeismic = True Then
            ' Seismic and vector sum are rows 1 and 2 of Bar_Data, printed with the user's unit
            ' format.
            TextBoxLocatorData.Text &= "Seismic: " & Format(Bar_Data(1, locator), My.Settings.UnitsFormat) & vbCrLf
        End If
        If My.Settings.ShowBarVS = True Then
            TextBoxLocatorData.Text &= "Vector Sum: " & Format(Bar_Data(2, locator), My.Settings.UnitsFormat) & vbCrLf
        End If
    End Sub

    Private Sub ToolStripButtonBarColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBarColors.Click
        ' Opens the preferences dialog on its Colors tab and redraws once it closes, so colour
        ' changes show without any other action.
        Preferences.PreferencesTab.SelectedTab = Preferences.PreferencesTab.TabPages("Colors")
        Preferences.ShowDialog()
        DrawBarRecord()
    End Sub

    ''' <summary>
    ''' One handler for all three channel menu items. It toggles the setting belonging to the
    ''' sender, mirrors it in that item's check mark, then redraws so the band layout is recomputed.
    ''' </summary>
    Private Sub BarChannelCheck(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemBarVS.Click, ToolStripMenuItemBarSeismic.Click, ToolStripMenuItemBarAcoustic.Click
        If sender Is ToolStripMenuItemBarAcoustic Then
            My.Settings.ShowBarAcoustic = Not My.Settings.ShowBarAcoustic
            ToolStripMenuItemBarAcoustic.Checked = My.Settings.ShowBarAcoustic
        ElseIf sender Is ToolStripMenuItemBarSeismic Then
            My.Settings.ShowBarSeismic = Not My.Settings.ShowBarSeismic
            ToolStripMenuItemBarSeismic.Checked = My.Settings.ShowBarSeismic
        ElseIf sender Is ToolStripMenuItemBarVS Then
            My.Settings.ShowBarVS = Not My.Settings.ShowBarVS
            ToolStripMenuItemBarVS.Checked = My.Settings.ShowBarVS
        End If

        DrawBarRecord()
    End Sub

    Private Sub ButtonModifyBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModifyBar.Click
        ' Redraws only when the dialog returns OK; cancelling leaves the current graph.
        If ModifyBarParameters.ShowDialog = Windows.Forms.DialogResult.OK Then
            DrawBarRecord()
        End If
    End Sub

    Private Sub ButtonListBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonListBar.Click
        BarDataList.ShowDialog()
    End Sub

    Private Sub GroupBoxRecordData_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxRecordData.MouseHover
        Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub GroupBoxRecordData_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxRecordData.MouseLeave
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub GroupBoxRecordData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxRecordData.MouseDown
        ' The grab point is kept so MouseMove/MouseUp move the box without it jumping.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            GroupBoxRecordOffSet = e.Location
            GroupBoxRecordData.BringToFront()
        End If
    End Sub

    Private Sub GroupBoxRecordData_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxRecordData.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' e is relative to the box, so this adds the cursor's displacement since the grab.
            ' Grabbed at (10,5) with the cursor now at (25,5), the box moves 15 pixels right.
            GroupBoxRecordData.Location = New Point(Me.GroupBoxRecordData.Location.X + e.X - GroupBoxRecordOffSet.X, _
                        GroupBoxRecordData.Location.Y + e.Y - GroupBoxRecordOffSet.Y)
        End If
    End Sub

    Private Sub GroupBoxRecordData_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxRecordData.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            GroupBoxRecordData.Location = New Point(Me.GroupBoxRecordData.Location.X + e.X - GroupBoxRecordOffSet.X, _
               GroupBoxRecordData.Location.Y + e.Y - GroupBoxRecordOffSet.Y)
        End If
    End Sub

    ''' <summary>
    ''' For each of channels 0 to 3, scales the samples to integers, takes successive differences,
    ''' and packs them bit by bit into b. Bits are written from bit 7 down to bit 0 of b(Buffer).
    ''' The bytes used for each channel are appended to the same file.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ch As Integer

        For ch = 0 To 3
            Dim ChannelWave() As Integer, delta() As Integer
            ReDim ChannelWave(Wave.GetUpperBound(1))
            ReDim delta(Wave.GetUpperBound(1))

            For j As Integer = 0 To ChannelWave.GetUpperBound(0)
                ' Dividing by SeisMult and multiplying by 100 gives integers. The first delta is
                ' the value itself, so values 5,7,9,11,10 give deltas 5,2,2,2,-1.
                ChannelWave(j) = 100 * Wave(ch, j) / SeisMult
                If j > 0 Then
                    delta(j) = ChannelWave(j) - ChannelWave(j - 1)
                Else
                    delta(j) = ChannelWave(j)
                End If
            Next j


            Dim b(1024) As Byte
            ' i is the next bit position in the current byte, Buffer the current byte index, and
            ' counter the length of the run of equal deltas being gathered.
            Dim i As Integer = 7, Buffer As Integer = 0, counter As Integer = 1

            For j As Integer = 0 To ChannelWave.GetUpperBound(0) - 1
                ' A run is opened on its first equal pair, by setting the flag bit and the sign
                ' bit. Each further equal pair only grows counter.
                If delta(j) = delta(j + 1) Then
                    If counter = 1 Then
                        'set the delta bit
                        b(Buffer) += 2 ^ i
                        i -= 1
                        checkBit(i, Buffer, b)

                        If delta(j) < 0 Then
                            'set negative bit
                            b(Buffer) += 2 ^ i
                        End If
                        i -= 1
                        checkBit(i, Buffer, b)
                    End If
                    counter += 1
                Else
                    ' A run closes at the first unequal neighbour. Its length and the magnitude of
                    ' its delta are written, and the sign bit was already written when it opened.
                    ' For 5,2,2,2,-1 the run of three 2s is written when j reaches 3.
                    If counter > 1 Then
                        'clear the delta bit
                        'don't change negative bit
                        'set the counter
                        SetRepeatBitsNeeded(counter, i, Buffer, b)

                        'set the value
                        SetValueBitsNeeded(Abs(delta(j - 1)), i, Buffer, b)

                        counter = 1
                    Else
                        'clear the delta bit
                        'don't change negative bit
                        i -= 1
                        checkBit(i, Buffer, b)

                        If delta(j) < 0 Then
                            'set negative bit
                            b(Buffer) += 2 ^ i
                        End If
                        i -= 1
                        checkBit(i, Buffer, b)

                        'set the value
                        SetValueBitsNeeded(Abs(delta(j)), i, Buffer, b)
                    End If
                End If
            Next j

            ' The loop stops one short of the last delta, which is written here either as the
            ' close of an open run or as a single value. In the example, -1 is written as flag 0,
            ' sign 1, magnitude 1.
            Dim lastIndex As Integer = ChannelWave.GetUpperBound(0)
            If counter > 1 Then
                SetRepeatBitsNeeded(counter, i, Buffer, b)
                SetValueBitsNeeded(Abs(delta(lastIndex)), i, Buffer, b)
            Else
                i -= 1
                checkBit(i, Buffer, b)
                If delta(lastIndex) < 0 Then
                    b(Buffer) += 2 ^ i
                End If
                i -= 1
                checkBit(i, Buffer, b)
                SetValueBitsNeeded(Abs(delta(lastIndex)), i, Buffer, b)
            End If

            ' Trims b to the bytes used so far, including a partly filled last byte.
            ReDim Preserve b(0 To Buffer)
            My.Computer.FileSystem.WriteAllBytes("c:\temp\compressed2.msf", b, True)
        Next ch
    End Sub
    ''' <summary>
    ''' Called after each bit position step. When Bit passes below 0, writing moves to bit 7 of the
    ''' next byte. When the index passes 1024, all 1025 bytes are appended to the file and a zeroed
    ''' array replaces b. The caller sees the new array and the reset counters because all
    ''' parameters are ByRef.
    ''' </summary>
    Private Sub checkBit(ByRef Bit As Integer, ByRef Counter As Integer, ByRef b() As Byte)
        If Bit < 0 Then
            Counter += 1
            If Counter > 1024 Then
                My.Computer.FileSystem.WriteAllBytes("c:\temp\compressed2.msf", b, True)
                ReDim b(0 To 1024)
                Counter = 0
            End If
            Bit = 7
        End If
    End Sub
End Class
