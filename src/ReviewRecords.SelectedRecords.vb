' Gathers the file paths of checked grid rows into SelectedRecords, growing it one slot per match,
' and opens the email dialog.
Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

    Sub EmailRecords(ByVal sender As System.Object)
        SendEMail.ShowDialog()
    End Sub

    Public Sub GetSelectedRecords()
        Counter = -1
        For Each row As DataGridViewRow In DataGridView1.Rows
            Dim Taken As Boolean
            ' A row counts when column 0 is 1 and column 10 lacks "Summary"; msg "IncludeDO"
            ' admits summary rows too.
            Taken = If((row.Cells(0).Value = 1) And (InStr(row.Cells(10).Value, "Summary") = 0 Or msg = "IncludeDO"), True, False)
            If Taken Then
                Counter += 1
                ReDim Preserve SelectedRecords(Counter)
                ' Column 12 holds an index into FullPath.
                SelectedRecords(Counter) = FullPath(CInt(row.Cells(12).Value))
            End If
        Next
    End Sub


End Class
