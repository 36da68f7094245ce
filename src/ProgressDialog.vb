Public Class ProgressDialog
  

    Private Sub ButtonCancel_Click(sender As Object, e As System.EventArgs) Handles ButtonCancel.Click
        ' if the status is communication, send a message to the user to close quickly before the data runs out -- they may want to download all of the data in the Download Folder
        If Status = "Communication" Then
            ' Answering No returns before StopProcess is set, which leaves the job running and the
            ' dialog open.
            If MsgBox("If you stop the process of loading data files in the Download Folder, the program will not be able to tell you if you are attempting to download a record that has already been downloaded to the folder.  Are you sure you want to stop the process?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
        ElseIf Status = "Threading" Then
            Status = "Canceled"
            ' CancelAsync only requests a stop, and the label and disabled button cover the wait
            ' until the worker notices.
            EvaluateDelays.BackgroundWorker1.CancelAsync()
            Label1.Text = "Cancel Pending - Please Wait"
            My.Application.DoEvents()
            ButtonCancel.Enabled = False
        End If
        StopProcess = True
      
        Me.Close()
    End Sub
End Class
