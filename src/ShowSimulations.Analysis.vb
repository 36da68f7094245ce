' Builds the per-signature analysis tables for the simulation results form and shows them as
' either a numeric grid or a grid with small waveform and spectrum images. A timer tick calls
' DoAnalysis, which picks a view from the SimulationResultsDisplay setting. The first time a view
' is chosen, DoAnalysis shows the progress dialog, builds the view and sets its done flag; after
' that it calls the matching Get routine instead. DoValues and DoGraphs read the shared result
' arrays, load rows into the ABWValues or ABWGraphs dataset, filter the view to record 0, set
' column visibility from the ShowSimFields bit mask, and close the progress dialog. Both builders
' reset SimulationIndex to 0, so the tick handler sets it from the selected tab afterwards.
Imports System.IO

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    Friend WithEvents ABWValues As Seismograph_Data_Analysis.ABWValues
    Friend WithEvents ABWGraphs As Seismograph_Data_Analysis.ABWGraphs
    Public WithEvents DataGridViewValues As System.Windows.Forms.DataGridView

#Region " Form Level Variables "

#End Region

    ''' <summary>
    ''' Searches the points in order for the first one whose hole delay and row delay both match,
    ''' and returns its amplitude for the current simulation and ThreeDIndex component; if no point
    ''' matches, the loop ends and the function returns 0, the default for Single.
    ''' </summary>
    Private Function _3DValues(ByVal x As Integer, ByVal z As Integer) As Single
        For i = 1 To DataPoints
            If x = HoleDelays(i) And z = RowDelays(i) Then
                Return Amplitude(SimulationIndex, i, ThreeDIndex)
            End If
        Next
    End Function
    ''' <summary>
    ''' Uses the same first-match search as _3DValues, but returns the FFTHz value for the matching
    ''' point instead of the amplitude.
    ''' </summary>
    Private Function _3DFValues(ByVal x As Integer, ByVal z As Integer) As Single
        For i = 1 To DataPoints
            If x = HoleDelays(i) And z = RowDelays(i) Then
                Return FFTHz(SimulationIndex, i, ThreeDIndex)
            End If
        Next
    End Function

    ''' <summary>
    ''' For Each walks every element of the three-dimensional array; slots whose bitmap has not been
    ''' created yet are Nothing and are skipped.
    ''' </summary>
    Private Sub DisposeThumbs(ByVal Thumb(,,) As Bitmap)
        For Each b As Bitmap In Thumb
            If b IsNot Nothing Then b.Dispose()
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off first, so each time it is enabled the analysis runs only once.
        Timer1.Enabled = False
        DoAnalysis()
        ' Runs after DoAnalysis because DoValues and DoGraphs set SimulationIndex to 0; this puts
        ' back the tab the user has selected.
        SimulationIndex = TabControl1.SelectedIndex
    End Sub

    Private Sub DoAnalysis()
        Label3D.Visible = False

        Panel3d.SendToBack()

        ' 0 is values, 1 is graphs, 2 is colors and 3 is the 3D view. Only the first three build
        ' their data once, behind a done flag and the progress dialog.
        Select Case My.Settings.SimulationResultsDisplay
            Case 0
                If (Not ValuesDone) Then
                    With My.Forms.ProgressDialog
                        .ProgressBar1.Maximum = 100
                        .TopMost = True
                        .Show(Me)
                    End With

                    ' DoValues closes the progress dialog when it finishes, so the dialog opened
                    ' above needs no other close here.
                    DoValues()
                    ValuesDone = True
                Else
                    GetValues()
                End If

            Case 1
                If (Not GraphsDone) Then
                    With My.Forms.ProgressDialog
                        .ProgressBar1.Maximum = 100
                        .TopMost = True
                        .Show(Me)
                    End With

                    DoGraphs()
                    GraphsDone = True
                Else
                    GetGraphs()
                End If

            Case 2
                If (Not ColorsDone) Then
                    With My.Forms.ProgressDialog
                        .ProgressBar1.Maximum = 100
                        .TopMost = True
                        .Show(Me)
                    End With

                    DoColors()
                    ColorsDone = True
                Else
                    GetColors()
                End If

            Case 3
                Print3D()

        End Select
    End Sub

    Private Sub DoGraphs()
        Dim Thumb(,,) As Bitmap
        ' Dimensions are record, hole row (0 to DataPoints) and graph type: 0 to 2 are the radial,
        ' vertical and transverse traces, and 3 to 5 are the matching spectrum plots.
        ReDim Thumb(UBound(SignaturePath), DataPoints, 5)

        Counter = 0

        SimulationIndex = 0

        For Record = 0 To UBound(SignaturePath)
            DataGridViewGraphs.DefaultCellStyle.Font = My.Settings.SignatureFont
            DataGridViewGraphs.ColumnHeadersDefaultCellStyle.Font = My.Settings.SignatureFont

            DataGridViewGraphs.Visible = False

            My.Forms.ProgressDialog.Label1.Text = "Generating Analysis Graphs - " & My.Computer.FileSystem.GetName(SignaturePath(Record))
            My.Application.DoEvents()

            ' This stock pen is only a starting value; every pass of both graph loops replaces it
            ' with a new coloured pen and disposes that pen.
            Dim TracePen As Pen = Pens.Black

            For HoleRow = 0 To DataPoints
                For GraphType = 0 To 5
                    Thumb(Record, HoleRow, GraphType) = New Bitmap(100, 50)
                Next GraphType

                Counter += 1
                ' Counter keeps counting across all records, while the divisor uses DataPoints and
                ' not DataPoints+1. With 2 signatures and DataPoints = 3 the divisor is 7, so the
                ' last step gives 8/7*100 = 114 and the guard skips it.
                Dim percent As Integer = Counter / ((UBound(SignaturePath) + 1) * DataPoints + 1) * 100
                If percent <= 100 Then
                    My.Forms.ProgressDialog.ProgressBar1.Value = percent
                End If
                My.Application.DoEvents()

                ' Points with no FFT amplitude get no images and no grid row, but their thumbs are
                ' still created and later disposed.
                If FFTAmplitude(Record, HoleRow) > 0 Then
                    For GraphType = 0 To 2
                        Dim g As Graphics = Graphics.FromImage(Thumb(Record, HoleRow, GraphType))
                        g.Clear(Color.White)

                        If GraphType = 0 Then
                            TracePen = New Pen(My.Settings.ColorRadial)
                        ElseIf GraphType = 1 Then
                            TracePen = New Pen(My.Settings.ColorVertical)
                        ElseIf GraphType = 2 Then
                            TracePen = New Pen(My.Settings.ColorTransverse)
                        End If

                        ' The trace starts at the left edge on the mid-line, which is zero
                        ' amplitude; for a 50-pixel-high thumb that is y = 25.
                        Dim LastPos As New Point(0, Thumb(0, 0, 0).Height / 2)
                        Dim plot As Boolean = True
                        Dim CurPos As Point
                        ' 999 is used as the previous value, so the first sample counts as a
                        ' change unless its value is exactly 999.
                        Dim LastWaveform As Single = 999

                        For i = 0 To WavePoints
                            My.Application.DoEvents()
                            ' The flag is checked after each DoEvents, so a stop takes effect
                            ' within one sample. Everything allocated so far is disposed before
                            ' leaving.
                            If StopProcess Then
                                g.Dispose()
                                TracePen.Dispose()
                                DisposeThumbs(Thumb)
                                Exit Sub
                            End If

                            ' X scales the sample index onto the 100-pixel width; with WavePoints
                            ' = 200, sample 50 maps to x = 25.
                            CurPos.X = i / WavePoints * (Thumb(0, 0, 0).Width)

                            If Waveform(Record, HoleRow, GraphType, i) <> LastWaveform Then
                                plot = True
                                ' Positive values plot below the mid-line, because bitmap y grows
                                ' downward. A value at half of WaveformMaximum on a 50-pixel thumb
                                ' gives 25 + 12.5, stored in the Integer Point as 38.
                                CurPos.Y = (Thumb(0, 0, 0).Height / 2) + ((Waveform(Record, HoleRow, GraphType, i) / WaveformMaximum(Record)) * (Thumb(0, 0, 0).Height / 2))
                                LastWaveform = Waveform(Record, HoleRow, GraphType, i)
                            ElseIf Waveform(Record, HoleRow, GraphType, i) = LastWaveform Then
                                plot = False
                            End If

                            If plot Then
                                ' A change is drawn as a step: a horizontal run at the old height
                                ' out to the new x, then a vertical jump to the new height. This
                                ' happens only when the sample's size is within the record's
                                ' WaveformMaximum.
                                If Math.Abs(Waveform(Record, HoleRow, GraphType, i)) / WaveformMaximum(Record) <= 1 Then
                                    g.DrawLine(TracePen, LastPos.X, LastPos.Y, CurPos.X, LastPos.Y)
                                    LastPos.X = CurPos.X
                                    g.DrawLine(TracePen, LastPos.X, LastPos.Y, CurPos.X, CurPos.Y)
                                    LastPos.Y = CurPos.Y
                                End If
                            End If

                            ' When the value repeats, CurPos.Y still holds the old height, so this
                            ' line stretches the flat run to the current x. After a drawn step it
                            ' has zero length.
                            g.DrawLine(TracePen, LastPos.X, LastPos.Y, CurPos.X, CurPos.Y)
                        Next
                        g.Dispose()
                        TracePen.Dispose()
                    Next GraphType

                    'create new graph for vector frequency graphs
                    For GraphType = 0 To 2
                        Dim g As Graphics = Graphics.FromImage(Thumb(Record, HoleRow, GraphType + 3))
                        g.Clear(Color.White)

                        If GraphType = 0 Then
                            TracePen = New Pen(My.Settings.ColorRadial)
                        ElseIf GraphType = 1 Then
                            TracePen = New Pen(My.Settings.ColorVertical)
                        ElseIf GraphType = 2 Then
                            TracePen = New Pen(My.Settings.ColorTransverse)
                        End If

                        ' Gives how many spectrum bins cover one hertz. For example, a last bin
                        ' index of 1000 with a filter end of 100 Hz gives 10 bins per Hz.
                        Dim BinsPerHz As Single = UBound(Frequency, 4) / My.Settings.ABWFilterEnd
                        Dim LastX As Single = 0
                        Dim NextX As Single = 0
                        ' The spectrum starts at the bottom-left corner, so the first segment
                        ' rises from the zero baseline.
                        Dim LastY As Single = Thumb(0, 0, 0).Height
                        Dim NextY As Single = Thumb(0, 0, 0).Height
                        ' The Single bounds are converted to Integer bin indexes. With 10 bins per
                        ' Hz and a 2 to 100 Hz filter, i runs from 20 to 1000.
                        For i As Integer = My.Settings.ABWFilterStart * BinsPerHz To My.Settings.ABWFilterEnd * BinsPerHz
                            ' Maps the filtered band onto the full width: bin 20 goes to x = 0 and
                            ' bin 1000 to x = 100, so bin 510 lands at x = 50.
                            NextX = (i - My.Settings.ABWFilterStart * BinsPerHz) / (My.Settings.ABWFilterEnd * BinsPerHz - My.Settings.ABWFilterStart * BinsPerHz) * Thumb(0, 0, 0).Width
                            ' Heights are scaled by the point's FFTAmplitude. A bin equal to that
                            ' amplitude reaches the top (y = 0), and a zero bin stays on the
                            ' bottom edge.
                            NextY = Thumb(0, 0, 0).Height - Frequency(Record, HoleRow, GraphType, i) / FFTAmplitude(Record, HoleRow) * Thumb(0, 0, 0).Height
                            g.DrawLine(TracePen, LastX, LastY, NextX, NextY)

                            LastX = NextX
                            LastY = NextY
                        Next i
                        g.Dispose()
                        TracePen.Dispose()
                    Next GraphType

                    ' The 24 columns follow the values layout, with a picture column after each
                    ' amplitude (7, 9, 11) and after each frequency/HL pair (15, 18, 21).
                    Dim newRow(23) As Object
                    newRow(0) = Record
                    newRow(1) = HoleDelays(HoleRow)
                    newRow(2) = RowDelays(HoleRow)
                    newRow(3) = DeckDelays(HoleRow)
                    newRow(4) = HolesPerDelay(HoleRow)
                    newRow(5) = PeakAmplitude(Record, HoleRow)
                    newRow(6) = Amplitude(Record, HoleRow, 0)

                    Dim ImageStream As New MemoryStream
                    Thumb(Record, HoleRow, 0).Save(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    ' ToArray returns a new array, so emptying the stream with SetLength(0) for
                    ' the next image leaves this value unchanged. The row takes the bitmap of the
                    ' bytes: the grid shows images from image columns (Mono makes none for Byte()).
                    newRow(7) = New Bitmap(New MemoryStream(ImageStream.ToArray))
                    newRow(8) = Amplitude(Record, HoleRow, 1)
                    ' Empties the reused stream so the next bitmap's bytes are not appended to the
                    ' previous image.
                    ImageStream.SetLength(0)
                    Thumb(Record, HoleRow, 1).Save(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    newRow(9) = New Bitmap(New MemoryStream(ImageStream.ToArray))
                    newRow(10) = Amplitude(Record, HoleRow, 2)
                    ImageStream.SetLength(0)
                    Thumb(Record, HoleRow, 2).Save(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    newRow(11) = New Bitmap(New MemoryStream(ImageStream.ToArray))
                    newRow(12) = VS(Record, HoleRow)
                    newRow(13) = FFTHz(Record, HoleRow, 0)
                    newRow(14) = HL(Record, HoleRow, 0)
                    ImageStream.SetLength(0)
                    Thumb(Record, HoleRow, 3).Save(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    newRow(15) = New Bitmap(New MemoryStream(ImageStream.ToArray))
                    newRow(16) = FFTHz(Record, HoleRow, 1)
                    newRow(17) = HL(Record, HoleRow, 1)
                    ImageStream.SetLength(0)
                    Thumb(Record, HoleRow, 4).Save(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    newRow(18) = New Bitmap(New MemoryStream(ImageStream.ToArray))
                    newRow(19) = FFTHz(Record, HoleRow, 2)
                    newRow(20) = HL(Record, HoleRow, 2)
                    ImageStream.SetLength(0)
                    Thumb(Record, HoleRow, 5).Save(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
                    newRow(21) = New Bitmap(New MemoryStream(ImageStream.ToArray))
                    newRow(22) = VSHz(Record, HoleRow)
                    newRow(23) = VSHL(Record, HoleRow)
                    ' LoadDataRow with True accepts the changes at once, so the new row is not
                    ' left pending in the dataset.
                    ABWGraphs.Tables(0).LoadDataRow(newRow, True)
                End If
                For GraphType = 0 To 5
                    ' Every thumb except (0,0,0) is disposed once its row is built, because the
                    ' drawing code reads Thumb(0,0,0) for the width and height of all thumbs. It
                    ' is disposed by itself after the loops.
                    If Record > 0 Or HoleRow > 0 Or GraphType > 0 Then Thumb(Record, HoleRow, GraphType).Dispose()
                Next GraphType
            Next HoleRow
        Next Record

        Thumb(0, 0, 0).Dispose()

        My.Forms.ProgressDialog.Label1.Text = "Sizing Data Columns - Please Wait."
        My.Application.DoEvents()

        ' Only record 0 is shown at first, matching the SimulationIndex reset above. A non-empty
        ' FilterString is added to it with "and".
        GraphsBindingSource.Filter = "Signature = '0'"
        If FilterString.Length > 0 Then
            GraphsBindingSource.Filter &= " and " & FilterString
        End If
        DataGridViewGraphs.DataSource = GraphsBindingSource

        ' Column 0 holds the record number, which is used for filtering and is never shown.
        DataGridViewGraphs.Columns(0).Visible = False

        For i As Integer = 0 To 12
            ' Bit i of ShowSimFields switches one field group. 2^i is a Double, so And works on
            ' whole numbers and any nonzero result counts as True. For example, a mask of 5 shows
            ' Peak and the vertical amplitude with its trace.
            If 2 ^ (i) And My.Settings.ShowSimFields Then
                Select Case i
                    Case 0
                        DataGridViewGraphs.Columns(i + 5).Visible = True    'Peak

                    Case 1 To 3
                        ' Bits 1 to 3 each switch an amplitude column and the trace picture next
                        ' to it: 6/7, 8/9 and 10/11.
                        DataGridViewGraphs.Columns(2 * (i - 1) + 6).Visible = True
                        DataGridViewGraphs.Columns(2 * (i - 1) + 7).Visible = True

                    Case 4
                        DataGridViewGraphs.Columns(i + 8).Visible = True

                    Case 5
                        ' Bits 5, 7 and 9 each switch a frequency column and its spectrum picture
                        ' (13/15, 16/18, 19/21), skipping the HL column between them. Bits 6, 8
                        ' and 10 switch those HL columns (14, 17, 20).
                        DataGridViewGraphs.Columns(2 * (i - 1) + 5).Visible = True
                        DataGridViewGraphs.Columns(2 * (i - 1) + 7).Visible = True

                    Case 6
                        DataGridViewGraphs.Columns(i + 8).Visible = True

                    Case 7
                        DataGridViewGraphs.Columns(2 * i + 2).Visible = True
                        DataGridViewGraphs.Columns(2 * i + 4).Visible = True

                    Case 8
                        DataGridViewGraphs.Columns(i + 9).Visible = True

                    Case 9
                        DataGridViewGraphs.Columns(2 * i + 1).Visible = True
                        DataGridViewGraphs.Columns(2 * i + 3).Visible = True

                    Case 10
                        DataGridViewGraphs.Columns(i + 10).Visible = True

                    Case 11, 12
                        ' Bits 11 and 12 map to columns 22 and 23, the last two values.
                        DataGridViewGraphs.Columns(i + 11).Visible = True

                End Select
            Else
                ' Hides the same column groups as the branch above, so each bit's columns follow
                ' the mask whichever way it was set before.
                Select Case i
                    Case 0
                        DataGridViewGraphs.Columns(i + 5).Visible = False

                    Case 1 To 3
                        DataGridViewGraphs.Columns(2 * (i - 1) + 6).Visible = False
                        DataGridViewGraphs.Columns(2 * (i - 1) + 7).Visible = False

                    Case 4
                        DataGridViewGraphs.Columns(i + 8).Visible = False

                    Case 5
                        DataGridViewGraphs.Columns(2 * (i - 1) + 5).Visible = False
                        DataGridViewGraphs.Columns(2 * (i - 1) + 7).Visible = False

                    Case 6
                        DataGridViewGraphs.Columns(i + 8).Visible = False

                    Case 7
                        DataGridViewGraphs.Columns(2 * i + 2).Visible = False
                        DataGridViewGraphs.Columns(2 * i + 4).Visible = False

                    Case 8
                        DataGridViewGraphs.Columns(i + 9).Visible = False

                    Case 9
                        DataGridViewGraphs.Columns(2 * i + 1).Visible = False
                        DataGridViewGraphs.Columns(2 * i + 3).Visible = False

                    Case 10
                        DataGridViewGraphs.Columns(i + 10).Visible = False

                    Case 11, 12
                        DataGridViewGraphs.Columns(i + 11).Visible = False

                End Select
            End If

        Next i

        ' Peak, amplitude and VS columns use the unit format from settings; the frequency and HL
        ' columns below use two decimals.
        DataGridViewGraphs.Columns(5).DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewGraphs.Columns(6).DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewGraphs.Columns(8).DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewGraphs.Columns(10).DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewGraphs.Columns(12).DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewGraphs.Columns(13).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(14).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(16).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(17).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(19).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(20).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(22).DefaultCellStyle.Format = "0.00"
        DataGridViewGraphs.Columns(23).DefaultCellStyle.Format = "0.00"

        For Each Column As DataGridViewColumn In DataGridViewGraphs.Columns
            Column.SortMode = DataGridViewColumnSortMode.Programmatic
            ' Offsets 0, 2, 4, 8, 11 and 14 are the picture columns 7, 9, 11, 15, 18 and 21. They
            ' size to their images, and every other column is fixed at 55 pixels.
            Select Case Column.Index - 7
                Case 0, 2, 4, 8, 11, 14
                    Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                Case Else
                    Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    Column.Width = 55

            End Select
        Next

        DataGridViewGraphs.Refresh()

        DataGridViewGraphs.Visible = True
        DataGridViewGraphs.BringToFront()

        My.Forms.ProgressDialog.Close()

    End Sub
    Private Sub DoValues()
        ' The dataset is emptied first, so rebuilding the values does not add duplicate rows.
        ABWValues.Clear()

        SimulationIndex = 0

        Counter = 0

        For Record = 0 To UBound(SignaturePath)
            DataGridViewValues.Visible = False
            DataGridViewValues.ColumnHeadersDefaultCellStyle.Font = My.Settings.SignatureFont
            DataGridViewValues.DefaultCellStyle.Font = My.Settings.SignatureFont
            My.Forms.ProgressDialog.Label1.Text = "Generating Analysis Values - " & My.Computer.FileSystem.GetName(SignaturePath(Record))

            ' Counter is not reset per record, so the count can pass the divisor; the guard
            ' below skips such values.
            For HoleRow = 0 To DataPoints
                Counter += 1
                Dim percent As Integer = Counter / ((UBound(SignaturePath) + 1) * DataPoints + 1) * 100
                If percent <= 100 Then
                    My.Forms.ProgressDialog.ProgressBar1.Value = percent
                End If
                My.Application.DoEvents()

                If FFTAmplitude(Record, HoleRow) > 0 Then

                    ' Same field order as the graph rows but without pictures, so bit i of
                    ' ShowSimFields maps straight to column i + 5 below.
                    Dim newRow(17) As Object
                    newRow(0) = Record
                    newRow(1) = HoleDelays(HoleRow)
                    newRow(2) = RowDelays(HoleRow)
                    newRow(3) = DeckDelays(HoleRow)
                    newRow(4) = HolesPerDelay(HoleRow)
                    newRow(5) = PeakAmplitude(Record, HoleRow)
                    newRow(6) = Amplitude(Record, HoleRow, 0)
                    newRow(7) = Amplitude(Record, HoleRow, 1)
                    newRow(8) = Amplitude(Record, HoleRow, 2)
                    newRow(9) = VS(Record, HoleRow)
                    newRow(10) = FFTHz(Record, HoleRow, 0)
                    newRow(11) = HL(Record, HoleRow, 0)
                    newRow(12) = FFTHz(Record, HoleRow, 1)
                    newRow(13) = HL(Record, HoleRow, 1)
                    newRow(14) = FFTHz(Record, HoleRow, 2)
                    newRow(15) = HL(Record, HoleRow, 2)
                    newRow(16) = VSHz(Record, HoleRow)
                    newRow(17) = VSHL(Record, HoleRow)
                    ABWValues.Tables(0).LoadDataRow(newRow, True)
                End If
            Next
        Next

        ValuesBindingSource.Filter = "Signature = '0'"
        If FilterString.Length > 0 Then
            ValuesBindingSource.Filter &= " and " & FilterString
        End If
        DataGridViewValues.DataSource = ValuesBindingSource

        DataGridViewValues.Columns(0).Visible = False

        For i As Integer = 0 To 12
            ' Here each mask bit controls one column, 5 through 17, so the same setting shows the
            ' same fields as in the graph grid.
            If 2 ^ i And My.Settings.ShowSimFields Then
                DataGridViewValues.Columns(i + 5).Visible = True
            Else
                DataGridViewValues.Columns(i + 5).Visible = False
            End If
        Next

        ' Columns 5 to 9 are peak, the three amplitudes and VS, which use the unit format; 10 to
        ' 17 are the frequency and HL values.
        For i As Integer = 5 To 9
            DataGridViewValues.Columns(i).DefaultCellStyle.Format = My.Settings.UnitsFormat

        Next
        For i As Integer = 10 To 17
            DataGridViewValues.Columns(i).DefaultCellStyle.Format = "0.00"
        Next

        ' Sorting is set to Programmatic, so clicking a header does not reorder rows on its own.
        For Each Column As DataGridViewColumn In DataGridViewValues.Columns
            Column.SortMode = DataGridViewColumnSortMode.Programmatic
            Column.Width = 55
            Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        Next

        DataGridViewValues.Refresh()

        ' The grid stays hidden while rows load and comes back only after the filter, visibility
        ' and formats are set.
        DataGridViewValues.Visible = True
        DataGridViewValues.BringToFront()

        My.Forms.ProgressDialog.Close()
    End Sub

End Class
