' Shows the positive entries of the CurvesAnalysis and CurvesAmplitude arrays in three grids
' (Radial, Vertical, Transverse). It can print or preview them as pages of three side-by-side
' column bands, and save them as a comma-separated text file. Load fills and sorts the grids, and
' the printing and saving code read the grids, not the arrays, so both use the sorted, formatted
' values. PageNumber and CurrentRow carry state from one PrintPage event to the next, so each
' print or preview must zero them before the document is handed to its dialog.
Imports System.Drawing.Printing

Public Class CurvesDataList

    ''' <summary>
    ''' WithEvents routes this document's PrintPage event to pdoc_PrintPage; the one instance serves
    ''' both printing and preview, so the page settings made in Load apply to both.
    ''' </summary>
    Private WithEvents docToPrint As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Pages finished so far in the current job; it is incremented before each footer is drawn, so
    ''' the first page shows 1.
    ''' </summary>
    Private PageNumber As Integer
    ''' <summary>
    ''' Index of the first row to draw on the next page; one index is shared by all three grids
    ''' because each printed line holds row i of every grid.
    ''' </summary>
    Private CurrentRow As Integer

    Private Sub CurvesDataList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        '
        docToPrint.OriginAtMargins = True
        ' The default instance is opened again for each list, so the title is set whole, not appended to.
        Me.Text = "Curves Data List - " & Current_Waveform
        ' With OriginAtMargins set, drawing coordinate 0,0 is the top-left margin corner; margins
        ' are in hundredths of an inch, here 1 inch at each side, 1.5 at the top and 0.5 at the
        ' bottom.
        With docToPrint.DefaultPageSettings
            .Margins.Left = 100
            .Margins.Right = 100
            .Margins.Bottom = 50
            .Margins.Top = 150
        End With
        '
        'Grid formatting
        '
        DataGridViewR.Columns(1).DefaultCellStyle.Format = My.Settings.UnitsFormat
        ' Column 1 of each grid holds amplitudes; the UnitsFormat setting applied here is what
        ' FormattedValue returns when the grids are later printed or saved.
        DataGridViewV.Columns(1).DefaultCellStyle.Format = My.Settings.UnitsFormat
        DataGridViewT.Columns(1).DefaultCellStyle.Format = My.Settings.UnitsFormat
        'populate data grids; clearing first means they hold only the rows of this load
        DataGridViewR.Rows.Clear()
        DataGridViewV.Rows.Clear()
        DataGridViewT.Rows.Clear()
        ' The second index runs from 1 to the upper bound of CurvesAmplitude, so CurvesAnalysis
        ' must be at least that large. First-index rows 1, 2 and 3 feed the R, V and T grids, and
        ' entries with an analysis value of zero or less are left out. For example,
        ' CurvesAnalysis(2,5) = 0 adds nothing to the vertical grid, so the three grids can end up
        ' with different row counts.
        For I = 1 To UBound(CurvesAmplitude, 2)
            If CurvesAnalysis(1, I) > 0 Then
                DataGridViewR.Rows.Add(CurvesAnalysis(1, I), CurvesAmplitude(1, I))
            End If
            If CurvesAnalysis(2, I) > 0 Then
                DataGridViewV.Rows.Add(CurvesAnalysis(2, I), CurvesAmplitude(2, I))
            End If
            If CurvesAnalysis(3, I) > 0 Then
                DataGridViewT.Rows.Add(CurvesAnalysis(3, I), CurvesAmplitude(3, I))
            End If
        Next
        ' Sorting on column 0 orders rows by analysis value rather than array position, and
        ' printing and saving both follow this order.
        DataGridViewR.Sort(DataGridViewR.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridViewV.Sort(DataGridViewV.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridViewT.Sort(DataGridViewT.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim i, j, m As Integer
        Dim sizeF As SizeF
        Dim FontToUse As Font

        Dim XToPrint, YToPrint, PageHight, PageWidth, HalfPageWidth As Integer

        ' PaperSize is given in portrait terms, so landscape swaps it. For example, 850 by 1100
        ' gives a 650 by 900 printable area in portrait and 900 by 650 in landscape.
        With docToPrint.DefaultPageSettings
            If Not .Landscape Then
                PageHight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                HalfPageWidth = PageWidth / 2
            Else
                PageWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                PageHight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                HalfPageWidth = PageWidth / 2
            End If
        End With

        ' The page splits into three equal bands; with PageWidth 650, the Vertical band starts at
        ' 217 and the Transverse band at 433 after rounding to Integer.
        Dim XOffsetV As Integer = PageWidth / 3
        Dim XOffsetT As Integer = 2 * PageWidth / 3

        '
        DrawLogo(e, e.Graphics, docToPrint)
        'Page Number
        Dim _sf As New StringFormat
        _sf.Alignment = StringAlignment.Center
        '
        'main title
        '
        FontToUse = New Font("Arial", 12, FontStyle.Bold)
        ' Center alignment makes HalfPageWidth the midpoint of the title. After the title, y moves
        ' down two heights of a measured "A".
        YToPrint = 0
        XToPrint = HalfPageWidth
        e.Graphics.DrawString("Curves Analysis Data List - " + My.Computer.FileSystem.GetName(Current_Waveform), FontToUse, Brushes.Black, XToPrint, YToPrint, _sf)
        sizeF = e.Graphics.MeasureString("A", FontToUse)
        YToPrint += 2 * sizeF.Height
        FontToUse.Dispose()
        FontToUse = New Font("Arial", 8, FontStyle.Bold)
        e.Graphics.DrawString("Radial", FontToUse, Brushes.Black, 0, YToPrint)
        e.Graphics.DrawString("Vertical", FontToUse, Brushes.Black, XOffsetV, YToPrint)
        e.Graphics.DrawString("Transverse", FontToUse, Brushes.Black, XOffsetT, YToPrint)

        'Print Column Headers
        sizeF = e.Graphics.MeasureString("A", FontToUse)
        YToPrint += sizeF.Height
        XToPrint = 0
        ' Header positions advance by each grid column's on-screen width, so the printed layout
        ' follows the widths of the grids on screen.
        For Each ColHeader As DataGridViewColumn In DataGridViewR.Columns
            e.Graphics.DrawString(ColHeader.HeaderText, FontToUse, Brushes.Black, XToPrint, YToPrint)
            XToPrint += ColHeader.Width
        Next
        XToPrint = XOffsetV
        For Each ColHeader As DataGridViewColumn In DataGridViewV.Columns
            e.Graphics.DrawString(ColHeader.HeaderText, FontToUse, Brushes.Black, XToPrint, YToPrint)
            XToPrint += ColHeader.Width
        Next
        XToPrint = XOffsetT
        For Each ColHeader As DataGridViewColumn In DataGridViewT.Columns
            e.Graphics.DrawString(ColHeader.HeaderText, FontToUse, Brushes.Black, XToPrint, YToPrint)
            XToPrint += ColHeader.Width
        Next
        YToPrint += DataGridViewR.ColumnHeadersHeight
        'Print Data
        m = Math.Max(DataGridViewR.RowCount, DataGridViewV.RowCount)
        m = Math.Max(m, DataGridViewT.RowCount)

        FontToUse.Dispose()
        FontToUse = New Font("Arial", 8, FontStyle.Regular)
        ' Only the footer passes _sf, so Far alignment makes the page number end at PageWidth, the
        ' right margin; data cells stay left-aligned.
        _sf.Alignment = StringAlignment.Far

        ' Starts at the row saved by the previous page, or at 0 for the first page.
        For i = CurrentRow To m - 1
            If i <= DataGridViewR.RowCount - 1 Then
                XToPrint = 0
                For j = 0 To 1
                    e.Graphics.DrawString(DataGridViewR.Rows.Item(i).Cells(j).FormattedValue, FontToUse, Brushes.Black, _
                                          XToPrint, YToPrint)
                    XToPrint += DataGridViewR.Columns.Item(j).Width
                Next
            End If
            If i <= DataGridViewV.RowCount - 1 Then
                XToPrint = XOffsetV
                For j = 0 To 1
                    e.Graphics.DrawString(DataGridViewV.Rows.Item(i).Cells(j).FormattedValue, FontToUse, Brushes.Black, _
                                          XToPrint, YToPrint)
                    XToPrint += DataGridViewV.Columns.Item(j).Width
                Next
            End If
            If i <= DataGridViewT.RowCount - 1 Then
                XToPrint = XOffsetT
                For j = 0 To 1
                    e.Graphics.DrawString(DataGridViewT.Rows.Item(i).Cells(j).FormattedValue, FontToUse, Brushes.Black, _
                                          XToPrint, YToPrint)
                    XToPrint += DataGridViewT.Columns.Item(j).Width
                Next
            End If

            ' Row i has already been drawn, so printing resumes at i + 1 on the next page. Unless
            ' row i is the last, a new page starts when two more row heights no longer fit above PageHight.
            If i < m - 1 AndAlso Not YToPrint + 2 * DataGridViewR.Rows.Item(0).Height < PageHight Then
                ' no room left: save this row and end page
                PageNumber = PageNumber + 1
                ' For example, if rows 0 to 39 fit, CurrentRow becomes 40 and the next PrintPage
                ' event begins there.
                CurrentRow = i + 1
                YToPrint = PageHight
                XToPrint = PageWidth
                ' The footer sits at PageHight, the bottom edge of the printable area.
                e.Graphics.DrawString("Page: " & PageNumber, FontToUse, Brushes.Black, XToPrint, YToPrint, _sf)
                e.HasMorePages = True
                Exit For
            End If
            YToPrint += DataGridViewR.Rows.Item(0).Height
        Next
        ' A loop that runs to the end leaves i at m, while Exit For leaves it at most m - 1, so
        ' this test marks the final page. With no rows, m is 0, the loop body never runs, i is 0
        ' and a single page with only the headers is finished.
        If i > m - 1 Then
            PageNumber = PageNumber + 1
            YToPrint = PageHight
            XToPrint = PageWidth
            e.Graphics.DrawString("Page: " & PageNumber, FontToUse, Brushes.Black, XToPrint, YToPrint, _sf)
            e.HasMorePages = False
            ' Zeroing here means a second pass over the same document, such as printing from the
            ' preview window, starts again at page 1, row 0.
            PageNumber = 0
            CurrentRow = 0
        End If
        FontToUse.Dispose()
        _sf.Dispose()
    End Sub


    Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        Dim result As DialogResult
        ' Print file data.
        PageNumber = 0
        CurrentRow = 0
        PrintDialog1.Document = docToPrint
        result = PrintDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            ' StandardPrintController replaces the default controller, so no printing-status
            ' dialog appears while the pages are sent.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
    End Sub

    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        PageNumber = 0
        CurrentRow = 0
        ' Any exception raised while the preview is shown or rendered appears as a message box
        ' instead of propagating out of the click handler.
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = Windows.Forms.FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub ToolStripButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        Dim s As String
        With SaveFileDialog1
            .AddExtension = True
            .Filter = "Text Files (*.txt)|*.txt"
            .Title = "Curves Data List"
            .InitialDirectory = My.Settings.DataPath
            .DefaultExt = ".txt"
            .OverwritePrompt = True
            .FileName = "Curves Data List"
        End With
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The saved title carries the full Current_Waveform, while the printed title shows
            ' only its file-name part.
            s = "Curves Analysis Data List - " + Current_Waveform + vbCrLf + vbCrLf
            ' write header
            s &= "Radial" & vbCrLf
            ' Header texts are joined with commas, and the last column ends the line with CRLF
            ' instead.
            For Each Column As DataGridViewColumn In DataGridViewR.Columns
                If Not Column.Index = DataGridViewR.ColumnCount - 1 Then
                    s = s & Column.HeaderText + ","
                Else
                    s = s & Column.HeaderText + vbCrLf
                End If
            Next
            ' now write data
            For Each row As DataGridViewRow In DataGridViewR.Rows
                ' Each grid row becomes one line of FormattedValue strings, so amplitudes keep the
                ' UnitsFormat; values are written as they are, without quoting.
                For Each Column As DataGridViewColumn In DataGridViewR.Columns
                    If Not Column.Index = DataGridViewR.ColumnCount - 1 Then
                        s += row.Cells(Column.Index).FormattedValue + ","
                    Else
                        s += row.Cells(Column.Index).FormattedValue + vbCrLf
                    End If
                Next
            Next
            ' Each section begins after a blank line with its label, followed by its own header
            ' line and rows, in the same Radial, Vertical, Transverse order as the printout.
            s &= vbCrLf & "Vertical" & vbCrLf
            For Each Column As DataGridViewColumn In DataGridViewV.Columns
                If Not Column.Index = DataGridViewV.ColumnCount - 1 Then
                    s = s & Column.HeaderText + ","
                Else
                    s = s & Column.HeaderText + vbCrLf
                End If
            Next
            ' now write data
            For Each row As DataGridViewRow In DataGridViewV.Rows
                For Each Column As DataGridViewColumn In DataGridViewV.Columns
                    If Not Column.Index = DataGridViewV.ColumnCount - 1 Then
                        s += row.Cells(Column.Index).FormattedValue + ","
                    Else
                        s += row.Cells(Column.Index).FormattedValue + vbCrLf
                    End If
                Next
            Next
            s &= vbCrLf & "Transverse" & vbCrLf
            For Each Column As DataGridViewColumn In DataGridViewT.Columns
                If Not Column.Index = DataGridViewT.ColumnCount - 1 Then
                    s = s & Column.HeaderText + ","
                Else
                    s = s & Column.HeaderText + vbCrLf
                End If
            Next
            ' now write data
            For Each row As DataGridViewRow In DataGridViewT.Rows
                For Each Column As DataGridViewColumn In DataGridViewT.Columns
                    If Not Column.Index = DataGridViewT.ColumnCount - 1 Then
                        s += row.Cells(Column.Index).FormattedValue + ","
                    Else
                        s += row.Cells(Column.Index).FormattedValue + vbCrLf
                    End If
                Next
            Next
            ' Passing False replaces any existing file; the dialog's OverwritePrompt has already
            ' asked the user to confirm.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, s, False)
        End If
    End Sub

End Class
