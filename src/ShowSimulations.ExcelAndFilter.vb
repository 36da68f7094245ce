' Exports the form's signature-analysis grid to a new Excel workbook and manages the filter panel.
' The export writes three blocks into column A in order: the heading text, a hole-layout summary
' and one line per filter range. It then writes the visible grid columns and rows below them. The
' filter grid's row order is fixed by ResetFilter, and both the export and DoDescription rely on
' it: rows 0–2 are delays and rows 3–15 are result fields. Each of those later rows is tied to one
' bit of My.Settings.ShowSimFields. ProgressDialog and publicEvents.StopProcess let the user
' follow and stop a long export.
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report in a hidden Excel instance, using r as the current worksheet row (Excel
    ''' rows and columns start at 1). Excel is shown only when every grid row was written; otherwise
    ''' the second Try quits it.
    ''' </summary>
    Private Sub ToolStripButtonExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonExcel.Click

        Dim objXL As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim wb As Workbook
        Dim ws As Worksheet
        Dim r As Integer
        Dim c As Integer
        Dim cc As Integer
        Dim TitleRowIndex As Integer
        Dim HeadingLine As String
        Dim RowIndex As Integer
        Dim SortNote As String
        Dim mychar As Char
        Try
            'get a new workbook.
            objXL = New Microsoft.Office.Interop.Excel.Application
            objXL.Visible = False
            wb = objXL.Workbooks.Add
            ws = wb.Sheets(1)
            Me.Cursor = Cursors.WaitCursor
            ProgressDialog.TopMost = True
            ProgressDialog.Show(Me)
            'Display value in the progress bar 
            ProgressDialog.ProgressBar1.Maximum = DataGridViewValues.RowCount + 2
            ProgressDialog.ProgressBar1.Value() = 0
            ProgressDialog.Label1.Text = "Sending Signature Analysis Values to Excel - Please Wait."
            ' DoEvents lets the dialog repaint and lets a stop request reach
            ' publicEvents.StopProcess while the loops run.
            My.Application.DoEvents()
            r = 1 'row number for excel cells.

            ' Each heading line goes in column A of its own row, with one blank row after the
            ' block; a heading of a single character is skipped.
            If TextBoxHeading.TextLength > 1 Then
                Dim S As String() = TextBoxHeading.Lines
                Dim i As Integer
                For i = 0 To S.GetUpperBound(0)
                    ws.Cells(r, 1).Value = S(i)
                    ws.Cells(r, 1).Font.name = My.Settings.ReportHeadingsFont.Name
                    r = r + 1
                Next
                r = r + 1
            End If

            ' The stored heading is split at any character with code 13 or lower, so "a" & vbCr &
            ' vbLf & "b" writes "a", then an empty row, then "b".
            If publicEvents.SignatureHeading(publicEvents.SimulationIndex).Length > 1 Then
                HeadingLine = ""
                For Each mychar In publicEvents.SignatureHeading(publicEvents.SimulationIndex)
                    If Asc(mychar) > 13 Then
                        HeadingLine &= mychar
                    Else ' write this string and start a new one with the next character.
                        ws.Cells(r, 1).Value = HeadingLine
                        ws.Cells(r, 1).Font.name = My.Settings.ReportHeadingsFont.Name
                        HeadingLine = ""
                        r = r + 1
                    End If
                Next
                ws.Cells(r, 1).Value = HeadingLine
                ws.Cells(r, 1).Font.name = My.Settings.ReportHeadingsFont.Name
                r = r + 1
            End If
            r = r + 1
            ' The array's upper bound plus one is the row count, e.g. bound 2 gives "3 Rows   Row
            ' 1: n Holes   ..." with every row's hole count appended into the same cell.
            If publicEvents.SignatureHolesperRow.GetUpperBound(0) > 0 Then
                ws.Cells(r, 1).value = CStr(publicEvents.SignatureHolesperRow.GetUpperBound(0) + 1) & " Rows   "
            Else
                ws.Cells(r, 1).value = CStr(publicEvents.SignatureHolesperRow.GetUpperBound(0) + 1) & " Row   "
            End If
            For RowIndex = 0 To publicEvents.SignatureHolesperRow.GetUpperBound(0)
                ws.Cells(r, 1).value += "Row " & CStr(RowIndex + 1) & ": " & CStr(publicEvents.SignatureHolesperRow(RowIndex)) & " Holes   "
            Next
            If My.Settings.SignatureDecks > 0 Then
                ws.Cells(r, 1).value += "Decks: " & CStr(My.Settings.SignatureDecks)
            End If
            r = r + 2
            ws.Cells(r, 1).value = "Filter Parameters"
            r = r + 1
            cc = 0
            ' Rows 0–2 (hole, row and deck delays) are always written as integers. Later rows are
            ' written only when their bit in ShowSimFields is set, and cc counts every later row
            ' so the bits stay aligned. For example, ShowSimFields = 5 prints Peak (bit 0) and V
            ' (bit 2) but not R (bit 1).
            For Each dRow As System.Windows.Forms.DataGridViewRow In DataGridViewFilter.Rows
                If dRow.Index <= 2 Then
                    ws.Cells(r, 1).value = dRow.Cells(0).Value & " >= '" & CInt(dRow.Cells(2).Value) & "' AND " & dRow.Cells(0).Value & " <= '" & CInt(dRow.Cells(3).Value) & "'"
                    r = r + 1
                Else
                    If (2 ^ cc) And My.Settings.ShowSimFields Then
                        ws.Cells(r, 1).value = dRow.Cells(0).Value & " >= '" & CSng(dRow.Cells(2).Value) & "' AND " & dRow.Cells(0).Value & " <= '" & CSng(dRow.Cells(3).Value) & "'"
                        r = r + 1
                    End If
                    cc = cc + 1
                End If
            Next
            r = r + 1
            SortNote = ""
            ' The note records the grid's current sort column and direction, so the sheet shows
            ' the same row order as the screen.
            If Not DataGridViewValues.SortedColumn Is Nothing Then SortNote = " [Sorted by " & DataGridViewValues.SortedColumn.HeaderText & " " & DataGridViewValues.SortOrder.ToString & "]"
            ws.Cells(r, 1).value = "Signature Analysis Values - Signature: " & My.Computer.FileSystem.GetName(publicEvents.SignaturePath(publicEvents.SimulationIndex)) & SortNote
            ProgressDialog.ProgressBar1.PerformStep()
            My.Application.DoEvents()
            r = r + 1
            cc = 0
            ' Only visible columns are exported, and cc packs them to the left so hidden columns
            ' leave no gaps.
            For c = 0 To Me.DataGridViewValues.ColumnCount - 1 'Write column headings
                If DataGridViewValues.Columns(c).Visible Then
                    ws.Cells(r, cc + 1).value = DataGridViewValues.Columns(c).HeaderText
                    ws.Cells(r, cc + 1).EntireColumn.ColumnWidth = 10
                    cc = cc + 1
                End If 'visible
            Next c
            ' Marks the heading row, so the formatting after the loop covers the headings through
            ' the last data row.
            TitleRowIndex = r
            For RowIndex = 0 To Me.DataGridViewValues.RowCount - 1
                r = r + 1 'index starts at zero. Added row numbers start at 1
                ProgressDialog.ProgressBar1.PerformStep()
                My.Application.DoEvents()
                ' Leaving the Try here skips the formatting and showing Excel. The hidden Excel
                ' is quit and released below.
                If publicEvents.StopProcess Then
                    Me.Cursor = Cursors.Default
                    ProgressDialog.Close()
                    Exit Try
                End If
                cc = 0
                For c = 0 To Me.DataGridViewValues.ColumnCount - 1 'write row contents
                    If DataGridViewValues.Columns(c).Visible Then
                        ' Each cell is written as its FormattedValue, the text as displayed in the
                        ' grid.
                        Select Case c
                            Case 4 To 8
                                ws.Cells(r, cc + 1).value = DataGridViewValues.Rows(RowIndex).Cells(c).FormattedValue
                            Case Else
                                ws.Cells(r, cc + 1).value = DataGridViewValues.Rows(RowIndex).Cells(c).FormattedValue
                        End Select
                        cc = cc + 1
                    End If 'visible
                Next c
            Next RowIndex 'row
            ' Formats columns 1 to 20 from the heading row to the last written row r.
            ws.Columns.Range(ws.Cells(TitleRowIndex, 1), ws.Cells(r, 20)).HorizontalAlignment = 3
            ws.Columns.Range(ws.Cells(TitleRowIndex, 1), ws.Cells(r, 20)).Font.Name = My.Settings.SignatureFont.Name
            ws.Columns.Range(ws.Cells(TitleRowIndex, 1), ws.Cells(r, 20)).Font.Size = My.Settings.SignatureFont.Size
            Me.Cursor = Cursors.Default
            ProgressDialog.Close()
            ' Once Excel is visible, the cleanup below leaves it running for the user and only
            ' releases the reference.
            objXL.Visible = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ProgressDialog.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Runs after a full export, a stop or an error. A still-hidden Excel is quit without save
        ' prompts, and the COM reference is released either way. If objXL is still Nothing, the
        ' Visible check throws and the Catch just clears the variable.
        Try
            If Not objXL.Visible Then
                objXL.DisplayAlerts = False
                objXL.Quit()
            End If
            Marshal.ReleaseComObject(objXL)
            objXL = Nothing
        Catch ex As Exception
            objXL = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Private Sub ToolStripButtonFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFilter.Click
        If My.Settings.SimulationResultsDisplay = 3 Then
            MsgBox("Filtering is not available for this analysis.", MsgBoxStyle.Information) ' spectrum only
        Else
            GroupBoxFilter.BackColor = Color.LightGoldenrodYellow
            GroupBoxFilter.Visible = True
            GroupBoxFilter.BringToFront()
            ' Shows the hint for the first filter row, the hole delay.
            DoDescription(0)
        End If
    End Sub
    ''' <summary>
    ''' Sets the hint for a filter row index; the indices match the order of rows added in
    ''' ResetFilter (0 Hole through 15 VSHL). Indices outside 0–15 leave the text unchanged.
    ''' </summary>
    Private Sub DoDescription(ByVal myindex As Integer)
        With TextBoxDescription
            Select Case myindex
                Case 0
                    .Text = "Enter a range of hole delay values in milliseconds."
                Case 1
                    .Text = "Enter a range of row delay values in milliseconds."
                Case 2
                    .Text = "Enter a range of deck delay values in milliseconds."
                Case 3
                    .Text = "Enter a range of peak amplitude values."
                Case 4
                    .Text = "Enter a range of peak radial amplitude values."
                Case 5
                    .Text = "Enter a range of peak vertical amplitude values."
                Case 6
                    .Text = "Enter a range of peak transverse amplitude values."
                Case 7
                    .Text = "Enter a range of peak vector sum amplitude values."
                Case 8
                    .Text = "Enter a range of radial peak FFT values."
                Case 9
                    .Text = "Enter a range of radial H/L ratio values. The default values show the current range. Higher is better."
                Case 10
                    .Text = "Enter a range of Vertical peak FFT values."
                Case 11
                    .Text = "Enter a range of vertical H/L ratio values. The default values show the current range. Higher is better."
                Case 12
                    .Text = "Enter a range of transverse peak FFT values."
                Case 13
                    .Text = "Enter a range of transverse H/L ratio values. The default values show the current range. Higher is better."
                Case 14
                    .Text = "Enter a range of combined peak FFT values. This value considers the FFT spectra of all channels."
                Case 15
                    .Text = "Enter a range of combined H/L ratio values. The default values show the current range. Higher is better."
            End Select
        End With
    End Sub
    Private Sub ButtonCloseFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseFilter.Click
        GroupBoxFilter.Visible = False
    End Sub
    Private Sub DataGridViewFilter_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewFilter.RowEnter
        ' RowEnter supplies the entered row's index, so the hint follows the user through the
        ' grid.
        DoDescription(e.RowIndex)
    End Sub

    Private Sub ButtonResetFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetFilter.Click
        ResetFilter()
    End Sub
    ''' <summary>
    ''' Rebuilds the 16 filter rows as name, description, start and end, in the fixed order that the
    ''' export's bit mapping and DoDescription use. Delay ranges take elements 0 and DataPoints of
    ''' each delay array.
    ''' </summary>
    Private Sub ResetFilter()
        Dim i As Integer
        Dim UpperLimit As Single
        DataGridViewFilter.Rows.Clear() 'This sets the start and end filter values to min an max values in the data set.
        DataGridViewFilter.Rows.Add("Hole", "The delay between holes", HoleDelays(0), HoleDelays(DataPoints))
        DataGridViewFilter.Rows.Add("Row", "The delay between rows", RowDelays(0), RowDelays(DataPoints))
        DataGridViewFilter.Rows.Add("Deck", "The delay between decks", DeckDelays(0), DeckDelays(DataPoints))
        ' UpperLimit starts at 0, so an empty array or all-negative maxima give an upper bound
        ' of 0.
        For i = 0 To WaveformMaximum.GetUpperBound(0)
            UpperLimit = Math.Max(WaveformMaximum(i), UpperLimit)
        Next
        ' Peak, R, V and T all range from 0 to the largest WaveformMaximum, formatted with
        ' UnitsFormat.
        DataGridViewFilter.Rows.Add("Peak", "The simulated peak amplitude", 0, Format(UpperLimit, My.Settings.UnitsFormat))
        DataGridViewFilter.Rows.Add("R", "The simulated peak radial amplitude", 0, Format(UpperLimit, My.Settings.UnitsFormat))
        DataGridViewFilter.Rows.Add("V", "The simulated peak vertical amplitude", 0, Format(UpperLimit, My.Settings.UnitsFormat))
        DataGridViewFilter.Rows.Add("T", "The simulated peak transverse amplitude", 0, Format(UpperLimit, My.Settings.UnitsFormat))
        ' The vector-sum bound is 1.4 times the largest single maximum, e.g. 2.0 gives 2.8.
        DataGridViewFilter.Rows.Add("VS", "The simulated peak vector sum amplitude", 0, Format(UpperLimit * 1.4, My.Settings.UnitsFormat))
        ' Frequency rows take their range from the ABWFilterStart and ABWFilterEnd settings rather
        ' than from the data.
        DataGridViewFilter.Rows.Add("RHz", "The simulated peak radial FFT frequency", My.Settings.ABWFilterStart, My.Settings.ABWFilterEnd)
        ' Resetting here makes the H/L bound come from MaxHL alone. The loop runs to
        ' WaveformMaximum's upper bound, so MaxHL needs at least that many elements.
        UpperLimit = 0
        For i = 0 To WaveformMaximum.GetUpperBound(0)
            UpperLimit = Math.Max(MaxHL(i), UpperLimit)
        Next
        ' RHL, VHL and THL all use this one MaxHL maximum as their upper bound.
        DataGridViewFilter.Rows.Add("RHL", "The radial high/low frequency ratio", 0, Format(UpperLimit, "0.00"))
        DataGridViewFilter.Rows.Add("VHz", "The simulated peak vertical FFT frequency", My.Settings.ABWFilterStart, My.Settings.ABWFilterEnd)
        DataGridViewFilter.Rows.Add("VHL", "The vertical high/low frequency ratio", 0, Format(UpperLimit, "0.00"))
        DataGridViewFilter.Rows.Add("THz", "The simulated peak transverse FFT frequency", My.Settings.ABWFilterStart, My.Settings.ABWFilterEnd)
        DataGridViewFilter.Rows.Add("THL", "The transverse high/low frequency ratio", 0, Format(UpperLimit, "0.00"))
        DataGridViewFilter.Rows.Add("VSHz", "A value for the combined FFT frequencies", My.Settings.ABWFilterStart, My.Settings.ABWFilterEnd)
        ' The combined H/L bound is 1.4 times the MaxHL maximum, e.g. 3.00 gives 4.20.
        DataGridViewFilter.Rows.Add("VSHL", "A value for the combined high/low frequency ratios", 0, Format(UpperLimit * 1.4, "0.00"))
        ' FilterString is emptied together with the rebuilt rows.
        FilterString = ""
    End Sub
End Class
