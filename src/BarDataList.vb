''' <summary>
''' Lists peak readings from shared bargraph sample arrays in up to three grids: acoustic, vertical
''' seismic and vector sum. Each list can be printed, previewed or saved as text. On load, the form
''' scans the samples in windows of BarSkipSamples. Each window adds one row for each channel whose
''' threshold it passes, and the row is stamped with the time of that channel's own peak. Printing
''' and preview share one PrintDocument whose PrintPage handler lays the grids out side by side.
''' PageNumber and CurrentRow carry the position from one page to the next, so both entry points
''' reset them first.
''' </summary>
Public Class BarDataList
    ''' <summary>
    ''' Declared WithEvents so that pdoc_PrintPage can handle its PrintPage event; the print button
    ''' and the preview button both drive this same document.
    ''' </summary>
    Dim WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' Counts the pages already finished in the current print run and is used for the footer; it is
    ''' set back to zero when the last page is drawn.
    ''' </summary>
    Dim PageNumber As Integer
    ''' <summary>
    ''' Holds the index of the first grid row for the next page, so that a run which spans several
    ''' pages resumes where the previous page stopped.
    ''' </summary>
    Dim CurrentRow As Integer

    Private Sub BarDataList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AirThreshold As Single
        Dim AirPasses, SeismicPasses As Boolean
        Dim A, S, VS As Single
        Dim MaxAirPntr, MaxSPntr, MaxVSPntr, trigpntr, SkipEnd As Integer
        Dim AirPressure, Vertical, VectorSum As Single

        ' With OriginAtMargins set, drawing coordinate (0,0) is the top-left margin corner, so
        ' PrintPage measures every position from inside the margins.
        docToPrint.OriginAtMargins = True

        With docToPrint.DefaultPageSettings
            ' Margins are in hundredths of an inch, so the top margin of 150 leaves 1.5 inches,
            ' presumably for whatever DrawLogo renders.
            .Margins.Left = 100
            .Margins.Right = 100
            .Margins.Bottom = 50
            .Margins.Top = 150
        End With

        ' The grids are cleared even when they are hidden, so an earlier load never leaves stale
        ' rows behind.
        DataGridViewA.Rows.Clear()
        DataGridViewS.Rows.Clear()
        DataGridViewVS.Rows.Clear()

        ' Disabling a grid only stops user interaction with it; whether rows are added depends on
        ' the same settings, which are checked again below.
        DataGridViewA.Enabled = My.Settings.ShowBarAcoustic
        DataGridViewS.Enabled = My.Settings.ShowBarSeismic
        DataGridViewVS.Enabled = My.Settings.ShowBarVS

        ' The number of decimals depends on the display unit: mb and dB show whole numbers, psi
        ' shows two places and Pa shows four.
        Select Case My.Settings.AirUnits
            Case ePressureUnits.mb
                DataGridViewA.Columns("Acoustic").DefaultCellStyle.Format = "0"
            Case ePressureUnits.psi
                DataGridViewA.Columns("Acoustic").DefaultCellStyle.Format = "0.00"
            Case ePressureUnits.Pa
                DataGridViewA.Columns("Acoustic").DefaultCellStyle.Format = "0.0000"
            Case ePressureUnits.db
                DataGridViewA.Columns("Acoustic").DefaultCellStyle.Format = "0"
        End Select
        DataGridViewS.Columns("Seismic").DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewVS.Columns("VS").DefaultCellStyle.Format = My.Settings.UnitsFormat

        If My.Settings.AirUnits = ePressureUnits.db Then
            ' A dB threshold is turned back into the stored unit as 2e-7 * 10^(dB/20), the inverse
            ' of the dB display below. For example, 120 dB gives 0.2. The result is compared
            ' without rounding.
            AirThreshold = 2.0E-07 * 10 ^ (publicEvents.BarAirThreshold / 20)
        ElseIf My.Settings.AirUnits = ePressureUnits.psi Then
            ' Each branch divides the user threshold by the same factor that the display step
            ' below multiplies by. The comparison therefore happens in raw stored units. For
            ' example, in mb a threshold of 5 becomes 0.05, and a raw peak of 0.07 passes and is
            ' shown as 7.
            AirThreshold = publicEvents.BarAirThreshold
        ElseIf My.Settings.AirUnits = ePressureUnits.Pa Then
            AirThreshold = publicEvents.BarAirThreshold / 0.0145
        Else
            AirThreshold = publicEvents.BarAirThreshold / 100
        End If

        ' The upper bound includes Bar_Samples, so it is treated as the last valid index. Each
        ' pass starts a window of BarSkipSamples samples; with a skip of 4, the windows begin at
        ' 0, 4, 8 and so on.
        For trigpntr = 0 To publicEvents.Bar_Samples Step publicEvents.BarSkipSamples
            AirPasses = False
            SeismicPasses = False
            ' Only the window's first sample is checked against the date range. A window that
            ' starts inside the range is scanned in full, even if its later samples fall past
            ' BarEndDateTime.
            If publicEvents.Bar_DateTime(trigpntr) >= publicEvents.BarStartDateTime And publicEvents.Bar_DateTime(trigpntr) <= publicEvents.BarEndDateTime Then
                A = publicEvents.Bar_Data(0, trigpntr)
                S = publicEvents.Bar_Data(1, trigpntr)
                VS = publicEvents.Bar_Data(2, trigpntr)
                ' The three channels are tracked separately, so each list can report a different
                ' sample time for the same window.
                MaxAirPntr = trigpntr
                MaxSPntr = trigpntr
                MaxVSPntr = trigpntr
                'Find max
                SkipEnd = trigpntr + publicEvents.BarSkipSamples - 1
                For i = trigpntr + 1 To SkipEnd
                    ' The final window can run past the end of the data, and this guard stops the
                    ' scan at Bar_Samples.
                    If i <= publicEvents.Bar_Samples Then
                        ' A strict greater-than keeps the earliest sample when several share the
                        ' peak value.
                        If publicEvents.Bar_Data(0, i) > A Then
                            A = publicEvents.Bar_Data(0, i)
                            MaxAirPntr = i
                        End If
                        If publicEvents.Bar_Data(1, i) > S Then
                            S = publicEvents.Bar_Data(1, i)
                            MaxSPntr = i
                        End If
                        If publicEvents.Bar_Data(2, i) > VS Then
                            VS = publicEvents.Bar_Data(2, i)
                            MaxVSPntr = i
                        End If
                    End If
                Next

                ' The value is reset for every window, so a window that fails the threshold never
                ' carries over a value from an earlier window.
                AirPressure = 0.0
                If A >= AirThreshold Then
                    AirPasses = True
                    Select Case My.Settings.AirUnits
                        Case ePressureUnits.db
                            'Convert mb to dB
                            If A > 0.0 Then AirPressure = 20 * Math.Log10(A / 2.0E-07) Else AirPressure = 0.0
                        Case ePressureUnits.psi
                            AirPressure = A
                        Case ePressureUnits.Pa
                            AirPressure = A * 0.0145
                        Case ePressureUnits.mb
                            AirPressure = A * 100
                    End Select
                End If

                Vertical = 0.0
                VectorSum = 0.0
                ' Only the vertical peak is compared with the seismic threshold. The vector-sum
                ' peak is listed whenever the vertical peak passes, even if the vector-sum value
                ' itself lies below the threshold.
                If S >= publicEvents.BarSeisThreshold Then
                    SeismicPasses = True
                    Vertical = S
                    VectorSum = VS
                End If

                If AirPasses And My.Settings.ShowBarAcoustic Then
                    ' Each row holds the peak's timestamp and its value converted to display
                    ' units; the column formats set above govern how the value appears.
                    DataGridViewA.Rows.Add(publicEvents.Bar_DateTime(MaxAirPntr), AirPressure)
                End If

                If SeismicPasses And My.Settings.ShowBarSeismic Then
                    DataGridViewS.Rows.Add(publicEvents.Bar_DateTime(MaxSPntr), Vertical)
                End If

                If SeismicPasses And My.Settings.ShowBarVS Then
                    DataGridViewVS.Rows.Add(publicEvents.Bar_DateTime(MaxVSPntr), VectorSum)
                End If
            End If
        Next

    End Sub

    Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        ' PageNumber and CurrentRow are reset before each run, because a cancelled or interrupted
        ' earlier run could have left them pointing into the middle of the list.
        PageNumber = 0
        CurrentRow = 0
        PrintDialog1.Document = docToPrint
        Dim result As DialogResult = PrintDialog1.ShowDialog()
        If result = DialogResult.OK Then
            ' A StandardPrintController prints without the page-progress window that the default
            ' controller shows.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
    End Sub

    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        PageNumber = 0
        CurrentRow = 0
        ' If the preview dialog fails, the error is shown and the form stays open.
        Try
            ' The preview renders its pages through the same PrintPage handler, which is why the
            ' position fields are reset just above.
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim Width, Height, CurrentHeight As Integer
        Dim ColCount As Integer = 0
        Dim ColWidth, HalfWidth As Integer

        With docToPrint.DefaultPageSettings
            ' In landscape, the paper's height becomes the printable width. On 850 x 1100 portrait
            ' paper, the printable area is 650 wide and 900 high, which gives a HalfWidth of 325.
            If Not .Landscape Then
                Height = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                Width = .PaperSize.Width - .Margins.Left - .Margins.Right
                HalfWidth = Width / 2
            Else
                Width = .PaperSize.Height - .Margins.Left - .Margins.Right
                Height = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                HalfWidth = Width / 2
            End If
        End With

        If My.Settings.ShowBarAcoustic Then ColCount += 1
        If My.Settings.ShowBarSeismic Then ColCount += 1
        If My.Settings.ShowBarVS Then ColCount += 1

        ' The width is split evenly among the visible lists. For example, 650 with two lists gives
        ' 325 each. With no list visible, ColWidth stays 0 and no row is drawn.
        If ColCount > 0 Then ColWidth = Width / ColCount

        publicEvents.DrawLogo(e, e.Graphics, docToPrint)
        Dim fmt As New StringFormat()
        fmt.Alignment = StringAlignment.Near

        Dim TitleFont As New Font("Arial", 12, FontStyle.Bold)
        ' The title block, range, thresholds and column headings are redrawn at the top of every
        ' page, and the rows start beneath them.
        CurrentHeight = 0
        Dim currentwidth As Integer = HalfWidth
        e.Graphics.DrawString(TextBoxComment1.Text, TitleFont, System.Drawing.Brushes.Black, 0, CurrentHeight, fmt)
        ' The height of a measured "A" is used as the line height for each line of text in this
        ' font.
        CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height
        e.Graphics.DrawString(TextBoxComment2.Text, TitleFont, System.Drawing.Brushes.Black, 0, CurrentHeight, fmt)
        CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height

        currentwidth = 0
        TitleFont.Dispose()
        TitleFont = New Font("Arial", 8)
        e.Graphics.DrawString("Data Range: " & publicEvents.BarStartDateTime & " to " & publicEvents.BarEndDateTime, TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
        CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height
        ' A skip of 0 or 1 is printed as "1 Sample", and any larger skip is printed with its
        ' count.
        If publicEvents.BarSkipSamples > 1 Then
            e.Graphics.DrawString("Show Peaks Every: " & publicEvents.BarSkipSamples & " Samples", TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
        Else
            e.Graphics.DrawString("Show Peaks Every: 1 Sample", TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
        End If
        CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height
        If My.Settings.ShowBarAcoustic Then
            e.Graphics.DrawString("Show Acoustic Data > " & publicEvents.BarAirThreshold, TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
            CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height
        End If

        If My.Settings.ShowBarSeismic Or My.Settings.ShowBarVS Then
            e.Graphics.DrawString("Show Seismic Data > " & publicEvents.BarSeisThreshold, TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
            ' The seismic line adds two line heights, which leaves a blank line before the column
            ' headings.
            CurrentHeight += 2 * e.Graphics.MeasureString("A", TitleFont).Height
        Else
            CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height
        End If

        currentwidth = 0
        If My.Settings.ShowBarAcoustic Then
            e.Graphics.DrawString("Acoustic", TitleFont, Brushes.Black, currentwidth, CurrentHeight)
            currentwidth += ColWidth
        End If
        If My.Settings.ShowBarSeismic Then
            e.Graphics.DrawString("Seismic", TitleFont, Brushes.Black, currentwidth, CurrentHeight)
            currentwidth += ColWidth
        End If
        If My.Settings.ShowBarVS Then
            e.Graphics.DrawString("Vector Sum", TitleFont, Brushes.Black, currentwidth, CurrentHeight)
        End If
        CurrentHeight += e.Graphics.MeasureString("A", TitleFont).Height
        currentwidth = 0
        If My.Settings.ShowBarAcoustic Then
            e.Graphics.DrawString(DataGridViewA.Columns(0).HeaderText, TitleFont, Brushes.Black, currentwidth, CurrentHeight)
            ' The value heading is offset by the width of the grid's first column on screen, so
            ' the printed spacing follows the on-screen layout.
            e.Graphics.DrawString(DataGridViewA.Columns(1).HeaderText, TitleFont, Brushes.Black, currentwidth + DataGridViewA.Columns(0).Width, CurrentHeight)
            currentwidth += ColWidth
        End If
        If My.Settings.ShowBarSeismic Then
            e.Graphics.DrawString(DataGridViewS.Columns(0).HeaderText, TitleFont, Brushes.Black, currentwidth, CurrentHeight)
            e.Graphics.DrawString(DataGridViewS.Columns(1).HeaderText, TitleFont, Brushes.Black, currentwidth + DataGridViewS.Columns(0).Width, CurrentHeight)
            currentwidth += ColWidth
        End If
        If My.Settings.ShowBarVS Then
            e.Graphics.DrawString(DataGridViewVS.Columns(0).HeaderText, TitleFont, Brushes.Black, currentwidth, CurrentHeight)
            e.Graphics.DrawString(DataGridViewVS.Columns(1).HeaderText, TitleFont, Brushes.Black, currentwidth + DataGridViewVS.Columns(0).Width, CurrentHeight)
        End If
        ' The header row is advanced by the acoustic grid's header height, whichever lists are
        ' visible.
        CurrentHeight += DataGridViewA.ColumnHeadersHeight
        Dim MaxRowCount As Integer = 0

        ' The row count is the longest visible list, and the shorter lists leave their columns
        ' blank once they run out.
        If My.Settings.ShowBarAcoustic Then MaxRowCount = Math.Max(DataGridViewA.RowCount, MaxRowCount)
        If My.Settings.ShowBarSeismic Then MaxRowCount = Math.Max(DataGridViewS.RowCount, MaxRowCount)
        If My.Settings.ShowBarVS Then MaxRowCount = Math.Max(DataGridViewVS.RowCount, MaxRowCount)

        Dim i As Integer

        ' Row i of each visible list is printed on the same line, so the lists are aligned by
        ' position and not by time.
        For i = CurrentRow To MaxRowCount - 1
            Dim RowHeight As Integer
            currentwidth = 0
            If My.Settings.ShowBarAcoustic Then
                If i <= DataGridViewA.RowCount - 1 Then
                    e.Graphics.DrawString(DataGridViewA.Rows(i).Cells(0).FormattedValue, TitleFont, Brushes.Black, currentwidth, CurrentHeight)
                    e.Graphics.DrawString(DataGridViewA.Rows(i).Cells(1).FormattedValue, TitleFont, Brushes.Black, currentwidth + DataGridViewA.Columns(0).Width, CurrentHeight)
                End If
                currentwidth += ColWidth
            End If
            If My.Settings.ShowBarSeismic Then
                If i <= DataGridViewS.RowCount - 1 Then
                    e.Graphics.DrawString(DataGridViewS.Rows(i).Cells(0).FormattedValue, TitleFont, Brushes.Black, currentwidth, CurrentHeight)
                    e.Graphics.DrawString(DataGridViewS.Rows(i).Cells(1).FormattedValue, TitleFont, Brushes.Black, currentwidth + DataGridViewS.Columns(0).Width, CurrentHeight)
                End If
                currentwidth += ColWidth
            End If
            If My.Settings.ShowBarVS Then
                If i <= DataGridViewVS.RowCount - 1 Then
                    e.Graphics.DrawString(DataGridViewVS.Rows(i).Cells(0).FormattedValue, TitleFont, Brushes.Black, currentwidth, CurrentHeight)
                    e.Graphics.DrawString(DataGridViewVS.Rows(i).Cells(1).FormattedValue, TitleFont, Brushes.Black, currentwidth + DataGridViewVS.Columns(0).Width, CurrentHeight)
                End If
            End If

            ' The row height is taken from the first row of the last visible grid that has rows.
            ' If none has rows, the loop body does not run.
            If My.Settings.ShowBarAcoustic AndAlso DataGridViewA.RowCount > 0 Then RowHeight = DataGridViewA.Rows(0).Height
            If My.Settings.ShowBarSeismic AndAlso DataGridViewS.RowCount > 0 Then RowHeight = DataGridViewS.Rows(0).Height
            If My.Settings.ShowBarVS AndAlso DataGridViewVS.RowCount > 0 Then RowHeight = DataGridViewVS.Rows(0).Height

            ' The page breaks when there is no room for this row plus one more, which keeps the
            ' footer line at Height clear, unless this row is the last.
            If CurrentHeight + (2 * RowHeight) < Height OrElse i = MaxRowCount - 1 Then
                CurrentHeight += RowHeight
            Else
                ' The page number is incremented before the footer is drawn, so the first page is
                ' labelled 1. CurrentRow is set to the row after this one, which is the first row
                ' of the next page.
                PageNumber += 1
                CurrentRow = i + 1
                ' The footer is drawn at y = Height, the bottom edge of the printable area. The
                ' waveform name sits at the left and the page number starts at x = Width.
                CurrentHeight = Height
                e.Graphics.DrawString(publicEvents.Current_Waveform, TitleFont, Brushes.Black, 0, CurrentHeight, fmt)
                currentwidth = Width
                e.Graphics.DrawString("Page: " & PageNumber, TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
                ' HasMorePages makes the print system call this handler again for the next page.
                e.HasMorePages = True
                Exit For
            End If
        Next

        ' After a loop completes, its counter stands at MaxRowCount, so this test is true only
        ' when every row has been printed. It is also true when there are no rows, because i stays
        ' 0 and MaxRowCount - 1 is -1.
        If i > MaxRowCount - 1 Then
            PageNumber += 1
            CurrentHeight = Height
            e.Graphics.DrawString(publicEvents.Current_Waveform, TitleFont, Brushes.Black, 0, CurrentHeight, fmt)
            currentwidth = Width
            e.Graphics.DrawString("Page: " & PageNumber, TitleFont, Brushes.Black, currentwidth, CurrentHeight, fmt)
            e.HasMorePages = False
            ' Resetting here lets a later preview or print start again from the first row.
            PageNumber = 0
            CurrentRow = 0
        End If
        TitleFont.Dispose()
    End Sub

    ''' <summary>
    ''' Writes a text file with a header of the range and thresholds, followed by one
    ''' comma-separated section for each visible list.
    ''' </summary>
    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        Dim s As String
        With SaveFileDialog1
            .AddExtension = True
            .Filter = "text files (*.txt)|*.txt"
            .Title = "Bargraph Data List"
            .InitialDirectory = My.Settings.DataPath
            .DefaultExt = ".txt"
            .OverwritePrompt = True
            .FileName = "Bargraph Data List"
        End With
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            s = "Bargraph Data List - " & publicEvents.Current_Waveform & vbCrLf & vbCrLf

            s = s & "Start: " & publicEvents.BarStartDateTime & vbCrLf
            s = s & "End: " & publicEvents.BarEndDateTime & vbCrLf
            ' A skip of 0 is written as one sample, and any other value, including 1, is written
            ' with its count.
            If publicEvents.BarSkipSamples = 0 Then
                s = s & "Show Peaks Every: 1 Sample" & vbCrLf
            Else
                s = s & "Show Peaks Every: " & publicEvents.BarSkipSamples & " Samples" & vbCrLf
            End If
            If My.Settings.ShowBarSeismic Or My.Settings.ShowBarVS Then
                s = s & "Show Seismic >: " & publicEvents.BarSeisThreshold & vbCrLf
            End If
            If My.Settings.ShowBarAcoustic Then
                s = s & "Show Acoustic >: " & publicEvents.BarAirThreshold & vbCrLf
            End If

            If My.Settings.ShowBarAcoustic Then
                s = s & vbCrLf & "Acoustic" & vbCrLf
                ' Header cells are separated by commas, and the last column ends the line with
                ' CRLF instead.
                For Each column As DataGridViewColumn In DataGridViewA.Columns
                    If column.Index <> DataGridViewA.ColumnCount - 1 Then
                        s = s & column.HeaderText & ","
                    Else
                        s = s & column.HeaderText & vbCrLf
                    End If
                Next

                For Each row As DataGridViewRow In DataGridViewA.Rows
                    For Each column As DataGridViewColumn In DataGridViewA.Columns
                        If column.Index <> DataGridViewA.ColumnCount - 1 Then
                            ' FormattedValue is used, so the file shows the same dates and
                            ' decimals as the grid.
                            s += row.Cells(column.Index).FormattedValue + ","
                        Else
                            s += row.Cells(column.Index).FormattedValue + vbCrLf
                        End If
                    Next
                Next
            End If

            If My.Settings.ShowBarSeismic Then
                s = s & vbCrLf & "Seismic" & vbCrLf
                For Each column As DataGridViewColumn In DataGridViewS.Columns
                    If column.Index <> DataGridViewS.ColumnCount - 1 Then
                        s = s & column.HeaderText & ","
                    Else
                        s = s & column.HeaderText & vbCrLf
                    End If
                Next

                For Each row As DataGridViewRow In DataGridViewS.Rows
                    For Each column As DataGridViewColumn In DataGridViewS.Columns
                        If column.Index <> DataGridViewS.ColumnCount - 1 Then
                            s += row.Cells(column.Index).FormattedValue + ","
                        Else
                            s += row.Cells(column.Index).FormattedValue + vbCrLf
                        End If
                    Next
                Next
            End If

            If My.Settings.ShowBarVS Then
                s = s & vbCrLf & "Vector Sum" & vbCrLf
                For Each column As DataGridViewColumn In DataGridViewVS.Columns
                    If column.Index <> DataGridViewVS.ColumnCount - 1 Then
                        s = s & column.HeaderText & ","
                    Else
                        s = s & column.HeaderText & vbCrLf
                    End If
                Next

                For Each row As DataGridViewRow In DataGridViewVS.Rows
                    For Each column As DataGridViewColumn In DataGridViewVS.Columns
                        If column.Index <> DataGridViewVS.ColumnCount - 1 Then
                            s += row.Cells(column.Index).FormattedValue + ","
                        Else
                            s += row.Cells(column.Index).FormattedValue + vbCrLf
                        End If
                    Next
                Next
            End If
            ' Passing False for append replaces any existing file; OverwritePrompt has already
            ' asked the user before this point.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, s, False)
        End If
    End Sub
End Class
