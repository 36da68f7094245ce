' Exports the ticked rows of the review grid to a new Excel workbook through COM automation, with
' a progress dialog shown while rows are written. The form is disabled and the cursor set to wait
' for the whole export, and both are restored when it finishes or is cancelled. Before each ticked
' row is written, the StopProcess flag is checked so the user can abandon the export. Columns
' named ColSelected, ColGraph and Index are skipped in both the heading row and the data rows,
' which keeps headings and values aligned from worksheet column 2.
Imports System.IO
Imports System.Drawing.Imaging
Imports Microsoft.Office.Interop
Imports Telerik.WinControls.UI
Imports Telerik.WinControls

Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ticked grid rows to a new workbook in its first sheet. Rows 1 to 3 hold the title, data
    ''' folder and sort order, row 4 the headings, and data starts at row 5.
    ''' </summary>
    Public Sub SendReviewtoExcel()
        ' Disabling the form stops edits to the grid while DoEvents lets other messages run during
        ' the export.
        Me.Enabled = False
        Dim p As Long
        Dim exapp As Excel.Application = CreateObject("Excel.Application")

        ' The new Excel instance stays hidden until every value is written, so cells are not seen
        ' filling one by one.
        exapp.Visible = False
        Dim excelworkbook As Excel.Workbook = exapp.Workbooks.Add
        Dim excelWorksheet As Excel.Worksheet = excelworkbook.Sheets(1)

        Dim q As Long
        Me.Cursor = Cursors.WaitCursor

        With ProgressDialog
            .TopMost = True
            .Show(Me)
            ' Maximum is NumberSelected, so the bar is full once each ticked row has stepped once.
            .ProgressBar1.Maximum = NumberSelected
            .ProgressBar1.Value = 0
            .Label1.Text = "Sending Selected Data in File Review List to Excel - Please Wait."
            If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") Then

            End If
        End With
        ' Lets the dialog paint before the slow COM calls begin.
        My.Application.DoEvents()

        excelWorksheet.Cells(1, 1).Value = "Selected Files"
        If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") Then

        End If
        excelWorksheet.Cells(1, 1).Font.Size = 12
        excelWorksheet.Cells(1, 1).Font.Bold = True

        excelWorksheet.Cells(2, 1).Value = My.Settings.DataPath
        excelWorksheet.Cells(2, 1).Font.Size = 12
        excelWorksheet.Cells(2, 1).Font.Bold = True


        Dim sort As String
        If DataGridView1.SortOrder = SortOrder.Ascending Then
            sort = "Ascending"
        Else
            sort = "Descending"
        End If


        ' With no sorted column the index becomes -1, which matches no case, so row 3 stays blank;
        ' column indexes 0 and 4 also leave it blank.
        Select Case If(DataGridView1.SortedColumn Is Nothing, -1, DataGridView1.SortedColumn.Index)
            Case 1
                excelWorksheet.Cells(3, 1).Value = "Sorted by File Name - " & sort
            Case 2
                excelWorksheet.Cells(3, 1).Value = "Sorted by Record Number - " & sort
            Case 3
                excelWorksheet.Cells(3, 1).Value = "Sorted by Date and Time - " & sort
            Case 5
                excelWorksheet.Cells(3, 1).Value = "Sorted by PPV - " & sort
            Case 6
                excelWorksheet.Cells(3, 1).Value = "Sorted by Acoustic - " & sort
            Case 7
                excelWorksheet.Cells(3, 1).Value = "Sorted by Radial - " & sort
            Case 8
                excelWorksheet.Cells(3, 1).Value = "Sorted by Vertical - " & sort
            Case 9
                excelWorksheet.Cells(3, 1).Value = "Sorted by Transverse - " & sort
        End Select


        If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") Then

        End If
        excelWorksheet.Cells(3, 1).Font.Size = 12
        excelWorksheet.Cells(3, 1).Font.Bold = True
        excelWorksheet.Columns(1).HorizontalAlignment = 1

        For p = 3 To DataGridView1.Columns.Count - 3
            excelWorksheet.Columns(p).HorizontalAlignment = 4
            excelWorksheet.Columns(p).Columns.AutoFit()
        Next
        excelWorksheet.Columns(DataGridView1.Columns.Count - 1).HorizontalAlignment = 1
        ' Headings start in column 2, leaving column 1 for the title rows, and q advances only for
        ' exported columns; with the three named columns skipped from a 10-column grid, headings
        ' fill columns 2 to 8.
        q = 2
        For Each col As DataGridViewColumn In Me.DataGridView1.Columns
            If col.Name <> "ColSelected" And col.Name <> "ColGraph" And col.Name <> "Index" Then
                excelWorksheet.Cells(4, q).Font.Bold = True
                ' The leading apostrophe makes Excel store the heading as text, so a heading that
                ' looks like a number or date stays as written.
                excelWorksheet.Cells(4, q).Value = "'" + col.HeaderCell.Value
                q = q + 1
            End If
        Next

        ' Counter is raised before each write, so the first ticked row lands in row 5, under the
        ' headings in row 4.
        Counter = 4
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(0).Value = 1 Then 'one is for the Selected box. This only prints data rows that are checked.
                ProgressDialog.ProgressBar1.PerformStep()
                My.Application.DoEvents()
                ' On cancel the flag is cleared so the next export starts fresh, and the workbook
                ' is closed unsaved and Excel quits, so no partial sheet stays open.
                If StopProcess = True Then
                    StopProcess = False
                    Me.Cursor = Cursors.Default
                    ProgressDialog.Close()
                    Me.Enabled = True
                    excelworkbook.Close(False)
                    exapp.Quit()
                    exapp = Nothing
                    excelworkbook = Nothing
                    excelWorksheet = Nothing
                    GC.Collect()
                    Exit Sub
                End If
                Counter = Counter + 1
                q = 2
                For Each col As DataGridViewColumn In Me.DataGridView1.Columns
                    If col.Name <> "ColSelected" And col.Name <> "ColGraph" And col.Name <> "Index" Then
                        ' Only ColDate values go through Format with "short date", giving the
                        ' system's short date pattern; other columns are copied as they are.
                        If col.Name = "ColDate" Then
                            excelWorksheet.Cells(Counter, q).Value = Format(row.Cells(col.Name).Value, "short date")

                        Else
                            excelWorksheet.Cells(Counter, q).Value = row.Cells(col.Name).Value


                        End If
                        q = q + 1
                    End If
                Next
            End If
        Next


        ' Autofit runs after all values are in so widths match the data; columns past Z keep their
        ' width.
        excelWorksheet.Range("B1", "Z1").EntireColumn.AutoFit()
        Me.Cursor = Cursors.Default
        ProgressDialog.Close()
        Me.Enabled = True
        ' Excel is shown and left running with the finished workbook, unlike the cancel path,
        ' which quits it.
        excelworkbook.Application.Visible = True

        Try
            ' Releasing the COM reference drops this process's hold on Excel while the user keeps
            ' working in it; any failure is ignored and the reference is cleared either way.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(exapp)
            exapp = Nothing
        Catch ex As Exception
            exapp = Nothing
        Finally
            'Clean up
            GC.Collect()
        End Try
    End Sub


End Class
