''' <summary>
''' Dialog for editing the shared publicEvents.ReceiveString: it loads the value into TextBox1,
''' writes edits back only on upload, and reports OK or Cancel to the caller.
''' </summary>
Public Class UploadReceiveString

    Private Sub UploadReceiveString_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Text = publicEvents.ReceiveString

    End Sub

    Private Sub ButtonUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpload.Click

        publicEvents.ReceiveString = TextBox1.Text
        ' Setting DialogResult before Close lets a ShowDialog caller tell an upload from a cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
