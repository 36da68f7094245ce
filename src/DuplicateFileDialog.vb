''' <summary>
''' Asks whether to replace a duplicate file: Replace returns OK and Skip returns Cancel, and only
''' when the checkbox is ticked is the choice stored in publicEvents.AutoFileReplace as
''' AlwaysReplace or NeverReplace.
''' </summary>
Public Class DuplicateFileDialog

    Private Sub ButtonReplace_Click(sender As System.Object, e As System.EventArgs) Handles ButtonReplace.Click
        If CheckBox1.Checked = True Then
            publicEvents.AutoFileReplace = DuplicateResponse.AlwaysReplace
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonSkip_Click(sender As System.Object, e As System.EventArgs) Handles BottonSkip.Click
        If CheckBox1.Checked = True Then
            publicEvents.AutoFileReplace = DuplicateResponse.NeverReplace
        End If
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
