' Handles the end of an automatic receive session and the settings tabs of the AutoReceive form.
' EndAutoReceive hangs up the serial modem in one of two ways. Which way depends on whether SMS
' goes out through the same port that received the data. It then reopens the listening port if one
' is in use. The other handlers browse for folders, test the FTP and SMTP settings, send mail, and
' save the email settings to My.Settings. They also filter the monitored event log and validate
' the notification fields through ErrorProvider1. The test email reads its credentials from
' My.Settings, not from the text boxes, so new credentials only take effect there after Save
' Settings has been clicked.
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Xml
Imports System.Drawing.Imaging.ImageFormat
Imports Microsoft.Office.Interop
Imports System.Text

Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shares SerialPort1, SendData and FromSerial with the receive code. FromSerial is cleared
    ''' here, so a later call does not hang up again unless the receive path sets it once more.
    ''' </summary>
    Private Sub EndAutoReceive(ByVal DataSN As Integer, ByVal Auto_SMSText() As String, ByVal Auto_EmailBody() As String, ByVal Auto_EmailAttachment() As String)
        'Take all actions and alerts after the autoreceive data collection is complete

        ' If I can hang up the modem do it here
        If My.Settings.UseSerialSMS And AutoSerialPort = SMSSerialPort Then
            ' Old input is cleared so the later search for "NO CARRIER" only sees replies to the
            ' commands sent here.
            SerialPort1.DiscardInBuffer()
            Dim tempRead As String = ""
            Dim t2 As Single
            ' Go to command mode
            ReDim SendData(2)
            ' Builds the three-byte command: "G", "O", then a carriage return (13).
            SendData(0) = Asc("G")
            SendData(1) = Asc("O")
            SendData(2) = 13
            SerialPort1.Write(SendData, 0, 3)
            ' DateAndTime.Timer counts seconds since midnight. The loop below pumps UI messages
            ' for about one second so the modem can change mode before the next command.
            t2 = DateAndTime.Timer
            Do
                My.Application.DoEvents()
            Loop Until DateAndTime.Timer - t2 > 1
            SerialPort1.DiscardInBuffer()
            ' Send the hang-up command
            ReDim SendData(1)
            ' The two bytes "*" and "H" are sent without a trailing carriage return.
            SendData(0) = Asc("*")
            SendData(1) = Asc("H")
            SerialPort1.Write(SendData, 0, 2)
            SetText("Command Sent to Disconnect Modem" & vbCrLf)
            t2 = DateAndTime.Timer
            tempRead = ""
            ' Reads replies as they arrive and stops as soon as "NO CARRIER" shows up. If it never
            ' arrives, the loop gives up after 120 seconds.
            Do
                My.Application.DoEvents()
                If SerialPort1.BytesToRead > 0 Then tempRead &= SerialPort1.ReadExisting()
                If InStr(tempRead, "NO CARRIER") > 0 Then Exit Do
            Loop Until DateAndTime.Timer - t2 > 120
            ' Now go back to activate the SMS interface
            SetText("Modem Disconnected - Waiting for Command Mode to Send SMS" & vbCrLf)
            t2 = DateAndTime.Timer
            SerialPort1.DiscardInBuffer()
            tempRead = ""
            ' ATH0 is re-sent on every pass until an "OK" is collected. With a 3 second sleep per
            ' pass, the 120 second limit allows about 40 attempts, e.g. an OK on the fifth reply
            ' ends it after roughly 15 seconds.
            Do
                SerialPort1.Write("ATH0" & Chr(13))
                My.Application.DoEvents()
                If SerialPort1.BytesToRead > 0 Then tempRead &= SerialPort1.ReadExisting()
                ' Thread.Sleep blocks the UI thread for the full 3 seconds; DoEvents only runs
                ' once per pass.
                Thread.Sleep(3000)
            Loop Until InStr(tempRead, "OK") > 0 Or DateAndTime.Timer - t2 > 120
            ' If the modem was disconnected we had to go back to command mode.
            SerialPort1.DiscardInBuffer()
            ' The "+++" escape is followed by a one second pause before anything else is sent to
            ' the modem.
            SerialPort1.Write("+++" & Chr(13))
            Thread.Sleep(1000)
            tempRead = ""
        ElseIf FromSerial And (AutoSerialPort <> SMSSerialPort Or My.Settings.UseSerialSMS = False) Then
            ' Send the modem to the Command Mode and disconnect
            ReDim SendData(2)
            ' Same "GO" plus carriage return sequence as above. It is used when the receiving port
            ' is not the SMS port, or serial SMS is off, so no SMS reset is needed afterwards.
            SendData(0) = Asc("G")
            SendData(1) = Asc("O")
            SendData(2) = 13
            SerialPort1.Write(SendData, 0, 3)
            ' This loop waits about one second without pumping messages, so the form does not
            ' repaint during the pause.
            Dim t2 As Single = DateAndTime.Timer
            Do
            Loop Until DateAndTime.Timer - t2 > 1
            ReDim SendData(1)
            SendData(0) = Asc("*")
            SendData(1) = Asc("H")
            ' After "*H" nothing is read back in this branch; the hang-up is only reported, not
            ' confirmed.
            SerialPort1.Write(SendData, 0, 2)
            SetText("Command Sent to Disconnect Modem" & vbCrLf)
        End If
        FromSerial = False

        ' The listening port SerialPort2 is only cycled when it is a different port from the SMS
        ' port and is already open. Closing and reopening gives listening a freshly opened
        ' connection.
        If My.Settings.AutoSerialListen Then
            If AutoSerialPort <> SMSSerialPort Then
                If SerialPort2.IsOpen Then
                    SerialPort2.Close()
                    SerialPort2.Open()
                End If
            End If
        End If

        ' Finally go back to listening
        SetText("Process Finished." & vbCrLf & vbCrLf)
    End Sub

    Private Sub ButtonBrowseLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseLogPath.Click
        'Select the default file path for the Seismograph Event Log
        FolderBrowserDialog1.SelectedPath = TextBoxLogPath.Text
        ' A trailing backslash is added so that later code can append a file name directly, e.g.
        ' "C:\Logs" becomes "C:\Logs\". A drive root such as "C:\" already ends in one and is kept
        ' as is.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Strings.Right(FolderBrowserDialog1.SelectedPath, 1) <> "\" Then
                TextBoxLogPath.Text = FolderBrowserDialog1.SelectedPath & "\"
            Else
                TextBoxLogPath.Text = FolderBrowserDialog1.SelectedPath
            End If
            ' Only the log path is written to My.Settings here. The image and data folder handlers
            ' below update just their text boxes.
            My.Settings.LogFilePath = TextBoxLogPath.Text
        End If
    End Sub

    Private Sub ButtonBrowseImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseImage.Click
        'Select the default file path for auto export of images and ASCII files
        FolderBrowserDialog1.SelectedPath = TextBoxImageFolder.Text
        ' Same trailing-backslash rule as the log path, e.g. "D:\Images" becomes "D:\Images\".
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Strings.Right(FolderBrowserDialog1.SelectedPath, 1) <> "\" Then
                TextBoxImageFolder.Text = FolderBrowserDialog1.SelectedPath & "\"
            Else
                TextBoxImageFolder.Text = FolderBrowserDialog1.SelectedPath
            End If
        End If
    End Sub

    Private Sub ButtonBrowseData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseData.Click
        'Select the default folder storing all output data - the root folder could use subfolders for the individual seismographs
        FolderBrowserDialog1.SelectedPath = TextBoxDataFolder.Text
        ' Same trailing-backslash rule, e.g. "D:\Records" becomes "D:\Records\".
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Strings.Right(FolderBrowserDialog1.SelectedPath, 1) <> "\" Then
                TextBoxDataFolder.Text = FolderBrowserDialog1.SelectedPath & "\"
            Else
                TextBoxDataFolder.Text = FolderBrowserDialog1.SelectedPath
            End If
        End If
    End Sub

    Private Sub ButtonTestRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTestRemote.Click
        'Test the connection to the remote ftp site where XML data files may be uploaded for Web access
        If TextBoxServer.Text = "" Then
            MsgBox("You must enter a server name.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        Try
            Dim ftp As System.Net.FtpWebRequest
            ftp = CType(System.Net.WebRequest.Create(TextBoxServer.Text & "/" & TextBoxRemoteFolder.Text), System.Net.FtpWebRequest)
            ftp.Credentials = New System.Net.NetworkCredential(TextBoxUserName.Text, TextBoxPassword.Text)
            ' A detailed directory listing is requested. Reading it proves that login and folder
            ' access both worked.
            ftp.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails
            Dim Listing As StreamReader
            Listing = New StreamReader(ftp.GetResponse().GetResponseStream())
            Dim TmpStr As String
            ' Success means at least one listing line came back. A listing with no lines gives the
            ' failure message.
            TmpStr = Listing.ReadLine
            If Not TmpStr Is Nothing Then
                MsgBox("The Site Test was successful.")
            Else
                MsgBox("The Site Test Failed.")
            End If
            Listing.Close()
            Listing = Nothing
            ftp = Nothing
        Catch ex As Exception
            ' Bad URLs, refused logins and missing folders all end up here as an exception
            ' message.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ButtonGetHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetHeadings.Click
        'Get the current Auto XML Active Record Headings from the External Headings form
        If Headings.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' RecordHeadings is read only when the Headings dialog returns OK, so cancelling
            ' leaves the box unchanged.
            RichTextBoxHeadings.Text = RecordHeadings
        End If
    End Sub

    Private Sub ButtonTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTestEmail.Click
        'Test Mail Sending
        If TextBoxEmailSender.TextLength = 0 Or TextBoxEmailRecipient.TextLength = 0 Then
            MsgBox("Both a Sender and a Recipient must be specified.")
            Exit Sub
        End If

        Dim MSG As New System.Net.Mail.MailMessage
        Dim MailS As System.Net.Mail.SmtpClient
        Try
        ' An invalid address in either box throws FormatException here, which the Catch below
        ' shows as a message box.
        MSG.From = New System.Net.Mail.MailAddress(TextBoxEmailSender.Text)
        MSG.Subject = "AutoReceive Test Email"
        MSG.Body = "Test"
        MSG.To.Add(New System.Net.Mail.MailAddress(TextBoxEmailRecipient.Text))
        ' CInt throws on a non-numeric port, and this is also caught and shown.
        MailS = New System.Net.Mail.SmtpClient(TextBoxSMTP.Text, CInt(TextBoxEmailPort.Text))
        If CheckBoxUseAuthentication.Checked Then
            ' Credentials come from My.Settings, not from the username and password boxes. If
            ' either saved value is empty, no credentials are set and the send uses the client's
            ' defaults.
            If My.Settings.EmailUserName.Length = 0 Or My.Settings.EmailPassword.Length = 0 Then
            Else
                Dim CredS As New System.Net.NetworkCredential(My.Settings.EmailUserName, My.Settings.EmailPassword)
                MailS.UseDefaultCredentials = False
                MailS.Credentials = CredS
            End If
        End If

            MailS.Send(MSG)
            ' Reached only when Send returned without throwing.
            MsgBox("Sending email")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The message is disposed after both success and failure, because this line sits outside
        ' the Try.
        MSG.Dispose()
    End Sub

    ''' <summary>
    ''' The generic sender for alerts and tests. MailSource decides where feedback goes: "Test"
    ''' shows message boxes, and any other value logs send errors through SetText. Missing
    ''' credentials are always reported with a message box.
    ''' </summary>
    Private Sub SendMail(ByVal MailFrom As String, ByVal MailTo As String, ByVal MailSubject As String, ByVal MailBody As String, ByVal MailSMTP As String, ByVal MailPort As Integer, ByVal MailUser As String, ByVal MailPassword As String, ByVal MailSource As String)
        Dim MSG As New System.Net.Mail.MailMessage(MailFrom, MailTo, MailSubject, MailBody)
        Dim MailS As New System.Net.Mail.SmtpClient(MailSMTP, MailPort)
        Dim CredS As System.Net.NetworkCredential

        ' The authentication choice comes from the live checkbox state, not from
        ' My.Settings.UseAuthentication.
        If CheckBoxUseAuthentication.Checked Then
            ' With authentication on and either the user name or the password empty, the method
            ' returns without sending. Only the message text differs between a test and a real
            ' alert.
            If (MailUser.Length = 0 Or MailPassword.Length = 0) And MailSource = "Test" Then
                MsgBox("When using authentication, both a user name and password must be supplied.")
                Exit Sub
            ElseIf (MailUser.Length = 0 Or MailPassword.Length = 0) And MailSource <> "Test" Then
                MsgBox("Could not use authentication because both a user name and password must be supplied.")
                Exit Sub
            Else
                CredS = New System.Net.NetworkCredential(MailUser, MailPassword)
                MailS.UseDefaultCredentials = False
                MailS.Credentials = CredS
            End If
        End If

        Try
            MailS.Send(MSG)
            ' Real alerts succeed silently; only a test confirms delivery.
            If MailSource = "Test" Then
                MsgBox("The message has been sent.")
            End If
        Catch ex As Exception
            If MailSource = "Test" Then
                MsgBox(ex.Message)
            Else
                ' Failures during automatic runs go to the text log instead of a message box, so
                ' no dialog is left waiting for input.
                SetText(ex.Message & vbCrLf)
            End If
        End Try
        MSG.Dispose()
    End Sub

    Private Sub ButtonSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveSettings.Click
        'Save ALL Email Settings including the password
        My.Settings.EmailSMTP = TextBoxSMTP.Text
        My.Settings.EmailSender = TextBoxEmailSender.Text
        My.Settings.EmailRecipient = TextBoxEmailRecipient.Text
        My.Settings.EmailPassword = TextBoxEmailPassword.Text
        My.Settings.EmailUserName = TextBoxEmailUserName.Text
        Dim EmailPort As Integer
        ' The port is updated only when the text parses as an integer, e.g. "587" is stored and
        ' "abc" keeps the previous port.
        If Integer.TryParse(TextBoxEmailPort.Text, EmailPort) Then My.Settings.EmailPort = EmailPort
        ' The values are assigned to My.Settings only. SendMail reads the checkbox itself, and
        ' ButtonTestEmail reads the saved user name and password.
        My.Settings.UseAuthentication = CheckBoxUseAuthentication.Checked
    End Sub

    Private Sub TabControl1_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged
        'Load the Email Password when the Email Setup Tab is invoked
        If TabControl1.SelectedTab.Text = "Email Setup" Then
            ' The password box is refilled from My.Settings whenever the selected tab's caption is
            ' exactly "Email Setup". Any unsaved edits to that box are overwritten.
            TextBoxEmailPassword.Text = My.Settings.EmailPassword
        End If
    End Sub

    Private Sub ListBoxCurves_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCurves.SelectedIndexChanged
        Try
            ' The selected entry's text is stored as the chosen curve.
            My.Settings.SelectedCurve = CStr(ListBoxCurves.SelectedItem)
        Catch ex As Exception
            MsgBox("There was an error selecting the curve: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub CheckBoxCreateImages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCreateImages.CheckedChanged
        'You cannot send an email with a saved image if you are not saving images so make sure that this is the case
        If Not CheckBoxCreateImages.Checked Then CheckBoxEmailImage.Checked = False
    End Sub

    'The following Events pertain to the Monitored Events Tab
    Private Sub TextBoxSN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSN.TextChanged
        ' The path is concatenated directly, so it relies on AutoReceiveDataPath ending in a
        ' backslash. Without the events file the grid is left as it was.
        If Not My.Computer.FileSystem.FileExists(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml") Then Exit Sub
        'Get the event log for a particular seismograph based upon the SN number
        Try
            ' The DataSet is cleared before reading, so the rows from earlier loads are dropped
            ' instead of appended. The file is re-read on every keystroke.
            dsEvents.Clear()
            dsEvents.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")
            Dim ds As New BindingSource
            ds.DataSource = dsEvents.Tables(0)
            DataGridViewEvents.DataSource = ds
            ' The filter compares SN to the typed text, e.g. "SN = 1234". An empty box shows every
            ' row. Text that is not a valid filter expression throws and is reported by the Catch.
            If TextBoxSN.TextLength > 0 Then ds.Filter = "SN = " & TextBoxSN.Text
            DataGridView1.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub TextBoxSN_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxSN.Validating
        Try
            If TextBoxSN.TextLength = 0 Then
                ErrorProvider1.SetError(CType(sender, Control), "The serial number must be entered.")
                ' Cancelling the Validating event keeps focus in the serial number box until a
                ' value is entered.
                e.Cancel = True
            ElseIf Not IsNumeric(TextBoxSN.Text) Then
                ErrorProvider1.SetError(CType(sender, Control), "The serial number must be numeric.")
                e.Cancel = True
            Else
                ' An empty error string removes the error icon from the control.
                ErrorProvider1.SetError(CType(sender, Control), "")
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub

    'The following Events pertain to the Notifications and Startup Tab
    Private Sub TextBoxDataFolder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDataFolder.Validating
        Try
            'If at least one output is checked the folder must be valid - specifically notifications and image export settings
            If TextBoxDataFolder.TextLength = 0 Then
                ErrorProvider1.SetError(CType(sender, Control), "You should explicitly specify the folder to store the records.")
                ' Focus stays in the folder box while it is empty. Whether the folder exists is
                ' not checked.
                e.Cancel = True
            Else
                ErrorProvider1.SetError(CType(sender, Control), "")
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSMSSeismic_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxSMSSeismic.Validating
        Try
            ' The threshold is checked only while SMS sending is on. When it is off, nothing is
            ' validated and any error already shown stays as it was.
            If CheckBoxSendSMS.Checked Then
                If TextBoxSMSSeismic.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a numeric value must be entered.")
                    e.Cancel = True
                ElseIf Not IsNumeric(TextBoxSMSSeismic.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be numeric.")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSMSAcoustic_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxSMSAcoustic.Validating
        Try
            ' Same rules as the seismic SMS threshold, applied to the acoustic value.
            If CheckBoxSendSMS.Checked Then
                If TextBoxSMSAcoustic.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a numeric value must be entered.")
                    e.Cancel = True
                ElseIf Not IsNumeric(TextBoxSMSAcoustic.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be numeric.")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSMSStartTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxSMSStartTime.Validating
        Try
            If CheckBoxSendSMS.Checked Then
                ' A time is required only while SMS sending is on. IsDate accepts any date or time
                ' text, not only HH:MM.
                If TextBoxSMSStartTime.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a time value must be entered ranging from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf Not IsDate(TextBoxSMSStartTime.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be a valid time from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf TextBoxSMSEndTime.TextLength > 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "")
                    ' DateDiff gives end minus start in minutes. For example, 08:00 to 08:30 gives
                    ' 30, and 22:00 to 06:00 gives -960. Both are below 60 and trigger the prompt.
                    ' Answering No keeps focus in this box.
                    If DateDiff(DateInterval.Minute, CDate(TextBoxSMSStartTime.Text), CDate(TextBoxSMSEndTime.Text)) < 60 Then
                        If MsgBox("The time difference is less than 60 minutes.  Is this okay?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then e.Cancel = True
                    End If
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSMSEndTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxSMSEndTime.Validating
        Try
            If CheckBoxSendSMS.Checked Then
                ' This check mirrors the start-time handler. Because both boxes compare the same
                ' pair, the short-window prompt can appear when leaving either one.
                If TextBoxSMSEndTime.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a time value must be entered ranging from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf Not IsDate(TextBoxSMSEndTime.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be a valid time from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf TextBoxSMSStartTime.TextLength > 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "")
                    ' The calculation is the same as for the start time. For example, a start of
                    ' 23:30 and an end of 00:15 gives -1395 minutes and triggers the prompt.
                    If DateDiff(DateInterval.Minute, CDate(TextBoxSMSStartTime.Text), CDate(TextBoxSMSEndTime.Text)) < 60 Then
                        If MsgBox("The time difference is less than 60 minutes.  Is this okay?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then e.Cancel = True
                    End If
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub

    Private Sub TextBoxEmailSeismic_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxEmailSeismic.Validating
        Try
            ' The threshold is checked only while email sending is on, with the same numeric rules
            ' as the SMS thresholds.
            If CheckBoxSendEmail.Checked Then
                If TextBoxEmailSeismic.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a numeric value must be entered.")
                    e.Cancel = True
                ElseIf Not IsNumeric(TextBoxEmailSeismic.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be numeric.")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub
    Private Sub TextBoxEmailAcoustic_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxEmailAcoustic.Validating
        Try
            ' Same rules as the seismic email threshold, applied to the acoustic value.
            If CheckBoxSendEmail.Checked Then
                If TextBoxEmailAcoustic.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a numeric value must be entered.")
                    e.Cancel = True
                ElseIf Not IsNumeric(TextBoxEmailAcoustic.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be numeric.")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub
    Private Sub TextBoxEmailStartTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxEmailStartTime.Validating
        Try
            If CheckBoxSendEmail.Checked Then
                ' An email window start time is required only while email sending is on. It must
                ' parse as a date or time.
                If TextBoxEmailStartTime.TextLength = 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "If this option is checked a time value must be entered ranging from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf Not IsDate(TextBoxEmailStartTime.Text) Then
                    ErrorProvider1.SetError(CType(sender, Control), "The value must be a valid time from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf TextBoxEmailEndTime.TextLength > 0 Then
                    ErrorProvider1.SetError(CType(sender, Control), "")
                    ' The window length is end minus start in minutes, e.g. 09:00 to 09:45 gives
                    ' 45 and triggers the prompt. Answering No cancels validation and keeps focus
                    ' here.
                    If DateDiff(DateInterval.Minute, CDate(TextBoxEmailStartTime.Text), CDate(TextBoxEmailEndTime.Text)) < 60 Then
                        If MsgBox("The time difference is less than 60 minutes.  Is this okay?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then e.Cancel = True
                    End If
                Else
                    ErrorProvider1.SetError(CType(sender, Control), "")
                End If
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(CType(sender, Control), ex.Message)
        End Try
    End Sub

End Class
