' Emails data files chosen on the ReviewRecords grid through an SMTP server, with connection
' details kept in My.Settings. The load handler fills the fields from settings and lists the
' attachment names. The send handler reads the grid again to build the attachments, sends, then
' writes the fields back to settings and closes the form. Both handlers rely on publicEvents.msg:
' "Current" means only the grid's current row, and any other value means every row whose first
' cell equals 1, with column 1 holding the file name.
Imports System.Net
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports Microsoft.Office

Public Class SendEMail

    ''' <summary>
    ''' The attachment list is for display only, since the send handler reads the grid again rather
    ''' than this text box, so editing it does not change what is sent.
    ''' </summary>
    Private Sub SendEMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        Me.TextBoxSMTP.Text = My.Settings.EmailSMTP
        Me.TextBoxEmailSender.Text = My.Settings.EmailSender
        Me.TextBoxEmailUserName.Text = My.Settings.EmailUserName
        Me.TextBoxEmailPassword.Text = My.Settings.EmailPassword
        Me.TextBoxEmailRecipient.Text = My.Settings.EmailRecipient
        Me.TextBoxEmailPort.Text = My.Settings.EmailPort
        Me.CheckBoxUseAuthentication.Checked = My.Settings.UseAuthentication

        Me.TextBoxEmailAttachments.Text = ""
        If publicEvents.msg = "Current" Then
            Me.TextBoxEmailAttachments.Text = ReviewRecords.DataGridView1.CurrentRow.Cells(1).Value
        Else
            For Each row As DataGridViewRow In ReviewRecords.DataGridView1.Rows
                ' Each checked row adds its name plus a space, so files a.dat and b.dat show as
                ' "a.dat b.dat ".
                If row.Cells(0).Value = 1 Then
                    With Me.TextBoxEmailAttachments
                        .Text += row.Cells(1).Value + " "
                    End With
                End If
            Next
        End If

    End Sub

    Private Sub ButtonSend_Click(sender As Object, e As EventArgs) Handles ButtonSend.Click

        ' Or evaluates both sides, and either empty field stops before a message is built, leaving
        ' the settings unchanged and the form open.
        If Me.TextBoxEmailSender.TextLength = 0 Or Me.TextBoxEmailRecipient.TextLength = 0 Then
            MsgBox("Both a Sender and a Recipient must be specified.")
            Return

        End If

        Dim myMail As New System.Net.Mail.MailMessage(Me.TextBoxEmailSender.Text, Me.TextBoxEmailRecipient.Text, Me.TextBoxEmailSubject.Text, Me.TextBoxEmailBody.Text)
        Try
            ' Port text is converted to Integer implicitly, so text that is not a number fails into
            ' the Catch below.
            Dim mySmtpServer As New System.Net.Mail.SmtpClient(Me.TextBoxSMTP.Text, Me.TextBoxEmailPort.Text)

            ' Credentials are set only when the box is checked. A Return from this block leaves
            ' the form open with nothing saved.
            If Me.CheckBoxUseAuthentication.Checked Then
                If Me.TextBoxEmailUserName.TextLength = 0 Or Me.TextBoxEmailPassword.TextLength = 0 Then
                    MsgBox("When using authentication, both a user name and password must be supplied.")
                    Return
                End If

                If Me.TextBoxEmailUserName.TextLength = 0 Or Me.TextBoxEmailPassword.TextLength = 0 Then
                    MsgBox("Could not use authentication because both a user name and password must be supplied.")
                    Return
                End If

                Dim MyNetworkCredential As New System.Net.NetworkCredential(Me.TextBoxEmailUserName.Text, Me.TextBoxEmailPassword.Text)
                mySmtpServer.UseDefaultCredentials = False
                mySmtpServer.Credentials = MyNetworkCredential

            End If

            If publicEvents.msg = "Current" Then
                ' Grid names are appended directly to DataPath, so DataPath must end with a
                ' separator, for example C:\Data\ plus x.dat giving C:\Data\x.dat.
                myMail.Attachments.Add(New System.Net.Mail.Attachment(My.Settings.DataPath + ReviewRecords.DataGridView1.CurrentRow.Cells(1).Value))
            Else
                For Each row As DataGridViewRow In ReviewRecords.DataGridView1.Rows
                    If row.Cells(0).Value = 1 Then
                        myMail.Attachments.Add(New System.Net.Mail.Attachment(My.Settings.DataPath + row.Cells(1).Value))
                    End If
                Next
            End If
            ' A missing file throws when its Attachment is created, which is before Send, so no
            ' mail goes out if any file fails.
            mySmtpServer.Send(myMail)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'release resources
        myMail.Dispose()

        ' Reached even after a failed send, so settings are saved whenever validation passed; port
        ' text that is not a number keeps the saved port.
        My.Settings.EmailSMTP = Me.TextBoxSMTP.Text
        My.Settings.EmailSender = Me.TextBoxEmailSender.Text
        My.Settings.EmailRecipient = Me.TextBoxEmailRecipient.Text
        My.Settings.EmailPassword = Me.TextBoxEmailPassword.Text
        My.Settings.EmailUserName = Me.TextBoxEmailUserName.Text
        If IsNumeric(Me.TextBoxEmailPort.Text) Then My.Settings.EmailPort = Me.TextBoxEmailPort.Text
        My.Settings.UseAuthentication = Me.CheckBoxUseAuthentication.Checked
        Me.Close()

    End Sub

End Class
