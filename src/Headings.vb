''' <summary>
''' Dialog that edits the headings file and returns the chosen heading.
''' </summary>
Public Class Headings
    Dim dsHeadings As New DataSet1
    Dim dr As DataRow
    Private Sub Headings_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        HeadingsDataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
    End Sub
    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' Cells(1) is the Heading column because of the grid's column order, so reordering columns
        ' changes the value returned. A current row must exist; a blank one gives an empty heading.
        publicEvents.RecordHeadings = HeadingsDataGridView.CurrentRow.Cells(1).FormattedValue
        My.Settings.LastUsedHeading = HeadingsDataGridView.CurrentRow.Cells(1).FormattedValue
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the whole file with every row, and any error is dropped.
    ''' </summary>
    Private Sub HeadingsBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadingsBindingNavigatorSaveItem.Click
        Try
            ' The navigator's buttons write the row being typed too (ending it while the grid leaves a
            ' row makes Mono's sorted grid lose its current cell).
            If TypeOf sender Is ToolStripButton Then HeadingsDataGridView.EndEdit() : HeadingsBindingSource.EndEdit()
            Dim sw As New System.IO.StreamWriter(My.Settings.HeadingsPath)
            sw.Write(dsHeadings.GetXml)
            sw.Flush()
            sw.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        HeadingsBindingNavigatorSaveItem_Click(sender, e)
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        HeadingsBindingNavigatorSaveItem_Click(sender, e)
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        HeadingsBindingNavigatorSaveItem_Click(sender, e)
    End Sub
    Private Sub BindingNavigatorMoveNextItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextItem.Click
        HeadingsBindingNavigatorSaveItem_Click(sender, e)
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click
        HeadingsBindingNavigatorSaveItem_Click(sender, e)
    End Sub

    Private Sub Headings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' A new set stops a reload from merging with old rows and leaves the bound table alone
            ' (emptied, Mono's grid adds a blank row to it). A missing or unreadable file leaves it empty.
            dsHeadings = New DataSet1
            dsHeadings.ReadXml(My.Settings.HeadingsPath)
        Catch ex As Exception
        End Try
        ' Rebinds to the set read from the file, so the designer's DataSet1 stays unused;
        ' DataMember "Headings" still picks the table.
        HeadingsBindingSource.DataSource = dsHeadings
        HeadingsBindingSource.Sort = "Code ASC"
        If My.Settings.LastUsedHeading.Length > 0 Then
            ' Find returns -1 when no row holds that heading.
            HeadingsBindingSource.Position = HeadingsBindingSource.Find("Heading", My.Settings.LastUsedHeading)
        End If
    End Sub

    Private Sub HeadingsDataGridView_RowLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles HeadingsDataGridView.RowLeave
        ' Saving on each row change keeps the file current without pressing Save. Only a row the user
        ' leaves: Mono leaves the row also as Load rebinds the grid.
        If HeadingsDataGridView.ContainsFocus Then HeadingsBindingNavigatorSaveItem_Click(sender, e)
    End Sub
End Class
