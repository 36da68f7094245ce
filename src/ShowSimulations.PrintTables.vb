' Prints the form's two signature-analysis grids as paged reports, drawing one page each time it
' is given a PrintPageEventArgs. Each routine prints a cover page while PageNumber is 0, and on
' later pages prints a title with the current sort, a header row and as many rows as fit. The
' colors version also draws a legend of six color bands and fills each cell with its own back
' color. Progress between pages lives in the form fields PageNumber, CurrentRowIndex and
' CurrentColumnIndex, while Xpoint and Ypoint act as a drawing cursor that is reset on each page.
' When the columns are wider than PrintAreaWidth, every row is printed for one set of columns, and
' then the next set starts again at row 0 with columns 1 to 3 repeated on its left.
Option Explicit On
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of the colors grid and sets e.HasMorePages. Column 0 is never printed; its
    ''' width serves as the x anchor of the first cell. Text uses Far alignment at a point, so each
    ''' string ends at Xpoint, and Xpoint then moves on by that column's width.
    ''' </summary>
    Private Sub PrintColors(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Brush As System.Drawing.SolidBrush
        Dim sf As StringFormat = New StringFormat()
        Dim ColumnLast As Integer
        Dim ColumnIndex As Integer
        Dim RowIndex As Integer
        Dim Sort As String

        sf.Alignment = StringAlignment.Far

        ' The cursor restarts at the top of each page; the x value is set again before the header
        ' row is drawn.
        Me.Xpoint = Me.DataGridViewColors.Columns(0).Width
        Me.Ypoint = 0

        ' The logo is drawn first on every page, the cover page included.
        PublicEvents.DrawLogo(e, e.Graphics, docToPrint)

        Brush = New SolidBrush(System.Drawing.Color.Black)
        ' The title and legend lines are left-aligned, starting at their x value; Far alignment is
        ' switched back on before the grid is drawn.
        sf.Alignment = StringAlignment.Near
        Sort = ""

        ' The cover prints only while PageNumber is 0. Raising it to 1 makes the next call print
        ' table pages.
        If Me.PageNumber = 0 Then
            PrintReportCover(e.Graphics, True)
            e.HasMorePages = True
            Me.PageNumber += 1
        Else
            ' SortOrder.ToString gives the enumeration name, such as Ascending or Descending.
            ' Nothing is added when no column is sorted.
            If Not Me.DataGridViewColors.SortedColumn Is Nothing Then Sort = " [Sorted by " & Me.DataGridViewColors.SortedColumn.HeaderText & " " & Me.DataGridViewColors.SortOrder.ToString & "]"
            e.Graphics.DrawString("Signature Analysis Colors - Singature: " & My.Computer.FileSystem.GetName(PublicEvents.SignaturePath(PublicEvents.SimulationIndex)) & Sort, My.Settings.SignatureFont, Brush, 0, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            ' Each legend entry is a 25-unit swatch one text line high, with its caption drawn at
            ' x 27, just to the right of the swatch.
            Brush = New SolidBrush(My.Settings.ColorBand1)
            e.Graphics.FillRectangle(Brush, 0, Me.Ypoint, 25, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            ' Bands 1 to 5 pair the amplitude and frequency settings of the same band with the H/L
            ' settings in reverse order, so band 1 uses HL5 and band 5 uses HL1.
            e.Graphics.DrawString("Peaks < " & My.Settings.ColorBand1Amp & " percent of maximum, FFT > " & My.Settings.ColorBand1Hz & " Hz, H/L Ratio > " & My.Settings.ColorBandHL5 & " percent of maximum", My.Settings.SignatureFont, Brush, 27, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(My.Settings.ColorBand2)
            e.Graphics.FillRectangle(Brush, 0, Me.Ypoint, 25, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            e.Graphics.DrawString("Peaks < " & My.Settings.ColorBand2Amp & " percent of maximum, FFT > " & My.Settings.ColorBand2Hz & " Hz, H/L Ratio > " & My.Settings.ColorBandHL4 & " percent of maximum", My.Settings.SignatureFont, Brush, 27, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(My.Settings.ColorBand3)
            e.Graphics.FillRectangle(Brush, 0, Me.Ypoint, 25, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            e.Graphics.DrawString("Peaks < " & My.Settings.ColorBand3Amp & " percent of maximum, FFT > " & My.Settings.ColorBand3Hz & " Hz, H/L Ratio > " & My.Settings.ColorBandHL3 & " percent of maximum", My.Settings.SignatureFont, Brush, 27, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(My.Settings.ColorBand4)
            e.Graphics.FillRectangle(Brush, 0, Me.Ypoint, 25, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            e.Graphics.DrawString("Peaks < " & My.Settings.ColorBand4Amp & " percent of maximum, FFT > " & My.Settings.ColorBand4Hz & " Hz, H/L Ratio > " & My.Settings.ColorBandHL2 & " percent of maximum", My.Settings.SignatureFont, Brush, 27, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(My.Settings.ColorBand5)
            e.Graphics.FillRectangle(Brush, 0, Me.Ypoint, 25, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            e.Graphics.DrawString("Peaks < " & My.Settings.ColorBand5Amp & " percent of maximum, FFT > " & My.Settings.ColorBand5Hz & " Hz, H/L Ratio > " & My.Settings.ColorBandHL1 & " percent of maximum", My.Settings.SignatureFont, Brush, 27, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(My.Settings.ColorBand6)
            e.Graphics.FillRectangle(Brush, 0, Me.Ypoint, 25, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            ' Band 6 states the opposite of band 5's thresholds, using >= and <= with the same
            ' three settings.
            e.Graphics.DrawString("Peaks >= " & My.Settings.ColorBand5Amp & " percent of maximum, FFT <= " & My.Settings.ColorBand5Hz & " Hz, H/L Ratio <= " & My.Settings.ColorBandHL1 & " percent of maximum", My.Settings.SignatureFont, Brush, 27, Me.Ypoint, sf)
            ' Two line heights leave a blank line between the legend and the column headers.
            Me.Ypoint += 2 * e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            ' This assumes every remaining column fits. The header loop below lowers it if one
            ' does not.
            ColumnLast = Me.DataGridViewColors.ColumnCount - 1
            Me.Xpoint = Me.DataGridViewColors.Columns(0).Width
            sf.Alignment = StringAlignment.Far
            ' Starting (first) column - print name
            If Not Me.CurrentColumnIndex = 1 Then
                ' On a continuation column set, the headers of columns 1 to 3 are repeated in the
                ' normal font so each row can still be identified. They are drawn whether or not
                ' those columns are visible.
                e.Graphics.DrawString(Me.DataGridViewColors.Columns(1).HeaderText, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                Me.Xpoint += Me.DataGridViewColors.Columns(1).Width
                e.Graphics.DrawString(Me.DataGridViewColors.Columns(2).HeaderText, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                Me.Xpoint += Me.DataGridViewColors.Columns(2).Width
                e.Graphics.DrawString(Me.DataGridViewColors.Columns(3).HeaderText, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                Me.Xpoint += Me.DataGridViewColors.Columns(3).Width
            End If
            ' On the first column set CurrentColumnIndex is 1, so columns 1 to 3 are printed here
            ' with bold headers like the other columns.
            For ColumnIndex = Me.CurrentColumnIndex To ColumnLast
                ' The width test counts hidden columns too. For example, with a PrintAreaWidth of
                ' 800, an Xpoint of 700 and a column 120 wide, 820 >= 800 ends the set at the
                ' previous column, and that column starts the next set.
                If Me.Xpoint + Me.DataGridViewColors.Columns(ColumnIndex).Width >= Me.PrintAreaWidth Then
                    ColumnLast = ColumnIndex - 1
                    Exit For
                Else
                    ' Hidden columns do not move Xpoint, so the visible columns print next to each
                    ' other.
                    If Me.DataGridViewColors.Columns(ColumnIndex).Visible Then
                        Using HeaderFont As New System.Drawing.Font(My.Settings.SignatureFont, FontStyle.Bold)
                            e.Graphics.DrawString(Me.DataGridViewColors.Columns(ColumnIndex).HeaderText, HeaderFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                        End Using
                        Me.Xpoint += Me.DataGridViewColors.Columns(ColumnIndex).Width
                    End If
                End If
            Next
            ' Start a new line
            Me.Ypoint += Me.DataGridViewColors.ColumnHeadersHeight
            sf.Alignment = StringAlignment.Far
            ' Print each line end document or page full
            For RowIndex = Me.CurrentRowIndex To Me.DataGridViewColors.Rows.Count - 1
                ' Every row restarts at the same x anchor, so cells line up under the headers
                ' drawn above.
                Me.Xpoint = Me.DataGridViewColors.Columns(0).Width
                If Not Me.CurrentColumnIndex = 1 Then
                    e.Graphics.DrawString(Me.DataGridViewColors.Rows(RowIndex).Cells(1).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    Me.Xpoint += Me.DataGridViewColors.Columns(1).Width
                    e.Graphics.DrawString(Me.DataGridViewColors.Rows(RowIndex).Cells(2).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    Me.Xpoint += Me.DataGridViewColors.Columns(2).Width
                    e.Graphics.DrawString(Me.DataGridViewColors.Rows(RowIndex).Cells(3).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    Me.Xpoint += Me.DataGridViewColors.Columns(3).Width
                End If
                ' Only the columns whose headers fit are printed, from CurrentColumnIndex to the
                ' ColumnLast found by the header loop.
                For ColumnIndex = Me.CurrentColumnIndex To ColumnLast
                    If Me.DataGridViewColors.Columns(ColumnIndex).Visible Then
                        ' Highlight signature amplitudes
                        Dim CellBrush As System.Drawing.SolidBrush
                        ' The fill uses the color the grid shows for this cell, so the printout
                        ' matches the screen highlighting.
                        CellBrush = New SolidBrush(Me.DataGridViewColors.Rows(RowIndex).Cells(ColumnIndex).Style.BackColor)
                        ' The box starts one column-0 width left of the text's right edge. For
                        ' example, with Xpoint at 400 and both widths at 100, the box covers 300
                        ' to 400 and the right-aligned text ends at 400.
                        e.Graphics.FillRectangle(CellBrush, Me.Xpoint - Me.DataGridViewColors.Columns(0).Width, Me.Ypoint, Me.DataGridViewColors.Columns(ColumnIndex).Width, e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height)
                        CellBrush.Dispose()
                        e.Graphics.DrawString(Me.DataGridViewColors.Rows(RowIndex).Cells(ColumnIndex).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                        Me.Xpoint += Me.DataGridViewColors.Columns(ColumnIndex).Width
                    End If
                Next

                ' Every row is taken to be as tall as row 0. Reserving two row heights leaves room
                ' for the next row and the page footer. With a height limit of 1000 and rows 20
                ' high, a row at 955 allows another (995), but a row at 975 ends the page (1015).
                If Me.Ypoint + 2 * Me.DataGridViewColors.Rows(0).Height < Me.PrintAreaHeight Then
                    Me.Ypoint += Me.DataGridViewColors.Rows(0).Height
                Else
                    ' The page number goes up before it is drawn, so the first table page is
                    ' labelled 2 and the cover counts as page 1.
                    Me.PageNumber += 1
                    Me.Ypoint = Me.PrintAreaHeight
                    Me.Xpoint = Me.PrintAreaWidth
                    e.Graphics.DrawString("Page: " & Me.PageNumber, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    e.HasMorePages = True
                    Exit For
                End If
            Next
            ' In Visual Basic, a For loop that runs to its end leaves RowIndex one past the last
            ' row, while Exit For leaves it on the row that filled the page. An empty grid also
            ' takes this branch, because RowIndex stays 0, which is greater than -1.
            If RowIndex > Me.DataGridViewColors.Rows.Count - 1 Then
                Me.PageNumber += 1
                Me.Ypoint = Me.PrintAreaHeight
                Me.Xpoint = Me.PrintAreaWidth
                e.Graphics.DrawString("Page: " & Me.PageNumber, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                ' ColumnLast is below CurrentColumnIndex only when not even the first column of this
                ' set fit the width. Stopping then keeps the job from repeating the same page with
                ' no new columns.
                If (ColumnLast >= Me.CurrentColumnIndex) And (Not ColumnLast = Me.DataGridViewColors.ColumnCount - 1) Then
                    ' The next column set begins on a new page at row 0, starting with the first
                    ' column that did not fit.
                    e.HasMorePages = True
                    Me.CurrentColumnIndex = ColumnLast + 1
                    Me.CurrentRowIndex = 0
                Else
                    e.HasMorePages = False
                    Me.CurrentRowIndex = 0
                    Me.CurrentColumnIndex = 1
                End If
            ElseIf RowIndex = Me.DataGridViewColors.Rows.Count - 1 Then
                ' The page filled exactly on the last row. That row was printed and the footer was
                ' drawn in the loop, so only the next column set is decided here.
                If (ColumnLast < Me.CurrentColumnIndex) Or (ColumnLast = Me.DataGridViewColors.ColumnCount - 1) Then
                    e.HasMorePages = False
                    Me.CurrentRowIndex = 0
                    Me.CurrentColumnIndex = 1
                Else
                    e.HasMorePages = True
                    Me.CurrentColumnIndex = ColumnLast + 1
                    Me.CurrentRowIndex = 0
                End If
            Else
                ' Rows remain for this column set. HasMorePages was already set to True in the
                ' loop, and the next page resumes at the row after the one just printed.
                Me.CurrentRowIndex = RowIndex + 1
            End If
        End If
        Brush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws one page of the values grid, using the same cover, column-set and row paging as
    ''' PrintColors, but with no legend and no cell fills.
    ''' </summary>
    Private Sub PrintValues(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Brush As System.Drawing.SolidBrush
        Dim ColumnLast As Integer
        Dim ColumnIndex As Integer
        Dim RowIndex As Integer
        Dim Sort As String
        Dim sf As StringFormat = New StringFormat()

        sf.Alignment = StringAlignment.Far

        Me.Xpoint = Me.DataGridViewValues.Columns(0).Width
        Me.Ypoint = 0

        PublicEvents.DrawLogo(e, e.Graphics, docToPrint)

        Brush = New SolidBrush(System.Drawing.Color.Black)
        Sort = ""

        ' The cover prints only while PageNumber is 0. Raising it to 1 makes the next call print
        ' table pages.
        If Me.PageNumber = 0 Then
            PrintReportCover(e.Graphics, True)
            e.HasMorePages = True
            Me.PageNumber += 1
        Else
            ' Only the title is left-aligned; the grid cells are right-aligned at the cursor.
            sf.Alignment = StringAlignment.Near
            If Not Me.DataGridViewValues.SortedColumn Is Nothing Then Sort = " [Sorted by " & Me.DataGridViewValues.SortedColumn.HeaderText & " " & Me.DataGridViewValues.SortOrder.ToString & "]"
            e.Graphics.DrawString("Signature Analysis Values - Signature: " & My.Computer.FileSystem.GetName(PublicEvents.SignaturePath(PublicEvents.SimulationIndex)) & Sort, My.Settings.SignatureFont, Brush, 0, Me.Ypoint, sf)
            Me.Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height

            Brush.Dispose()
            Brush = New SolidBrush(System.Drawing.Color.Black)
            ' This assumes every remaining column fits. The header loop lowers it at the first
            ' column that would reach PrintAreaWidth.
            ColumnLast = Me.DataGridViewValues.ColumnCount - 1
            Me.Xpoint = Me.DataGridViewValues.Columns(0).Width
            sf.Alignment = StringAlignment.Far
            ' Starting (first) column - print name
            If Not Me.CurrentColumnIndex = 1 Then
                e.Graphics.DrawString(Me.DataGridViewValues.Columns(1).HeaderText, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                Me.Xpoint += Me.DataGridViewValues.Columns(1).Width
                e.Graphics.DrawString(Me.DataGridViewValues.Columns(2).HeaderText, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                Me.Xpoint += Me.DataGridViewValues.Columns(2).Width
                e.Graphics.DrawString(Me.DataGridViewValues.Columns(3).HeaderText, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                Me.Xpoint += Me.DataGridViewValues.Columns(3).Width
            End If
            ' Hidden columns are still checked for width but do not move Xpoint.
            For ColumnIndex = Me.CurrentColumnIndex To ColumnLast
                If Me.Xpoint + Me.DataGridViewValues.Columns(ColumnIndex).Width >= Me.PrintAreaWidth Then
                    ColumnLast = ColumnIndex - 1
                    Exit For
                Else
                    If Me.DataGridViewValues.Columns(ColumnIndex).Visible Then
                        Using HeaderFont As New System.Drawing.Font(My.Settings.SignatureFont, FontStyle.Bold)
                            e.Graphics.DrawString(Me.DataGridViewValues.Columns(ColumnIndex).HeaderText, HeaderFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                        End Using
                        Me.Xpoint += Me.DataGridViewValues.Columns(ColumnIndex).Width
                    End If
                End If
            Next
            ' Start a new line
            Me.Ypoint += Me.DataGridViewValues.ColumnHeadersHeight
            sf.Alignment = StringAlignment.Far
            ' Print each line end document or page full
            For RowIndex = Me.CurrentRowIndex To Me.DataGridViewValues.Rows.Count - 1
                Me.Xpoint = Me.DataGridViewValues.Columns(0).Width
                If Not Me.CurrentColumnIndex = 1 Then
                    e.Graphics.DrawString(Me.DataGridViewValues.Rows(RowIndex).Cells(1).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    Me.Xpoint += Me.DataGridViewValues.Columns(1).Width
                    e.Graphics.DrawString(Me.DataGridViewValues.Rows(RowIndex).Cells(2).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    Me.Xpoint += Me.DataGridViewValues.Columns(2).Width
                    e.Graphics.DrawString(Me.DataGridViewValues.Rows(RowIndex).Cells(3).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    Me.Xpoint += Me.DataGridViewValues.Columns(3).Width
                End If
                For ColumnIndex = Me.CurrentColumnIndex To ColumnLast
                    If Me.DataGridViewValues.Columns(ColumnIndex).Visible Then
                        ' Cells are drawn as formatted text only, with no background fill.
                        e.Graphics.DrawString(Me.DataGridViewValues.Rows(RowIndex).Cells(ColumnIndex).FormattedValue, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                        Me.Xpoint += Me.DataGridViewValues.Columns(ColumnIndex).Width
                    End If
                Next

                ' As in the colors report, every row is taken to be as tall as row 0, and two row
                ' heights leave room for the next row and the footer.
                If Me.Ypoint + 2 * Me.DataGridViewValues.Rows(0).Height < Me.PrintAreaHeight Then
                    Me.Ypoint += Me.DataGridViewValues.Rows(0).Height
                Else
                    Me.Ypoint = Me.PrintAreaHeight
                    Me.Xpoint = Me.PrintAreaWidth
                    ' Here the footer shows PageNumber before it is raised at the end of the page,
                    ' so the first table page is labelled 1.
                    e.Graphics.DrawString("Page: " & Me.PageNumber, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                    e.HasMorePages = True
                    Exit For
                End If
            Next
            ' This branch is reached when the loop ran past the last row, or when there were no
            ' rows from CurrentRowIndex onward.
            If RowIndex > Me.DataGridViewValues.Rows.Count - 1 Then
                Me.Ypoint = Me.PrintAreaHeight
                Me.Xpoint = Me.PrintAreaWidth
                e.Graphics.DrawString("Page: " & Me.PageNumber, My.Settings.SignatureFont, Brush, Me.Xpoint, Me.Ypoint, sf)
                ' ColumnLast is below CurrentColumnIndex only when the first column of this set did
                ' not fit. Stopping avoids endless pages with no new columns.
                If (ColumnLast >= Me.CurrentColumnIndex) And (Not ColumnLast = Me.DataGridViewValues.ColumnCount - 1) Then
                    e.HasMorePages = True
                    Me.CurrentColumnIndex = ColumnLast + 1
                    Me.CurrentRowIndex = 0
                Else
                    e.HasMorePages = False
                    Me.CurrentRowIndex = 0
                    Me.CurrentColumnIndex = 1
                End If
            ElseIf RowIndex = Me.DataGridViewValues.Rows.Count - 1 Then
                ' The page filled on the last row, so that row is done. The page ends the job
                ' unless another column set remains.
                If (ColumnLast < Me.CurrentColumnIndex) Or (ColumnLast = Me.DataGridViewValues.ColumnCount - 1) Then
                    e.HasMorePages = False
                    Me.CurrentRowIndex = 0
                    Me.CurrentColumnIndex = 1
                Else
                    e.HasMorePages = True
                    Me.CurrentColumnIndex = ColumnLast + 1
                    Me.CurrentRowIndex = 0
                End If
            Else
                ' The next page continues this column set at the first row that was not printed.
                Me.CurrentRowIndex = RowIndex + 1
            End If
            ' The page count goes up once for every table page, whichever branch ended the page.
            Me.PageNumber += 1
        End If
        Brush.Dispose()
    End Sub
End Class
