Imports System.IO

Public Class VFDataSet1

    ''' <summary>
    ''' Shared by every handler on this form: Load fills it, Save writes it back, and FormClosing
    ''' disposes it.
    ''' </summary>
    Dim Set1Curves As New Curves

    Private Sub VFDataSet1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Set1Curves.Dispose()
    End Sub

    Private Sub VFDataSet1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set1Curves.Clear()
        Set1Curves.ReadXml("VFCurves.xml")
        Set_1_CurvesBindingSource.DataSource = Set1Curves
        ' Shows only rows whose Index equals the current index, so a CurrentIndex of 3 becomes the
        ' filter "Index = 3".
        Set_1_CurvesBindingSource.Filter = "Index = " & publicEvents.CurrentIndex
        Set_1_CurvesDataGridView.DataSource = Set_1_CurvesBindingSource
        Set_1_CurvesDataGridView.Columns(0).Visible = False
    End Sub

    Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

        ' Stamping the current index into new rows keeps them visible under the Index filter.
        e.Row.Cells(0).Value = publicEvents.CurrentIndex

    End Sub

    Private Sub ButtonSaveCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonSaveCurves.Click

        Try
            ' Moving to the last row commits any pending cell edit before saving; an empty grid
            ' throws here but still saves.
            Set_1_CurvesDataGridView.CurrentCell = Set_1_CurvesDataGridView(1, Set_1_CurvesDataGridView.RowCount - 1)
        Catch ex As Exception
            If Set_1_CurvesDataGridView.RowCount > 0 Then
                MessageBox.Show(ex.Message)
                Return
            End If
        End Try

        ' Overwrites the file with the whole dataset, including rows hidden by the filter.
        Using outXML As New StreamWriter("VFCurves.xml")
            outXML.Write(Set1Curves.GetXml)
            outXML.Flush() : outXML.Close()
        End Using


    End Sub
End Class
