' Fills one of three result grids for the current simulation and keeps the grids in step with the
' user's filter, field choices and sorting. Each display routine filters its binding source to
' rows whose Signature matches SimulationIndex and adds any FilterString built from the filter
' grid. It then shows only the columns whose bits are set in My.Settings.ShowSimFields and applies
' number formats and widths. The Apply button rebuilds FilterString and picks the routine from
' My.Settings.SimulationResultsDisplay; the values and colours grids share ValuesBindingSource.
' ColouringRows blocks the filter and options buttons while GetColors pumps messages during its
' row loop.
Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only while GetColors colours rows. That loop calls DoEvents, so clicks can arrive
    ''' mid-loop, and the Apply and options handlers return at once while this is set so they cannot
    ''' refilter or rebind the grid under the loop.
    ''' </summary>
    Private ColouringRows As Boolean

#Region "Display"

    ' Purpose:  Select what is to be displayed from what is available
    Private Sub GetValues()
        Dim y As Integer
        ' The whole filter is rebuilt on each call, so an earlier FilterString never piles up;
        ' SimulationIndex is wrapped in single quotes as a string literal.
        ValuesBindingSource.Filter = "Signature = '" & SimulationIndex & "'"
        ' An empty FilterString leaves only the simulation match, so every row of the current
        ' simulation is shown.
        If FilterString.Length > 0 Then
            ValuesBindingSource.Filter += " and " & FilterString
        End If
        DataGridViewValues.DataSource = ValuesBindingSource
        DataGridViewValues.Columns(0).Visible = False ' Hide the Signature column
        ' Bit y of ShowSimFields controls column y + 5, covering columns 5 to 17. For example, a
        ' setting of 5 has bits 0 and 2 set, so columns 5 and 7 are shown and the other eleven
        ' hidden. Any nonzero result of the And counts as True.
        For y = 0 To 12
            If My.Settings.ShowSimFields And 2 ^ y Then ' Columns shown depends on the Fields (Show Fields) set in Tools
                DataGridViewValues.Columns(y + 5).Visible = True
            Else
                DataGridViewValues.Columns(y + 5).Visible = False
            End If
        Next
        ' Columns 5 to 9 follow the user's units format and 10 to 17 use two decimals; these
        ' ranges must match the column layout of the bound table.
        For y = 5 To 9 ' Example 3 decimal places
            DataGridViewValues.Columns(y).DefaultCellStyle.Format = My.Settings.UnitsFormat
        Next
        For y = 10 To 17 ' Example 2 decimal places
            DataGridViewValues.Columns(y).DefaultCellStyle.Format = "0.00"
        Next
        ' NotSet drops any per-column autosize so the fixed 55 pixel width holds.
        For Each column As DataGridViewColumn In DataGridViewValues.Columns ' Set up column widths
            column.Width = 55
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        Next
        DataGridViewValues.Refresh()
        DataGridViewValues.Visible = True
        DataGridViewValues.BringToFront()
    End Sub

    ' Purpose:  Select what is to be displayed from what is available
    Private Sub GetGraphs()
        Dim y As Integer

        Me.Cursor = Cursors.WaitCursor
        GraphsBindingSource.Filter = "Signature = '" & SimulationIndex & "'"
        If FilterString.Length > 0 Then
            GraphsBindingSource.Filter += " and " & FilterString
        End If
        DataGridViewGraphs.DataSource = GraphsBindingSource
        DataGridViewGraphs.Columns(0).Visible = False ' hide the Signature column
        ' Here the thirteen field bits map onto columns 5 to 23, some bits covering one column and
        ' some a pair. Bits 1 to 3 give 6/7, 8/9 and 10/11, bit 5 gives 13/15, bit 7 gives 16/18
        ' and bit 9 gives 19/21. Bits 0, 4, 6, 8, 10, 11 and 12 give the single columns 5, 12, 14,
        ' 17, 20, 22 and 23. For example, bit 7 gives 2 * 7 + 2 = 16 and 2 * 7 + 4 = 18.
        For y = 0 To 12
            If My.Settings.ShowSimFields And 2 ^ y Then ' Columns shown depends on the Fields (Show Fields) set in Tools
                Select Case y
                    Case 0
                        DataGridViewGraphs.Columns(y + 5).Visible = True
                    Case 1 To 3
                        DataGridViewGraphs.Columns(2 * (y - 1) + 6).Visible = True
                        DataGridViewGraphs.Columns(2 * (y - 1) + 7).Visible = True
                    Case 4
                        DataGridViewGraphs.Columns(y + 8).Visible = True
                    Case 5
                        DataGridViewGraphs.Columns(2 * (y - 1) + 5).Visible = True
                        DataGridViewGraphs.Columns(2 * (y - 1) + 7).Visible = True
                    Case 6
                        DataGridViewGraphs.Columns(y + 8).Visible = True
                    Case 7
                        DataGridViewGraphs.Columns(2 * y + 2).Visible = True
                        DataGridViewGraphs.Columns(2 * y + 4).Visible = True
                    Case 8
                        DataGridViewGraphs.Columns(y + 9).Visible = True
                    Case 9
                        DataGridViewGraphs.Columns(2 * y + 1).Visible = True
                        DataGridViewGraphs.Columns(2 * y + 3).Visible = True
                    Case 10
                        DataGridViewGraphs.Columns(y + 10).Visible = True
                    Case 11, 12
                        DataGridViewGraphs.Columns(y + 11).Visible = True
                End Select
            Else
                ' Mirrors the cases above exactly, so a cleared bit hides the same columns a set
                ' bit shows; any change to the mapping must be made in both.
                Select Case y
                    Case 0
                        DataGridViewGraphs.Columns(y + 5).Visible = False
                    Case 1 To 3
                        DataGridViewGraphs.Columns(2 * (y - 1) + 6).Visible = False
                        DataGridViewGraphs.Columns(2 * (y - 1) + 7).Visible = False
                    Case 4
                        DataGridViewGraphs.Columns(y + 8).Visible = False
                    Case 5
                        DataGridViewGraphs.Columns(2 * (y - 1) + 5).Visible = False
                        DataGridViewGraphs.Columns(2 * (y - 1) + 7).Visible = False
                    Case 6
                        DataGridViewGraphs.Columns(y + 8).Visible = False
                    Case 7
                        DataGridViewGraphs.Columns(2 * y + 2).Visible = False
                        DataGridViewGraphs.Columns(2 * y + 4).Visible = False
                    Case 8
                        DataGridViewGraphs.Columns(y + 9).Visible = False
                    Case 9
                        DataGridViewGraphs.Columns(2 * y + 1).Visible = False
                        DataGridViewGraphs.Columns(2 * y + 3).Visible = False
                    Case 10
                        DataGridViewGraphs.Columns(y + 10).Visible = False
                    Case 11, 12
                        DataGridViewGraphs.Columns(y + 11).Visible = False
                End Select
            End If
        Next
        ' Only one column of each pair gets a number format: 5, 6, 8, 10 and 12 use the units
        ' format, and 13, 14, 16, 17, 19, 20, 22 and 23 use two decimals. The companion columns 7,
        ' 9, 11, 15, 18 and 21 keep their default display.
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
        For Each column As DataGridViewColumn In DataGridViewGraphs.Columns
            ' Offsets 0, 2, 4, 8, 11 and 14 from 7 are exactly the companion columns 7, 9, 11, 15,
            ' 18 and 21, which size to their content; every other column gets the fixed 55 pixel
            ' width.
            Select Case column.Index - 7
                Case 0, 2, 4, 8, 11, 14
                    column.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Case Else
                    column.Width = 55
                    column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            End Select
        Next
        DataGridViewGraphs.Refresh()
        DataGridViewGraphs.Visible = True
        DataGridViewGraphs.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

    ' Purpose:  Select what is to be displayed from what is available
    Private Sub GetColors()
        Dim x As Integer
        Dim y As Integer

        ' Kept hidden while the columns are rebuilt and every cell is coloured, then shown at the
        ' end.
        DataGridViewColors.Visible = False
        ' This is the same binding source as the values grid, so this filter also applies there.
        ValuesBindingSource.Filter = "Signature = '" & SimulationIndex & "'"
        If FilterString.Length > 0 Then
            ValuesBindingSource.Filter += " and " & FilterString
        End If
        DataGridViewColors.DataSource = ValuesBindingSource
        DataGridViewColors.Columns(0).Visible = False ' Hide the Signature column
        For y = 0 To 12
            If My.Settings.ShowSimFields And 2 ^ y Then ' Columns shown depends on the Fields (Show Fields) set in Tools
                DataGridViewColors.Columns(y + 5).Visible = True
            Else
                DataGridViewColors.Columns(y + 5).Visible = False
            End If
        Next
        For y = 5 To 9 ' Example 3 decimal places
            DataGridViewColors.Columns(y).DefaultCellStyle.Format = My.Settings.UnitsFormat
        Next
        For y = 10 To 17 ' Example 2 decimal places
            DataGridViewColors.Columns(y).DefaultCellStyle.Format = "0.00"
        Next
        For Each column As DataGridViewColumn In DataGridViewColors.Columns ' Set up column widths
            column.Width = 55
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        Next
        ' Counter starts at -1 and is raised before use, so it runs 0, 1, 2 in step with x as the
        ' row index for each pass.
        Counter = -1
        ColouringRows = True
        ' Finally clears ColouringRows even if a colour lookup throws, so the buttons guarded by
        ' it are not left blocked.
        Try
        For x = 0 To ValuesBindingSource.Count - 1
            ' Lets the form repaint and take input during a long colouring pass; this is why
            ' ColouringRows is needed.
            My.Application.DoEvents()
            Counter += 1
            ' Columns 5 to 9 are coloured by GetColor, even columns 10 to 16 by GetHzColor and odd
            ' columns 11 to 17 by GetHLColor, each from the cell's own value.
            For y = 5 To 9 ' assign colors to maximum columns
                DataGridViewColors.Rows(Counter).Cells(y).Style.BackColor = GetColor(DataGridViewColors.Rows(Counter).Cells(y).Value)
            Next
            For y = 10 To 16 Step 2 ' assign colors to Hz columns
                DataGridViewColors.Rows(Counter).Cells(y).Style.BackColor = GetHzColor(DataGridViewColors.Rows(Counter).Cells(y).Value)
            Next
            For y = 11 To 17 Step 2 ' assign colors to HL columns
                DataGridViewColors.Rows(Counter).Cells(y).Style.BackColor = GetHLColor(DataGridViewColors.Rows(Counter).Cells(y).Value)
            Next
        Next
        Finally
            ColouringRows = False
        End Try
        DataGridViewColors.Refresh()
        DataGridViewColors.Visible = True
        DataGridViewColors.BringToFront()
    End Sub

#End Region

#Region "Filter"

    ' Purpose: Handle the Apply button being pressed.
    Private Sub ButtonApplyFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApplyFilter.Click
        If ColouringRows Then Exit Sub
        ' Cleared first so each Apply builds from scratch rather than adding to the last filter.
        FilterString = ""
        Try ' construct the filter for both binding sources
            For Each row As DataGridViewRow In DataGridViewFilter.Rows
                ' Cell 0 holds the column name, cell 2 the lower bound and cell 3 the upper bound.
                ' Rows 0 to 2 take whole-number bounds through CInt and later rows
                ' single-precision bounds through CSng. For example, a first row with bounds 1.6
                ' and 9.4 gives ">= '2'" and "<= '9'", since CInt rounds.
                If row.Index <= 2 Then
                    FilterString += (row.Cells(0).Value & " >= '" & CInt(row.Cells(2).Value) & "' AND " & row.Cells(0).Value & " <= '" & CInt(row.Cells(3).Value) & "'")
                Else
                    FilterString += (row.Cells(0).Value & " >= '" & CSng(row.Cells(2).Value) & "' AND " & row.Cells(0).Value & " <= '" & CSng(row.Cells(3).Value) & "'")
                End If
                ' Joins the range clauses with AND, with none after the last row.
                If row.Index <> DataGridViewFilter.RowCount - 1 Then
                    FilterString += " AND "
                End If
            Next
            ' Reached only after every row has converted; a non-numeric bound throws before this,
            ' so the filter box stays open and the Catch shows the message.
            GroupBoxFilter.Visible = False

            ' 2 shows colours, 1 graphs and 0 values; any other setting refreshes no grid.
            If My.Settings.SimulationResultsDisplay = 2 Then
                GetColors()
            ElseIf My.Settings.SimulationResultsDisplay = 1 Then
                GetGraphs()
            ElseIf My.Settings.SimulationResultsDisplay = 0 Then
                GetValues()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Tools"

    ' Purpose: Sort the columns in ascending/descending order
    Private Sub ShowSorting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewValues.ColumnHeaderMouseClick, DataGridViewColors.ColumnHeaderMouseClick, DataGridViewGraphs.ColumnHeaderMouseClick
        Dim previousColumn As DataGridViewColumn
        Dim NewSortDirection As ComponentModel.ListSortDirection
        Dim previouslyAscending As Boolean
        Me.Cursor = Cursors.WaitCursor
        ' sender is typed Object, so Columns, SortedColumn, SortOrder and Sort are resolved at run
        ' time; this one handler serves all three grids.
        Dim newColumn As DataGridViewColumn = sender.Columns(e.ColumnIndex) ' Get the name of the column that was clicked by the user

        previousColumn = sender.SortedColumn  ' make sure this is not NOTHING
        ' With no column sorted yet, the click always sorts ascending.
        If IsNothing(previousColumn) = False Then
            ' Only a second click on the column already sorted ascending flips to descending; any
            ' other click sorts ascending.
            If previousColumn Is newColumn AndAlso sender.SortOrder = SortOrder.Ascending Then
                previouslyAscending = True ' previously ascending
            Else
                previouslyAscending = False
            End If
            ' Toggle the sort direction
            If previouslyAscending = True Then
                NewSortDirection = ComponentModel.ListSortDirection.Descending
            Else
                NewSortDirection = ComponentModel.ListSortDirection.Ascending
                ' Clears the glyph on the old column; when the old column is also the clicked one,
                ' its glyph is set again below.
                previousColumn.HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Else
            NewSortDirection = ComponentModel.ListSortDirection.Ascending
        End If
        ' After the sort, the header glyph is set by hand to show the chosen direction.
        sender.Sort(newColumn, NewSortDirection) ' Sort the selected column
        If NewSortDirection = ComponentModel.ListSortDirection.Ascending Then
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
        End If
        Me.Cursor = Cursors.Default
        ' DoAnalysis runs after every sort, once the cursor has been restored.
        DoAnalysis()
    End Sub

    ' Purpose: Show the display options form
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Ignored while GetColors is still colouring rows.
        If ColouringRows Then Exit Sub
        ' ShowSimFields here is a dialog form, not the setting of the same name used above;
        ' DoAnalysis runs only when the dialog closes with OK.
        If ShowSimFields.ShowDialog = Windows.Forms.DialogResult.OK Then
            DoAnalysis()
        End If
    End Sub

#End Region

End Class
