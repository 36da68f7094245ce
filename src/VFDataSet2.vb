' Loads the curve table from VFCurves.xml and shows only the rows whose Index equals CurrentIndex
' in a grid. Saving writes the whole table back to the same file, and closing the form disposes
' it.
Imports System.IO
Public Class VFDataSet2
    Private Set2Curves As New Curves 'curves

	Private Sub VFDataSet2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Set2Curves.Dispose()
	End Sub

	Private Sub VFDataSet2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

		Set2Curves.Clear()
		Set2Curves.ReadXml("VFCurves.xml")
		Set_2_CurvesBindingSource.DataSource = Set2Curves
		' Rows with other indices are only hidden here; they stay in Set2Curves and are saved too.
		Set_2_CurvesBindingSource.Filter = "Index = " & CurrentIndex
		Set_2_CurvesDataGridView.DataSource = Set_2_CurvesBindingSource
		Set_2_CurvesDataGridView.Columns(0).Visible = False
	End Sub

	Private Sub DataGridView1_DefaultValuesNeeded(sender As System.Object, e As System.Windows.Forms.DataGridViewRowEventArgs)
		' Setting the first cell to CurrentIndex keeps a new row inside the active filter.
		e.Row.Cells(0).Value = CurrentIndex
	End Sub


	Private Sub ButtonSaveCurves_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSaveCurves.Click 'save new values
		Try
			' Moving the current cell ends any pending edit so it reaches the table before
			' writing. On failure with rows present, the save stops; with zero rows, it proceeds.
			Set_2_CurvesDataGridView.CurrentCell = Set_2_CurvesDataGridView(1, Set_2_CurvesDataGridView.RowCount - 1)
		Catch ex As Exception
			If Set_2_CurvesDataGridView.RowCount > 0 Then
				MessageBox.Show(ex.Message)
				Return
			End If
		End Try

		Using s As New StreamWriter("VFCurves.xml")
		s.Write(Set2Curves.GetXml())


		s.Flush()
		s.Close()
		End Using

	End Sub
End Class
