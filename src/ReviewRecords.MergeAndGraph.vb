' Merges or graphs the grid rows whose first cell is checked, and orders the grid through a custom
' sort handler. MergeBar checks that every checked row is an unmerged bargraph file. It reads each
' file's serial number through publicEvents, requires all of them to match, and then opens
' MergeBarGraph with the rows in ascending date order. GetGraphData copies the checked
' non-bargraph rows into the publicEvents date and measurement arrays, then opens
' GraphMeasurements. The publicEvents fields are the shared state between these steps and the
' dialogs.
Imports System.ComponentModel.Design
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Math

Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

    Public Sub MergeBar()
        Dim PreviousSortColumn As DataGridViewColumn
        Dim SN As String = ""
        ' Found acts as the failure flag, so it is cleared first and a result from an earlier call
        ' cannot block this one.
        publicEvents.Found = False

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(0).Value = 1 Then
                If LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) <> "bar" Then
                    publicEvents.Found = True
                    Exit For
                End If
                ' A non-empty cell 10 counts as a previously merged file, as the third point of
                ' the message below states.
                If Len(row.Cells(10).Value) > 0 Then
                    publicEvents.Found = True
                    Exit For
                End If
                publicEvents.Current_Waveform = LCase(row.Cells(1).Value)
                ' JustInformation is raised only around this call and lowered right after it, so
                ' later decompress calls run without it; the serial number is then read from
                ' publicEvents.SN.
                publicEvents.JustInformation = True
                publicEvents.Decompresssum_Bar(publicEvents.FullPath(row.Cells(12).Value))
                publicEvents.JustInformation = False
                ' The first checked record fixes the serial number, and each later record must
                ' match it.
                If Len(SN) = 0 Then
                    SN = publicEvents.SN
                Else
                    If SN <> publicEvents.SN Then
                        publicEvents.Found = True
                        Exit For
                    End If
                End If
            End If
        Next
        If publicEvents.Found Then
            Dim MsgBoxText As String = ""
            MsgBoxText = "Problems were found.  Please check the following:" & vbLf & vbLf
            MsgBoxText &= vbLf & "1. Select one or more bargraph records all with valid data.  Do not select waveform records." & vbLf
            MsgBoxText &= "2. The records must be from the same serial number." & vbLf
            MsgBoxText &= "3. Previously merged bargraph data files cannot be selected."
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") <> 0 Then

            End If
            MsgBox(MsgBoxText, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Rows are put in ascending date order while the merge dialog is open, then the earlier
        ' sort column and direction are put back.
        PreviousSortColumn = DataGridView1.SortedColumn
        Dim SelectedDirection As SortOrder = DataGridView1.SortOrder
        DataGridView1.Sort(DataGridView1.Columns(3), System.ComponentModel.ListSortDirection.Ascending)
        MergeBarGraph.ShowDialog()
        If SelectedDirection = SortOrder.Ascending Then
            DataGridView1.Sort(PreviousSortColumn, System.ComponentModel.ListSortDirection.Ascending)
        Else
            DataGridView1.Sort(PreviousSortColumn, System.ComponentModel.ListSortDirection.Descending)
        End If
    End Sub

    Private Sub DataGridView1_SortCompare(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare
        If e.Column.Index = 3 Then
            ' Column 3 is compared as dates rather than text, so the order follows the date value
            ' and not the character order of the cell string.
            e.SortResult = Date.Compare(CDate(e.CellValue1), CDate(e.CellValue2))
        Else
            e.SortResult = String.Compare(e.CellValue1, e.CellValue2)
        End If
        ' Equal keys fall back to column 2, which keeps a fixed order among ties; this is skipped
        ' when column 2 is already the sort column.
        If e.SortResult = 0 AndAlso Not (e.Column.Index = 2) Then
            e.SortResult = System.String.Compare( _
                DataGridView1.Rows(e.RowIndex1).Cells(2).Value, _
                DataGridView1.Rows(e.RowIndex2).Cells(2).Value)
        End If
        ' Handled tells the grid to use SortResult instead of its default comparison.
        e.Handled = True
    End Sub

    Public Sub GetGraphData()
        publicEvents.GraphMeasurementsDates = Nothing
        publicEvents.GraphMeasurementsData = Nothing
        ' Starting at -1 makes the first increment give index 0; after the loop Counter is the
        ' last filled index, or -1 if no row qualified.
        publicEvents.Counter = -1
        Dim ex As Exception
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(0).Value = 1 And InStr(LCase(row.Cells(1).Value), ".bar") = 0 Then
                publicEvents.Counter += 1
                ReDim Preserve publicEvents.GraphMeasurementsDates(publicEvents.Counter)
                ' ReDim Preserve can only grow the last dimension, so rows are the second index;
                ' the first index has slots 0 to 5, and slot 5 is not written here.
                ReDim Preserve publicEvents.GraphMeasurementsData(5, publicEvents.Counter)
                Try
                    publicEvents.GraphMeasurementsDates(publicEvents.Counter) = row.Cells(3).Value
                    publicEvents.GraphMeasurementsData(0, publicEvents.Counter) = row.Cells(5).Value
                    ' A reading containing "<" is stored as 0 instead of its text.
                    If InStr(row.Cells(6).Value, "<") > 0 Then
                        publicEvents.GraphMeasurementsData(1, publicEvents.Counter) = 0
                    Else
                        publicEvents.GraphMeasurementsData(1, publicEvents.Counter) = row.Cells(6).Value
                    End If
                    publicEvents.GraphMeasurementsData(2, publicEvents.Counter) = row.Cells(7).Value
                    publicEvents.GraphMeasurementsData(3, publicEvents.Counter) = row.Cells(8).Value
                    publicEvents.GraphMeasurementsData(4, publicEvents.Counter) = row.Cells(9).Value
                Catch ex
                    ' When a cell will not convert, Counter steps back, so the next row that
                    ' converts reuses the same slot.
                    publicEvents.Counter = publicEvents.Counter - 1

                End Try
            End If
        Next row
        Try
            GraphMeasurements.ShowDialog()
        Catch ex
        End Try
    End Sub
End Class
