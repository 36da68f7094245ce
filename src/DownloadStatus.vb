' Shows download progress. Load resets the shared cancel flag and status in publicEvents.
' DoDownload passes this form and the shared stream to DownloadRecords. Cancel sets that flag and
' the status to Quit before closing.
Imports Super2d3dGraphLibrary
Imports Telerik.WinControls.UI

Public Class DownloadStatus

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        publicEvents.Status = "Quit"
        publicEvents.CancelDownload = True
        Me.Close()
    End Sub

    Private Sub DownloadStatus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears any remembered duplicate-file choice whichever way the form closes, whether by
        ' Cancel or after DoDownload.
        publicEvents.AutoFileReplace = DuplicateResponse.Undefined
    End Sub

    Private Sub DownloadStatus_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ProgressBar1.ForeColor = Color.Green
        publicEvents.CancelDownload = False
        publicEvents.Status = ""
    End Sub

    Public Sub DoDownload()
        Label1.Text = "Starting Download"
        ' Pumps messages so the label repaints before DownloadRecords runs on this thread.
        My.Application.DoEvents()

        DownloadRecords(Me, publicEvents.streamform.stream)
        Me.Close()
    End Sub
End Class
