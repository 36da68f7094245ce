' Loads curve rows from VFCurves.xml into a Curves dataset, shows in a grid only the rows whose
' Index equals CurrentIndex, and saves the whole dataset back to that file. Closing the form
' disposes the dataset.
Imports System.IO
Public Class VFDataSet3

    Dim Set3Curves As New Curves

    Private Sub VFDataSet3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Set3Curves.Dispose()
    End Sub

    Private Sub VFDataSet3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set3Curves.Clear()
        Set3Curves.ReadXml("VFCurves.xml")
        Set_3_CurvesBindingSource.DataSource = Set3Curves
        ' Only rows for the current set appear; with CurrentIndex 3 the filter reads "Index = 3".
        Set_3_CurvesBindingSource.Filter = "Index = " & CurrentIndex
        Set_3_CurvesDataGridView.DataSource = Set_3_CurvesBindingSource
        Set_3_CurvesDataGridView.Columns(0).Visible = False
    End Sub

    Private Sub Set_3_CurvesDataGridView_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        e.Row.Cells(0).Value = CurrentIndex
    End Sub

    Private Sub ButtonSaveCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveCurves.Click
        Try
            ' Moving the current cell commits any edit still open in the grid, so the written XML
            ' includes it.
            Set_3_CurvesDataGridView.CurrentCell = Set_3_CurvesDataGridView(1, Set_3_CurvesDataGridView.RowCount - 1)
        Catch ex As Exception
            ' With no rows the index is invalid and no edit is pending, so the file is still written.
            If Set_3_CurvesDataGridView.RowCount > 0 Then
                MessageBox.Show(ex.Message)
                Return
            End If
        End Try

        Using Set3Writer As New StreamWriter("VFCurves.xml")
            ' GetXml covers every row of the dataset, including rows hidden by the filter.
            Set3Writer.Write(Set3Curves.GetXml)
            Set3Writer.Flush()
            Set3Writer.Close()
        End Using
    End Sub
End Class
